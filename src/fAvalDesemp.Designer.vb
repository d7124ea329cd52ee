<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fAvalDesemp
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Visual Basic Form Designer
    Private components As System.ComponentModel.IContainer

    Public opCand As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

    'NOTE: The following procedure is required by the Visual Basic Form Designer
    'It can be modified using the Visual Basic Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fAvalDesemp))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.TWAval = New VBLibrary.VB6TreeView()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.opCand_000 = New VBLibrary.VB6OptionButton()
        Me.opCand_001 = New VBLibrary.VB6OptionButton()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.cbTpPess = New VBLibrary.VB6ComboBox()
        Me.frDadosAval = New VBLibrary.VB6Frame()
        Me.txeDataAval = New VBLibrary.VB6MaskEdBox()
        Me.txObserv = New VBLibrary.VB6TextBox()
        Me.cbConc = New VBLibrary.VB6ComboBox()
        Me.cmdPlist = New VBLibrary.VB6CommandButton()
        Me.txCdConceito = New VBLibrary.VB6TextBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblConceito = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.lblMatric = New VBLibrary.VB6Label()
        Me.lblNome = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frDadosAval.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FIXED_SINGLE
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(581, 49)
        Me.Picture1.TabIndex = 22
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.TRANSPARENT
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(249, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Resultados de Avaliações de Desempenho"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.TRANSPARENT
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(24, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(317, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Rotina de registro dos resultados das avaliações de desempenho."
        '
        'TWAval
        '
        Me.TWAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWAval.Indent = 38
        Me.TWAval.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWAval.Location = New System.Drawing.Point(8, 92)
        Me.TWAval.Name = "TWAval"
        Me.TWAval.ShowRootLines = False
        Me.TWAval.Size = New System.Drawing.Size(281, 361)
        Me.TWAval.TabIndex = 21
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opCand_000)
        Me.Frame2.Controls.Add(Me.opCand_001)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(296, 88)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(281, 36)
        Me.Frame2.TabIndex = 18
        Me.Frame2.TabStop = False
        '
        'opCand_000
        '
        Me.opCand_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCand_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCand_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCand_000.Location = New System.Drawing.Point(20, 12)
        Me.opCand_000.Name = "opCand_000"
        Me.opCand_000.Size = New System.Drawing.Size(100, 17)
        Me.opCand_000.TabIndex = 20
        Me.opCand_000.TabStop = True
        Me.opCand_000.Text = "Colaboradores"
        Me.opCand_000.UseVisualStyleBackColor = False
        '
        'opCand_001
        '
        Me.opCand_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCand_001.Checked = True
        Me.opCand_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCand_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCand_001.Location = New System.Drawing.Point(172, 12)
        Me.opCand_001.Name = "opCand_001"
        Me.opCand_001.Size = New System.Drawing.Size(100, 17)
        Me.opCand_001.TabIndex = 19
        Me.opCand_001.TabStop = True
        Me.opCand_001.Text = "Candidatos"
        Me.opCand_001.UseVisualStyleBackColor = False
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(300, 148)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(77, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbFilial.TabIndex = 11
        '
        'cbTpPess
        '
        Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPess.Location = New System.Drawing.Point(404, 148)
        Me.cbTpPess.Name = "cbTpPess"
        Me.cbTpPess.Size = New System.Drawing.Size(169, 21)
        Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbTpPess.TabIndex = 10
        '
        'frDadosAval
        '
        Me.frDadosAval.BackColor = System.Drawing.SystemColors.Control
        Me.frDadosAval.Controls.Add(Me.txeDataAval)
        Me.frDadosAval.Controls.Add(Me.txObserv)
        Me.frDadosAval.Controls.Add(Me.cbConc)
        Me.frDadosAval.Controls.Add(Me.cmdPlist)
        Me.frDadosAval.Controls.Add(Me.txCdConceito)
        Me.frDadosAval.Controls.Add(Me.Label3)
        Me.frDadosAval.Controls.Add(Me.Label2)
        Me.frDadosAval.Controls.Add(Me.Label8)
        Me.frDadosAval.Controls.Add(Me.lblConceito)
        Me.frDadosAval.Controls.Add(Me.Label1)
        Me.frDadosAval.Enabled = False
        Me.frDadosAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDadosAval.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDadosAval.Location = New System.Drawing.Point(300, 176)
        Me.frDadosAval.Name = "frDadosAval"
        Me.frDadosAval.Size = New System.Drawing.Size(273, 277)
        Me.frDadosAval.TabIndex = 3
        Me.frDadosAval.TabStop = False
        Me.frDadosAval.Text = "Resultados"
        '
        'txeDataAval
        '
        Me.txeDataAval.AllowPromptAsInput = False
        Me.txeDataAval.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataAval.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataAval.Enabled = False
        Me.txeDataAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataAval.HidePromptOnLeave = True
        Me.txeDataAval.Location = New System.Drawing.Point(112, 24)
        Me.txeDataAval.Name = "txeDataAval"
        Me.txeDataAval.ResetOnPrompt = False
        Me.txeDataAval.ResetOnSpace = False
        Me.txeDataAval.Size = New System.Drawing.Size(77, 20)
        Me.txeDataAval.TabIndex = 0
        Me.txeDataAval.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txObserv
        '
        Me.txObserv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObserv.Location = New System.Drawing.Point(8, 124)
        Me.txObserv.MaxLength = 255
        Me.txObserv.Multiline = True
        Me.txObserv.Name = "txObserv"
        Me.txObserv.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObserv.Size = New System.Drawing.Size(257, 149)
        Me.txObserv.TabIndex = 2
        '
        'cbConc
        '
        Me.cbConc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbConc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbConc.Location = New System.Drawing.Point(80, 64)
        Me.cbConc.Name = "cbConc"
        Me.cbConc.Size = New System.Drawing.Size(185, 21)
        Me.cbConc.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbConc.TabIndex = 7
        '
        'cmdPlist
        '
        Me.cmdPlist.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist.Location = New System.Drawing.Point(52, 63)
        Me.cmdPlist.Name = "cmdPlist"
        Me.cmdPlist.Picture = CType(resources.GetObject("cmdPlist.Picture"), System.Drawing.Image)
        Me.cmdPlist.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist.TabIndex = 1
        Me.cmdPlist.Text = "..."
        Me.cmdPlist.UseVisualStyleBackColor = False
        '
        'txCdConceito
        '
        Me.txCdConceito.Enabled = False
        Me.txCdConceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdConceito.Location = New System.Drawing.Point(8, 64)
        Me.txCdConceito.Name = "txCdConceito"
        Me.txCdConceito.Size = New System.Drawing.Size(41, 20)
        Me.txCdConceito.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(14, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(95, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Data da Avaliação"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 108)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Observação"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.TRANSPARENT
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(77, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Escala"
        '
        'lblConceito
        '
        Me.lblConceito.BackColor = System.Drawing.SystemColors.Control
        Me.lblConceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConceito.ForeColor = System.Drawing.Color.Blue
        Me.lblConceito.Location = New System.Drawing.Point(8, 88)
        Me.lblConceito.Name = "lblConceito"
        Me.lblConceito.Size = New System.Drawing.Size(179, 13)
        Me.lblConceito.TabIndex = 6
        Me.lblConceito.Text = "Conceito"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Conceito"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(556, 52)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 23
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(581, 39)
        Me.CRTBAR1.TabIndex = 25
        '
        'lblMatric
        '
        Me.lblMatric.BackColor = System.Drawing.SystemColors.Control
        Me.lblMatric.BorderStyle = VBLibrary.VB6BorderStyleConstants.FIXED_SINGLE
        Me.lblMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatric.ForeColor = System.Drawing.Color.Blue
        Me.lblMatric.Location = New System.Drawing.Point(8, 456)
        Me.lblMatric.Name = "lblMatric"
        Me.lblMatric.Size = New System.Drawing.Size(69, 17)
        Me.lblMatric.TabIndex = 17
        '
        'lblNome
        '
        Me.lblNome.BackColor = System.Drawing.SystemColors.Control
        Me.lblNome.BorderStyle = VBLibrary.VB6BorderStyleConstants.FIXED_SINGLE
        Me.lblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.ForeColor = System.Drawing.Color.Blue
        Me.lblNome.Location = New System.Drawing.Point(80, 456)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(497, 17)
        Me.lblNome.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(296, 400)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(5, 1)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Label5"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.TRANSPARENT
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(401, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Tipo de Pessoa"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.TRANSPARENT
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(297, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(27, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Filial"
        '
        'fAvalDesemp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(581, 480)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWAval)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cbFilial)
        Me.Controls.Add(Me.cbTpPess)
        Me.Controls.Add(Me.frDadosAval)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lblMatric)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.HelpContextID = 80301000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "fAvalDesemp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8302000"
        Me.Text = "Avaliação"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.frDadosAval.ResumeLayout(False)
        Me.frDadosAval.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents TWAval As VBLibrary.VB6TreeView
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opCand_000 As VBLibrary.VB6OptionButton
    Public WithEvents opCand_001 As VBLibrary.VB6OptionButton
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents cbTpPess As VBLibrary.VB6ComboBox
    Public WithEvents frDadosAval As VBLibrary.VB6Frame
    Public WithEvents txeDataAval As VBLibrary.VB6MaskEdBox
    Public WithEvents txObserv As VBLibrary.VB6TextBox
    Public WithEvents cbConc As VBLibrary.VB6ComboBox
    Public WithEvents cmdPlist As VBLibrary.VB6CommandButton
    Public WithEvents txCdConceito As VBLibrary.VB6TextBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblConceito As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblMatric As VBLibrary.VB6Label
    Public WithEvents lblNome As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label

End Class

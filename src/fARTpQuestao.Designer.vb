<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fARTpQuestao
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public optResp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fARTpQuestao))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.TWTipos = New VBLibrary.VB6TreeView()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.frTitulo = New VBLibrary.VB6Frame()
        Me.cmdSalvaTit = New VBLibrary.VB6CommandButton()
        Me.txOrdem = New VBLibrary.VB6TextBox()
        Me.cmdExcTit = New VBLibrary.VB6CommandButton()
        Me.cmdIncTit = New VBLibrary.VB6CommandButton()
        Me.List1 = New VBLibrary.VB6ListBox()
        Me.txTitulo = New VBLibrary.VB6TextBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optResp_001 = New VBLibrary.VB6OptionButton()
        Me.optResp_000 = New VBLibrary.VB6OptionButton()
        Me.txTipo = New VBLibrary.VB6TextBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frTitulo.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(823, 49)
        Me.Picture1.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Tipos de Questões"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vb6Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "Cadastro de tipos de questões."
        '
        'TWTipos
        '
        Me.TWTipos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWTipos.Indent = 38
        Me.TWTipos.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWTipos.Location = New System.Drawing.Point(4, 98)
        Me.TWTipos.Name = "TWTipos"
        Me.TWTipos.ShowRootLines = False
        Me.TWTipos.Size = New System.Drawing.Size(341, 334)
        Me.TWTipos.TabIndex = 17
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txDenom)
        Me.frEdicao.Controls.Add(Me.frTitulo)
        Me.frEdicao.Controls.Add(Me.Frame1)
        Me.frEdicao.Controls.Add(Me.txTipo)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(352, 92)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(462, 341)
        Me.frEdicao.TabIndex = 7
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<<não selecionado>>"
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(8, 88)
        Me.txDenom.MaxLength = 70
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(445, 20)
        Me.txDenom.TabIndex = 3
        '
        'frTitulo
        '
        Me.frTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.frTitulo.Controls.Add(Me.cmdSalvaTit)
        Me.frTitulo.Controls.Add(Me.txOrdem)
        Me.frTitulo.Controls.Add(Me.cmdExcTit)
        Me.frTitulo.Controls.Add(Me.cmdIncTit)
        Me.frTitulo.Controls.Add(Me.List1)
        Me.frTitulo.Controls.Add(Me.txTitulo)
        Me.frTitulo.Controls.Add(Me.Label4)
        Me.frTitulo.Controls.Add(Me.Label3)
        Me.frTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTitulo.Location = New System.Drawing.Point(8, 116)
        Me.frTitulo.Name = "frTitulo"
        Me.frTitulo.Size = New System.Drawing.Size(445, 213)
        Me.frTitulo.TabIndex = 10
        Me.frTitulo.TabStop = False
        Me.frTitulo.Text = "Títulos das Colunas Resposta"
        '
        'cmdSalvaTit
        '
        Me.cmdSalvaTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalvaTit.Enabled = False
        Me.cmdSalvaTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalvaTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSalvaTit.Location = New System.Drawing.Point(274, 148)
        Me.cmdSalvaTit.Name = "cmdSalvaTit"
        Me.cmdSalvaTit.Size = New System.Drawing.Size(79, 22)
        Me.cmdSalvaTit.TabIndex = 6
        Me.cmdSalvaTit.Text = "Salva &Título"
        Me.cmdSalvaTit.UseVisualStyleBackColor = False
        '
        'txOrdem
        '
        Me.txOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txOrdem.Location = New System.Drawing.Point(8, 180)
        Me.txOrdem.MaxLength = 2
        Me.txOrdem.Name = "txOrdem"
        Me.txOrdem.Size = New System.Drawing.Size(33, 20)
        Me.txOrdem.TabIndex = 4
        '
        'cmdExcTit
        '
        Me.cmdExcTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcTit.Enabled = False
        Me.cmdExcTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcTit.Location = New System.Drawing.Point(357, 148)
        Me.cmdExcTit.Name = "cmdExcTit"
        Me.cmdExcTit.Size = New System.Drawing.Size(81, 22)
        Me.cmdExcTit.TabIndex = 13
        Me.cmdExcTit.Text = "E&xclui Título"
        Me.cmdExcTit.UseVisualStyleBackColor = False
        '
        'cmdIncTit
        '
        Me.cmdIncTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncTit.Location = New System.Drawing.Point(193, 148)
        Me.cmdIncTit.Name = "cmdIncTit"
        Me.cmdIncTit.Size = New System.Drawing.Size(79, 22)
        Me.cmdIncTit.TabIndex = 12
        Me.cmdIncTit.Text = "In&clui Título"
        Me.cmdIncTit.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 20)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(429, 121)
        Me.List1.TabIndex = 11
        '
        'txTitulo
        '
        Me.txTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTitulo.Location = New System.Drawing.Point(48, 180)
        Me.txTitulo.MaxLength = 80
        Me.txTitulo.Name = "txTitulo"
        Me.txTitulo.Size = New System.Drawing.Size(389, 20)
        Me.txTitulo.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 164)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Ordem"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(45, 164)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Título"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optResp_001)
        Me.Frame1.Controls.Add(Me.optResp_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(96, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(169, 53)
        Me.Frame1.TabIndex = 9
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Tipo de Resposta"
        '
        'optResp_001
        '
        Me.optResp_001.BackColor = System.Drawing.SystemColors.Control
        Me.optResp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResp_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResp_001.Location = New System.Drawing.Point(8, 32)
        Me.optResp_001.Name = "optResp_001"
        Me.optResp_001.Size = New System.Drawing.Size(128, 15)
        Me.optResp_001.TabIndex = 2
        Me.optResp_001.TabStop = True
        Me.optResp_001.Text = "Texto livre"
        Me.optResp_001.UseVisualStyleBackColor = False
        '
        'optResp_000
        '
        Me.optResp_000.BackColor = System.Drawing.SystemColors.Control
        Me.optResp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResp_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResp_000.Location = New System.Drawing.Point(8, 16)
        Me.optResp_000.Name = "optResp_000"
        Me.optResp_000.Size = New System.Drawing.Size(128, 16)
        Me.optResp_000.TabIndex = 1
        Me.optResp_000.TabStop = True
        Me.optResp_000.Text = "Assinalada (Coluna)"
        Me.optResp_000.UseVisualStyleBackColor = False
        '
        'txTipo
        '
        Me.txTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipo.Location = New System.Drawing.Point(48, 24)
        Me.txTipo.Name = "txTipo"
        Me.txTipo.Size = New System.Drawing.Size(41, 20)
        Me.txTipo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Nome do tipo de questão"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Código"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(823, 39)
        Me.CRTBAR1.TabIndex = 21
        '
        'fARTpQuestao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(823, 442)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWTipos)
        Me.Controls.Add(Me.frEdicao)
        Me.HelpContextID = 80302100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fARTpQuestao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação de Reação"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frTitulo.ResumeLayout(False)
        Me.frTitulo.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents TWTipos As VBLibrary.VB6TreeView
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents frTitulo As VBLibrary.VB6Frame
    Public WithEvents cmdSalvaTit As VBLibrary.VB6CommandButton
    Public WithEvents txOrdem As VBLibrary.VB6TextBox
    Public WithEvents cmdExcTit As VBLibrary.VB6CommandButton
    Public WithEvents cmdIncTit As VBLibrary.VB6CommandButton
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents txTitulo As VBLibrary.VB6TextBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optResp_001 As VBLibrary.VB6OptionButton
    Public WithEvents optResp_000 As VBLibrary.VB6OptionButton
    Public WithEvents txTipo As VBLibrary.VB6TextBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

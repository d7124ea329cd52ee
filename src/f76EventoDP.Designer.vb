<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76EventoDP
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        InitializeComponent()
        optOrdem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOrdem_002, optOrdem_001, optOrdem_000})
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_002})
        Me.ObjectIsInitializing = False
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
    Public optOrdem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public WithEvents picOK As VBLibrary.VB6PictureBox
    Public WithEvents optOrdem_002 As VBLibrary.VB6OptionButton
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTituloDesc As VBLibrary.VB6Label
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents optOrdem_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOrdem_000 As VBLibrary.VB6OptionButton
    Public WithEvents grEvento As VBLibrary.VB6MSFlexGrid
    Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
    Public WithEvents txCdCurso As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents cmdInstrut As VBLibrary.VB6CommandButton
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblCurso As VBLibrary.VB6Label
    Public WithEvents lblTitCurso As VBLibrary.VB6Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76EventoDP))
        Me.picOK = New VBLibrary.VB6PictureBox
        Me.optOrdem_002 = New VBLibrary.VB6OptionButton
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.lblTituloDesc = New VBLibrary.VB6Label
        Me.optOrdem_001 = New VBLibrary.VB6OptionButton
        Me.optOrdem_000 = New VBLibrary.VB6OptionButton
        Me.grEvento = New VBLibrary.VB6MSFlexGrid
        Me.cmdPlist_002 = New VBLibrary.VB6CommandButton
        Me.txCdCurso = New VBLibrary.VB6TextBox
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.cmdInstrut = New VBLibrary.VB6CommandButton
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.lblCurso = New VBLibrary.VB6Label
        Me.lblTitCurso = New VBLibrary.VB6Label
        CType(Me.picOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grEvento, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picOK
        '
        Me.picOK.Appearance = VBLibrary.VB6AppearanceConstants.[False]
        Me.picOK.AutoSize = True
        Me.picOK.BackColor = System.Drawing.SystemColors.Window
        Me.picOK.BackgroundImage = CType(resources.GetObject("picOK.BackgroundImage"), System.Drawing.Image)
        Me.picOK.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.picOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picOK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picOK.Location = New System.Drawing.Point(408, 120)
        Me.picOK.Name = "picOK"
        Me.picOK.Size = New System.Drawing.Size(22, 17)
        Me.picOK.TabIndex = 15
        Me.picOK.Visible = False
        '
        'optOrdem_002
        '
        Me.optOrdem_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOrdem_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdem_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrdem_002.Location = New System.Drawing.Point(616, 120)
        Me.optOrdem_002.Name = "optOrdem_002"
        Me.optOrdem_002.Size = New System.Drawing.Size(85, 17)
        Me.optOrdem_002.TabIndex = 14
        Me.optOrdem_002.TabStop = True
        Me.optOrdem_002.Text = "Data Início"
        Me.optOrdem_002.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.lblTituloDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(738, 45)
        Me.Picture1.TabIndex = 10
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(125, 13)
        Me.lblTitulo.TabIndex = 11
        Me.lblTitulo.Text = "Cadastro de Eventos"
        '
        'lblTituloDesc
        '
        Me.lblTituloDesc.AutoSize = True
        Me.lblTituloDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblTituloDesc.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTituloDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTituloDesc.Location = New System.Drawing.Point(28, 24)
        Me.lblTituloDesc.Name = "lblTituloDesc"
        Me.lblTituloDesc.Size = New System.Drawing.Size(373, 13)
        Me.lblTituloDesc.TabIndex = 12
        Me.lblTituloDesc.Text = "Cadastro de Eventos de Treinamento programados para o Curso selecionado."
        '
        'optOrdem_001
        '
        Me.optOrdem_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOrdem_001.Checked = True
        Me.optOrdem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdem_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrdem_001.Location = New System.Drawing.Point(616, 104)
        Me.optOrdem_001.Name = "optOrdem_001"
        Me.optOrdem_001.Size = New System.Drawing.Size(77, 17)
        Me.optOrdem_001.TabIndex = 9
        Me.optOrdem_001.TabStop = True
        Me.optOrdem_001.Text = "Descrição"
        Me.optOrdem_001.UseVisualStyleBackColor = False
        '
        'optOrdem_000
        '
        Me.optOrdem_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOrdem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOrdem_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOrdem_000.Location = New System.Drawing.Point(616, 88)
        Me.optOrdem_000.Name = "optOrdem_000"
        Me.optOrdem_000.Size = New System.Drawing.Size(61, 17)
        Me.optOrdem_000.TabIndex = 7
        Me.optOrdem_000.TabStop = True
        Me.optOrdem_000.Text = "Código"
        Me.optOrdem_000.UseVisualStyleBackColor = False
        '
        'grEvento
        '
        Me.grEvento.AllowBigSelection = False
        Me.grEvento.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grEvento.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grEvento.BackColorBkg = System.Drawing.Color.Empty
        Me.grEvento.BackColorFixed = System.Drawing.Color.Empty
        Me.grEvento.BackColorSel = System.Drawing.Color.Empty
        Me.grEvento.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grEvento.FixedCols = 0
        Me.grEvento.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grEvento.ForeColorFixed = System.Drawing.Color.Empty
        Me.grEvento.ForeColorSel = System.Drawing.Color.Red
        Me.grEvento.FormatString = Nothing
        Me.grEvento.GridColor = System.Drawing.Color.Empty
        Me.grEvento.GridColorFixed = System.Drawing.Color.Empty
        Me.grEvento.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEvento.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grEvento.GridLineWidth = CType(0, Short)
        Me.grEvento.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grEvento.Location = New System.Drawing.Point(4, 140)
        Me.grEvento.Name = "grEvento"
        Me.grEvento.Redraw = False
        Me.grEvento.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grEvento.Size = New System.Drawing.Size(729, 216)
        Me.grEvento.TabIndex = 5
        '
        'cmdPlist_002
        '
        Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_002.Location = New System.Drawing.Point(119, 91)
        Me.cmdPlist_002.Name = "cmdPlist_002"
        Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
        Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_002.TabIndex = 1
        Me.cmdPlist_002.Text = "..."
        Me.cmdPlist_002.UseVisualStyleBackColor = False
        '
        'txCdCurso
        '
        Me.txCdCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdCurso.Location = New System.Drawing.Point(46, 92)
        Me.txCdCurso.Name = "txCdCurso"
        Me.txCdCurso.Size = New System.Drawing.Size(69, 20)
        Me.txCdCurso.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(564, 104)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 16
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(738, 39)
        Me.CRTBAR1.TabIndex = 13
        '
        'cmdInstrut
        '
        Me.cmdInstrut.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInstrut.Enabled = False
        Me.cmdInstrut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInstrut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInstrut.Location = New System.Drawing.Point(588, 332)
        Me.cmdInstrut.Name = "cmdInstrut"
        Me.cmdInstrut.Size = New System.Drawing.Size(105, 22)
        Me.cmdInstrut.TabIndex = 6
        Me.cmdInstrut.Text = "I&nstrutores"
        Me.cmdInstrut.UseVisualStyleBackColor = False
        Me.cmdInstrut.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(572, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Ordem"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Eventos programados"
        '
        'lblCurso
        '
        Me.lblCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurso.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.lblCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCurso.Location = New System.Drawing.Point(149, 93)
        Me.lblCurso.Name = "lblCurso"
        Me.lblCurso.Size = New System.Drawing.Size(381, 19)
        Me.lblCurso.TabIndex = 3
        Me.lblCurso.Text = "Curso"
        '
        'lblTitCurso
        '
        Me.lblTitCurso.AutoSize = True
        Me.lblTitCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitCurso.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitCurso.Location = New System.Drawing.Point(8, 95)
        Me.lblTitCurso.Name = "lblTitCurso"
        Me.lblTitCurso.Size = New System.Drawing.Size(34, 13)
        Me.lblTitCurso.TabIndex = 2
        Me.lblTitCurso.Text = "Curso"
        Me.lblTitCurso.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'f76EventoDP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(738, 362)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.picOK)
        Me.Controls.Add(Me.optOrdem_002)
        Me.Controls.Add(Me.optOrdem_001)
        Me.Controls.Add(Me.optOrdem_000)
        Me.Controls.Add(Me.grEvento)
        Me.Controls.Add(Me.cmdPlist_002)
        Me.Controls.Add(Me.txCdCurso)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.cmdInstrut)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCurso)
        Me.Controls.Add(Me.lblTitCurso)
        Me.HelpContextID = 80202000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76EventoDP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8201000"
        Me.Text = "Agenda de Treinamentos"
        CType(Me.picOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grEvento, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class

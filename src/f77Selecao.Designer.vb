<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f77Selecao
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents FrameCargo As VBLibrary.VB6Frame
	Public WithEvents cmdPlist_003 As VBLibrary.VB6CommandButton
	Public WithEvents txCdCargo As VBLibrary.VB6TextBox
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents lblCargo As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
	Public WithEvents txCdCurso As VBLibrary.VB6TextBox
	Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
	Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents stBar As VBLibrary.VB6StatusBar
	Public WithEvents txeDataIdent As VBLibrary.VB6MaskEdBox
	Public WithEvents cmdLimpaFicha As VBLibrary.VB6CommandButton
	Public WithEvents cmdCopiaFicha As VBLibrary.VB6CommandButton
	Public WithEvents cmdExecuta As VBLibrary.VB6CommandButton
	Public WithEvents cmdVerifica As VBLibrary.VB6CommandButton
	Public WithEvents txDescr As VBLibrary.VB6TextBox
	Public WithEvents txCdIdent As VBLibrary.VB6TextBox
	Public WithEvents txCdEvento As VBLibrary.VB6TextBox
	Public WithEvents SSTab1 As VBLibrary.VB6SSTab
	Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents txDenomValor As VBLibrary.VB6TextBox
	Public WithEvents grAtr As VBLibrary.VB6MSFlexGrid
	Public WithEvents cmdExcluiAtr As VBLibrary.VB6CommandButton
	Public WithEvents cmdIncluiAtr As VBLibrary.VB6CommandButton
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents grFat As VBLibrary.VB6MSFlexGrid
	Public WithEvents txDescrGrau As VBLibrary.VB6TextBox
	Public WithEvents cmdExcluiFat As VBLibrary.VB6CommandButton
	Public WithEvents cmdIncluiFat As VBLibrary.VB6CommandButton
	Public WithEvents lblCurso As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents lblEvento As VBLibrary.VB6Label
	Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
	Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77Selecao))
    Me.FrameCargo = New VBLibrary.VB6Frame()
    Me.cmdPlist_003 = New VBLibrary.VB6CommandButton()
    Me.txCdCargo = New VBLibrary.VB6TextBox()
    Me.Label11 = New VBLibrary.VB6Label()
    Me.lblCargo = New VBLibrary.VB6Label()
    Me.CRTBAR1 = New CRToolBar80.CRTBAR()
    Me.Picture1 = New VBLibrary.VB6PictureBox()
    Me.Label7 = New VBLibrary.VB6Label()
    Me.Label8 = New VBLibrary.VB6Label()
    Me.cmdPlist_002 = New VBLibrary.VB6CommandButton()
    Me.txCdCurso = New VBLibrary.VB6TextBox()
    Me.cmdPlist_001 = New VBLibrary.VB6CommandButton()
    Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
    Me.PL1 = New CRPLst80.PL()
    Me.stBar = New VBLibrary.VB6StatusBar()
    Me.stBar_Control = New System.Windows.Forms.StatusStrip()
    Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
    Me.txeDataIdent = New VBLibrary.VB6MaskEdBox()
    Me.cmdLimpaFicha = New VBLibrary.VB6CommandButton()
    Me.cmdCopiaFicha = New VBLibrary.VB6CommandButton()
    Me.cmdExecuta = New VBLibrary.VB6CommandButton()
    Me.cmdVerifica = New VBLibrary.VB6CommandButton()
    Me.txDescr = New VBLibrary.VB6TextBox()
    Me.txCdIdent = New VBLibrary.VB6TextBox()
    Me.txCdEvento = New VBLibrary.VB6TextBox()
    Me.SSTab1 = New VBLibrary.VB6SSTab()
    Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
    Me.txDenomValor = New VBLibrary.VB6TextBox()
    Me.grAtr = New VBLibrary.VB6MSFlexGrid()
    Me.cmdExcluiAtr = New VBLibrary.VB6CommandButton()
    Me.cmdIncluiAtr = New VBLibrary.VB6CommandButton()
    Me.Label10 = New VBLibrary.VB6Label()
    Me.Label9 = New VBLibrary.VB6Label()
    Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
    Me.Label5 = New VBLibrary.VB6Label()
    Me.Label6 = New VBLibrary.VB6Label()
    Me.grFat = New VBLibrary.VB6MSFlexGrid()
    Me.txDescrGrau = New VBLibrary.VB6TextBox()
    Me.cmdExcluiFat = New VBLibrary.VB6CommandButton()
    Me.cmdIncluiFat = New VBLibrary.VB6CommandButton()
    Me.lblCurso = New VBLibrary.VB6Label()
    Me.Label1 = New VBLibrary.VB6Label()
    Me.Label4 = New VBLibrary.VB6Label()
    Me.Label2 = New VBLibrary.VB6Label()
    Me.Label3 = New VBLibrary.VB6Label()
    Me.lblEvento = New VBLibrary.VB6Label()
    Me.FrameCargo.SuspendLayout()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Picture1.SuspendLayout()
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.stBar_Control.SuspendLayout()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1.SuspendLayout()
    Me.SSTab1_TabPage0.SuspendLayout()
    CType(Me.grAtr, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SSTab1_TabPage1.SuspendLayout()
    CType(Me.grFat, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'FrameCargo
    '
    Me.FrameCargo.BackColor = System.Drawing.SystemColors.Control
    Me.FrameCargo.Controls.Add(Me.cmdPlist_003)
    Me.FrameCargo.Controls.Add(Me.txCdCargo)
    Me.FrameCargo.Controls.Add(Me.Label11)
    Me.FrameCargo.Controls.Add(Me.lblCargo)
    Me.FrameCargo.Enabled = False
    Me.FrameCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FrameCargo.ForeColor = System.Drawing.SystemColors.ControlText
    Me.FrameCargo.Location = New System.Drawing.Point(16, 192)
    Me.FrameCargo.Name = "FrameCargo"
    Me.FrameCargo.Size = New System.Drawing.Size(582, 57)
    Me.FrameCargo.TabIndex = 36
    Me.FrameCargo.TabStop = False
    Me.FrameCargo.Text = "Critérios de busca e alimentação automática de fatores"
    '
    'cmdPlist_003
    '
    Me.cmdPlist_003.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlist_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlist_003.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlist_003.Location = New System.Drawing.Point(121, 23)
    Me.cmdPlist_003.Name = "cmdPlist_003"
    Me.cmdPlist_003.Picture = CType(resources.GetObject("cmdPlist_003.Picture"), System.Drawing.Image)
    Me.cmdPlist_003.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlist_003.TabIndex = 38
    Me.cmdPlist_003.Text = "..."
    Me.cmdPlist_003.UseVisualStyleBackColor = False
    '
    'txCdCargo
    '
    Me.txCdCargo.Enabled = False
    Me.txCdCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCdCargo.Location = New System.Drawing.Point(52, 24)
    Me.txCdCargo.Name = "txCdCargo"
    Me.txCdCargo.ReadOnly = True
    Me.txCdCargo.Size = New System.Drawing.Size(65, 20)
    Me.txCdCargo.TabIndex = 37
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.BackColor = System.Drawing.SystemColors.Control
    Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(14, 27)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(35, 13)
    Me.Label11.TabIndex = 40
    Me.Label11.Text = "Cargo"
    '
    'lblCargo
    '
    Me.lblCargo.BackColor = System.Drawing.SystemColors.Control
    Me.lblCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
    Me.lblCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCargo.ForeColor = System.Drawing.Color.Blue
    Me.lblCargo.Location = New System.Drawing.Point(151, 25)
    Me.lblCargo.Name = "lblCargo"
    Me.lblCargo.Size = New System.Drawing.Size(422, 19)
    Me.lblCargo.TabIndex = 39
    Me.lblCargo.Text = "Cargo"
    '
    'CRTBAR1
    '
    Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
    Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
    Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
    Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
    Me.CRTBAR1.Name = "CRTBAR1"
    Me.CRTBAR1.Size = New System.Drawing.Size(609, 39)
    Me.CRTBAR1.TabIndex = 30
    '
    'Picture1
    '
    Me.Picture1.BackColor = System.Drawing.Color.White
    Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
    Me.Picture1.Controls.Add(Me.Label7)
    Me.Picture1.Controls.Add(Me.Label8)
    Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Picture1.Location = New System.Drawing.Point(0, 0)
    Me.Picture1.Name = "Picture1"
    Me.Picture1.Size = New System.Drawing.Size(609, 45)
    Me.Picture1.TabIndex = 29
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.BackColor = System.Drawing.SystemColors.Control
    Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(12, 4)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(126, 13)
    Me.Label7.TabIndex = 31
    Me.Label7.Text = "Seleção de Pessoas "
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.BackColor = System.Drawing.SystemColors.Control
    Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(28, 24)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(482, 13)
    Me.Label8.TabIndex = 32
    Me.Label8.Text = "Permite montar um filtro para selecionar pessoas (Colaboradores ou Candidatos) no" &
    " Banco de Dados."
    '
    'cmdPlist_002
    '
    Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlist_002.Location = New System.Drawing.Point(149, 119)
    Me.cmdPlist_002.Name = "cmdPlist_002"
    Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
    Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlist_002.TabIndex = 3
    Me.cmdPlist_002.Text = "..."
    Me.cmdPlist_002.UseVisualStyleBackColor = False
    '
    'txCdCurso
    '
    Me.txCdCurso.Enabled = False
    Me.txCdCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCdCurso.Location = New System.Drawing.Point(80, 120)
    Me.txCdCurso.Name = "txCdCurso"
    Me.txCdCurso.Size = New System.Drawing.Size(65, 20)
    Me.txCdCurso.TabIndex = 26
    '
    'cmdPlist_001
    '
    Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlist_001.Enabled = False
    Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlist_001.Location = New System.Drawing.Point(149, 143)
    Me.cmdPlist_001.Name = "cmdPlist_001"
    Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
    Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlist_001.TabIndex = 4
    Me.cmdPlist_001.Text = "..."
    Me.cmdPlist_001.UseVisualStyleBackColor = False
    '
    'cmdPlist_000
    '
    Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
    Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdPlist_000.Location = New System.Drawing.Point(149, 95)
    Me.cmdPlist_000.Name = "cmdPlist_000"
    Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
    Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
    Me.cmdPlist_000.TabIndex = 0
    Me.cmdPlist_000.Text = "..."
    Me.cmdPlist_000.UseVisualStyleBackColor = False
    '
    'PL1
    '
    Me.PL1.BackColor = System.Drawing.SystemColors.Control
    Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.PL1.InvisibleAtRuntime = True
    Me.PL1.KeyPreview = True
    Me.PL1.Location = New System.Drawing.Point(8, 120)
    Me.PL1.Name = "PL1"
    Me.PL1.Size = New System.Drawing.Size(22, 22)
    Me.PL1.TabIndex = 37
    '
    'stBar
    '
    Me.stBar.Location = New System.Drawing.Point(0, 502)
    Me.stBar.Name = "stBar"
    Me.stBar.Size = New System.Drawing.Size(2, 2)
    Me.stBar.StatusStrip = Me.stBar_Control
    '
    'stBar_Control
    '
    Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
    Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1})
    Me.stBar_Control.Location = New System.Drawing.Point(0, 502)
    Me.stBar_Control.Name = "stBar_Control"
    Me.stBar_Control.ShowItemToolTips = True
    Me.stBar_Control.Size = New System.Drawing.Size(609, 22)
    Me.stBar_Control.TabIndex = 25
    '
    'stBar_Panel1
    '
    Me.stBar_Panel1.AutoSize = False
    Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
    Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    Me.stBar_Panel1.DoubleClickEnabled = True
    Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.stBar_Panel1.Name = "stBar_Panel1"
    Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
    Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "4999" & Global.Microsoft.VisualBasic.ChrW(10)
    Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'txeDataIdent
    '
    Me.txeDataIdent.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
    Me.txeDataIdent.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    Me.txeDataIdent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txeDataIdent.HidePromptOnLeave = True
    Me.txeDataIdent.Location = New System.Drawing.Point(80, 168)
    Me.txeDataIdent.Mask = "##/##/####"
    Me.txeDataIdent.Name = "txeDataIdent"
    Me.txeDataIdent.ResetOnPrompt = False
    Me.txeDataIdent.ResetOnSpace = False
    Me.txeDataIdent.Size = New System.Drawing.Size(77, 20)
    Me.txeDataIdent.TabIndex = 5
    Me.txeDataIdent.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
    '
    'cmdLimpaFicha
    '
    Me.cmdLimpaFicha.BackColor = System.Drawing.SystemColors.Control
    Me.cmdLimpaFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdLimpaFicha.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdLimpaFicha.Location = New System.Drawing.Point(521, 408)
    Me.cmdLimpaFicha.Name = "cmdLimpaFicha"
    Me.cmdLimpaFicha.Size = New System.Drawing.Size(81, 22)
    Me.cmdLimpaFicha.TabIndex = 14
    Me.cmdLimpaFicha.TabStop = False
    Me.cmdLimpaFicha.Text = "Limpa Ficha"
    Me.cmdLimpaFicha.UseVisualStyleBackColor = False
    '
    'cmdCopiaFicha
    '
    Me.cmdCopiaFicha.BackColor = System.Drawing.SystemColors.Control
    Me.cmdCopiaFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdCopiaFicha.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdCopiaFicha.Location = New System.Drawing.Point(521, 440)
    Me.cmdCopiaFicha.Name = "cmdCopiaFicha"
    Me.cmdCopiaFicha.Size = New System.Drawing.Size(81, 22)
    Me.cmdCopiaFicha.TabIndex = 13
    Me.cmdCopiaFicha.TabStop = False
    Me.cmdCopiaFicha.Text = "Copia Ficha"
    Me.cmdCopiaFicha.UseVisualStyleBackColor = False
    '
    'cmdExecuta
    '
    Me.cmdExecuta.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExecuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdExecuta.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExecuta.Location = New System.Drawing.Point(530, 352)
    Me.cmdExecuta.Name = "cmdExecuta"
    Me.cmdExecuta.Size = New System.Drawing.Size(66, 22)
    Me.cmdExecuta.TabIndex = 12
    Me.cmdExecuta.Text = "E&xecuta"
    Me.cmdExecuta.UseVisualStyleBackColor = False
    '
    'cmdVerifica
    '
    Me.cmdVerifica.BackColor = System.Drawing.SystemColors.Control
    Me.cmdVerifica.Enabled = False
    Me.cmdVerifica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdVerifica.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdVerifica.Location = New System.Drawing.Point(530, 312)
    Me.cmdVerifica.Name = "cmdVerifica"
    Me.cmdVerifica.Size = New System.Drawing.Size(66, 22)
    Me.cmdVerifica.TabIndex = 11
    Me.cmdVerifica.Text = "&Verifica"
    Me.cmdVerifica.UseVisualStyleBackColor = False
    '
    'txDescr
    '
    Me.txDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txDescr.Location = New System.Drawing.Point(180, 96)
    Me.txDescr.MaxLength = 30
    Me.txDescr.Name = "txDescr"
    Me.txDescr.Size = New System.Drawing.Size(419, 20)
    Me.txDescr.TabIndex = 2
    '
    'txCdIdent
    '
    Me.txCdIdent.Enabled = False
    Me.txCdIdent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCdIdent.Location = New System.Drawing.Point(80, 96)
    Me.txCdIdent.Name = "txCdIdent"
    Me.txCdIdent.Size = New System.Drawing.Size(65, 20)
    Me.txCdIdent.TabIndex = 1
    '
    'txCdEvento
    '
    Me.txCdEvento.Enabled = False
    Me.txCdEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txCdEvento.Location = New System.Drawing.Point(80, 144)
    Me.txCdEvento.Name = "txCdEvento"
    Me.txCdEvento.Size = New System.Drawing.Size(65, 20)
    Me.txCdEvento.TabIndex = 6
    '
    'SSTab1
    '
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
    Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
    Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
    Me.SSTab1.Location = New System.Drawing.Point(16, 260)
    Me.SSTab1.Multiline = True
    Me.SSTab1.Name = "SSTab1"
    Me.SSTab1.SelectedIndex = 0
    Me.SSTab1.ShowToolTips = True
    Me.SSTab1.Size = New System.Drawing.Size(505, 233)
    Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
    Me.SSTab1.Tab = 0
    Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
    Me.SSTab1.TabIndex = 15
    Me.SSTab1.TabMaxWidth = 0.0!
    '
    'SSTab1_TabPage0
    '
    Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage0.Controls.Add(Me.txDenomValor)
    Me.SSTab1_TabPage0.Controls.Add(Me.grAtr)
    Me.SSTab1_TabPage0.Controls.Add(Me.cmdExcluiAtr)
    Me.SSTab1_TabPage0.Controls.Add(Me.cmdIncluiAtr)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label10)
    Me.SSTab1_TabPage0.Controls.Add(Me.Label9)
    Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
    Me.SSTab1_TabPage0.Size = New System.Drawing.Size(497, 205)
    Me.SSTab1_TabPage0.TabIndex = 0
    Me.SSTab1_TabPage0.Text = "Atributos"
    '
    'txDenomValor
    '
    Me.txDenomValor.Enabled = False
    Me.txDenomValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txDenomValor.Location = New System.Drawing.Point(8, 152)
    Me.txDenomValor.Multiline = True
    Me.txDenomValor.Name = "txDenomValor"
    Me.txDenomValor.Size = New System.Drawing.Size(484, 19)
    Me.txDenomValor.TabIndex = 33
    '
    'grAtr
    '
    Me.grAtr.AllowBigSelection = False
    Me.grAtr.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
    Me.grAtr.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
    Me.grAtr.BackColor = System.Drawing.Color.White
    Me.grAtr.BackColorBkg = System.Drawing.Color.Empty
    Me.grAtr.BackColorFixed = System.Drawing.Color.Empty
    Me.grAtr.BackColorSel = System.Drawing.Color.Empty
    Me.grAtr.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
    Me.grAtr.FixedCols = 0
    Me.grAtr.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
    Me.grAtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grAtr.ForeColorFixed = System.Drawing.Color.Empty
    Me.grAtr.ForeColorSel = System.Drawing.Color.Red
    Me.grAtr.FormatString = Nothing
    Me.grAtr.GridColor = System.Drawing.Color.Empty
    Me.grAtr.GridColorFixed = System.Drawing.Color.Empty
    Me.grAtr.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grAtr.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grAtr.GridLineWidth = CType(0, Short)
    Me.grAtr.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
    Me.grAtr.Location = New System.Drawing.Point(8, 8)
    Me.grAtr.Name = "grAtr"
    Me.grAtr.Redraw = False
    Me.grAtr.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
    Me.grAtr.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
    Me.grAtr.Size = New System.Drawing.Size(483, 125)
    Me.grAtr.TabIndex = 24
    '
    'cmdExcluiAtr
    '
    Me.cmdExcluiAtr.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExcluiAtr.Enabled = False
    Me.cmdExcluiAtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdExcluiAtr.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExcluiAtr.Location = New System.Drawing.Point(352, 180)
    Me.cmdExcluiAtr.Name = "cmdExcluiAtr"
    Me.cmdExcluiAtr.Size = New System.Drawing.Size(141, 22)
    Me.cmdExcluiAtr.TabIndex = 23
    Me.cmdExcluiAtr.Text = "&Remove Atributo"
    Me.cmdExcluiAtr.UseVisualStyleBackColor = False
    '
    'cmdIncluiAtr
    '
    Me.cmdIncluiAtr.BackColor = System.Drawing.SystemColors.Control
    Me.cmdIncluiAtr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdIncluiAtr.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdIncluiAtr.Location = New System.Drawing.Point(206, 180)
    Me.cmdIncluiAtr.Name = "cmdIncluiAtr"
    Me.cmdIncluiAtr.Size = New System.Drawing.Size(141, 22)
    Me.cmdIncluiAtr.TabIndex = 22
    Me.cmdIncluiAtr.Text = "Inclui &Atributo"
    Me.cmdIncluiAtr.UseVisualStyleBackColor = False
    '
    'Label10
    '
    Me.Label10.Appearance = VBLibrary.VB6AppearanceConstants.Flat
    Me.Label10.AutoSize = True
    Me.Label10.BackColor = System.Drawing.SystemColors.Window
    Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.Color.Blue
    Me.Label10.Location = New System.Drawing.Point(148, 136)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(172, 13)
    Me.Label10.TabIndex = 35
    Me.Label10.Text = "(clique sobre uma linha de Atributo)"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.BackColor = System.Drawing.SystemColors.Control
    Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Location = New System.Drawing.Point(5, 136)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(133, 13)
    Me.Label9.TabIndex = 34
    Me.Label9.Text = "Descrição da Coluna Valor"
    '
    'SSTab1_TabPage1
    '
    Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
    Me.SSTab1_TabPage1.Controls.Add(Me.Label5)
    Me.SSTab1_TabPage1.Controls.Add(Me.Label6)
    Me.SSTab1_TabPage1.Controls.Add(Me.grFat)
    Me.SSTab1_TabPage1.Controls.Add(Me.txDescrGrau)
    Me.SSTab1_TabPage1.Controls.Add(Me.cmdExcluiFat)
    Me.SSTab1_TabPage1.Controls.Add(Me.cmdIncluiFat)
    Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
    Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
    Me.SSTab1_TabPage1.Size = New System.Drawing.Size(497, 205)
    Me.SSTab1_TabPage1.TabIndex = 1
    Me.SSTab1_TabPage1.Text = "Fatores"
    '
    'Label5
    '
    Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.Flat
    Me.Label5.AutoSize = True
    Me.Label5.BackColor = System.Drawing.SystemColors.Window
    Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.Color.Blue
    Me.Label5.Location = New System.Drawing.Point(114, 108)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(160, 13)
    Me.Label5.TabIndex = 17
    Me.Label5.Text = "(clique sobre uma linha de Fator)"
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.BackColor = System.Drawing.SystemColors.Control
    Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(13, 108)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(96, 13)
    Me.Label6.TabIndex = 20
    Me.Label6.Text = "Descrição do Grau"
    '
    'grFat
    '
    Me.grFat.AllowBigSelection = False
    Me.grFat.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
    Me.grFat.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
    Me.grFat.BackColor = System.Drawing.Color.White
    Me.grFat.BackColorBkg = System.Drawing.Color.Empty
    Me.grFat.BackColorFixed = System.Drawing.Color.Empty
    Me.grFat.BackColorSel = System.Drawing.Color.Empty
    Me.grFat.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
    Me.grFat.FixedCols = 0
    Me.grFat.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
    Me.grFat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.grFat.ForeColorFixed = System.Drawing.Color.Empty
    Me.grFat.ForeColorSel = System.Drawing.Color.Red
    Me.grFat.FormatString = Nothing
    Me.grFat.GridColor = System.Drawing.Color.Empty
    Me.grFat.GridColorFixed = System.Drawing.Color.Empty
    Me.grFat.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grFat.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
    Me.grFat.GridLineWidth = CType(0, Short)
    Me.grFat.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
    Me.grFat.Location = New System.Drawing.Point(8, 8)
    Me.grFat.Name = "grFat"
    Me.grFat.Redraw = False
    Me.grFat.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
    Me.grFat.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
    Me.grFat.Size = New System.Drawing.Size(483, 97)
    Me.grFat.TabIndex = 21
    '
    'txDescrGrau
    '
    Me.txDescrGrau.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txDescrGrau.Location = New System.Drawing.Point(8, 132)
    Me.txDescrGrau.Multiline = True
    Me.txDescrGrau.Name = "txDescrGrau"
    Me.txDescrGrau.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
    Me.txDescrGrau.Size = New System.Drawing.Size(483, 41)
    Me.txDescrGrau.TabIndex = 16
    '
    'cmdExcluiFat
    '
    Me.cmdExcluiFat.BackColor = System.Drawing.SystemColors.Control
    Me.cmdExcluiFat.Enabled = False
    Me.cmdExcluiFat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdExcluiFat.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdExcluiFat.Location = New System.Drawing.Point(350, 180)
    Me.cmdExcluiFat.Name = "cmdExcluiFat"
    Me.cmdExcluiFat.Size = New System.Drawing.Size(142, 22)
    Me.cmdExcluiFat.TabIndex = 18
    Me.cmdExcluiFat.Text = "Remove &Fator"
    Me.cmdExcluiFat.UseVisualStyleBackColor = False
    '
    'cmdIncluiFat
    '
    Me.cmdIncluiFat.BackColor = System.Drawing.SystemColors.Control
    Me.cmdIncluiFat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmdIncluiFat.ForeColor = System.Drawing.SystemColors.ControlText
    Me.cmdIncluiFat.Location = New System.Drawing.Point(204, 180)
    Me.cmdIncluiFat.Name = "cmdIncluiFat"
    Me.cmdIncluiFat.Size = New System.Drawing.Size(143, 22)
    Me.cmdIncluiFat.TabIndex = 19
    Me.cmdIncluiFat.Text = "I&nclui Fator"
    Me.cmdIncluiFat.UseVisualStyleBackColor = False
    '
    'lblCurso
    '
    Me.lblCurso.BackColor = System.Drawing.SystemColors.Control
    Me.lblCurso.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
    Me.lblCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblCurso.ForeColor = System.Drawing.Color.Blue
    Me.lblCurso.Location = New System.Drawing.Point(180, 120)
    Me.lblCurso.Name = "lblCurso"
    Me.lblCurso.Size = New System.Drawing.Size(419, 19)
    Me.lblCurso.TabIndex = 28
    Me.lblCurso.Text = "Curso"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(43, 123)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(34, 13)
    Me.Label1.TabIndex = 27
    Me.Label1.Text = "Curso"
    '
    'Label4
    '
    Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.Flat
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.SystemColors.Window
    Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Label4.Location = New System.Drawing.Point(47, 171)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(30, 13)
    Me.Label4.TabIndex = 10
    Me.Label4.Text = "Data"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(9, 99)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(68, 13)
    Me.Label2.TabIndex = 9
    Me.Label2.Text = "Identificação"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.BackColor = System.Drawing.SystemColors.Control
    Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(36, 147)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(41, 13)
    Me.Label3.TabIndex = 8
    Me.Label3.Text = "Evento"
    '
    'lblEvento
    '
    Me.lblEvento.BackColor = System.Drawing.SystemColors.Control
    Me.lblEvento.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
    Me.lblEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblEvento.ForeColor = System.Drawing.Color.Blue
    Me.lblEvento.Location = New System.Drawing.Point(180, 144)
    Me.lblEvento.Name = "lblEvento"
    Me.lblEvento.Size = New System.Drawing.Size(419, 19)
    Me.lblEvento.TabIndex = 7
    Me.lblEvento.Text = "Evento"
    '
    'f77Selecao
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.AutoSize = True
    Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
    Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
    Me.ClientSize = New System.Drawing.Size(609, 524)
    Me.Controls.Add(Me.stBar)
    Me.Controls.Add(Me.CRTBAR1)
    Me.Controls.Add(Me.Picture1)
    Me.Controls.Add(Me.FrameCargo)
    Me.Controls.Add(Me.cmdPlist_002)
    Me.Controls.Add(Me.txCdCurso)
    Me.Controls.Add(Me.cmdPlist_001)
    Me.Controls.Add(Me.cmdPlist_000)
    Me.Controls.Add(Me.PL1)
    Me.Controls.Add(Me.txeDataIdent)
    Me.Controls.Add(Me.cmdLimpaFicha)
    Me.Controls.Add(Me.cmdCopiaFicha)
    Me.Controls.Add(Me.cmdExecuta)
    Me.Controls.Add(Me.cmdVerifica)
    Me.Controls.Add(Me.txDescr)
    Me.Controls.Add(Me.txCdIdent)
    Me.Controls.Add(Me.txCdEvento)
    Me.Controls.Add(Me.SSTab1)
    Me.Controls.Add(Me.lblCurso)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.lblEvento)
    Me.Controls.Add(Me.stBar_Control)
    Me.HelpContextID = 80205000
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(31, 25)
    Me.MaxButton = False
    Me.MDIChild = True
    Me.Name = "f77Selecao"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Seleção de Participantes"
    Me.FrameCargo.ResumeLayout(False)
    Me.FrameCargo.PerformLayout()
    CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Picture1.ResumeLayout(False)
    Me.Picture1.PerformLayout()
    CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
    Me.stBar_Control.ResumeLayout(False)
    Me.stBar_Control.PerformLayout()
    CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SSTab1.ResumeLayout(False)
    Me.SSTab1_TabPage0.ResumeLayout(False)
    Me.SSTab1_TabPage0.PerformLayout()
    CType(Me.grAtr, System.ComponentModel.ISupportInitialize).EndInit()
    Me.SSTab1_TabPage1.ResumeLayout(False)
    Me.SSTab1_TabPage1.PerformLayout()
    CType(Me.grFat, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
#End Region
End Class

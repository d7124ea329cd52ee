Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class fPlanoCapSuplemento
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_000, cmdPLst_001})
		MyBase.ObjectIsInitializing = False
	End Sub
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
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fPlanoCapSuplemento))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label37 = New VBLibrary.VB6Label()
        Me.Label38 = New VBLibrary.VB6Label()
        Me.cmdAtualiza = New VBLibrary.VB6CommandButton()
        Me.cmdOperacao = New VBLibrary.VB6CommandButton()
        Me.cbNroVersao = New VBLibrary.VB6ComboBox()
        Me.txValor = New VBLibrary.VB6TextBox()
        Me.grLotac = New VBLibrary.VB6MSFlexGrid()
        Me.frLotacao = New VBLibrary.VB6Frame()
        Me.cmdBusca = New VBLibrary.VB6CommandButton()
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
        Me.txLotacI = New VBLibrary.VB6TextBox()
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
        Me.txLotacF = New VBLibrary.VB6TextBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblLotacInicial = New VBLibrary.VB6Label()
        Me.lblLotacFinal = New VBLibrary.VB6Label()
        Me.stBar = New VBLibrary.VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblSaldoTotal = New VBLibrary.VB6Label()
        Me.lblSaldoSup = New VBLibrary.VB6Label()
        Me.lblTotSupReal = New VBLibrary.VB6Label()
        Me.lblTotalSup = New VBLibrary.VB6Label()
        Me.lblTotOrcReal = New VBLibrary.VB6Label()
        Me.lblTotalOrc = New VBLibrary.VB6Label()
        Me.lblSaldoOrc = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grLotac, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frLotacao.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.Picture1.Controls.Add(Me.Label37)
        Me.Picture1.Controls.Add(Me.Label38)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(670, 45)
        Me.Picture1.TabIndex = 25
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.SystemColors.Control
        Me.Label37.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(12, 4)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(142, 13)
        Me.Label37.TabIndex = 27
        Me.Label37.Text = "Planos de Capacitação "
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(28, 24)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(205, 13)
        Me.Label38.TabIndex = 26
        Me.Label38.Text = "Suplementação do plano de capacitação."
        '
        'cmdAtualiza
        '
        Me.cmdAtualiza.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtualiza.Enabled = False
        Me.cmdAtualiza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtualiza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtualiza.Location = New System.Drawing.Point(587, 141)
        Me.cmdAtualiza.Name = "cmdAtualiza"
        Me.cmdAtualiza.Size = New System.Drawing.Size(77, 22)
        Me.cmdAtualiza.TabIndex = 24
        Me.cmdAtualiza.Text = "&Atualiza"
        Me.cmdAtualiza.UseVisualStyleBackColor = False
        '
        'cmdOperacao
        '
        Me.cmdOperacao.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOperacao.Enabled = False
        Me.cmdOperacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOperacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOperacao.Location = New System.Drawing.Point(208, 108)
        Me.cmdOperacao.Name = "cmdOperacao"
        Me.cmdOperacao.Size = New System.Drawing.Size(89, 22)
        Me.cmdOperacao.TabIndex = 23
        Me.cmdOperacao.Text = "Status"
        Me.cmdOperacao.UseVisualStyleBackColor = False
        '
        'cbNroVersao
        '
        Me.cbNroVersao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNroVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbNroVersao.Location = New System.Drawing.Point(145, 108)
        Me.cbNroVersao.Name = "cbNroVersao"
        Me.cbNroVersao.Size = New System.Drawing.Size(49, 21)
        Me.cbNroVersao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbNroVersao.TabIndex = 0
        '
        'txValor
        '
        Me.txValor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValor.Location = New System.Drawing.Point(32, 468)
        Me.txValor.MaxLength = 12
        Me.txValor.Multiline = True
        Me.txValor.Name = "txValor"
        Me.txValor.Size = New System.Drawing.Size(90, 19)
        Me.txValor.TabIndex = 13
        Me.txValor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txValor.Visible = False
        '
        'grLotac
        '
        Me.grLotac.AllowBigSelection = False
        Me.grLotac.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grLotac.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grLotac.BackColorBkg = System.Drawing.Color.Empty
        Me.grLotac.BackColorFixed = System.Drawing.Color.Empty
        Me.grLotac.BackColorSel = System.Drawing.Color.Empty
        Me.grLotac.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grLotac.Enabled = False
        Me.grLotac.FixedCols = 0
        Me.grLotac.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grLotac.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grLotac.ForeColorFixed = System.Drawing.Color.Empty
        Me.grLotac.ForeColorSel = System.Drawing.Color.Red
        Me.grLotac.FormatString = Nothing
        Me.grLotac.GridColor = System.Drawing.Color.Empty
        Me.grLotac.GridColorFixed = System.Drawing.Color.Empty
        Me.grLotac.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grLotac.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grLotac.GridLineWidth = 0
        Me.grLotac.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grLotac.Location = New System.Drawing.Point(4, 216)
        Me.grLotac.Name = "grLotac"
        Me.grLotac.Redraw = False
        Me.grLotac.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grLotac.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grLotac.Size = New System.Drawing.Size(659, 209)
        Me.grLotac.TabIndex = 6
        '
        'frLotacao
        '
        Me.frLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.frLotacao.Controls.Add(Me.cmdBusca)
        Me.frLotacao.Controls.Add(Me.cmdPLst_000)
        Me.frLotacao.Controls.Add(Me.txLotacI)
        Me.frLotacao.Controls.Add(Me.cmdPLst_001)
        Me.frLotacao.Controls.Add(Me.txLotacF)
        Me.frLotacao.Controls.Add(Me.Label2)
        Me.frLotacao.Controls.Add(Me.Label4)
        Me.frLotacao.Controls.Add(Me.lblLotacInicial)
        Me.frLotacao.Controls.Add(Me.lblLotacFinal)
        Me.frLotacao.Enabled = False
        Me.frLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frLotacao.Location = New System.Drawing.Point(4, 136)
        Me.frLotacao.Name = "frLotacao"
        Me.frLotacao.Size = New System.Drawing.Size(577, 73)
        Me.frLotacao.TabIndex = 8
        Me.frLotacao.TabStop = False
        Me.frLotacao.Text = "Intervalo de lotações para seleção:"
        '
        'cmdBusca
        '
        Me.cmdBusca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBusca.Enabled = False
        Me.cmdBusca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBusca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBusca.Location = New System.Drawing.Point(501, 44)
        Me.cmdBusca.Name = "cmdBusca"
        Me.cmdBusca.Size = New System.Drawing.Size(68, 21)
        Me.cmdBusca.TabIndex = 5
        Me.cmdBusca.Text = "&Busca"
        Me.cmdBusca.UseVisualStyleBackColor = False
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(189, 19)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 3
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txLotacI
        '
        Me.txLotacI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacI.Location = New System.Drawing.Point(52, 20)
        Me.txLotacI.MaxLength = 17
        Me.txLotacI.Name = "txLotacI"
        Me.txLotacI.Size = New System.Drawing.Size(133, 20)
        Me.txLotacI.TabIndex = 1
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(189, 43)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 4
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txLotacF
        '
        Me.txLotacF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacF.Location = New System.Drawing.Point(52, 44)
        Me.txLotacF.MaxLength = 17
        Me.txLotacF.Name = "txLotacF"
        Me.txLotacF.Size = New System.Drawing.Size(133, 20)
        Me.txLotacF.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Inicial"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(20, 47)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Final"
        '
        'lblLotacInicial
        '
        Me.lblLotacInicial.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacInicial.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLotacInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacInicial.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacInicial.Location = New System.Drawing.Point(216, 23)
        Me.lblLotacInicial.Name = "lblLotacInicial"
        Me.lblLotacInicial.Size = New System.Drawing.Size(282, 15)
        Me.lblLotacInicial.TabIndex = 10
        Me.lblLotacInicial.Text = "LotacInicial"
        '
        'lblLotacFinal
        '
        Me.lblLotacFinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacFinal.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLotacFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacFinal.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacFinal.Location = New System.Drawing.Point(216, 47)
        Me.lblLotacFinal.Name = "lblLotacFinal"
        Me.lblLotacFinal.Size = New System.Drawing.Size(278, 15)
        Me.lblLotacFinal.TabIndex = 9
        Me.lblLotacFinal.Text = "LotacFinal"
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 83)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.AutoSize = False
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.None
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3, Me.stBar_Panel4, Me.stBar_Panel5, Me.stBar_Panel6})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 83)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(605, 22)
        Me.stBar_Control.TabIndex = 7
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "950" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código do Plano de Capacitação"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = True
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "650" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Versão/Revisão do Plano"
        '
        'stBar_Panel3
        '
        Me.stBar_Panel3.AutoSize = False
        Me.stBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel3.DoubleClickEnabled = True
        Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.Name = "stBar_Panel3"
        Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel3.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Denominação do Plano"
        '
        'stBar_Panel4
        '
        Me.stBar_Panel4.AutoSize = False
        Me.stBar_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel4.DoubleClickEnabled = True
        Me.stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.Name = "stBar_Panel4"
        Me.stBar_Panel4.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel4.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1215" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel4.ToolTipText = "Data de Início"
        '
        'stBar_Panel5
        '
        Me.stBar_Panel5.AutoSize = False
        Me.stBar_Panel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel5.DoubleClickEnabled = True
        Me.stBar_Panel5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel5.Name = "stBar_Panel5"
        Me.stBar_Panel5.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel5.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1215" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel5.ToolTipText = "Data de Término"
        '
        'stBar_Panel6
        '
        Me.stBar_Panel6.AutoSize = False
        Me.stBar_Panel6.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel6.DoubleClickEnabled = True
        Me.stBar_Panel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel6.Name = "stBar_Panel6"
        Me.stBar_Panel6.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel6.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1215" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel6.ToolTipText = "Status da Suplementação"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(8, 464)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 27
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(670, 39)
        Me.CRTBAR1.TabIndex = 28
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(7, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(132, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Versão da Suplementação"
        '
        'lblSaldoTotal
        '
        Me.lblSaldoTotal.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldoTotal.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblSaldoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoTotal.ForeColor = System.Drawing.Color.Blue
        Me.lblSaldoTotal.Location = New System.Drawing.Point(556, 472)
        Me.lblSaldoTotal.Name = "lblSaldoTotal"
        Me.lblSaldoTotal.Size = New System.Drawing.Size(89, 17)
        Me.lblSaldoTotal.TabIndex = 21
        Me.lblSaldoTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSaldoSup
        '
        Me.lblSaldoSup.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldoSup.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblSaldoSup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoSup.ForeColor = System.Drawing.Color.Blue
        Me.lblSaldoSup.Location = New System.Drawing.Point(556, 452)
        Me.lblSaldoSup.Name = "lblSaldoSup"
        Me.lblSaldoSup.Size = New System.Drawing.Size(89, 17)
        Me.lblSaldoSup.TabIndex = 20
        Me.lblSaldoSup.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotSupReal
        '
        Me.lblTotSupReal.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotSupReal.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblTotSupReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotSupReal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotSupReal.Location = New System.Drawing.Point(556, 432)
        Me.lblTotSupReal.Name = "lblTotSupReal"
        Me.lblTotSupReal.Size = New System.Drawing.Size(89, 17)
        Me.lblTotSupReal.TabIndex = 19
        Me.lblTotSupReal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalSup
        '
        Me.lblTotalSup.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalSup.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblTotalSup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalSup.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalSup.Location = New System.Drawing.Point(464, 432)
        Me.lblTotalSup.Name = "lblTotalSup"
        Me.lblTotalSup.Size = New System.Drawing.Size(89, 17)
        Me.lblTotalSup.TabIndex = 18
        Me.lblTotalSup.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotOrcReal
        '
        Me.lblTotOrcReal.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotOrcReal.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblTotOrcReal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotOrcReal.ForeColor = System.Drawing.Color.Blue
        Me.lblTotOrcReal.Location = New System.Drawing.Point(372, 432)
        Me.lblTotOrcReal.Name = "lblTotOrcReal"
        Me.lblTotOrcReal.Size = New System.Drawing.Size(89, 17)
        Me.lblTotOrcReal.TabIndex = 17
        Me.lblTotOrcReal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTotalOrc
        '
        Me.lblTotalOrc.BackColor = System.Drawing.SystemColors.Control
        Me.lblTotalOrc.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblTotalOrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalOrc.ForeColor = System.Drawing.Color.Blue
        Me.lblTotalOrc.Location = New System.Drawing.Point(280, 432)
        Me.lblTotalOrc.Name = "lblTotalOrc"
        Me.lblTotalOrc.Size = New System.Drawing.Size(89, 17)
        Me.lblTotalOrc.TabIndex = 16
        Me.lblTotalOrc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSaldoOrc
        '
        Me.lblSaldoOrc.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldoOrc.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
        Me.lblSaldoOrc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldoOrc.ForeColor = System.Drawing.Color.Blue
        Me.lblSaldoOrc.Location = New System.Drawing.Point(372, 452)
        Me.lblSaldoOrc.Name = "lblSaldoOrc"
        Me.lblSaldoOrc.Size = New System.Drawing.Size(89, 17)
        Me.lblSaldoOrc.TabIndex = 15
        Me.lblSaldoOrc.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(4, 432)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(268, 29)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Para editar o Valor Suplementar, clique na linha correspondente"
        '
        'fPlanoCapSuplemento
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(670, 500)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdAtualiza)
        Me.Controls.Add(Me.cmdOperacao)
        Me.Controls.Add(Me.cbNroVersao)
        Me.Controls.Add(Me.txValor)
        Me.Controls.Add(Me.grLotac)
        Me.Controls.Add(Me.frLotacao)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblSaldoTotal)
        Me.Controls.Add(Me.lblSaldoSup)
        Me.Controls.Add(Me.lblTotSupReal)
        Me.Controls.Add(Me.lblTotalSup)
        Me.Controls.Add(Me.lblTotOrcReal)
        Me.Controls.Add(Me.lblTotalOrc)
        Me.Controls.Add(Me.lblSaldoOrc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 80201300
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fPlanoCapSuplemento"
        Me.Text = "Suplementação do Plano de Capacitação"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grLotac, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frLotacao.ResumeLayout(False)
        Me.frLotacao.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label37 As VBLibrary.VB6Label
	Public WithEvents Label38 As VBLibrary.VB6Label
	Public WithEvents cmdAtualiza As VBLibrary.VB6CommandButton
	Public WithEvents cmdOperacao As VBLibrary.VB6CommandButton
	Public WithEvents cbNroVersao As VBLibrary.VB6ComboBox
	Public WithEvents txValor As VBLibrary.VB6TextBox
	Public WithEvents grLotac As VBLibrary.VB6MSFlexGrid
	Public WithEvents frLotacao As VBLibrary.VB6Frame
	Public WithEvents cmdBusca As VBLibrary.VB6CommandButton
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
	Public WithEvents txLotacI As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
	Public WithEvents txLotacF As VBLibrary.VB6TextBox
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents lblLotacInicial As VBLibrary.VB6Label
	Public WithEvents lblLotacFinal As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents lblSaldoTotal As VBLibrary.VB6Label
    Public WithEvents lblSaldoSup As VBLibrary.VB6Label
	Public WithEvents lblTotSupReal As VBLibrary.VB6Label
    Public WithEvents lblTotalSup As VBLibrary.VB6Label
	Public WithEvents lblTotOrcReal As VBLibrary.VB6Label
    Public WithEvents lblTotalOrc As VBLibrary.VB6Label
    Public WithEvents lblSaldoOrc As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel6 As System.Windows.Forms.ToolStripStatusLabel
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Participantes
#Region "Windows Form Designer generated code "
    Public opCand As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        Me.opCand = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {Me.opCand_001, Me.opCand_000})
        Me.cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {Me.cmdPlist_001, Me.cmdPlist_002, Me.cmdPlist_000})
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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Participantes))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.grPart = New VBLibrary.VB6MSFlexGrid
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.cmdSelColetiva = New VBLibrary.VB6CommandButton
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.opCand_001 = New VBLibrary.VB6OptionButton
        Me.opCand_000 = New VBLibrary.VB6OptionButton
        Me.cbEmpresa = New VBLibrary.VB6ComboBox
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.cbSituacao = New VBLibrary.VB6ComboBox
        Me.chkDadosTodos = New VBLibrary.VB6CheckBox
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton
        Me.txAproveitam = New VBLibrary.VB6TextBox
        Me.Label10 = New VBLibrary.VB6Label
        Me.lblLotacao = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.lblImport = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.lblConceito = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.cmdPlist_002 = New VBLibrary.VB6CommandButton
        Me.txCodCurso = New VBLibrary.VB6TextBox
        Me.PL1 = New CRPLst80.PL
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton
        Me.txCdEvento = New VBLibrary.VB6TextBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label3 = New VBLibrary.VB6Label
        Me.lblRateio = New VBLibrary.VB6Label
        Me.lblNroPart = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.lblTitCusto = New VBLibrary.VB6Label
        Me.lblCustoTotal = New VBLibrary.VB6Label
        Me.lblTitEvento = New VBLibrary.VB6Label
        Me.lblCurso = New VBLibrary.VB6Label
        Me.lblEvento = New VBLibrary.VB6Label
        Me.lblTitCurso = New VBLibrary.VB6Label
        Me.cmdDocumentos = New VBLibrary.VB6CommandButton
        Me.chkHabilitados = New VBLibrary.VB6CheckBox
        Me.cmdReabTurma = New VBLibrary.VB6CommandButton
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grPart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frEdicao.SuspendLayout()
        Me.Frame2.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(573, 45)
        Me.Picture1.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(173, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Participantes de Treinamento"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(351, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Inclui ou remove Colaboradores que devem participar de um treinamento."
        '
        'grPart
        '
        Me.grPart.AllowBigSelection = False
        Me.grPart.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grPart.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grPart.BackColorBkg = System.Drawing.Color.Empty
        Me.grPart.BackColorFixed = System.Drawing.Color.Empty
        Me.grPart.BackColorSel = System.Drawing.Color.Empty
        Me.grPart.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grPart.Enabled = False
        Me.grPart.FixedCols = 0
        Me.grPart.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grPart.ForeColorFixed = System.Drawing.Color.Empty
        Me.grPart.ForeColorSel = System.Drawing.Color.Red
        Me.grPart.FormatString = Nothing
        Me.grPart.GridColor = System.Drawing.Color.Empty
        Me.grPart.GridColorFixed = System.Drawing.Color.Empty
        Me.grPart.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grPart.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grPart.GridLineWidth = 0
        Me.grPart.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grPart.Location = New System.Drawing.Point(8, 140)
        Me.grPart.Name = "grPart"
        Me.grPart.Redraw = False
        Me.grPart.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grPart.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grPart.Size = New System.Drawing.Size(557, 185)
        Me.grPart.TabIndex = 8
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.cmdSelColetiva)
        Me.frEdicao.Controls.Add(Me.Frame2)
        Me.frEdicao.Controls.Add(Me.cbEmpresa)
        Me.frEdicao.Controls.Add(Me.CRMATR1)
        Me.frEdicao.Controls.Add(Me.cbSituacao)
        Me.frEdicao.Controls.Add(Me.chkDadosTodos)
        Me.frEdicao.Controls.Add(Me.cmdPlist_001)
        Me.frEdicao.Controls.Add(Me.txAproveitam)
        Me.frEdicao.Controls.Add(Me.Label10)
        Me.frEdicao.Controls.Add(Me.lblLotacao)
        Me.frEdicao.Controls.Add(Me.Label8)
        Me.frEdicao.Controls.Add(Me.lblImport)
        Me.frEdicao.Controls.Add(Me.Label6)
        Me.frEdicao.Controls.Add(Me.lblConceito)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(8, 364)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(557, 197)
        Me.frEdicao.TabIndex = 9
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<>"
        '
        'cmdSelColetiva
        '
        Me.cmdSelColetiva.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelColetiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelColetiva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelColetiva.Location = New System.Drawing.Point(414, 165)
        Me.cmdSelColetiva.Name = "cmdSelColetiva"
        Me.cmdSelColetiva.Size = New System.Drawing.Size(136, 23)
        Me.cmdSelColetiva.TabIndex = 40
        Me.cmdSelColetiva.Text = "Seleção Coletiva"
        Me.cmdSelColetiva.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opCand_001)
        Me.Frame2.Controls.Add(Me.opCand_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(345, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(204, 31)
        Me.Frame2.TabIndex = 33
        Me.Frame2.TabStop = False
        '
        'opCand_001
        '
        Me.opCand_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCand_001.Checked = True
        Me.opCand_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCand_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCand_001.Location = New System.Drawing.Point(116, 10)
        Me.opCand_001.Name = "opCand_001"
        Me.opCand_001.Size = New System.Drawing.Size(81, 17)
        Me.opCand_001.TabIndex = 35
        Me.opCand_001.TabStop = True
        Me.opCand_001.Text = "Candidato"
        Me.opCand_001.UseVisualStyleBackColor = False
        '
        'opCand_000
        '
        Me.opCand_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCand_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCand_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCand_000.Location = New System.Drawing.Point(12, 10)
        Me.opCand_000.Name = "opCand_000"
        Me.opCand_000.Size = New System.Drawing.Size(88, 16)
        Me.opCand_000.TabIndex = 34
        Me.opCand_000.TabStop = True
        Me.opCand_000.Text = "Colaborador"
        Me.opCand_000.UseVisualStyleBackColor = False
        '
        'cbEmpresa
        '
        Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresa.Location = New System.Drawing.Point(64, 16)
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(269, 21)
        Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbEmpresa.TabIndex = 31
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(10, 39)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(540, 76)
        Me.CRMATR1.TabIndex = 23
        '
        'cbSituacao
        '
        Me.cbSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSituacao.Location = New System.Drawing.Point(64, 120)
        Me.cbSituacao.Name = "cbSituacao"
        Me.cbSituacao.Size = New System.Drawing.Size(165, 21)
        Me.cbSituacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbSituacao.TabIndex = 19
        '
        'chkDadosTodos
        '
        Me.chkDadosTodos.BackColor = System.Drawing.SystemColors.Control
        Me.chkDadosTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDadosTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDadosTodos.Location = New System.Drawing.Point(415, 145)
        Me.chkDadosTodos.Name = "chkDadosTodos"
        Me.chkDadosTodos.Size = New System.Drawing.Size(133, 16)
        Me.chkDadosTodos.TabIndex = 18
        Me.chkDadosTodos.Text = "Atualiza toda a lista"
        Me.chkDadosTodos.UseVisualStyleBackColor = False
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(96, 143)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 17
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'txAproveitam
        '
        Me.txAproveitam.Enabled = False
        Me.txAproveitam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAproveitam.Location = New System.Drawing.Point(64, 144)
        Me.txAproveitam.MaxLength = 15
        Me.txAproveitam.Name = "txAproveitam"
        Me.txAproveitam.Size = New System.Drawing.Size(29, 20)
        Me.txAproveitam.TabIndex = 16
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(13, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(48, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Empresa"
        '
        'lblLotacao
        '
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(64, 168)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(333, 17)
        Me.lblLotacao.TabIndex = 26
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(15, 170)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Lotação"
        '
        'lblImport
        '
        Me.lblImport.BackColor = System.Drawing.SystemColors.Control
        Me.lblImport.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImport.ForeColor = System.Drawing.Color.Red
        Me.lblImport.Location = New System.Drawing.Point(236, 121)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(313, 20)
        Me.lblImport.TabIndex = 24
        Me.lblImport.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 123)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Situação"
        '
        'lblConceito
        '
        Me.lblConceito.BackColor = System.Drawing.SystemColors.Control
        Me.lblConceito.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblConceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblConceito.ForeColor = System.Drawing.Color.Blue
        Me.lblConceito.Location = New System.Drawing.Point(123, 148)
        Me.lblConceito.Name = "lblConceito"
        Me.lblConceito.Size = New System.Drawing.Size(281, 13)
        Me.lblConceito.TabIndex = 21
        Me.lblConceito.Text = "Conceito"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(13, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Conceito"
        '
        'cmdPlist_002
        '
        Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_002.Location = New System.Drawing.Point(144, 87)
        Me.cmdPlist_002.Name = "cmdPlist_002"
        Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
        Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_002.TabIndex = 2
        Me.cmdPlist_002.Text = "..."
        Me.cmdPlist_002.UseVisualStyleBackColor = False
        '
        'txCodCurso
        '
        Me.txCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCurso.Location = New System.Drawing.Point(57, 88)
        Me.txCodCurso.Name = "txCodCurso"
        Me.txCodCurso.Size = New System.Drawing.Size(81, 20)
        Me.txCodCurso.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(552, 96)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 29
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Enabled = False
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(144, 111)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 3
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txCdEvento
        '
        Me.txCdEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdEvento.Location = New System.Drawing.Point(57, 112)
        Me.txCdEvento.Name = "txCdEvento"
        Me.txCdEvento.Size = New System.Drawing.Size(81, 20)
        Me.txCdEvento.TabIndex = 1
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(573, 39)
        Me.CRTBAR1.TabIndex = 27
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(391, 569)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Rateio Individual"
        '
        'lblRateio
        '
        Me.lblRateio.BackColor = System.Drawing.SystemColors.Control
        Me.lblRateio.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblRateio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRateio.Location = New System.Drawing.Point(484, 568)
        Me.lblRateio.Name = "lblRateio"
        Me.lblRateio.Size = New System.Drawing.Size(81, 17)
        Me.lblRateio.TabIndex = 14
        Me.lblRateio.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNroPart
        '
        Me.lblNroPart.BackColor = System.Drawing.SystemColors.Control
        Me.lblNroPart.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblNroPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroPart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNroPart.Location = New System.Drawing.Point(301, 567)
        Me.lblNroPart.Name = "lblNroPart"
        Me.lblNroPart.Size = New System.Drawing.Size(81, 17)
        Me.lblNroPart.TabIndex = 13
        Me.lblNroPart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(192, 568)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(106, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Nro. de Participantes"
        '
        'lblTitCusto
        '
        Me.lblTitCusto.AutoSize = True
        Me.lblTitCusto.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitCusto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitCusto.Location = New System.Drawing.Point(5, 568)
        Me.lblTitCusto.Name = "lblTitCusto"
        Me.lblTitCusto.Size = New System.Drawing.Size(91, 13)
        Me.lblTitCusto.TabIndex = 11
        Me.lblTitCusto.Text = "Custos do Evento"
        '
        'lblCustoTotal
        '
        Me.lblCustoTotal.BackColor = System.Drawing.SystemColors.Control
        Me.lblCustoTotal.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCustoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCustoTotal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCustoTotal.Location = New System.Drawing.Point(99, 567)
        Me.lblCustoTotal.Name = "lblCustoTotal"
        Me.lblCustoTotal.Size = New System.Drawing.Size(81, 17)
        Me.lblCustoTotal.TabIndex = 10
        Me.lblCustoTotal.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTitEvento
        '
        Me.lblTitEvento.AutoSize = True
        Me.lblTitEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitEvento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitEvento.Location = New System.Drawing.Point(8, 112)
        Me.lblTitEvento.Name = "lblTitEvento"
        Me.lblTitEvento.Size = New System.Drawing.Size(41, 13)
        Me.lblTitEvento.TabIndex = 7
        Me.lblTitEvento.Text = "Evento"
        Me.lblTitEvento.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCurso
        '
        Me.lblCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCurso.Location = New System.Drawing.Point(175, 92)
        Me.lblCurso.Name = "lblCurso"
        Me.lblCurso.Size = New System.Drawing.Size(309, 13)
        Me.lblCurso.TabIndex = 6
        Me.lblCurso.Text = "Curso"
        '
        'lblEvento
        '
        Me.lblEvento.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.lblEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblEvento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvento.ForeColor = System.Drawing.Color.Blue
        Me.lblEvento.Location = New System.Drawing.Point(174, 116)
        Me.lblEvento.Name = "lblEvento"
        Me.lblEvento.Size = New System.Drawing.Size(314, 13)
        Me.lblEvento.TabIndex = 5
        Me.lblEvento.Text = "(Código de Identificação)"
        '
        'lblTitCurso
        '
        Me.lblTitCurso.AutoSize = True
        Me.lblTitCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitCurso.Location = New System.Drawing.Point(8, 88)
        Me.lblTitCurso.Name = "lblTitCurso"
        Me.lblTitCurso.Size = New System.Drawing.Size(34, 13)
        Me.lblTitCurso.TabIndex = 4
        Me.lblTitCurso.Text = "Curso"
        Me.lblTitCurso.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdDocumentos
        '
        Me.cmdDocumentos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDocumentos.Enabled = False
        Me.cmdDocumentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDocumentos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDocumentos.Location = New System.Drawing.Point(8, 331)
        Me.cmdDocumentos.Name = "cmdDocumentos"
        Me.cmdDocumentos.Size = New System.Drawing.Size(137, 33)
        Me.cmdDocumentos.TabIndex = 39
        Me.cmdDocumentos.Text = "Lista de Presença (PDF)"
        Me.cmdDocumentos.UseVisualStyleBackColor = False
        '
        'chkHabilitados
        '
        Me.chkHabilitados.BackColor = System.Drawing.SystemColors.Control
        Me.chkHabilitados.Checked = True
        Me.chkHabilitados.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHabilitados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHabilitados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHabilitados.Location = New System.Drawing.Point(362, 116)
        Me.chkHabilitados.Name = "chkHabilitados"
        Me.chkHabilitados.Size = New System.Drawing.Size(204, 17)
        Me.chkHabilitados.TabIndex = 38
        Me.chkHabilitados.Text = "Exibe Somente Eventos Habilitados"
        Me.chkHabilitados.UseVisualStyleBackColor = False
        '
        'cmdReabTurma
        '
        Me.cmdReabTurma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReabTurma.Enabled = False
        Me.cmdReabTurma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReabTurma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReabTurma.Location = New System.Drawing.Point(423, 331)
        Me.cmdReabTurma.Name = "cmdReabTurma"
        Me.cmdReabTurma.Size = New System.Drawing.Size(142, 33)
        Me.cmdReabTurma.TabIndex = 40
        Me.cmdReabTurma.Text = "Reabertura de Turma"
        Me.cmdReabTurma.UseVisualStyleBackColor = False
        '
        'f76Participantes
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(573, 590)
        Me.Controls.Add(Me.cmdReabTurma)
        Me.Controls.Add(Me.cmdDocumentos)
        Me.Controls.Add(Me.chkHabilitados)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.grPart)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.cmdPlist_002)
        Me.Controls.Add(Me.txCodCurso)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.cmdPlist_000)
        Me.Controls.Add(Me.txCdEvento)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblRateio)
        Me.Controls.Add(Me.lblNroPart)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblTitCusto)
        Me.Controls.Add(Me.lblCustoTotal)
        Me.Controls.Add(Me.lblTitEvento)
        Me.Controls.Add(Me.lblCurso)
        Me.Controls.Add(Me.lblEvento)
        Me.Controls.Add(Me.lblTitCurso)
        Me.HelpContextID = 80203000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(88, 54)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76Participantes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8202000"
        Me.Text = "Treinamentos"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grPart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents grPart As VBLibrary.VB6MSFlexGrid
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opCand_001 As VBLibrary.VB6OptionButton
    Public WithEvents opCand_000 As VBLibrary.VB6OptionButton
    Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents cbSituacao As VBLibrary.VB6ComboBox
    Public WithEvents chkDadosTodos As VBLibrary.VB6CheckBox
    Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
    Public WithEvents txAproveitam As VBLibrary.VB6TextBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblLotacao As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents lblImport As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents lblConceito As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
    Public WithEvents txCodCurso As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCdEvento As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblRateio As VBLibrary.VB6Label
    Public WithEvents lblNroPart As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents lblTitCusto As VBLibrary.VB6Label
    Public WithEvents lblCustoTotal As VBLibrary.VB6Label
    Public WithEvents lblTitEvento As VBLibrary.VB6Label
    Public WithEvents lblCurso As VBLibrary.VB6Label
    Public WithEvents lblEvento As VBLibrary.VB6Label
    Public WithEvents lblTitCurso As VBLibrary.VB6Label
    Public WithEvents cmdDocumentos As VBLibrary.VB6CommandButton
    Public WithEvents chkHabilitados As VBLibrary.VB6CheckBox
    Public WithEvents cmdReabTurma As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelColetiva As VBLibrary.VB6CommandButton
#End Region
End Class

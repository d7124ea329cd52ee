Imports VBLibrary

Partial Class f76RelatColabNaoTreinadosDP
    Inherits VBLibrary.VB6Form

#Region "Código gerado pelo Windows Form Designer"
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76RelatColabNaoTreinadosDP))
        Me.frDataValidade = New VB6Frame
        Me.mskDataValidade = New VB6MaskEdBox
        Me.Label6 = New VB6Label
        Me.frDataCurso = New VB6Frame
        Me.mskDtCursoI = New VB6MaskEdBox
        Me.mskDtCursoF = New VB6MaskEdBox
        Me.Label5 = New VB6Label
        Me.Label4 = New VB6Label
        Me.Frame3 = New VB6Frame
        Me.mskDtAdmI = New VB6MaskEdBox
        Me.mskDtAdmF = New VB6MaskEdBox
        Me.Label2 = New VB6Label
        Me.Label1 = New VB6Label
        Me.CRMATR1 = New CRSelMat80.CRMATR
        Me.Picture1 = New VB6PictureBox
        Me.Label8 = New VB6Label
        Me.Label3 = New VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.SSTabFiltros = New VB6SSTab
        Me.SSTabFiltros_TabPage0 = New System.Windows.Forms.TabPage
        Me.SSTab1 = New VB6SSTab
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
        Me.Frame2 = New VB6Frame
        Me.opColNTrein_001 = New VB6OptionButton
        Me.opColNTrein_000 = New VB6OptionButton
        Me.opColNTrein_002 = New VB6OptionButton
        Me.opColNTrein_003 = New VB6OptionButton
        Me.opColNTrein_004 = New VB6OptionButton
        Me.opColNTrein_005 = New VB6OptionButton
        Me.opColNTrein_006 = New VB6OptionButton
        Me.opColNTrein_007 = New VB6OptionButton
        Me.opColNTrein_008 = New VB6OptionButton
        Me.opColNTrein_009 = New VB6OptionButton
        Me.opColNTrein_010 = New VB6OptionButton
        Me.opColNTrein_011 = New VB6OptionButton
        Me.opColNTrein_012 = New VB6OptionButton
        Me.frVerif = New VB6Frame
        Me.opVerif_000 = New VB6OptionButton
        Me.opVerif_001 = New VB6OptionButton
        Me.Frame1 = New VB6Frame
        Me.OptCrit_003 = New VB6OptionButton
        Me.OptCrit_002 = New VB6OptionButton
        Me.OptCrit_001 = New VB6OptionButton
        Me.chkGeral = New VB6CheckBox
        Me.chkImpIndiv = New VB6CheckBox
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_005 = New VB6CommandButton
        Me.cmdMarca_005 = New VB6CommandButton
        Me.LstSituacao = New VB6CheckedListBox
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_004 = New VB6CommandButton
        Me.cmdMarca_004 = New VB6CommandButton
        Me.LstFilial = New VB6CheckedListBox
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_003 = New VB6CommandButton
        Me.cmdMarca_003 = New VB6CommandButton
        Me.LstLotacao = New VB6CheckedListBox
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_002 = New VB6CommandButton
        Me.cmdMarca_002 = New VB6CommandButton
        Me.LstCargo = New VB6CheckedListBox
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_001 = New VB6CommandButton
        Me.cmdMarca_001 = New VB6CommandButton
        Me.LstCurso = New VB6CheckedListBox
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_006 = New VB6CommandButton
        Me.cmdMarca_006 = New VB6CommandButton
        Me.LstTpPes = New VB6CheckedListBox
        Me.SSTab1_TabPage7 = New System.Windows.Forms.TabPage
        Me.cmdDesmarca_007 = New VB6CommandButton
        Me.cmdMarca_007 = New VB6CommandButton
        Me.lstSitCurso = New VB6CheckedListBox
        Me.cmdDesmarca_013 = New VB6CommandButton
        Me.cmdMarca_013 = New VB6CommandButton
        Me.List7 = New VB6CheckedListBox
        Me.cmdDesmarca_012 = New VB6CommandButton
        Me.cmdMarca_012 = New VB6CommandButton
        Me.List6 = New VB6CheckedListBox
        Me.cmdDesmarca_011 = New VB6CommandButton
        Me.cmdMarca_011 = New VB6CommandButton
        Me.List5 = New VB6CheckedListBox
        Me.cmdDesmarca_010 = New VB6CommandButton
        Me.cmdMarca_010 = New VB6CommandButton
        Me.List4 = New VB6CheckedListBox
        Me.cmdDesmarca_009 = New VB6CommandButton
        Me.cmdMarca_009 = New VB6CommandButton
        Me.List3 = New VB6CheckedListBox
        Me.cmdDesmarca_008 = New VB6CommandButton
        Me.cmdMarca_008 = New VB6CommandButton
        Me.List2 = New VB6CheckedListBox
        Me.cmdDesmarca_000 = New VB6CommandButton
        Me.cmdMarca_000 = New VB6CommandButton
        Me.List1 = New VB6CheckedListBox
        Me.SSTabFiltros_TabPage1 = New System.Windows.Forms.TabPage
        Me.cmdDesmarcaTodos_000 = New VB6CommandButton
        Me.cmdMarcaTodos_000 = New VB6CommandButton
        Me.lstAreas = New VB6ListBox
        Me.SSTabFiltros_TabPage2 = New System.Windows.Forms.TabPage
        Me.cmdDesmarcaTodos_001 = New VB6CommandButton
        Me.lstGrupoCurso = New VB6ListBox
        Me.cmdMarcaTodos_001 = New VB6CommandButton
        Me.SSTabFiltros_TabPage3 = New System.Windows.Forms.TabPage
        Me.cmdDesmarcaTodos_002 = New VB6CommandButton
        Me.lstLocais = New VB6ListBox
        Me.cmdMarcaTodos_002 = New VB6CommandButton
        Me.SSTabFiltros_TabPage4 = New System.Windows.Forms.TabPage
        Me.cmdDesmarcaTodos_003 = New VB6CommandButton
        Me.lstCentroCustos = New VB6ListBox
        Me.cmdMarcaTodos_003 = New VB6CommandButton
        Me.SSTabFiltros_TabPage5 = New System.Windows.Forms.TabPage
        Me.cmdDesmarcaTodos_004 = New VB6CommandButton
        Me.lstInstrutores = New VB6ListBox
        Me.cmdMarcaTodos_004 = New VB6CommandButton
        Me.SSTabFiltros_TabPage6 = New System.Windows.Forms.TabPage
        Me.cmdMarcaTodos_005 = New VB6CommandButton
        Me.lstTipos = New VB6ListBox
        Me.cmdDesmarcaTodos_005 = New VB6CommandButton
        Me.SSTabFiltros_TabPage7 = New System.Windows.Forms.TabPage
        Me.cmdMarcaTodos_006 = New VB6CommandButton
        Me.lstFormasTreinamentos = New VB6ListBox
        Me.cmdDesmarcaTodos_006 = New VB6CommandButton
        Me.SSTabFiltros_TabPage8 = New System.Windows.Forms.TabPage
        Me.cmdDesmarcaTodos_007 = New VB6CommandButton
        Me.lstFornecedores = New VB6ListBox
        Me.cmdMarcaTodos_007 = New VB6CommandButton
        Me.SSTabFiltros_TabPage9 = New System.Windows.Forms.TabPage
        Me.lblMsg = New VB6Label
        Me.lblLotacInicial = New VB6Label
        Me.lstAgEventos = New VB6ListBox
        Me.lstAgEventosAux = New VB6ListBox
        Me.cmdDesmarcaTodos_008 = New VB6CommandButton
        Me.cmdMarcaTodos_008 = New VB6CommandButton
        Me.frDataValidade.SuspendLayout()
        Me.frDataCurso.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTabFiltros, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTabFiltros.SuspendLayout()
        Me.SSTabFiltros_TabPage0.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frVerif.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.SSTab1_TabPage5.SuspendLayout()
        Me.SSTab1_TabPage6.SuspendLayout()
        Me.SSTab1_TabPage7.SuspendLayout()
        Me.SSTabFiltros_TabPage1.SuspendLayout()
        Me.SSTabFiltros_TabPage2.SuspendLayout()
        Me.SSTabFiltros_TabPage3.SuspendLayout()
        Me.SSTabFiltros_TabPage4.SuspendLayout()
        Me.SSTabFiltros_TabPage5.SuspendLayout()
        Me.SSTabFiltros_TabPage6.SuspendLayout()
        Me.SSTabFiltros_TabPage7.SuspendLayout()
        Me.SSTabFiltros_TabPage8.SuspendLayout()
        Me.SSTabFiltros_TabPage9.SuspendLayout()
        Me.SuspendLayout()
        '
        'frDataValidade
        '
        Me.frDataValidade.BackColor = System.Drawing.SystemColors.Control
        Me.frDataValidade.Controls.Add(Me.mskDataValidade)
        Me.frDataValidade.Controls.Add(Me.Label6)
        Me.frDataValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDataValidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDataValidade.Location = New System.Drawing.Point(317, 503)
        Me.frDataValidade.Name = "frDataValidade"
        Me.frDataValidade.Size = New System.Drawing.Size(301, 68)
        Me.frDataValidade.TabIndex = 16
        Me.frDataValidade.TabStop = False
        Me.frDataValidade.Text = "Vencimento do Curso"
        Me.frDataValidade.Visible = False
        '
        'mskDataValidade
        '
        Me.mskDataValidade.AllowPromptAsInput = False
        Me.mskDataValidade.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataValidade.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataValidade.Enabled = False
        Me.mskDataValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataValidade.HidePromptOnLeave = True
        Me.mskDataValidade.Location = New System.Drawing.Point(16, 36)
        Me.mskDataValidade.Mask = "##/##/####"
        Me.mskDataValidade.Name = "mskDataValidade"
        Me.mskDataValidade.ResetOnPrompt = False
        Me.mskDataValidade.ResetOnSpace = False
        Me.mskDataValidade.Size = New System.Drawing.Size(81, 20)
        Me.mskDataValidade.TabIndex = 3
        Me.mskDataValidade.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Data Verificação"
        '
        'frDataCurso
        '
        Me.frDataCurso.BackColor = System.Drawing.SystemColors.Control
        Me.frDataCurso.Controls.Add(Me.mskDtCursoI)
        Me.frDataCurso.Controls.Add(Me.mskDtCursoF)
        Me.frDataCurso.Controls.Add(Me.Label5)
        Me.frDataCurso.Controls.Add(Me.Label4)
        Me.frDataCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDataCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDataCurso.Location = New System.Drawing.Point(317, 503)
        Me.frDataCurso.Name = "frDataCurso"
        Me.frDataCurso.Size = New System.Drawing.Size(301, 68)
        Me.frDataCurso.TabIndex = 13
        Me.frDataCurso.TabStop = False
        Me.frDataCurso.Text = "Datas do Curso"
        '
        'mskDtCursoI
        '
        Me.mskDtCursoI.AllowPromptAsInput = False
        Me.mskDtCursoI.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtCursoI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtCursoI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtCursoI.HidePromptOnLeave = True
        Me.mskDtCursoI.Location = New System.Drawing.Point(16, 36)
        Me.mskDtCursoI.Mask = "##/##/####"
        Me.mskDtCursoI.Name = "mskDtCursoI"
        Me.mskDtCursoI.ResetOnPrompt = False
        Me.mskDtCursoI.ResetOnSpace = False
        Me.mskDtCursoI.Size = New System.Drawing.Size(81, 20)
        Me.mskDtCursoI.TabIndex = 5
        Me.mskDtCursoI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtCursoF
        '
        Me.mskDtCursoF.AllowPromptAsInput = False
        Me.mskDtCursoF.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtCursoF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtCursoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtCursoF.HidePromptOnLeave = True
        Me.mskDtCursoF.Location = New System.Drawing.Point(152, 36)
        Me.mskDtCursoF.Mask = "##/##/####"
        Me.mskDtCursoF.Name = "mskDtCursoF"
        Me.mskDtCursoF.ResetOnPrompt = False
        Me.mskDtCursoF.ResetOnSpace = False
        Me.mskDtCursoF.Size = New System.Drawing.Size(81, 20)
        Me.mskDtCursoF.TabIndex = 6
        Me.mskDtCursoF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Inicial"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(152, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Final"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.mskDtAdmI)
        Me.Frame3.Controls.Add(Me.mskDtAdmF)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 503)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(293, 68)
        Me.Frame3.TabIndex = 10
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Datas de Admissão"
        '
        'mskDtAdmI
        '
        Me.mskDtAdmI.AllowPromptAsInput = False
        Me.mskDtAdmI.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtAdmI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtAdmI.HidePromptOnLeave = True
        Me.mskDtAdmI.Location = New System.Drawing.Point(16, 36)
        Me.mskDtAdmI.Mask = "##/##/####"
        Me.mskDtAdmI.Name = "mskDtAdmI"
        Me.mskDtAdmI.ResetOnPrompt = False
        Me.mskDtAdmI.ResetOnSpace = False
        Me.mskDtAdmI.Size = New System.Drawing.Size(81, 20)
        Me.mskDtAdmI.TabIndex = 1
        Me.mskDtAdmI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtAdmF
        '
        Me.mskDtAdmF.AllowPromptAsInput = False
        Me.mskDtAdmF.ClipMode = MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtAdmF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtAdmF.HidePromptOnLeave = True
        Me.mskDtAdmF.Location = New System.Drawing.Point(144, 36)
        Me.mskDtAdmF.Mask = "##/##/####"
        Me.mskDtAdmF.Name = "mskDtAdmF"
        Me.mskDtAdmF.ResetOnPrompt = False
        Me.mskDtAdmF.ResetOnSpace = False
        Me.mskDtAdmF.Size = New System.Drawing.Size(81, 20)
        Me.mskDtAdmF.TabIndex = 2
        Me.mskDtAdmF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(144, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Final"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Inicial"
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VB6BackStyleConstants.vbBSTransparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(5, 92)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(615, 76)
        Me.CRMATR1.TabIndex = 0
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(631, 49)
        Me.Picture1.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VB6BackStyleConstants.vbBSTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(244, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Colaboradores Treinados e não Treinados"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VB6BackStyleConstants.vbBSTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(297, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Emite o relatório dos colaboradores treinados e não treinados."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(631, 39)
        Me.CRTBAR1.TabIndex = 9
        '
        'SSTabFiltros
        '
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage0)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage1)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage2)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage3)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage4)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage5)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage6)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage7)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage8)
        Me.SSTabFiltros.Controls.Add(Me.SSTabFiltros_TabPage9)
        Me.SSTabFiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTabFiltros.Location = New System.Drawing.Point(8, 168)
        Me.SSTabFiltros.Multiline = True
        Me.SSTabFiltros.Name = "SSTabFiltros"
        Me.SSTabFiltros.SelectedIndex = 0
        Me.SSTabFiltros.ShowToolTips = True
        Me.SSTabFiltros.Size = New System.Drawing.Size(615, 332)
        Me.SSTabFiltros.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTabFiltros.Tab = CType(0, Short)
        Me.SSTabFiltros.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTabFiltros.TabIndex = 18
        Me.SSTabFiltros.TabMaxWidth = 0
        '
        'SSTabFiltros_TabPage0
        '
        Me.SSTabFiltros_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.SSTab1)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdDesmarca_013)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdMarca_013)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.List7)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdDesmarca_012)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdMarca_012)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.List6)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdDesmarca_011)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdMarca_011)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.List5)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdDesmarca_010)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdMarca_010)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.List4)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdDesmarca_009)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdMarca_009)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.List3)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdDesmarca_008)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdMarca_008)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.List2)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdDesmarca_000)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.cmdMarca_000)
        Me.SSTabFiltros_TabPage0.Controls.Add(Me.List1)
        Me.SSTabFiltros_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage0.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage0.Name = "SSTabFiltros_TabPage0"
        Me.SSTabFiltros_TabPage0.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage0.TabIndex = 0
        Me.SSTabFiltros_TabPage0.Text = "Geral"
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage6)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage7)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 0)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(591, 276)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 40
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage0.Controls.Add(Me.frVerif)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage0.Controls.Add(Me.chkGeral)
        Me.SSTab1_TabPage0.Controls.Add(Me.chkImpIndiv)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(583, 248)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Opções"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opColNTrein_001)
        Me.Frame2.Controls.Add(Me.opColNTrein_000)
        Me.Frame2.Controls.Add(Me.opColNTrein_002)
        Me.Frame2.Controls.Add(Me.opColNTrein_003)
        Me.Frame2.Controls.Add(Me.opColNTrein_004)
        Me.Frame2.Controls.Add(Me.opColNTrein_005)
        Me.Frame2.Controls.Add(Me.opColNTrein_006)
        Me.Frame2.Controls.Add(Me.opColNTrein_007)
        Me.Frame2.Controls.Add(Me.opColNTrein_008)
        Me.Frame2.Controls.Add(Me.opColNTrein_009)
        Me.Frame2.Controls.Add(Me.opColNTrein_010)
        Me.Frame2.Controls.Add(Me.opColNTrein_011)
        Me.Frame2.Controls.Add(Me.opColNTrein_012)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(11, 6)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(569, 162)
        Me.Frame2.TabIndex = 56
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções de Relatórios"
        '
        'opColNTrein_001
        '
        Me.opColNTrein_001.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_001.Location = New System.Drawing.Point(16, 39)
        Me.opColNTrein_001.Name = "opColNTrein_001"
        Me.opColNTrein_001.Size = New System.Drawing.Size(146, 17)
        Me.opColNTrein_001.TabIndex = 69
        Me.opColNTrein_001.TabStop = True
        Me.opColNTrein_001.Text = "Treinamentos por Curso"
        Me.opColNTrein_001.UseVisualStyleBackColor = False
        '
        'opColNTrein_000
        '
        Me.opColNTrein_000.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_000.Checked = True
        Me.opColNTrein_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_000.Location = New System.Drawing.Point(16, 20)
        Me.opColNTrein_000.Name = "opColNTrein_000"
        Me.opColNTrein_000.Size = New System.Drawing.Size(174, 17)
        Me.opColNTrein_000.TabIndex = 68
        Me.opColNTrein_000.TabStop = True
        Me.opColNTrein_000.Text = "Colaboradores não Treinados"
        Me.opColNTrein_000.UseVisualStyleBackColor = False
        '
        'opColNTrein_002
        '
        Me.opColNTrein_002.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_002.Location = New System.Drawing.Point(16, 59)
        Me.opColNTrein_002.Name = "opColNTrein_002"
        Me.opColNTrein_002.Size = New System.Drawing.Size(186, 17)
        Me.opColNTrein_002.TabIndex = 67
        Me.opColNTrein_002.TabStop = True
        Me.opColNTrein_002.Text = "Treinamentos por Colaborador"
        Me.opColNTrein_002.UseVisualStyleBackColor = False
        '
        'opColNTrein_003
        '
        Me.opColNTrein_003.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_003.Location = New System.Drawing.Point(16, 78)
        Me.opColNTrein_003.Name = "opColNTrein_003"
        Me.opColNTrein_003.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_003.TabIndex = 66
        Me.opColNTrein_003.TabStop = True
        Me.opColNTrein_003.Text = "Treinamentos por Área de Conhecimento"
        Me.opColNTrein_003.UseVisualStyleBackColor = False
        '
        'opColNTrein_004
        '
        Me.opColNTrein_004.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_004.Location = New System.Drawing.Point(16, 98)
        Me.opColNTrein_004.Name = "opColNTrein_004"
        Me.opColNTrein_004.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_004.TabIndex = 65
        Me.opColNTrein_004.TabStop = True
        Me.opColNTrein_004.Text = "Treinamentos por Grupo de Curso"
        Me.opColNTrein_004.UseVisualStyleBackColor = False
        '
        'opColNTrein_005
        '
        Me.opColNTrein_005.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_005.Location = New System.Drawing.Point(16, 117)
        Me.opColNTrein_005.Name = "opColNTrein_005"
        Me.opColNTrein_005.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_005.TabIndex = 64
        Me.opColNTrein_005.TabStop = True
        Me.opColNTrein_005.Text = "Treinamentos por Local"
        Me.opColNTrein_005.UseVisualStyleBackColor = False
        '
        'opColNTrein_006
        '
        Me.opColNTrein_006.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_006.Location = New System.Drawing.Point(16, 136)
        Me.opColNTrein_006.Name = "opColNTrein_006"
        Me.opColNTrein_006.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_006.TabIndex = 63
        Me.opColNTrein_006.TabStop = True
        Me.opColNTrein_006.Text = "Treinamentos por Centro de Custo"
        Me.opColNTrein_006.UseVisualStyleBackColor = False
        '
        'opColNTrein_007
        '
        Me.opColNTrein_007.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_007.Location = New System.Drawing.Point(264, 20)
        Me.opColNTrein_007.Name = "opColNTrein_007"
        Me.opColNTrein_007.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_007.TabIndex = 62
        Me.opColNTrein_007.TabStop = True
        Me.opColNTrein_007.Text = "Treinamentos por Instrutor"
        Me.opColNTrein_007.UseVisualStyleBackColor = False
        '
        'opColNTrein_008
        '
        Me.opColNTrein_008.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_008.Location = New System.Drawing.Point(264, 39)
        Me.opColNTrein_008.Name = "opColNTrein_008"
        Me.opColNTrein_008.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_008.TabIndex = 61
        Me.opColNTrein_008.TabStop = True
        Me.opColNTrein_008.Text = "Treinamentos por Tipo (Interno/Externo)"
        Me.opColNTrein_008.UseVisualStyleBackColor = False
        '
        'opColNTrein_009
        '
        Me.opColNTrein_009.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_009.Location = New System.Drawing.Point(264, 59)
        Me.opColNTrein_009.Name = "opColNTrein_009"
        Me.opColNTrein_009.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_009.TabIndex = 60
        Me.opColNTrein_009.TabStop = True
        Me.opColNTrein_009.Text = "Treinamentos por Forma de Treinamento"
        Me.opColNTrein_009.UseVisualStyleBackColor = False
        '
        'opColNTrein_010
        '
        Me.opColNTrein_010.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_010.Location = New System.Drawing.Point(264, 78)
        Me.opColNTrein_010.Name = "opColNTrein_010"
        Me.opColNTrein_010.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_010.TabIndex = 59
        Me.opColNTrein_010.TabStop = True
        Me.opColNTrein_010.Text = "Treinamentos por Fornecedor"
        Me.opColNTrein_010.UseVisualStyleBackColor = False
        '
        'opColNTrein_011
        '
        Me.opColNTrein_011.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_011.Location = New System.Drawing.Point(264, 97)
        Me.opColNTrein_011.Name = "opColNTrein_011"
        Me.opColNTrein_011.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_011.TabIndex = 58
        Me.opColNTrein_011.TabStop = True
        Me.opColNTrein_011.Text = "Treinamentos por Agenda de Eventos"
        Me.opColNTrein_011.UseVisualStyleBackColor = False
        '
        'opColNTrein_012
        '
        Me.opColNTrein_012.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_012.Location = New System.Drawing.Point(264, 117)
        Me.opColNTrein_012.Name = "opColNTrein_012"
        Me.opColNTrein_012.Size = New System.Drawing.Size(242, 17)
        Me.opColNTrein_012.TabIndex = 57
        Me.opColNTrein_012.TabStop = True
        Me.opColNTrein_012.Text = "Periodicidade"
        Me.opColNTrein_012.UseVisualStyleBackColor = False
        '
        'frVerif
        '
        Me.frVerif.BackColor = System.Drawing.SystemColors.Control
        Me.frVerif.Controls.Add(Me.opVerif_000)
        Me.frVerif.Controls.Add(Me.opVerif_001)
        Me.frVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frVerif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frVerif.Location = New System.Drawing.Point(342, 172)
        Me.frVerif.Name = "frVerif"
        Me.frVerif.Size = New System.Drawing.Size(238, 61)
        Me.frVerif.TabIndex = 53
        Me.frVerif.TabStop = False
        Me.frVerif.Text = "Opções de Verificação"
        '
        'opVerif_000
        '
        Me.opVerif_000.BackColor = System.Drawing.SystemColors.Control
        Me.opVerif_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opVerif_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opVerif_000.Location = New System.Drawing.Point(12, 20)
        Me.opVerif_000.Name = "opVerif_000"
        Me.opVerif_000.Size = New System.Drawing.Size(159, 17)
        Me.opVerif_000.TabIndex = 55
        Me.opVerif_000.TabStop = True
        Me.opVerif_000.Text = "Colaboradores em Geral"
        Me.opVerif_000.UseVisualStyleBackColor = False
        '
        'opVerif_001
        '
        Me.opVerif_001.BackColor = System.Drawing.SystemColors.Control
        Me.opVerif_001.Checked = True
        Me.opVerif_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opVerif_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opVerif_001.Location = New System.Drawing.Point(12, 40)
        Me.opVerif_001.Name = "opVerif_001"
        Me.opVerif_001.Size = New System.Drawing.Size(213, 17)
        Me.opVerif_001.TabIndex = 54
        Me.opVerif_001.TabStop = True
        Me.opVerif_001.Text = "Conforme Vinculação Cargo x Curso"
        Me.opVerif_001.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptCrit_003)
        Me.Frame1.Controls.Add(Me.OptCrit_002)
        Me.Frame1.Controls.Add(Me.OptCrit_001)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(9, 172)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(325, 49)
        Me.Frame1.TabIndex = 49
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Critérios de Quebra"
        '
        'OptCrit_003
        '
        Me.OptCrit_003.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCrit_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_003.Location = New System.Drawing.Point(188, 24)
        Me.OptCrit_003.Name = "OptCrit_003"
        Me.OptCrit_003.Size = New System.Drawing.Size(73, 17)
        Me.OptCrit_003.TabIndex = 52
        Me.OptCrit_003.TabStop = True
        Me.OptCrit_003.Text = "Lotação"
        Me.OptCrit_003.UseVisualStyleBackColor = False
        '
        'OptCrit_002
        '
        Me.OptCrit_002.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCrit_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_002.Location = New System.Drawing.Point(108, 24)
        Me.OptCrit_002.Name = "OptCrit_002"
        Me.OptCrit_002.Size = New System.Drawing.Size(61, 17)
        Me.OptCrit_002.TabIndex = 51
        Me.OptCrit_002.TabStop = True
        Me.OptCrit_002.Text = "Filial"
        Me.OptCrit_002.UseVisualStyleBackColor = False
        '
        'OptCrit_001
        '
        Me.OptCrit_001.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_001.Checked = True
        Me.OptCrit_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCrit_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_001.Location = New System.Drawing.Point(12, 24)
        Me.OptCrit_001.Name = "OptCrit_001"
        Me.OptCrit_001.Size = New System.Drawing.Size(85, 17)
        Me.OptCrit_001.TabIndex = 50
        Me.OptCrit_001.TabStop = True
        Me.OptCrit_001.Text = "Empresa"
        Me.OptCrit_001.UseVisualStyleBackColor = False
        '
        'chkGeral
        '
        Me.chkGeral.BackColor = System.Drawing.SystemColors.Control
        Me.chkGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGeral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGeral.Location = New System.Drawing.Point(12, 224)
        Me.chkGeral.Name = "chkGeral"
        Me.chkGeral.Size = New System.Drawing.Size(174, 16)
        Me.chkGeral.TabIndex = 42
        Me.chkGeral.Text = "Processa todas as empresas"
        Me.chkGeral.UseVisualStyleBackColor = False
        '
        'chkImpIndiv
        '
        Me.chkImpIndiv.BackColor = System.Drawing.SystemColors.Control
        Me.chkImpIndiv.Enabled = False
        Me.chkImpIndiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkImpIndiv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkImpIndiv.Location = New System.Drawing.Point(196, 225)
        Me.chkImpIndiv.Name = "chkImpIndiv"
        Me.chkImpIndiv.Size = New System.Drawing.Size(142, 16)
        Me.chkImpIndiv.TabIndex = 41
        Me.chkImpIndiv.Text = "Imprime custo individual"
        Me.chkImpIndiv.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesmarca_005)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdMarca_005)
        Me.SSTab1_TabPage1.Controls.Add(Me.LstSituacao)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(583, 248)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Situações"
        '
        'cmdDesmarca_005
        '
        Me.cmdDesmarca_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_005.Location = New System.Drawing.Point(320, 38)
        Me.cmdDesmarca_005.Name = "cmdDesmarca_005"
        Me.cmdDesmarca_005.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_005.TabIndex = 72
        Me.cmdDesmarca_005.Text = "Desmarca Todos"
        Me.cmdDesmarca_005.UseVisualStyleBackColor = False
        '
        'cmdMarca_005
        '
        Me.cmdMarca_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_005.Location = New System.Drawing.Point(320, 12)
        Me.cmdMarca_005.Name = "cmdMarca_005"
        Me.cmdMarca_005.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_005.TabIndex = 71
        Me.cmdMarca_005.Text = "Marca Todos"
        Me.cmdMarca_005.UseVisualStyleBackColor = False
        '
        'LstSituacao
        '
        Me.LstSituacao.CheckOnClick = True
        Me.LstSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSituacao.Location = New System.Drawing.Point(16, 12)
        Me.LstSituacao.Name = "LstSituacao"
        Me.LstSituacao.Size = New System.Drawing.Size(293, 214)
        Me.LstSituacao.TabIndex = 70
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesmarca_004)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdMarca_004)
        Me.SSTab1_TabPage2.Controls.Add(Me.LstFilial)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(583, 248)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Filiais"
        '
        'cmdDesmarca_004
        '
        Me.cmdDesmarca_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_004.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_004.Name = "cmdDesmarca_004"
        Me.cmdDesmarca_004.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_004.TabIndex = 75
        Me.cmdDesmarca_004.Text = "Desmarca Todos"
        Me.cmdDesmarca_004.UseVisualStyleBackColor = False
        '
        'cmdMarca_004
        '
        Me.cmdMarca_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_004.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_004.Name = "cmdMarca_004"
        Me.cmdMarca_004.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_004.TabIndex = 74
        Me.cmdMarca_004.Text = "Marca Todos"
        Me.cmdMarca_004.UseVisualStyleBackColor = False
        '
        'LstFilial
        '
        Me.LstFilial.CheckOnClick = True
        Me.LstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstFilial.Location = New System.Drawing.Point(16, 12)
        Me.LstFilial.Name = "LstFilial"
        Me.LstFilial.Size = New System.Drawing.Size(413, 214)
        Me.LstFilial.TabIndex = 73
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdDesmarca_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdMarca_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.LstLotacao)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(583, 248)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Lotações"
        '
        'cmdDesmarca_003
        '
        Me.cmdDesmarca_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_003.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_003.Name = "cmdDesmarca_003"
        Me.cmdDesmarca_003.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_003.TabIndex = 78
        Me.cmdDesmarca_003.Text = "Desmarca Todos"
        Me.cmdDesmarca_003.UseVisualStyleBackColor = False
        '
        'cmdMarca_003
        '
        Me.cmdMarca_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_003.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_003.Name = "cmdMarca_003"
        Me.cmdMarca_003.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_003.TabIndex = 77
        Me.cmdMarca_003.Text = "Marca Todos"
        Me.cmdMarca_003.UseVisualStyleBackColor = False
        '
        'LstLotacao
        '
        Me.LstLotacao.CheckOnClick = True
        Me.LstLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstLotacao.Location = New System.Drawing.Point(16, 12)
        Me.LstLotacao.Name = "LstLotacao"
        Me.LstLotacao.Size = New System.Drawing.Size(413, 214)
        Me.LstLotacao.TabIndex = 76
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdDesmarca_002)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdMarca_002)
        Me.SSTab1_TabPage4.Controls.Add(Me.LstCargo)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(583, 248)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Cargos"
        '
        'cmdDesmarca_002
        '
        Me.cmdDesmarca_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_002.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_002.Name = "cmdDesmarca_002"
        Me.cmdDesmarca_002.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_002.TabIndex = 81
        Me.cmdDesmarca_002.Text = "Desmarca Todos"
        Me.cmdDesmarca_002.UseVisualStyleBackColor = False
        '
        'cmdMarca_002
        '
        Me.cmdMarca_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_002.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_002.Name = "cmdMarca_002"
        Me.cmdMarca_002.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_002.TabIndex = 80
        Me.cmdMarca_002.Text = "Marca Todos"
        Me.cmdMarca_002.UseVisualStyleBackColor = False
        '
        'LstCargo
        '
        Me.LstCargo.CheckOnClick = True
        Me.LstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCargo.ItemDataValues = "LstCargo\r0"
        Me.LstCargo.Location = New System.Drawing.Point(16, 12)
        Me.LstCargo.Name = "LstCargo"
        Me.LstCargo.Size = New System.Drawing.Size(413, 214)
        Me.LstCargo.TabIndex = 79
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdDesmarca_001)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdMarca_001)
        Me.SSTab1_TabPage5.Controls.Add(Me.LstCurso)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(583, 248)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Cursos"
        '
        'cmdDesmarca_001
        '
        Me.cmdDesmarca_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_001.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_001.Name = "cmdDesmarca_001"
        Me.cmdDesmarca_001.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_001.TabIndex = 84
        Me.cmdDesmarca_001.Text = "Desmarca Todos"
        Me.cmdDesmarca_001.UseVisualStyleBackColor = False
        '
        'cmdMarca_001
        '
        Me.cmdMarca_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_001.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_001.Name = "cmdMarca_001"
        Me.cmdMarca_001.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_001.TabIndex = 83
        Me.cmdMarca_001.Text = "Marca Todos"
        Me.cmdMarca_001.UseVisualStyleBackColor = False
        '
        'LstCurso
        '
        Me.LstCurso.CheckOnClick = True
        Me.LstCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCurso.ItemDataValues = "LstCurso\r0"
        Me.LstCurso.Location = New System.Drawing.Point(16, 12)
        Me.LstCurso.Name = "LstCurso"
        Me.LstCurso.Size = New System.Drawing.Size(413, 214)
        Me.LstCurso.TabIndex = 82
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdDesmarca_006)
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdMarca_006)
        Me.SSTab1_TabPage6.Controls.Add(Me.LstTpPes)
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(583, 248)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "Tipos de Pessoa"
        '
        'cmdDesmarca_006
        '
        Me.cmdDesmarca_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_006.Location = New System.Drawing.Point(320, 42)
        Me.cmdDesmarca_006.Name = "cmdDesmarca_006"
        Me.cmdDesmarca_006.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_006.TabIndex = 48
        Me.cmdDesmarca_006.Text = "Desmarca Todos"
        Me.cmdDesmarca_006.UseVisualStyleBackColor = False
        '
        'cmdMarca_006
        '
        Me.cmdMarca_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_006.Location = New System.Drawing.Point(320, 16)
        Me.cmdMarca_006.Name = "cmdMarca_006"
        Me.cmdMarca_006.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_006.TabIndex = 47
        Me.cmdMarca_006.Text = "Marca Todos"
        Me.cmdMarca_006.UseVisualStyleBackColor = False
        '
        'LstTpPes
        '
        Me.LstTpPes.CheckOnClick = True
        Me.LstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstTpPes.ItemDataValues = "LstTpPes\r0"
        Me.LstTpPes.Location = New System.Drawing.Point(16, 12)
        Me.LstTpPes.Name = "LstTpPes"
        Me.LstTpPes.Size = New System.Drawing.Size(293, 214)
        Me.LstTpPes.TabIndex = 46
        '
        'SSTab1_TabPage7
        '
        Me.SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdDesmarca_007)
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdMarca_007)
        Me.SSTab1_TabPage7.Controls.Add(Me.lstSitCurso)
        Me.SSTab1_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage7.Name = "SSTab1_TabPage7"
        Me.SSTab1_TabPage7.Size = New System.Drawing.Size(583, 248)
        Me.SSTab1_TabPage7.TabIndex = 7
        Me.SSTab1_TabPage7.Text = "Situação do Curso"
        '
        'cmdDesmarca_007
        '
        Me.cmdDesmarca_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_007.Location = New System.Drawing.Point(320, 42)
        Me.cmdDesmarca_007.Name = "cmdDesmarca_007"
        Me.cmdDesmarca_007.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_007.TabIndex = 45
        Me.cmdDesmarca_007.Text = "Desmarca Todos"
        Me.cmdDesmarca_007.UseVisualStyleBackColor = False
        '
        'cmdMarca_007
        '
        Me.cmdMarca_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_007.Location = New System.Drawing.Point(320, 16)
        Me.cmdMarca_007.Name = "cmdMarca_007"
        Me.cmdMarca_007.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_007.TabIndex = 44
        Me.cmdMarca_007.Text = "Marca Todos"
        Me.cmdMarca_007.UseVisualStyleBackColor = False
        '
        'lstSitCurso
        '
        Me.lstSitCurso.CheckOnClick = True
        Me.lstSitCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSitCurso.ItemDataValues = "LstTpPes\r0"
        Me.lstSitCurso.Location = New System.Drawing.Point(16, 12)
        Me.lstSitCurso.Name = "lstSitCurso"
        Me.lstSitCurso.Size = New System.Drawing.Size(293, 214)
        Me.lstSitCurso.TabIndex = 43
        '
        'cmdDesmarca_013
        '
        Me.cmdDesmarca_013.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_013.Location = New System.Drawing.Point(440, 78)
        Me.cmdDesmarca_013.Name = "cmdDesmarca_013"
        Me.cmdDesmarca_013.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_013.TabIndex = 39
        Me.cmdDesmarca_013.Text = "Desmarca Todos"
        Me.cmdDesmarca_013.UseVisualStyleBackColor = False
        '
        'cmdMarca_013
        '
        Me.cmdMarca_013.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_013.Location = New System.Drawing.Point(440, 52)
        Me.cmdMarca_013.Name = "cmdMarca_013"
        Me.cmdMarca_013.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_013.TabIndex = 38
        Me.cmdMarca_013.Text = "Marca Todos"
        Me.cmdMarca_013.UseVisualStyleBackColor = False
        '
        'List7
        '
        Me.List7.CheckOnClick = True
        Me.List7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List7.ItemDataValues = "LstCurso\r0"
        Me.List7.Location = New System.Drawing.Point(16, 52)
        Me.List7.Name = "List7"
        Me.List7.Size = New System.Drawing.Size(413, 154)
        Me.List7.TabIndex = 37
        '
        'cmdDesmarca_012
        '
        Me.cmdDesmarca_012.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_012.Location = New System.Drawing.Point(440, 78)
        Me.cmdDesmarca_012.Name = "cmdDesmarca_012"
        Me.cmdDesmarca_012.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_012.TabIndex = 36
        Me.cmdDesmarca_012.Text = "Desmarca Todos"
        Me.cmdDesmarca_012.UseVisualStyleBackColor = False
        '
        'cmdMarca_012
        '
        Me.cmdMarca_012.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_012.Location = New System.Drawing.Point(440, 52)
        Me.cmdMarca_012.Name = "cmdMarca_012"
        Me.cmdMarca_012.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_012.TabIndex = 35
        Me.cmdMarca_012.Text = "Marca Todos"
        Me.cmdMarca_012.UseVisualStyleBackColor = False
        '
        'List6
        '
        Me.List6.CheckOnClick = True
        Me.List6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List6.ItemDataValues = "LstCargo\r0"
        Me.List6.Location = New System.Drawing.Point(16, 52)
        Me.List6.Name = "List6"
        Me.List6.Size = New System.Drawing.Size(413, 154)
        Me.List6.TabIndex = 34
        '
        'cmdDesmarca_011
        '
        Me.cmdDesmarca_011.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_011.Location = New System.Drawing.Point(440, 78)
        Me.cmdDesmarca_011.Name = "cmdDesmarca_011"
        Me.cmdDesmarca_011.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_011.TabIndex = 33
        Me.cmdDesmarca_011.Text = "Desmarca Todos"
        Me.cmdDesmarca_011.UseVisualStyleBackColor = False
        '
        'cmdMarca_011
        '
        Me.cmdMarca_011.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_011.Location = New System.Drawing.Point(440, 52)
        Me.cmdMarca_011.Name = "cmdMarca_011"
        Me.cmdMarca_011.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_011.TabIndex = 32
        Me.cmdMarca_011.Text = "Marca Todos"
        Me.cmdMarca_011.UseVisualStyleBackColor = False
        '
        'List5
        '
        Me.List5.CheckOnClick = True
        Me.List5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List5.Location = New System.Drawing.Point(16, 52)
        Me.List5.Name = "List5"
        Me.List5.Size = New System.Drawing.Size(413, 154)
        Me.List5.TabIndex = 31
        '
        'cmdDesmarca_010
        '
        Me.cmdDesmarca_010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_010.Location = New System.Drawing.Point(440, 78)
        Me.cmdDesmarca_010.Name = "cmdDesmarca_010"
        Me.cmdDesmarca_010.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_010.TabIndex = 30
        Me.cmdDesmarca_010.Text = "Desmarca Todos"
        Me.cmdDesmarca_010.UseVisualStyleBackColor = False
        '
        'cmdMarca_010
        '
        Me.cmdMarca_010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_010.Location = New System.Drawing.Point(440, 52)
        Me.cmdMarca_010.Name = "cmdMarca_010"
        Me.cmdMarca_010.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_010.TabIndex = 29
        Me.cmdMarca_010.Text = "Marca Todos"
        Me.cmdMarca_010.UseVisualStyleBackColor = False
        '
        'List4
        '
        Me.List4.CheckOnClick = True
        Me.List4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List4.Location = New System.Drawing.Point(16, 52)
        Me.List4.Name = "List4"
        Me.List4.Size = New System.Drawing.Size(413, 154)
        Me.List4.TabIndex = 28
        '
        'cmdDesmarca_009
        '
        Me.cmdDesmarca_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_009.Location = New System.Drawing.Point(320, 78)
        Me.cmdDesmarca_009.Name = "cmdDesmarca_009"
        Me.cmdDesmarca_009.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_009.TabIndex = 27
        Me.cmdDesmarca_009.Text = "Desmarca Todos"
        Me.cmdDesmarca_009.UseVisualStyleBackColor = False
        '
        'cmdMarca_009
        '
        Me.cmdMarca_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_009.Location = New System.Drawing.Point(320, 52)
        Me.cmdMarca_009.Name = "cmdMarca_009"
        Me.cmdMarca_009.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_009.TabIndex = 26
        Me.cmdMarca_009.Text = "Marca Todos"
        Me.cmdMarca_009.UseVisualStyleBackColor = False
        '
        'List3
        '
        Me.List3.CheckOnClick = True
        Me.List3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List3.Location = New System.Drawing.Point(16, 52)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(293, 154)
        Me.List3.TabIndex = 25
        '
        'cmdDesmarca_008
        '
        Me.cmdDesmarca_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_008.Location = New System.Drawing.Point(320, 82)
        Me.cmdDesmarca_008.Name = "cmdDesmarca_008"
        Me.cmdDesmarca_008.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_008.TabIndex = 24
        Me.cmdDesmarca_008.Text = "Desmarca Todos"
        Me.cmdDesmarca_008.UseVisualStyleBackColor = False
        '
        'cmdMarca_008
        '
        Me.cmdMarca_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_008.Location = New System.Drawing.Point(320, 56)
        Me.cmdMarca_008.Name = "cmdMarca_008"
        Me.cmdMarca_008.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_008.TabIndex = 23
        Me.cmdMarca_008.Text = "Marca Todos"
        Me.cmdMarca_008.UseVisualStyleBackColor = False
        '
        'List2
        '
        Me.List2.CheckOnClick = True
        Me.List2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2.ItemDataValues = "LstTpPes\r0"
        Me.List2.Location = New System.Drawing.Point(16, 52)
        Me.List2.Name = "List2"
        Me.List2.Size = New System.Drawing.Size(293, 154)
        Me.List2.TabIndex = 22
        '
        'cmdDesmarca_000
        '
        Me.cmdDesmarca_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_000.Location = New System.Drawing.Point(320, 82)
        Me.cmdDesmarca_000.Name = "cmdDesmarca_000"
        Me.cmdDesmarca_000.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_000.TabIndex = 21
        Me.cmdDesmarca_000.Text = "Desmarca Todos"
        Me.cmdDesmarca_000.UseVisualStyleBackColor = False
        '
        'cmdMarca_000
        '
        Me.cmdMarca_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_000.Location = New System.Drawing.Point(320, 56)
        Me.cmdMarca_000.Name = "cmdMarca_000"
        Me.cmdMarca_000.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_000.TabIndex = 20
        Me.cmdMarca_000.Text = "Marca Todos"
        Me.cmdMarca_000.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.CheckOnClick = True
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ItemDataValues = "LstTpPes\r0"
        Me.List1.Location = New System.Drawing.Point(16, 52)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(293, 154)
        Me.List1.TabIndex = 19
        '
        'SSTabFiltros_TabPage1
        '
        Me.SSTabFiltros_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage1.Controls.Add(Me.cmdDesmarcaTodos_000)
        Me.SSTabFiltros_TabPage1.Controls.Add(Me.cmdMarcaTodos_000)
        Me.SSTabFiltros_TabPage1.Controls.Add(Me.lstAreas)
        Me.SSTabFiltros_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage1.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage1.Name = "SSTabFiltros_TabPage1"
        Me.SSTabFiltros_TabPage1.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage1.TabIndex = 1
        Me.SSTabFiltros_TabPage1.Text = "Área de Conhecimento"
        '
        'cmdDesmarcaTodos_000
        '
        Me.cmdDesmarcaTodos_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_000.Location = New System.Drawing.Point(400, 40)
        Me.cmdDesmarcaTodos_000.Name = "cmdDesmarcaTodos_000"
        Me.cmdDesmarcaTodos_000.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_000.TabIndex = 85
        Me.cmdDesmarcaTodos_000.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_000.UseVisualStyleBackColor = False
        '
        'cmdMarcaTodos_000
        '
        Me.cmdMarcaTodos_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_000.Location = New System.Drawing.Point(400, 16)
        Me.cmdMarcaTodos_000.Name = "cmdMarcaTodos_000"
        Me.cmdMarcaTodos_000.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_000.TabIndex = 86
        Me.cmdMarcaTodos_000.Text = "&Marca Todos"
        Me.cmdMarcaTodos_000.UseVisualStyleBackColor = False
        '
        'lstAreas
        '
        Me.lstAreas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAreas.Location = New System.Drawing.Point(16, 16)
        Me.lstAreas.Name = "lstAreas"
        Me.lstAreas.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstAreas.Size = New System.Drawing.Size(377, 251)
        Me.lstAreas.TabIndex = 87
        '
        'SSTabFiltros_TabPage2
        '
        Me.SSTabFiltros_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage2.Controls.Add(Me.cmdDesmarcaTodos_001)
        Me.SSTabFiltros_TabPage2.Controls.Add(Me.lstGrupoCurso)
        Me.SSTabFiltros_TabPage2.Controls.Add(Me.cmdMarcaTodos_001)
        Me.SSTabFiltros_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage2.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage2.Name = "SSTabFiltros_TabPage2"
        Me.SSTabFiltros_TabPage2.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage2.TabIndex = 2
        Me.SSTabFiltros_TabPage2.Text = "Grupo de Curso"
        '
        'cmdDesmarcaTodos_001
        '
        Me.cmdDesmarcaTodos_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_001.Location = New System.Drawing.Point(400, 40)
        Me.cmdDesmarcaTodos_001.Name = "cmdDesmarcaTodos_001"
        Me.cmdDesmarcaTodos_001.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_001.TabIndex = 90
        Me.cmdDesmarcaTodos_001.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_001.UseVisualStyleBackColor = False
        '
        'lstGrupoCurso
        '
        Me.lstGrupoCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstGrupoCurso.Location = New System.Drawing.Point(16, 16)
        Me.lstGrupoCurso.Name = "lstGrupoCurso"
        Me.lstGrupoCurso.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstGrupoCurso.Size = New System.Drawing.Size(377, 251)
        Me.lstGrupoCurso.TabIndex = 89
        '
        'cmdMarcaTodos_001
        '
        Me.cmdMarcaTodos_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_001.Location = New System.Drawing.Point(400, 16)
        Me.cmdMarcaTodos_001.Name = "cmdMarcaTodos_001"
        Me.cmdMarcaTodos_001.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_001.TabIndex = 88
        Me.cmdMarcaTodos_001.Text = "&Marca Todos"
        Me.cmdMarcaTodos_001.UseVisualStyleBackColor = False
        '
        'SSTabFiltros_TabPage3
        '
        Me.SSTabFiltros_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage3.Controls.Add(Me.cmdDesmarcaTodos_002)
        Me.SSTabFiltros_TabPage3.Controls.Add(Me.lstLocais)
        Me.SSTabFiltros_TabPage3.Controls.Add(Me.cmdMarcaTodos_002)
        Me.SSTabFiltros_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage3.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage3.Name = "SSTabFiltros_TabPage3"
        Me.SSTabFiltros_TabPage3.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage3.TabIndex = 3
        Me.SSTabFiltros_TabPage3.Text = "Local"
        '
        'cmdDesmarcaTodos_002
        '
        Me.cmdDesmarcaTodos_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_002.Location = New System.Drawing.Point(400, 40)
        Me.cmdDesmarcaTodos_002.Name = "cmdDesmarcaTodos_002"
        Me.cmdDesmarcaTodos_002.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_002.TabIndex = 93
        Me.cmdDesmarcaTodos_002.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_002.UseVisualStyleBackColor = False
        '
        'lstLocais
        '
        Me.lstLocais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLocais.ItemDataValues = "lstLocais\r0"
        Me.lstLocais.Location = New System.Drawing.Point(16, 16)
        Me.lstLocais.Name = "lstLocais"
        Me.lstLocais.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstLocais.Size = New System.Drawing.Size(377, 251)
        Me.lstLocais.TabIndex = 92
        '
        'cmdMarcaTodos_002
        '
        Me.cmdMarcaTodos_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_002.Location = New System.Drawing.Point(400, 16)
        Me.cmdMarcaTodos_002.Name = "cmdMarcaTodos_002"
        Me.cmdMarcaTodos_002.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_002.TabIndex = 91
        Me.cmdMarcaTodos_002.Text = "&Marca Todos"
        Me.cmdMarcaTodos_002.UseVisualStyleBackColor = False
        '
        'SSTabFiltros_TabPage4
        '
        Me.SSTabFiltros_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage4.Controls.Add(Me.cmdDesmarcaTodos_003)
        Me.SSTabFiltros_TabPage4.Controls.Add(Me.lstCentroCustos)
        Me.SSTabFiltros_TabPage4.Controls.Add(Me.cmdMarcaTodos_003)
        Me.SSTabFiltros_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage4.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage4.Name = "SSTabFiltros_TabPage4"
        Me.SSTabFiltros_TabPage4.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage4.TabIndex = 4
        Me.SSTabFiltros_TabPage4.Text = "Centro de Custo"
        '
        'cmdDesmarcaTodos_003
        '
        Me.cmdDesmarcaTodos_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_003.Location = New System.Drawing.Point(400, 40)
        Me.cmdDesmarcaTodos_003.Name = "cmdDesmarcaTodos_003"
        Me.cmdDesmarcaTodos_003.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_003.TabIndex = 96
        Me.cmdDesmarcaTodos_003.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_003.UseVisualStyleBackColor = False
        '
        'lstCentroCustos
        '
        Me.lstCentroCustos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCentroCustos.Location = New System.Drawing.Point(16, 16)
        Me.lstCentroCustos.Name = "lstCentroCustos"
        Me.lstCentroCustos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCentroCustos.Size = New System.Drawing.Size(377, 251)
        Me.lstCentroCustos.TabIndex = 95
        '
        'cmdMarcaTodos_003
        '
        Me.cmdMarcaTodos_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_003.Location = New System.Drawing.Point(400, 16)
        Me.cmdMarcaTodos_003.Name = "cmdMarcaTodos_003"
        Me.cmdMarcaTodos_003.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_003.TabIndex = 94
        Me.cmdMarcaTodos_003.Text = "&Marca Todos"
        Me.cmdMarcaTodos_003.UseVisualStyleBackColor = False
        '
        'SSTabFiltros_TabPage5
        '
        Me.SSTabFiltros_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage5.Controls.Add(Me.cmdDesmarcaTodos_004)
        Me.SSTabFiltros_TabPage5.Controls.Add(Me.lstInstrutores)
        Me.SSTabFiltros_TabPage5.Controls.Add(Me.cmdMarcaTodos_004)
        Me.SSTabFiltros_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage5.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage5.Name = "SSTabFiltros_TabPage5"
        Me.SSTabFiltros_TabPage5.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage5.TabIndex = 5
        Me.SSTabFiltros_TabPage5.Text = "Instrutor"
        '
        'cmdDesmarcaTodos_004
        '
        Me.cmdDesmarcaTodos_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_004.Location = New System.Drawing.Point(400, 45)
        Me.cmdDesmarcaTodos_004.Name = "cmdDesmarcaTodos_004"
        Me.cmdDesmarcaTodos_004.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_004.TabIndex = 99
        Me.cmdDesmarcaTodos_004.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_004.UseVisualStyleBackColor = False
        '
        'lstInstrutores
        '
        Me.lstInstrutores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstInstrutores.Location = New System.Drawing.Point(16, 21)
        Me.lstInstrutores.Name = "lstInstrutores"
        Me.lstInstrutores.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstInstrutores.Size = New System.Drawing.Size(377, 251)
        Me.lstInstrutores.TabIndex = 98
        '
        'cmdMarcaTodos_004
        '
        Me.cmdMarcaTodos_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_004.Location = New System.Drawing.Point(400, 21)
        Me.cmdMarcaTodos_004.Name = "cmdMarcaTodos_004"
        Me.cmdMarcaTodos_004.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_004.TabIndex = 97
        Me.cmdMarcaTodos_004.Text = "&Marca Todos"
        Me.cmdMarcaTodos_004.UseVisualStyleBackColor = False
        '
        'SSTabFiltros_TabPage6
        '
        Me.SSTabFiltros_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage6.Controls.Add(Me.cmdMarcaTodos_005)
        Me.SSTabFiltros_TabPage6.Controls.Add(Me.lstTipos)
        Me.SSTabFiltros_TabPage6.Controls.Add(Me.cmdDesmarcaTodos_005)
        Me.SSTabFiltros_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage6.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage6.Name = "SSTabFiltros_TabPage6"
        Me.SSTabFiltros_TabPage6.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage6.TabIndex = 6
        Me.SSTabFiltros_TabPage6.Text = "Tipo (Interno/Externo)"
        '
        'cmdMarcaTodos_005
        '
        Me.cmdMarcaTodos_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_005.Location = New System.Drawing.Point(400, 21)
        Me.cmdMarcaTodos_005.Name = "cmdMarcaTodos_005"
        Me.cmdMarcaTodos_005.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_005.TabIndex = 100
        Me.cmdMarcaTodos_005.Text = "&Marca Todos"
        Me.cmdMarcaTodos_005.UseVisualStyleBackColor = False
        '
        'lstTipos
        '
        Me.lstTipos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTipos.Location = New System.Drawing.Point(16, 21)
        Me.lstTipos.Name = "lstTipos"
        Me.lstTipos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstTipos.Size = New System.Drawing.Size(377, 251)
        Me.lstTipos.TabIndex = 101
        '
        'cmdDesmarcaTodos_005
        '
        Me.cmdDesmarcaTodos_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_005.Location = New System.Drawing.Point(400, 45)
        Me.cmdDesmarcaTodos_005.Name = "cmdDesmarcaTodos_005"
        Me.cmdDesmarcaTodos_005.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_005.TabIndex = 102
        Me.cmdDesmarcaTodos_005.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_005.UseVisualStyleBackColor = False
        '
        'SSTabFiltros_TabPage7
        '
        Me.SSTabFiltros_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage7.Controls.Add(Me.cmdMarcaTodos_006)
        Me.SSTabFiltros_TabPage7.Controls.Add(Me.lstFormasTreinamentos)
        Me.SSTabFiltros_TabPage7.Controls.Add(Me.cmdDesmarcaTodos_006)
        Me.SSTabFiltros_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage7.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage7.Name = "SSTabFiltros_TabPage7"
        Me.SSTabFiltros_TabPage7.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage7.TabIndex = 7
        Me.SSTabFiltros_TabPage7.Text = "Forma de Treinamento"
        '
        'cmdMarcaTodos_006
        '
        Me.cmdMarcaTodos_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_006.Location = New System.Drawing.Point(400, 21)
        Me.cmdMarcaTodos_006.Name = "cmdMarcaTodos_006"
        Me.cmdMarcaTodos_006.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_006.TabIndex = 103
        Me.cmdMarcaTodos_006.Text = "&Marca Todos"
        Me.cmdMarcaTodos_006.UseVisualStyleBackColor = False
        '
        'lstFormasTreinamentos
        '
        Me.lstFormasTreinamentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFormasTreinamentos.Location = New System.Drawing.Point(16, 21)
        Me.lstFormasTreinamentos.Name = "lstFormasTreinamentos"
        Me.lstFormasTreinamentos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstFormasTreinamentos.Size = New System.Drawing.Size(377, 251)
        Me.lstFormasTreinamentos.TabIndex = 104
        '
        'cmdDesmarcaTodos_006
        '
        Me.cmdDesmarcaTodos_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_006.Location = New System.Drawing.Point(400, 45)
        Me.cmdDesmarcaTodos_006.Name = "cmdDesmarcaTodos_006"
        Me.cmdDesmarcaTodos_006.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_006.TabIndex = 105
        Me.cmdDesmarcaTodos_006.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_006.UseVisualStyleBackColor = False
        '
        'SSTabFiltros_TabPage8
        '
        Me.SSTabFiltros_TabPage8.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage8.Controls.Add(Me.cmdDesmarcaTodos_007)
        Me.SSTabFiltros_TabPage8.Controls.Add(Me.lstFornecedores)
        Me.SSTabFiltros_TabPage8.Controls.Add(Me.cmdMarcaTodos_007)
        Me.SSTabFiltros_TabPage8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage8.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage8.Name = "SSTabFiltros_TabPage8"
        Me.SSTabFiltros_TabPage8.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage8.TabIndex = 8
        Me.SSTabFiltros_TabPage8.Text = "Fornecedor"
        '
        'cmdDesmarcaTodos_007
        '
        Me.cmdDesmarcaTodos_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_007.Location = New System.Drawing.Point(400, 45)
        Me.cmdDesmarcaTodos_007.Name = "cmdDesmarcaTodos_007"
        Me.cmdDesmarcaTodos_007.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_007.TabIndex = 108
        Me.cmdDesmarcaTodos_007.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_007.UseVisualStyleBackColor = False
        '
        'lstFornecedores
        '
        Me.lstFornecedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstFornecedores.Location = New System.Drawing.Point(16, 21)
        Me.lstFornecedores.Name = "lstFornecedores"
        Me.lstFornecedores.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstFornecedores.Size = New System.Drawing.Size(377, 251)
        Me.lstFornecedores.TabIndex = 107
        '
        'cmdMarcaTodos_007
        '
        Me.cmdMarcaTodos_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_007.Location = New System.Drawing.Point(400, 21)
        Me.cmdMarcaTodos_007.Name = "cmdMarcaTodos_007"
        Me.cmdMarcaTodos_007.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_007.TabIndex = 106
        Me.cmdMarcaTodos_007.Text = "&Marca Todos"
        Me.cmdMarcaTodos_007.UseVisualStyleBackColor = False
        '
        'SSTabFiltros_TabPage9
        '
        Me.SSTabFiltros_TabPage9.BackColor = System.Drawing.SystemColors.Control
        Me.SSTabFiltros_TabPage9.Controls.Add(Me.lblMsg)
        Me.SSTabFiltros_TabPage9.Controls.Add(Me.lblLotacInicial)
        Me.SSTabFiltros_TabPage9.Controls.Add(Me.lstAgEventos)
        Me.SSTabFiltros_TabPage9.Controls.Add(Me.lstAgEventosAux)
        Me.SSTabFiltros_TabPage9.Controls.Add(Me.cmdDesmarcaTodos_008)
        Me.SSTabFiltros_TabPage9.Controls.Add(Me.cmdMarcaTodos_008)
        Me.SSTabFiltros_TabPage9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTabFiltros_TabPage9.Location = New System.Drawing.Point(4, 44)
        Me.SSTabFiltros_TabPage9.Name = "SSTabFiltros_TabPage9"
        Me.SSTabFiltros_TabPage9.Size = New System.Drawing.Size(607, 284)
        Me.SSTabFiltros_TabPage9.TabIndex = 9
        Me.SSTabFiltros_TabPage9.Text = "Agenda de Eventos"
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.BackStyle = VB6BackStyleConstants.vbBSTransparent
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Red
        Me.lblMsg.Location = New System.Drawing.Point(399, 71)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(204, 92)
        Me.lblMsg.TabIndex = 114
        Me.lblMsg.Text = "lblMsg"
        '
        'lblLotacInicial
        '
        Me.lblLotacInicial.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacInicial.BackStyle = VB6BackStyleConstants.vbBSTransparent
        Me.lblLotacInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacInicial.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacInicial.Location = New System.Drawing.Point(3, 267)
        Me.lblLotacInicial.Name = "lblLotacInicial"
        Me.lblLotacInicial.Size = New System.Drawing.Size(217, 13)
        Me.lblLotacInicial.TabIndex = 113
        Me.lblLotacInicial.Text = "* Código do Curso entre parênteses"
        '
        'lstAgEventos
        '
        Me.lstAgEventos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAgEventos.Location = New System.Drawing.Point(16, 13)
        Me.lstAgEventos.Name = "lstAgEventos"
        Me.lstAgEventos.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstAgEventos.Size = New System.Drawing.Size(377, 251)
        Me.lstAgEventos.TabIndex = 110
        '
        'lstAgEventosAux
        '
        Me.lstAgEventosAux.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstAgEventosAux.Location = New System.Drawing.Point(6, 13)
        Me.lstAgEventosAux.Name = "lstAgEventosAux"
        Me.lstAgEventosAux.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstAgEventosAux.Size = New System.Drawing.Size(377, 251)
        Me.lstAgEventosAux.TabIndex = 112
        Me.lstAgEventosAux.Visible = False
        '
        'cmdDesmarcaTodos_008
        '
        Me.cmdDesmarcaTodos_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos_008.Location = New System.Drawing.Point(400, 37)
        Me.cmdDesmarcaTodos_008.Name = "cmdDesmarcaTodos_008"
        Me.cmdDesmarcaTodos_008.Size = New System.Drawing.Size(97, 21)
        Me.cmdDesmarcaTodos_008.TabIndex = 111
        Me.cmdDesmarcaTodos_008.Text = "&Desmarca Todos"
        Me.cmdDesmarcaTodos_008.UseVisualStyleBackColor = False
        '
        'cmdMarcaTodos_008
        '
        Me.cmdMarcaTodos_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarcaTodos_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarcaTodos_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarcaTodos_008.Location = New System.Drawing.Point(400, 13)
        Me.cmdMarcaTodos_008.Name = "cmdMarcaTodos_008"
        Me.cmdMarcaTodos_008.Size = New System.Drawing.Size(97, 21)
        Me.cmdMarcaTodos_008.TabIndex = 109
        Me.cmdMarcaTodos_008.Text = "&Marca Todos"
        Me.cmdMarcaTodos_008.UseVisualStyleBackColor = False
        '
        'f76RelatColabNaoTreinadosDP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(631, 578)
        Me.Controls.Add(Me.frDataCurso)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frDataValidade)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.CRMATR1)
        Me.Controls.Add(Me.SSTabFiltros)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76RelatColabNaoTreinadosDP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatórios"
        Me.frDataValidade.ResumeLayout(False)
        Me.frDataValidade.PerformLayout()
        Me.frDataCurso.ResumeLayout(False)
        Me.frDataCurso.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTabFiltros, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTabFiltros.ResumeLayout(False)
        Me.SSTabFiltros_TabPage0.ResumeLayout(False)
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.frVerif.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.SSTab1_TabPage6.ResumeLayout(False)
        Me.SSTab1_TabPage7.ResumeLayout(False)
        Me.SSTabFiltros_TabPage1.ResumeLayout(False)
        Me.SSTabFiltros_TabPage2.ResumeLayout(False)
        Me.SSTabFiltros_TabPage3.ResumeLayout(False)
        Me.SSTabFiltros_TabPage4.ResumeLayout(False)
        Me.SSTabFiltros_TabPage5.ResumeLayout(False)
        Me.SSTabFiltros_TabPage6.ResumeLayout(False)
        Me.SSTabFiltros_TabPage7.ResumeLayout(False)
        Me.SSTabFiltros_TabPage8.ResumeLayout(False)
        Me.SSTabFiltros_TabPage9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class

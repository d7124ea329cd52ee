Partial Class f77CursoEditaDP
    Inherits VBLibrary.VB6Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77CursoEditaDP))
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.PL1 = New CRPLst80.PL()
        Me.cbPeriodicidadeVencimento = New VBLibrary.VB6ComboBox()
        Me.txPublicoAlvo = New VBLibrary.VB6TextBox()
        Me.cmdPlist_011 = New VBLibrary.VB6CommandButton()
        Me.txCriterioAprov = New VBLibrary.VB6TextBox()
        Me.txFormaTreinamento = New VBLibrary.VB6TextBox()
        Me.txMetodoTreinamento = New VBLibrary.VB6TextBox()
        Me.txTipoTreinamento = New VBLibrary.VB6TextBox()
        Me.cmdPlist_010 = New VBLibrary.VB6CommandButton()
        Me.fraInfoGeral = New VBLibrary.VB6Frame()
        Me.txNroVagas = New VBLibrary.VB6TextBox()
        Me.frEstrCurso = New VBLibrary.VB6Frame()
        Me.optEstrutura_000 = New VBLibrary.VB6OptionButton()
        Me.cmdDisciplinas = New VBLibrary.VB6CommandButton()
        Me.optEstrutura_001 = New VBLibrary.VB6OptionButton()
        Me.cmdPrograma = New VBLibrary.VB6CommandButton()
        Me.txQH = New VBLibrary.VB6TextBox()
        Me.frExigido = New VBLibrary.VB6Frame()
        Me.cbTreinamento = New VBLibrary.VB6ComboBox()
        Me.chkExigido = New VBLibrary.VB6CheckBox()
        Me.txValidade = New VBLibrary.VB6TextBox()
        Me.SSTab3 = New VBLibrary.VB6SSTab()
        Me.SSTab3_TabPage0 = New System.Windows.Forms.TabPage()
        Me.txDescricao = New VBLibrary.VB6TextBox()
        Me.SSTab3_TabPage1 = New System.Windows.Forms.TabPage()
        Me.txObservacao = New VBLibrary.VB6TextBox()
        Me.SSTab3_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.opTpTreiCap_004 = New VBLibrary.VB6OptionButton()
        Me.opTpTreiCap_003 = New VBLibrary.VB6OptionButton()
        Me.opTpTreiCap_002 = New VBLibrary.VB6OptionButton()
        Me.opTpTreiCap_001 = New VBLibrary.VB6OptionButton()
        Me.opTpTreiCap_000 = New VBLibrary.VB6OptionButton()
        Me.frModTreiCap = New VBLibrary.VB6Frame()
        Me.opModTreiCap_002 = New VBLibrary.VB6OptionButton()
        Me.opModTreiCap_000 = New VBLibrary.VB6OptionButton()
        Me.opModTreiCap_001 = New VBLibrary.VB6OptionButton()
        Me.txcodTreiCap = New VBLibrary.VB6TextBox()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblCodTreiCap = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblValidade = New VBLibrary.VB6Label()
        Me.fraTipoCurso = New VBLibrary.VB6Frame()
        Me.cmdPlist_009 = New VBLibrary.VB6CommandButton()
        Me.cmdPlist_008 = New VBLibrary.VB6CommandButton()
        Me.txFornecedor = New VBLibrary.VB6TextBox()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.lblFornecedor = New VBLibrary.VB6Label()
        Me.lblFornecedorTit = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.chkDesabilitado = New VBLibrary.VB6CheckBox()
        Me.cmdPlist_007 = New VBLibrary.VB6CommandButton()
        Me.cmdPlist_006 = New VBLibrary.VB6CommandButton()
        Me.cmdPlist_005 = New VBLibrary.VB6CommandButton()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.optTipo_001 = New VBLibrary.VB6OptionButton()
        Me.optTipo_000 = New VBLibrary.VB6OptionButton()
        Me.txCateg = New VBLibrary.VB6TextBox()
        Me.txCdCurso = New VBLibrary.VB6TextBox()
        Me.txArea = New VBLibrary.VB6TextBox()
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton()
        Me.cmdPlist_002 = New VBLibrary.VB6CommandButton()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblPublicoAlvo = New VBLibrary.VB6Label()
        Me.lblPublicoAlvoTit = New VBLibrary.VB6Label()
        Me.lblCriterioAprov = New VBLibrary.VB6Label()
        Me.lblCriterioAprovTit = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.lblTipoTreinamento = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.lblMetodoTecnica = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.lblFormaTreinamento = New VBLibrary.VB6Label()
        Me.lblCategoria = New VBLibrary.VB6Label()
        Me.lblTitCodCurso = New VBLibrary.VB6Label()
        Me.lblCateg = New VBLibrary.VB6Label()
        Me.lblArea = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optCond_001 = New VBLibrary.VB6OptionButton()
        Me.optCond_000 = New VBLibrary.VB6OptionButton()
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
        Me.txPRCodCurso = New VBLibrary.VB6TextBox()
        Me.lblCursoR = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblTitPkCurso = New VBLibrary.VB6Label()
        Me.cmdInclui = New VBLibrary.VB6CommandButton()
        Me.cmdExclui = New VBLibrary.VB6CommandButton()
        Me.TWPreReq = New VBLibrary.VB6TreeView()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.cmdPlist_003 = New VBLibrary.VB6CommandButton()
        Me.cmdExcHab = New VBLibrary.VB6CommandButton()
        Me.TVHabil = New VBLibrary.VB6TreeView()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.chkOrdem = New VBLibrary.VB6CheckBox()
        Me.lstCargos = New VBLibrary.VB6ListBox()
        Me.SSTab2 = New VBLibrary.VB6SSTab()
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
        Me.lstHabil = New VBLibrary.VB6ListBox()
        Me.Command2 = New VBLibrary.VB6CommandButton()
        Me.Command1 = New VBLibrary.VB6CommandButton()
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
        Me.lstCursos = New VBLibrary.VB6ListBox()
        Me.lblCargo = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.lblTituloDesc = New VBLibrary.VB6Label()
        Me.cmdPlist_013 = New VBLibrary.VB6CommandButton()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraInfoGeral.SuspendLayout()
        Me.frEstrCurso.SuspendLayout()
        Me.frExigido.SuspendLayout()
        CType(Me.SSTab3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab3.SuspendLayout()
        Me.SSTab3_TabPage0.SuspendLayout()
        Me.SSTab3_TabPage1.SuspendLayout()
        Me.SSTab3_TabPage2.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.frModTreiCap.SuspendLayout()
        Me.fraTipoCurso.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.SSTab2_TabPage1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Margin = New System.Windows.Forms.Padding(4)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(554, 39)
        Me.CRTBAR1.TabIndex = 30
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 85)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(545, 517)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 31
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.PL1)
        Me.SSTab1_TabPage0.Controls.Add(Me.cbPeriodicidadeVencimento)
        Me.SSTab1_TabPage0.Controls.Add(Me.txPublicoAlvo)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_011)
        Me.SSTab1_TabPage0.Controls.Add(Me.txCriterioAprov)
        Me.SSTab1_TabPage0.Controls.Add(Me.txFormaTreinamento)
        Me.SSTab1_TabPage0.Controls.Add(Me.txMetodoTreinamento)
        Me.SSTab1_TabPage0.Controls.Add(Me.txTipoTreinamento)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_010)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraInfoGeral)
        Me.SSTab1_TabPage0.Controls.Add(Me.fraTipoCurso)
        Me.SSTab1_TabPage0.Controls.Add(Me.chkDesabilitado)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_007)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_006)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_005)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame3)
        Me.SSTab1_TabPage0.Controls.Add(Me.txCateg)
        Me.SSTab1_TabPage0.Controls.Add(Me.txCdCurso)
        Me.SSTab1_TabPage0.Controls.Add(Me.txArea)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_001)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdPlist_002)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label4)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblPublicoAlvo)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblPublicoAlvoTit)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblCriterioAprov)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblCriterioAprovTit)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblTipoTreinamento)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label11)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblMetodoTecnica)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label6)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblFormaTreinamento)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblCategoria)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblTitCodCurso)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblCateg)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblArea)
        Me.SSTab1_TabPage0.Controls.Add(Me.Label5)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(537, 489)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Geral"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(257, 233)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 91
        '
        'cbPeriodicidadeVencimento
        '
        Me.cbPeriodicidadeVencimento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPeriodicidadeVencimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPeriodicidadeVencimento.Location = New System.Drawing.Point(126, 276)
        Me.cbPeriodicidadeVencimento.Name = "cbPeriodicidadeVencimento"
        Me.cbPeriodicidadeVencimento.Size = New System.Drawing.Size(163, 21)
        Me.cbPeriodicidadeVencimento.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbPeriodicidadeVencimento.TabIndex = 89
        '
        'txPublicoAlvo
        '
        Me.txPublicoAlvo.Enabled = False
        Me.txPublicoAlvo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPublicoAlvo.Location = New System.Drawing.Point(127, 248)
        Me.txPublicoAlvo.Name = "txPublicoAlvo"
        Me.txPublicoAlvo.Size = New System.Drawing.Size(57, 20)
        Me.txPublicoAlvo.TabIndex = 88
        '
        'cmdPlist_011
        '
        Me.cmdPlist_011.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_011.Location = New System.Drawing.Point(188, 247)
        Me.cmdPlist_011.Name = "cmdPlist_011"
        Me.cmdPlist_011.Picture = CType(resources.GetObject("cmdPlist_011.Picture"), System.Drawing.Image)
        Me.cmdPlist_011.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_011.TabIndex = 85
        Me.cmdPlist_011.Text = "..."
        Me.cmdPlist_011.UseVisualStyleBackColor = False
        '
        'txCriterioAprov
        '
        Me.txCriterioAprov.Enabled = False
        Me.txCriterioAprov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCriterioAprov.Location = New System.Drawing.Point(127, 224)
        Me.txCriterioAprov.Name = "txCriterioAprov"
        Me.txCriterioAprov.Size = New System.Drawing.Size(57, 20)
        Me.txCriterioAprov.TabIndex = 84
        '
        'txFormaTreinamento
        '
        Me.txFormaTreinamento.Enabled = False
        Me.txFormaTreinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFormaTreinamento.Location = New System.Drawing.Point(127, 153)
        Me.txFormaTreinamento.Name = "txFormaTreinamento"
        Me.txFormaTreinamento.Size = New System.Drawing.Size(57, 20)
        Me.txFormaTreinamento.TabIndex = 83
        '
        'txMetodoTreinamento
        '
        Me.txMetodoTreinamento.Enabled = False
        Me.txMetodoTreinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMetodoTreinamento.Location = New System.Drawing.Point(127, 176)
        Me.txMetodoTreinamento.Name = "txMetodoTreinamento"
        Me.txMetodoTreinamento.Size = New System.Drawing.Size(57, 20)
        Me.txMetodoTreinamento.TabIndex = 82
        '
        'txTipoTreinamento
        '
        Me.txTipoTreinamento.Enabled = False
        Me.txTipoTreinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipoTreinamento.Location = New System.Drawing.Point(127, 200)
        Me.txTipoTreinamento.Name = "txTipoTreinamento"
        Me.txTipoTreinamento.Size = New System.Drawing.Size(57, 20)
        Me.txTipoTreinamento.TabIndex = 81
        '
        'cmdPlist_010
        '
        Me.cmdPlist_010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_010.Location = New System.Drawing.Point(188, 223)
        Me.cmdPlist_010.Name = "cmdPlist_010"
        Me.cmdPlist_010.Picture = CType(resources.GetObject("cmdPlist_010.Picture"), System.Drawing.Image)
        Me.cmdPlist_010.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_010.TabIndex = 78
        Me.cmdPlist_010.Text = "..."
        Me.cmdPlist_010.UseVisualStyleBackColor = False
        '
        'fraInfoGeral
        '
        Me.fraInfoGeral.BackColor = System.Drawing.SystemColors.Control
        Me.fraInfoGeral.Controls.Add(Me.txNroVagas)
        Me.fraInfoGeral.Controls.Add(Me.frEstrCurso)
        Me.fraInfoGeral.Controls.Add(Me.txQH)
        Me.fraInfoGeral.Controls.Add(Me.frExigido)
        Me.fraInfoGeral.Controls.Add(Me.txValidade)
        Me.fraInfoGeral.Controls.Add(Me.SSTab3)
        Me.fraInfoGeral.Controls.Add(Me.Label10)
        Me.fraInfoGeral.Controls.Add(Me.Label3)
        Me.fraInfoGeral.Controls.Add(Me.lblValidade)
        Me.fraInfoGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraInfoGeral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraInfoGeral.Location = New System.Drawing.Point(12, 299)
        Me.fraInfoGeral.Name = "fraInfoGeral"
        Me.fraInfoGeral.Size = New System.Drawing.Size(521, 189)
        Me.fraInfoGeral.TabIndex = 60
        Me.fraInfoGeral.TabStop = False
        '
        'txNroVagas
        '
        Me.txNroVagas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroVagas.Location = New System.Drawing.Point(100, 13)
        Me.txNroVagas.Name = "txNroVagas"
        Me.txNroVagas.Size = New System.Drawing.Size(35, 20)
        Me.txNroVagas.TabIndex = 71
        Me.txNroVagas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frEstrCurso
        '
        Me.frEstrCurso.BackColor = System.Drawing.SystemColors.Control
        Me.frEstrCurso.Controls.Add(Me.optEstrutura_000)
        Me.frEstrCurso.Controls.Add(Me.cmdDisciplinas)
        Me.frEstrCurso.Controls.Add(Me.optEstrutura_001)
        Me.frEstrCurso.Controls.Add(Me.cmdPrograma)
        Me.frEstrCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEstrCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEstrCurso.Location = New System.Drawing.Point(388, 64)
        Me.frEstrCurso.Name = "frEstrCurso"
        Me.frEstrCurso.Size = New System.Drawing.Size(125, 117)
        Me.frEstrCurso.TabIndex = 66
        Me.frEstrCurso.TabStop = False
        Me.frEstrCurso.Text = "Estrutura do Curso"
        '
        'optEstrutura_000
        '
        Me.optEstrutura_000.BackColor = System.Drawing.SystemColors.Control
        Me.optEstrutura_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEstrutura_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEstrutura_000.Location = New System.Drawing.Point(12, 15)
        Me.optEstrutura_000.Name = "optEstrutura_000"
        Me.optEstrutura_000.Size = New System.Drawing.Size(101, 19)
        Me.optEstrutura_000.TabIndex = 70
        Me.optEstrutura_000.TabStop = True
        Me.optEstrutura_000.Text = "por &Disciplinas"
        Me.optEstrutura_000.UseVisualStyleBackColor = False
        '
        'cmdDisciplinas
        '
        Me.cmdDisciplinas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDisciplinas.Enabled = False
        Me.cmdDisciplinas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDisciplinas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDisciplinas.Location = New System.Drawing.Point(12, 36)
        Me.cmdDisciplinas.Name = "cmdDisciplinas"
        Me.cmdDisciplinas.Size = New System.Drawing.Size(101, 22)
        Me.cmdDisciplinas.TabIndex = 69
        Me.cmdDisciplinas.Text = "&Disciplinas"
        Me.cmdDisciplinas.UseVisualStyleBackColor = False
        '
        'optEstrutura_001
        '
        Me.optEstrutura_001.BackColor = System.Drawing.SystemColors.Control
        Me.optEstrutura_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optEstrutura_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optEstrutura_001.Location = New System.Drawing.Point(12, 58)
        Me.optEstrutura_001.Name = "optEstrutura_001"
        Me.optEstrutura_001.Size = New System.Drawing.Size(90, 19)
        Me.optEstrutura_001.TabIndex = 68
        Me.optEstrutura_001.TabStop = True
        Me.optEstrutura_001.Text = "por Programa"
        Me.optEstrutura_001.UseVisualStyleBackColor = False
        '
        'cmdPrograma
        '
        Me.cmdPrograma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrograma.Enabled = False
        Me.cmdPrograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrograma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrograma.Location = New System.Drawing.Point(12, 80)
        Me.cmdPrograma.Name = "cmdPrograma"
        Me.cmdPrograma.Size = New System.Drawing.Size(101, 22)
        Me.cmdPrograma.TabIndex = 67
        Me.cmdPrograma.Text = "&Programa"
        Me.cmdPrograma.UseVisualStyleBackColor = False
        '
        'txQH
        '
        Me.txQH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQH.Location = New System.Drawing.Point(212, 13)
        Me.txQH.MaxLength = 6
        Me.txQH.Multiline = True
        Me.txQH.Name = "txQH"
        Me.txQH.Size = New System.Drawing.Size(49, 19)
        Me.txQH.TabIndex = 65
        Me.txQH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frExigido
        '
        Me.frExigido.BackColor = System.Drawing.SystemColors.Control
        Me.frExigido.Controls.Add(Me.cbTreinamento)
        Me.frExigido.Controls.Add(Me.chkExigido)
        Me.frExigido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frExigido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frExigido.Location = New System.Drawing.Point(364, 8)
        Me.frExigido.Name = "frExigido"
        Me.frExigido.Size = New System.Drawing.Size(149, 53)
        Me.frExigido.TabIndex = 62
        Me.frExigido.TabStop = False
        '
        'cbTreinamento
        '
        Me.cbTreinamento.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTreinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTreinamento.Location = New System.Drawing.Point(8, 28)
        Me.cbTreinamento.Name = "cbTreinamento"
        Me.cbTreinamento.Size = New System.Drawing.Size(133, 21)
        Me.cbTreinamento.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbTreinamento.TabIndex = 64
        '
        'chkExigido
        '
        Me.chkExigido.BackColor = System.Drawing.SystemColors.Control
        Me.chkExigido.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExigido.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExigido.Location = New System.Drawing.Point(8, 9)
        Me.chkExigido.Name = "chkExigido"
        Me.chkExigido.Size = New System.Drawing.Size(85, 17)
        Me.chkExigido.TabIndex = 63
        Me.chkExigido.Text = "Exigido"
        Me.chkExigido.UseVisualStyleBackColor = False
        '
        'txValidade
        '
        Me.txValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValidade.Location = New System.Drawing.Point(326, 13)
        Me.txValidade.Name = "txValidade"
        Me.txValidade.Size = New System.Drawing.Size(35, 20)
        Me.txValidade.TabIndex = 61
        Me.txValidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txValidade.Visible = False
        '
        'SSTab3
        '
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage0)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage1)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage2)
        Me.SSTab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab3.Location = New System.Drawing.Point(5, 44)
        Me.SSTab3.Multiline = True
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.SelectedIndex = 0
        Me.SSTab3.ShowToolTips = True
        Me.SSTab3.Size = New System.Drawing.Size(373, 137)
        Me.SSTab3.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab3.Tab = 0
        Me.SSTab3.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab3.TabIndex = 72
        Me.SSTab3.TabMaxWidth = 0.0!
        '
        'SSTab3_TabPage0
        '
        Me.SSTab3_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage0.Controls.Add(Me.txDescricao)
        Me.SSTab3_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage0.Name = "SSTab3_TabPage0"
        Me.SSTab3_TabPage0.Size = New System.Drawing.Size(365, 109)
        Me.SSTab3_TabPage0.TabIndex = 0
        Me.SSTab3_TabPage0.Text = "Descrição Sumária/Objetivos"
        '
        'txDescricao
        '
        Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescricao.Location = New System.Drawing.Point(7, 8)
        Me.txDescricao.MaxLength = 2950
        Me.txDescricao.Multiline = True
        Me.txDescricao.Name = "txDescricao"
        Me.txDescricao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txDescricao.Size = New System.Drawing.Size(361, 101)
        Me.txDescricao.TabIndex = 73
        Me.txDescricao.TabStop = False
        '
        'SSTab3_TabPage1
        '
        Me.SSTab3_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage1.Controls.Add(Me.txObservacao)
        Me.SSTab3_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage1.Name = "SSTab3_TabPage1"
        Me.SSTab3_TabPage1.Size = New System.Drawing.Size(365, 109)
        Me.SSTab3_TabPage1.TabIndex = 1
        Me.SSTab3_TabPage1.Text = "Observação"
        '
        'txObservacao
        '
        Me.txObservacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txObservacao.Location = New System.Drawing.Point(7, 8)
        Me.txObservacao.MaxLength = 999
        Me.txObservacao.Multiline = True
        Me.txObservacao.Name = "txObservacao"
        Me.txObservacao.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txObservacao.Size = New System.Drawing.Size(361, 101)
        Me.txObservacao.TabIndex = 74
        Me.txObservacao.TabStop = False
        '
        'SSTab3_TabPage2
        '
        Me.SSTab3_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage2.Controls.Add(Me.cmdPlist_013)
        Me.SSTab3_TabPage2.Controls.Add(Me.Frame2)
        Me.SSTab3_TabPage2.Controls.Add(Me.frModTreiCap)
        Me.SSTab3_TabPage2.Controls.Add(Me.txcodTreiCap)
        Me.SSTab3_TabPage2.Controls.Add(Me.Label12)
        Me.SSTab3_TabPage2.Controls.Add(Me.Label7)
        Me.SSTab3_TabPage2.Controls.Add(Me.lblCodTreiCap)
        Me.SSTab3_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage2.Name = "SSTab3_TabPage2"
        Me.SSTab3_TabPage2.Size = New System.Drawing.Size(365, 109)
        Me.SSTab3_TabPage2.TabIndex = 2
        Me.SSTab3_TabPage2.Text = "eSocial"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opTpTreiCap_004)
        Me.Frame2.Controls.Add(Me.opTpTreiCap_003)
        Me.Frame2.Controls.Add(Me.opTpTreiCap_002)
        Me.Frame2.Controls.Add(Me.opTpTreiCap_001)
        Me.Frame2.Controls.Add(Me.opTpTreiCap_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(4, 79)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(358, 31)
        Me.Frame2.TabIndex = 100
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Tipo Treinamento/Capacitação"
        Me.Frame2.Visible = False
        '
        'opTpTreiCap_004
        '
        Me.opTpTreiCap_004.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_004.Location = New System.Drawing.Point(297, 9)
        Me.opTpTreiCap_004.Name = "opTpTreiCap_004"
        Me.opTpTreiCap_004.Size = New System.Drawing.Size(60, 16)
        Me.opTpTreiCap_004.TabIndex = 110
        Me.opTpTreiCap_004.TabStop = True
        Me.opTpTreiCap_004.Text = "Outros"
        Me.opTpTreiCap_004.UseVisualStyleBackColor = False
        '
        'opTpTreiCap_003
        '
        Me.opTpTreiCap_003.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_003.Location = New System.Drawing.Point(225, 9)
        Me.opTpTreiCap_003.Name = "opTpTreiCap_003"
        Me.opTpTreiCap_003.Size = New System.Drawing.Size(72, 16)
        Me.opTpTreiCap_003.TabIndex = 109
        Me.opTpTreiCap_003.TabStop = True
        Me.opTpTreiCap_003.Text = "Eventual"
        Me.opTpTreiCap_003.UseVisualStyleBackColor = False
        '
        'opTpTreiCap_002
        '
        Me.opTpTreiCap_002.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_002.Location = New System.Drawing.Point(141, 9)
        Me.opTpTreiCap_002.Name = "opTpTreiCap_002"
        Me.opTpTreiCap_002.Size = New System.Drawing.Size(84, 16)
        Me.opTpTreiCap_002.TabIndex = 108
        Me.opTpTreiCap_002.TabStop = True
        Me.opTpTreiCap_002.Text = "Reciclagem"
        Me.opTpTreiCap_002.UseVisualStyleBackColor = False
        '
        'opTpTreiCap_001
        '
        Me.opTpTreiCap_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_001.Location = New System.Drawing.Point(69, 9)
        Me.opTpTreiCap_001.Name = "opTpTreiCap_001"
        Me.opTpTreiCap_001.Size = New System.Drawing.Size(72, 16)
        Me.opTpTreiCap_001.TabIndex = 107
        Me.opTpTreiCap_001.TabStop = True
        Me.opTpTreiCap_001.Text = "Periódico"
        Me.opTpTreiCap_001.UseVisualStyleBackColor = False
        '
        'opTpTreiCap_000
        '
        Me.opTpTreiCap_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpTreiCap_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpTreiCap_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpTreiCap_000.Location = New System.Drawing.Point(9, 9)
        Me.opTpTreiCap_000.Name = "opTpTreiCap_000"
        Me.opTpTreiCap_000.Size = New System.Drawing.Size(56, 16)
        Me.opTpTreiCap_000.TabIndex = 106
        Me.opTpTreiCap_000.TabStop = True
        Me.opTpTreiCap_000.Text = "Inicial"
        Me.opTpTreiCap_000.UseVisualStyleBackColor = False
        '
        'frModTreiCap
        '
        Me.frModTreiCap.BackColor = System.Drawing.SystemColors.Control
        Me.frModTreiCap.Controls.Add(Me.opModTreiCap_002)
        Me.frModTreiCap.Controls.Add(Me.opModTreiCap_000)
        Me.frModTreiCap.Controls.Add(Me.opModTreiCap_001)
        Me.frModTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frModTreiCap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frModTreiCap.Location = New System.Drawing.Point(4, 73)
        Me.frModTreiCap.Name = "frModTreiCap"
        Me.frModTreiCap.Size = New System.Drawing.Size(358, 33)
        Me.frModTreiCap.TabIndex = 96
        Me.frModTreiCap.TabStop = False
        Me.frModTreiCap.Text = "Modalidade Treinamento/Capacitação"
        Me.frModTreiCap.Visible = False
        '
        'opModTreiCap_002
        '
        Me.opModTreiCap_002.BackColor = System.Drawing.SystemColors.Control
        Me.opModTreiCap_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opModTreiCap_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opModTreiCap_002.Location = New System.Drawing.Point(303, 10)
        Me.opModTreiCap_002.Name = "opModTreiCap_002"
        Me.opModTreiCap_002.Size = New System.Drawing.Size(51, 16)
        Me.opModTreiCap_002.TabIndex = 102
        Me.opModTreiCap_002.TabStop = True
        Me.opModTreiCap_002.Text = "Mista"
        Me.ToolTip1.SetToolTip(Me.opModTreiCap_002, "Semipresencial")
        Me.opModTreiCap_002.UseVisualStyleBackColor = False
        '
        'opModTreiCap_000
        '
        Me.opModTreiCap_000.BackColor = System.Drawing.SystemColors.Control
        Me.opModTreiCap_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opModTreiCap_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opModTreiCap_000.Location = New System.Drawing.Point(11, 10)
        Me.opModTreiCap_000.Name = "opModTreiCap_000"
        Me.opModTreiCap_000.Size = New System.Drawing.Size(79, 16)
        Me.opModTreiCap_000.TabIndex = 101
        Me.opModTreiCap_000.TabStop = True
        Me.opModTreiCap_000.Text = "Presencial"
        Me.opModTreiCap_000.UseVisualStyleBackColor = False
        '
        'opModTreiCap_001
        '
        Me.opModTreiCap_001.BackColor = System.Drawing.SystemColors.Control
        Me.opModTreiCap_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opModTreiCap_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opModTreiCap_001.Location = New System.Drawing.Point(119, 10)
        Me.opModTreiCap_001.Name = "opModTreiCap_001"
        Me.opModTreiCap_001.Size = New System.Drawing.Size(167, 16)
        Me.opModTreiCap_001.TabIndex = 100
        Me.opModTreiCap_001.TabStop = True
        Me.opModTreiCap_001.Text = "Educação a Distância (EaD)"
        Me.opModTreiCap_001.UseVisualStyleBackColor = False
        '
        'txcodTreiCap
        '
        Me.txcodTreiCap.Enabled = False
        Me.txcodTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txcodTreiCap.Location = New System.Drawing.Point(92, 18)
        Me.txcodTreiCap.MaxLength = 10
        Me.txcodTreiCap.Name = "txcodTreiCap"
        Me.txcodTreiCap.Size = New System.Drawing.Size(104, 20)
        Me.txcodTreiCap.TabIndex = 91
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(4, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 13)
        Me.Label12.TabIndex = 95
        Me.Label12.Text = "Cód.Treinamento"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(224, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 13)
        Me.Label7.TabIndex = 94
        Me.Label7.Text = "(eSocial)"
        '
        'lblCodTreiCap
        '
        Me.lblCodTreiCap.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodTreiCap.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCodTreiCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodTreiCap.ForeColor = System.Drawing.Color.Blue
        Me.lblCodTreiCap.Location = New System.Drawing.Point(4, 43)
        Me.lblCodTreiCap.Name = "lblCodTreiCap"
        Me.lblCodTreiCap.Size = New System.Drawing.Size(354, 29)
        Me.lblCodTreiCap.TabIndex = 93
        Me.lblCodTreiCap.Text = "lblCodTreiCap"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 13)
        Me.Label10.TabIndex = 77
        Me.Label10.Text = "Número de Vagas"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(140, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 76
        Me.Label3.Text = "Carga Horária"
        '
        'lblValidade
        '
        Me.lblValidade.AutoSize = True
        Me.lblValidade.BackColor = System.Drawing.SystemColors.Control
        Me.lblValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblValidade.Location = New System.Drawing.Point(265, 16)
        Me.lblValidade.Name = "lblValidade"
        Me.lblValidade.Size = New System.Drawing.Size(63, 13)
        Me.lblValidade.TabIndex = 75
        Me.lblValidade.Text = "Validade(M)"
        Me.lblValidade.Visible = False
        '
        'fraTipoCurso
        '
        Me.fraTipoCurso.BackColor = System.Drawing.SystemColors.Control
        Me.fraTipoCurso.Controls.Add(Me.cmdPlist_009)
        Me.fraTipoCurso.Controls.Add(Me.cmdPlist_008)
        Me.fraTipoCurso.Controls.Add(Me.txFornecedor)
        Me.fraTipoCurso.Controls.Add(Me.txDenom)
        Me.fraTipoCurso.Controls.Add(Me.lblFornecedor)
        Me.fraTipoCurso.Controls.Add(Me.lblFornecedorTit)
        Me.fraTipoCurso.Controls.Add(Me.Label2)
        Me.fraTipoCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraTipoCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraTipoCurso.Location = New System.Drawing.Point(32, 36)
        Me.fraTipoCurso.Name = "fraTipoCurso"
        Me.fraTipoCurso.Size = New System.Drawing.Size(501, 63)
        Me.fraTipoCurso.TabIndex = 52
        Me.fraTipoCurso.TabStop = False
        Me.fraTipoCurso.Text = "Curso Interno"
        '
        'cmdPlist_009
        '
        Me.cmdPlist_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_009.Enabled = False
        Me.cmdPlist_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_009.Location = New System.Drawing.Point(469, 37)
        Me.cmdPlist_009.Name = "cmdPlist_009"
        Me.cmdPlist_009.Picture = CType(resources.GetObject("cmdPlist_009.Picture"), System.Drawing.Image)
        Me.cmdPlist_009.Size = New System.Drawing.Size(19, 19)
        Me.cmdPlist_009.TabIndex = 59
        Me.cmdPlist_009.Text = "..."
        Me.cmdPlist_009.UseVisualStyleBackColor = False
        '
        'cmdPlist_008
        '
        Me.cmdPlist_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_008.Enabled = False
        Me.cmdPlist_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_008.Location = New System.Drawing.Point(189, 16)
        Me.cmdPlist_008.Name = "cmdPlist_008"
        Me.cmdPlist_008.Picture = CType(resources.GetObject("cmdPlist_008.Picture"), System.Drawing.Image)
        Me.cmdPlist_008.Size = New System.Drawing.Size(19, 19)
        Me.cmdPlist_008.TabIndex = 58
        Me.cmdPlist_008.Text = "..."
        Me.cmdPlist_008.UseVisualStyleBackColor = False
        '
        'txFornecedor
        '
        Me.txFornecedor.Enabled = False
        Me.txFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFornecedor.Location = New System.Drawing.Point(88, 16)
        Me.txFornecedor.MaxLength = 60
        Me.txFornecedor.Name = "txFornecedor"
        Me.txFornecedor.ReadOnly = True
        Me.txFornecedor.Size = New System.Drawing.Size(97, 20)
        Me.txFornecedor.TabIndex = 55
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(88, 37)
        Me.txDenom.MaxLength = 60
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(377, 20)
        Me.txDenom.TabIndex = 53
        '
        'lblFornecedor
        '
        Me.lblFornecedor.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblFornecedor.BackColor = System.Drawing.SystemColors.Window
        Me.lblFornecedor.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFornecedor.ForeColor = System.Drawing.Color.Blue
        Me.lblFornecedor.Location = New System.Drawing.Point(213, 19)
        Me.lblFornecedor.Name = "lblFornecedor"
        Me.lblFornecedor.Size = New System.Drawing.Size(280, 13)
        Me.lblFornecedor.TabIndex = 57
        Me.lblFornecedor.Text = "Fornecedor"
        '
        'lblFornecedorTit
        '
        Me.lblFornecedorTit.AutoSize = True
        Me.lblFornecedorTit.BackColor = System.Drawing.SystemColors.Control
        Me.lblFornecedorTit.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblFornecedorTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFornecedorTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFornecedorTit.Location = New System.Drawing.Point(28, 19)
        Me.lblFornecedorTit.Name = "lblFornecedorTit"
        Me.lblFornecedorTit.Size = New System.Drawing.Size(61, 13)
        Me.lblFornecedorTit.TabIndex = 56
        Me.lblFornecedorTit.Text = "Fornecedor"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Denominação"
        '
        'chkDesabilitado
        '
        Me.chkDesabilitado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesabilitado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesabilitado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesabilitado.Location = New System.Drawing.Point(280, 16)
        Me.chkDesabilitado.Name = "chkDesabilitado"
        Me.chkDesabilitado.Size = New System.Drawing.Size(85, 16)
        Me.chkDesabilitado.TabIndex = 51
        Me.chkDesabilitado.Text = "Desabilitado"
        Me.chkDesabilitado.UseVisualStyleBackColor = False
        '
        'cmdPlist_007
        '
        Me.cmdPlist_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_007.Location = New System.Drawing.Point(188, 199)
        Me.cmdPlist_007.Name = "cmdPlist_007"
        Me.cmdPlist_007.Picture = CType(resources.GetObject("cmdPlist_007.Picture"), System.Drawing.Image)
        Me.cmdPlist_007.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_007.TabIndex = 5
        Me.cmdPlist_007.Text = "..."
        Me.cmdPlist_007.UseVisualStyleBackColor = False
        '
        'cmdPlist_006
        '
        Me.cmdPlist_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_006.Location = New System.Drawing.Point(188, 175)
        Me.cmdPlist_006.Name = "cmdPlist_006"
        Me.cmdPlist_006.Picture = CType(resources.GetObject("cmdPlist_006.Picture"), System.Drawing.Image)
        Me.cmdPlist_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_006.TabIndex = 4
        Me.cmdPlist_006.Text = "..."
        Me.cmdPlist_006.UseVisualStyleBackColor = False
        '
        'cmdPlist_005
        '
        Me.cmdPlist_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_005.Location = New System.Drawing.Point(188, 151)
        Me.cmdPlist_005.Name = "cmdPlist_005"
        Me.cmdPlist_005.Picture = CType(resources.GetObject("cmdPlist_005.Picture"), System.Drawing.Image)
        Me.cmdPlist_005.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_005.TabIndex = 3
        Me.cmdPlist_005.Text = "..."
        Me.cmdPlist_005.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.optTipo_001)
        Me.Frame3.Controls.Add(Me.optTipo_000)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(384, 4)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(149, 29)
        Me.Frame3.TabIndex = 42
        Me.Frame3.TabStop = False
        '
        'optTipo_001
        '
        Me.optTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_001.Location = New System.Drawing.Point(80, 9)
        Me.optTipo_001.Name = "optTipo_001"
        Me.optTipo_001.Size = New System.Drawing.Size(61, 16)
        Me.optTipo_001.TabIndex = 44
        Me.optTipo_001.TabStop = True
        Me.optTipo_001.Text = "Externo"
        Me.optTipo_001.UseVisualStyleBackColor = False
        '
        'optTipo_000
        '
        Me.optTipo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_000.Checked = True
        Me.optTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_000.Location = New System.Drawing.Point(12, 9)
        Me.optTipo_000.Name = "optTipo_000"
        Me.optTipo_000.Size = New System.Drawing.Size(60, 16)
        Me.optTipo_000.TabIndex = 43
        Me.optTipo_000.TabStop = True
        Me.optTipo_000.Text = "Interno"
        Me.optTipo_000.UseVisualStyleBackColor = False
        '
        'txCateg
        '
        Me.txCateg.Enabled = False
        Me.txCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCateg.Location = New System.Drawing.Point(128, 105)
        Me.txCateg.MaxLength = 2
        Me.txCateg.Name = "txCateg"
        Me.txCateg.Size = New System.Drawing.Size(57, 20)
        Me.txCateg.TabIndex = 8
        '
        'txCdCurso
        '
        Me.txCdCurso.Enabled = False
        Me.txCdCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdCurso.Location = New System.Drawing.Point(120, 16)
        Me.txCdCurso.MaxLength = 8
        Me.txCdCurso.Name = "txCdCurso"
        Me.txCdCurso.Size = New System.Drawing.Size(97, 20)
        Me.txCdCurso.TabIndex = 0
        '
        'txArea
        '
        Me.txArea.Enabled = False
        Me.txArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txArea.Location = New System.Drawing.Point(128, 129)
        Me.txArea.Name = "txArea"
        Me.txArea.Size = New System.Drawing.Size(57, 20)
        Me.txArea.TabIndex = 7
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(188, 104)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 1
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'cmdPlist_002
        '
        Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_002.Location = New System.Drawing.Point(188, 127)
        Me.cmdPlist_002.Name = "cmdPlist_002"
        Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
        Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_002.TabIndex = 2
        Me.cmdPlist_002.Text = "..."
        Me.cmdPlist_002.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(29, 280)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 13)
        Me.Label4.TabIndex = 90
        Me.Label4.Text = "Periodicidade Vcto."
        '
        'lblPublicoAlvo
        '
        Me.lblPublicoAlvo.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblPublicoAlvo.AutoSize = True
        Me.lblPublicoAlvo.BackColor = System.Drawing.SystemColors.Window
        Me.lblPublicoAlvo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblPublicoAlvo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPublicoAlvo.ForeColor = System.Drawing.Color.Blue
        Me.lblPublicoAlvo.Location = New System.Drawing.Point(216, 251)
        Me.lblPublicoAlvo.Name = "lblPublicoAlvo"
        Me.lblPublicoAlvo.Size = New System.Drawing.Size(63, 13)
        Me.lblPublicoAlvo.TabIndex = 87
        Me.lblPublicoAlvo.Text = "PublicoAlvo"
        '
        'lblPublicoAlvoTit
        '
        Me.lblPublicoAlvoTit.AutoSize = True
        Me.lblPublicoAlvoTit.BackColor = System.Drawing.SystemColors.Control
        Me.lblPublicoAlvoTit.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblPublicoAlvoTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPublicoAlvoTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPublicoAlvoTit.Location = New System.Drawing.Point(62, 251)
        Me.lblPublicoAlvoTit.Name = "lblPublicoAlvoTit"
        Me.lblPublicoAlvoTit.Size = New System.Drawing.Size(66, 13)
        Me.lblPublicoAlvoTit.TabIndex = 86
        Me.lblPublicoAlvoTit.Text = "Publico Alvo"
        '
        'lblCriterioAprov
        '
        Me.lblCriterioAprov.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblCriterioAprov.AutoSize = True
        Me.lblCriterioAprov.BackColor = System.Drawing.SystemColors.Window
        Me.lblCriterioAprov.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCriterioAprov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCriterioAprov.ForeColor = System.Drawing.Color.Blue
        Me.lblCriterioAprov.Location = New System.Drawing.Point(216, 227)
        Me.lblCriterioAprov.Name = "lblCriterioAprov"
        Me.lblCriterioAprov.Size = New System.Drawing.Size(67, 13)
        Me.lblCriterioAprov.TabIndex = 80
        Me.lblCriterioAprov.Text = "CriterioAprov"
        '
        'lblCriterioAprovTit
        '
        Me.lblCriterioAprovTit.AutoSize = True
        Me.lblCriterioAprovTit.BackColor = System.Drawing.SystemColors.Control
        Me.lblCriterioAprovTit.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCriterioAprovTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCriterioAprovTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCriterioAprovTit.Location = New System.Drawing.Point(19, 227)
        Me.lblCriterioAprovTit.Name = "lblCriterioAprovTit"
        Me.lblCriterioAprovTit.Size = New System.Drawing.Size(109, 13)
        Me.lblCriterioAprovTit.TabIndex = 79
        Me.lblCriterioAprovTit.Text = "Critério de Aprovação"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(23, 203)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(105, 13)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "Tipo de Treinamento"
        '
        'lblTipoTreinamento
        '
        Me.lblTipoTreinamento.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblTipoTreinamento.AutoSize = True
        Me.lblTipoTreinamento.BackColor = System.Drawing.SystemColors.Window
        Me.lblTipoTreinamento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTipoTreinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTipoTreinamento.ForeColor = System.Drawing.Color.Blue
        Me.lblTipoTreinamento.Location = New System.Drawing.Point(216, 204)
        Me.lblTipoTreinamento.Name = "lblTipoTreinamento"
        Me.lblTipoTreinamento.Size = New System.Drawing.Size(87, 13)
        Me.lblTipoTreinamento.TabIndex = 49
        Me.lblTipoTreinamento.Text = "TipoTreinamento"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(34, 179)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(94, 13)
        Me.Label11.TabIndex = 48
        Me.Label11.Text = "Método e Técnica"
        '
        'lblMetodoTecnica
        '
        Me.lblMetodoTecnica.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblMetodoTecnica.AutoSize = True
        Me.lblMetodoTecnica.BackColor = System.Drawing.SystemColors.Window
        Me.lblMetodoTecnica.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMetodoTecnica.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMetodoTecnica.ForeColor = System.Drawing.Color.Blue
        Me.lblMetodoTecnica.Location = New System.Drawing.Point(216, 180)
        Me.lblMetodoTecnica.Name = "lblMetodoTecnica"
        Me.lblMetodoTecnica.Size = New System.Drawing.Size(82, 13)
        Me.lblMetodoTecnica.TabIndex = 47
        Me.lblMetodoTecnica.Text = "MetodoTecnica"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(15, 156)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Forma de Treinamento"
        '
        'lblFormaTreinamento
        '
        Me.lblFormaTreinamento.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblFormaTreinamento.AutoSize = True
        Me.lblFormaTreinamento.BackColor = System.Drawing.SystemColors.Window
        Me.lblFormaTreinamento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblFormaTreinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFormaTreinamento.ForeColor = System.Drawing.Color.Blue
        Me.lblFormaTreinamento.Location = New System.Drawing.Point(216, 156)
        Me.lblFormaTreinamento.Name = "lblFormaTreinamento"
        Me.lblFormaTreinamento.Size = New System.Drawing.Size(95, 13)
        Me.lblFormaTreinamento.TabIndex = 45
        Me.lblFormaTreinamento.Text = "FormaTreinamento"
        '
        'lblCategoria
        '
        Me.lblCategoria.AutoSize = True
        Me.lblCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.lblCategoria.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCategoria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCategoria.Location = New System.Drawing.Point(76, 108)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(52, 13)
        Me.lblCategoria.TabIndex = 13
        Me.lblCategoria.Text = "Categoria"
        '
        'lblTitCodCurso
        '
        Me.lblTitCodCurso.AutoSize = True
        Me.lblTitCodCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitCodCurso.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitCodCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitCodCurso.Location = New System.Drawing.Point(14, 17)
        Me.lblTitCodCurso.Name = "lblTitCodCurso"
        Me.lblTitCodCurso.Size = New System.Drawing.Size(85, 13)
        Me.lblTitCodCurso.TabIndex = 12
        Me.lblTitCodCurso.Text = "Código do Curso"
        Me.lblTitCodCurso.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCateg
        '
        Me.lblCateg.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblCateg.AutoSize = True
        Me.lblCateg.BackColor = System.Drawing.SystemColors.Window
        Me.lblCateg.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCateg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCateg.ForeColor = System.Drawing.Color.Blue
        Me.lblCateg.Location = New System.Drawing.Point(216, 108)
        Me.lblCateg.Name = "lblCateg"
        Me.lblCateg.Size = New System.Drawing.Size(52, 13)
        Me.lblCateg.TabIndex = 11
        Me.lblCateg.Text = "Categoria"
        '
        'lblArea
        '
        Me.lblArea.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.lblArea.AutoSize = True
        Me.lblArea.BackColor = System.Drawing.SystemColors.Window
        Me.lblArea.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArea.ForeColor = System.Drawing.Color.Blue
        Me.lblArea.Location = New System.Drawing.Point(216, 132)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(29, 13)
        Me.lblArea.TabIndex = 10
        Me.lblArea.Text = "Área"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(99, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Área"
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdInclui)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdExclui)
        Me.SSTab1_TabPage1.Controls.Add(Me.TWPreReq)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(537, 489)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Pré-requisitos"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optCond_001)
        Me.Frame1.Controls.Add(Me.optCond_000)
        Me.Frame1.Controls.Add(Me.cmdPlist_000)
        Me.Frame1.Controls.Add(Me.txPRCodCurso)
        Me.Frame1.Controls.Add(Me.lblCursoR)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.lblTitPkCurso)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(392, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(133, 153)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        '
        'optCond_001
        '
        Me.optCond_001.BackColor = System.Drawing.SystemColors.Control
        Me.optCond_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCond_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCond_001.Location = New System.Drawing.Point(8, 52)
        Me.optCond_001.Name = "optCond_001"
        Me.optCond_001.Size = New System.Drawing.Size(109, 17)
        Me.optCond_001.TabIndex = 20
        Me.optCond_001.TabStop = True
        Me.optCond_001.Text = "Alternativo (OU) à"
        Me.optCond_001.UseVisualStyleBackColor = False
        '
        'optCond_000
        '
        Me.optCond_000.BackColor = System.Drawing.SystemColors.Control
        Me.optCond_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optCond_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCond_000.Location = New System.Drawing.Point(8, 32)
        Me.optCond_000.Name = "optCond_000"
        Me.optCond_000.Size = New System.Drawing.Size(105, 17)
        Me.optCond_000.TabIndex = 19
        Me.optCond_000.TabStop = True
        Me.optCond_000.Text = "Exigido (E)"
        Me.optCond_000.UseVisualStyleBackColor = False
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Enabled = False
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(104, 120)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(19, 19)
        Me.cmdPlist_000.TabIndex = 16
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txPRCodCurso
        '
        Me.txPRCodCurso.Enabled = False
        Me.txPRCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPRCodCurso.Location = New System.Drawing.Point(12, 120)
        Me.txPRCodCurso.Name = "txPRCodCurso"
        Me.txPRCodCurso.Size = New System.Drawing.Size(89, 20)
        Me.txPRCodCurso.TabIndex = 15
        '
        'lblCursoR
        '
        Me.lblCursoR.BackColor = System.Drawing.SystemColors.Control
        Me.lblCursoR.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCursoR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCursoR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCursoR.Location = New System.Drawing.Point(28, 72)
        Me.lblCursoR.Name = "lblCursoR"
        Me.lblCursoR.Size = New System.Drawing.Size(61, 17)
        Me.lblCursoR.TabIndex = 23
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(76, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "Subordinação:"
        '
        'lblTitPkCurso
        '
        Me.lblTitPkCurso.AutoSize = True
        Me.lblTitPkCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitPkCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitPkCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitPkCurso.Location = New System.Drawing.Point(12, 104)
        Me.lblTitPkCurso.Name = "lblTitPkCurso"
        Me.lblTitPkCurso.Size = New System.Drawing.Size(74, 13)
        Me.lblTitPkCurso.TabIndex = 21
        Me.lblTitPkCurso.Text = "Cód. do Curso"
        '
        'cmdInclui
        '
        Me.cmdInclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInclui.Location = New System.Drawing.Point(424, 192)
        Me.cmdInclui.Name = "cmdInclui"
        Me.cmdInclui.Size = New System.Drawing.Size(73, 22)
        Me.cmdInclui.TabIndex = 17
        Me.cmdInclui.Text = "&Inclui"
        Me.cmdInclui.UseVisualStyleBackColor = False
        '
        'cmdExclui
        '
        Me.cmdExclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExclui.Enabled = False
        Me.cmdExclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExclui.Location = New System.Drawing.Point(424, 220)
        Me.cmdExclui.Name = "cmdExclui"
        Me.cmdExclui.Size = New System.Drawing.Size(73, 22)
        Me.cmdExclui.TabIndex = 18
        Me.cmdExclui.Text = "&Exclui"
        Me.cmdExclui.UseVisualStyleBackColor = False
        '
        'TWPreReq
        '
        Me.TWPreReq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWPreReq.Indent = 38
        Me.TWPreReq.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWPreReq.Location = New System.Drawing.Point(4, 8)
        Me.TWPreReq.Name = "TWPreReq"
        Me.TWPreReq.ShowRootLines = False
        Me.TWPreReq.Size = New System.Drawing.Size(369, 305)
        Me.TWPreReq.TabIndex = 32
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdPlist_003)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdExcHab)
        Me.SSTab1_TabPage2.Controls.Add(Me.TVHabil)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(537, 489)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Competências/Habilidades Desenvolvidas"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(4, 288)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(361, 25)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "Informe o grau da competência/habilidade que o curso desenvolve através de um cli" &
    "que duplo sobre a competência e escolhendo o grau."
        '
        'cmdPlist_003
        '
        Me.cmdPlist_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_003.Location = New System.Drawing.Point(448, 180)
        Me.cmdPlist_003.Name = "cmdPlist_003"
        Me.cmdPlist_003.Size = New System.Drawing.Size(73, 22)
        Me.cmdPlist_003.TabIndex = 24
        Me.cmdPlist_003.Text = "I&nclui "
        Me.cmdPlist_003.UseVisualStyleBackColor = False
        '
        'cmdExcHab
        '
        Me.cmdExcHab.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcHab.Enabled = False
        Me.cmdExcHab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcHab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcHab.Location = New System.Drawing.Point(448, 208)
        Me.cmdExcHab.Name = "cmdExcHab"
        Me.cmdExcHab.Size = New System.Drawing.Size(73, 22)
        Me.cmdExcHab.TabIndex = 25
        Me.cmdExcHab.Text = "E&xclui"
        Me.cmdExcHab.UseVisualStyleBackColor = False
        '
        'TVHabil
        '
        Me.TVHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVHabil.Indent = 38
        Me.TVHabil.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TVHabil.Location = New System.Drawing.Point(4, 12)
        Me.TVHabil.Name = "TVHabil"
        Me.TVHabil.ShowRootLines = False
        Me.TVHabil.Size = New System.Drawing.Size(421, 269)
        Me.TVHabil.TabIndex = 31
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.chkOrdem)
        Me.SSTab1_TabPage3.Controls.Add(Me.lstCargos)
        Me.SSTab1_TabPage3.Controls.Add(Me.SSTab2)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblCargo)
        Me.SSTab1_TabPage3.Controls.Add(Me.Label1)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(537, 489)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Público Alvo"
        '
        'chkOrdem
        '
        Me.chkOrdem.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrdem.Location = New System.Drawing.Point(60, 13)
        Me.chkOrdem.Name = "chkOrdem"
        Me.chkOrdem.Size = New System.Drawing.Size(141, 16)
        Me.chkOrdem.TabIndex = 34
        Me.chkOrdem.Text = "Ordem Alfabética"
        Me.chkOrdem.UseVisualStyleBackColor = False
        '
        'lstCargos
        '
        Me.lstCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCargos.Location = New System.Drawing.Point(12, 36)
        Me.lstCargos.Name = "lstCargos"
        Me.lstCargos.Size = New System.Drawing.Size(233, 277)
        Me.lstCargos.TabIndex = 33
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(256, 32)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(277, 281)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = 0
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 36
        Me.SSTab2.TabMaxWidth = 0.0!
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.lstHabil)
        Me.SSTab2_TabPage0.Controls.Add(Me.Command2)
        Me.SSTab2_TabPage0.Controls.Add(Me.Command1)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(269, 253)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Habil./Conhecimentos"
        '
        'lstHabil
        '
        Me.lstHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstHabil.Location = New System.Drawing.Point(8, 12)
        Me.lstHabil.Name = "lstHabil"
        Me.lstHabil.Size = New System.Drawing.Size(261, 238)
        Me.lstHabil.TabIndex = 39
        '
        'Command2
        '
        Me.Command2.BackColor = System.Drawing.SystemColors.Control
        Me.Command2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command2.Location = New System.Drawing.Point(28, 220)
        Me.Command2.Name = "Command2"
        Me.Command2.Size = New System.Drawing.Size(100, 22)
        Me.Command2.TabIndex = 38
        Me.Command2.Text = "&Inclui Curso"
        Me.Command2.UseVisualStyleBackColor = False
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Enabled = False
        Me.Command1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(152, 220)
        Me.Command1.Name = "Command1"
        Me.Command1.Size = New System.Drawing.Size(100, 22)
        Me.Command1.TabIndex = 37
        Me.Command1.Text = "&Exclui Curso"
        Me.Command1.UseVisualStyleBackColor = False
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.lstCursos)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(269, 253)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Cursos Requeridos"
        '
        'lstCursos
        '
        Me.lstCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCursos.Location = New System.Drawing.Point(8, 12)
        Me.lstCursos.Name = "lstCursos"
        Me.lstCursos.Size = New System.Drawing.Size(261, 238)
        Me.lstCursos.TabIndex = 40
        '
        'lblCargo
        '
        Me.lblCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblCargo.Location = New System.Drawing.Point(256, 12)
        Me.lblCargo.Name = "lblCargo"
        Me.lblCargo.Size = New System.Drawing.Size(277, 17)
        Me.lblCargo.TabIndex = 41
        Me.lblCargo.Text = "Cargo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Ordem"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.lblTituloDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(554, 45)
        Me.Picture1.TabIndex = 32
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(135, 13)
        Me.lblTitulo.TabIndex = 28
        Me.lblTitulo.Text = "Manutenção de  Curso"
        '
        'lblTituloDesc
        '
        Me.lblTituloDesc.AutoSize = True
        Me.lblTituloDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblTituloDesc.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTituloDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTituloDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTituloDesc.Location = New System.Drawing.Point(28, 24)
        Me.lblTituloDesc.Name = "lblTituloDesc"
        Me.lblTituloDesc.Size = New System.Drawing.Size(368, 13)
        Me.lblTituloDesc.TabIndex = 29
        Me.lblTituloDesc.Text = "Permite a inclusão de novo Curso ou edição do Curso selecionado existente."
        '
        'cmdPlist_013
        '
        Me.cmdPlist_013.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_013.Location = New System.Drawing.Point(199, 18)
        Me.cmdPlist_013.Name = "cmdPlist_013"
        Me.cmdPlist_013.Picture = CType(resources.GetObject("cmdPlist_013.Picture"), System.Drawing.Image)
        Me.cmdPlist_013.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_013.TabIndex = 101
        Me.cmdPlist_013.Text = "..."
        Me.cmdPlist_013.UseVisualStyleBackColor = False
        '
        'f77CursoEditaDP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(554, 607)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.HelpContextID = 80101100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(73, 72)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CursoEditaDP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cursos"
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage0.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraInfoGeral.ResumeLayout(False)
        Me.fraInfoGeral.PerformLayout()
        Me.frEstrCurso.ResumeLayout(False)
        Me.frExigido.ResumeLayout(False)
        CType(Me.SSTab3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab3.ResumeLayout(False)
        Me.SSTab3_TabPage0.ResumeLayout(False)
        Me.SSTab3_TabPage0.PerformLayout()
        Me.SSTab3_TabPage1.ResumeLayout(False)
        Me.SSTab3_TabPage1.PerformLayout()
        Me.SSTab3_TabPage2.ResumeLayout(False)
        Me.SSTab3_TabPage2.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.frModTreiCap.ResumeLayout(False)
        Me.fraTipoCurso.ResumeLayout(False)
        Me.fraTipoCurso.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage3.PerformLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.SSTab2_TabPage1.ResumeLayout(False)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class

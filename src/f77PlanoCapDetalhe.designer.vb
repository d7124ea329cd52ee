Partial Class f77PlanoCapDetalhe
    Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77PlanoCapDetalhe))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label37 = New VBLibrary.VB6Label()
        Me.Label38 = New VBLibrary.VB6Label()
        Me.cmdDados = New VBLibrary.VB6CommandButton()
        Me.cbTpPess = New VBLibrary.VB6ComboBox()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.SSTab3 = New VBLibrary.VB6SSTab()
        Me.SSTab3_TabPage0 = New System.Windows.Forms.TabPage()
        Me.TVPlanos = New VBLibrary.VB6TreeView()
        Me.txMatric = New VBLibrary.VB6TextBox()
        Me.cmdPList_001 = New VBLibrary.VB6CommandButton()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lblNome = New VBLibrary.VB6Label()
        Me.SSTab3_TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton()
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
        Me.frRegistra = New VBLibrary.VB6Frame()
        Me.cmdRegistra = New VBLibrary.VB6CommandButton()
        Me.txCodEvento = New VBLibrary.VB6TextBox()
        Me.cmdPList_012 = New VBLibrary.VB6CommandButton()
        Me.txCodCurso = New VBLibrary.VB6TextBox()
        Me.cmdPList_013 = New VBLibrary.VB6CommandButton()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.Label31 = New VBLibrary.VB6Label()
        Me.cmdProxBloco = New VBLibrary.VB6CommandButton()
        Me.cmdRestaura = New VBLibrary.VB6CommandButton()
        Me.chkOrdem = New VBLibrary.VB6CheckBox()
        Me.txTamBloco = New VBLibrary.VB6TextBox()
        Me.List2 = New VBLibrary.VB6ListBox()
        Me.lblArgum = New VBLibrary.VB6Label()
        Me.Label24 = New VBLibrary.VB6Label()
        Me.SSTab3_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label25 = New VBLibrary.VB6Label()
        Me.lblArgumVerif = New VBLibrary.VB6Label()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.List3 = New VBLibrary.VB6CheckedListBox()
        Me.cmdProxBlocoVerif = New VBLibrary.VB6CommandButton()
        Me.cmdResturaVerif = New VBLibrary.VB6CommandButton()
        Me.txTamBlocoVerif = New VBLibrary.VB6TextBox()
        Me.optVerif_000 = New VBLibrary.VB6OptionButton()
        Me.optVerif_001 = New VBLibrary.VB6OptionButton()
        Me.txeDataVerif = New VBLibrary.VB6MaskEdBox()
        Me.cmdImpVerif = New VBLibrary.VB6CommandButton()
        Me.optVerif_002 = New VBLibrary.VB6OptionButton()
        Me.cmdDemitidos = New VBLibrary.VB6CommandButton()
        Me.chkOrdemVerif = New VBLibrary.VB6CheckBox()
        Me.cbEmpresa = New VBLibrary.VB6ComboBox()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.cmdExcluiColab = New VBLibrary.VB6CommandButton()
        Me.cmdIncluiHabil = New VBLibrary.VB6CommandButton()
        Me.cmdIncluiColab = New VBLibrary.VB6CommandButton()
        Me.cmdExcluiHabil = New VBLibrary.VB6CommandButton()
        Me.frHabil = New VBLibrary.VB6Frame()
        Me.cbPrioridade = New VBLibrary.VB6ComboBox()
        Me.txCodHabil = New VBLibrary.VB6TextBox()
        Me.cmdPList_002 = New VBLibrary.VB6CommandButton()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblHabil = New VBLibrary.VB6Label()
        Me.lblLotPlano = New VBLibrary.VB6Label()
        Me.lblMODO = New VBLibrary.VB6Label()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.lblSelCargo = New VBLibrary.VB6Label()
        Me.Label14 = New VBLibrary.VB6Label()
        Me.lblLotacao = New VBLibrary.VB6Label()
        Me.Label20 = New VBLibrary.VB6Label()
        Me.optSelecao_001 = New VBLibrary.VB6OptionButton()
        Me.optSelecao_002 = New VBLibrary.VB6OptionButton()
        Me.txSelCodCargo = New VBLibrary.VB6TextBox()
        Me.cmdPList_003 = New VBLibrary.VB6CommandButton()
        Me.txCodLotacao = New VBLibrary.VB6TextBox()
        Me.cmdPList_004 = New VBLibrary.VB6CommandButton()
        Me.chkPlanoAcomp = New VBLibrary.VB6CheckBox()
        Me.optSelecao_000 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.List4 = New VBLibrary.VB6CheckedListBox()
        Me.List1 = New VBLibrary.VB6CheckedListBox()
        Me.cmdGera = New VBLibrary.VB6CommandButton()
        Me.cmdPList_005 = New VBLibrary.VB6CommandButton()
        Me.SSTab2 = New VBLibrary.VB6SSTab()
        Me.SSTab2_TabPage0 = New System.Windows.Forms.TabPage()
        Me.chkGapAceito = New VBLibrary.VB6CheckBox()
        Me.txCodCargo = New VBLibrary.VB6TextBox()
        Me.cmdPList_000 = New VBLibrary.VB6CommandButton()
        Me.chkHabilCargo = New VBLibrary.VB6CheckBox()
        Me.Label39 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblCargo = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblLotacInicial = New VBLibrary.VB6Label()
        Me.Label16 = New VBLibrary.VB6Label()
        Me.lblLotacFinal = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.txLotacI = New VBLibrary.VB6TextBox()
        Me.cmdPList_006 = New VBLibrary.VB6CommandButton()
        Me.txLotacF = New VBLibrary.VB6TextBox()
        Me.cmdPList_007 = New VBLibrary.VB6CommandButton()
        Me.SSTab2_TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label26 = New VBLibrary.VB6Label()
        Me.SSTab2_TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblCursoCargo = New VBLibrary.VB6Label()
        Me.Label32 = New VBLibrary.VB6Label()
        Me.Label33 = New VBLibrary.VB6Label()
        Me.Label34 = New VBLibrary.VB6Label()
        Me.Label35 = New VBLibrary.VB6Label()
        Me.Label36 = New VBLibrary.VB6Label()
        Me.txeDtVctoCurso = New VBLibrary.VB6MaskEdBox()
        Me.cmdPList_014 = New VBLibrary.VB6CommandButton()
        Me.txCodCursoCargo = New VBLibrary.VB6TextBox()
        Me.chkVerifVctoCurso = New VBLibrary.VB6CheckBox()
        Me.txMesesVcto = New VBLibrary.VB6TextBox()
        Me.chkGrpCurso = New VBLibrary.VB6CheckBox()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.lblNroColab = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblTitOrcam = New VBLibrary.VB6Label()
        Me.lblOrcado = New VBLibrary.VB6Label()
        Me.lblQHEstimada = New VBLibrary.VB6Label()
        Me.lblAtivRealizada = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.lblSaldo = New VBLibrary.VB6Label()
        Me.lblInvest = New VBLibrary.VB6Label()
        Me.lblTitInvest = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.lblPercRealiz = New VBLibrary.VB6Label()
        Me.lblNroHabilidades = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.lblColabTreinados = New VBLibrary.VB6Label()
        Me.Label15 = New VBLibrary.VB6Label()
        Me.lblQHRealizada = New VBLibrary.VB6Label()
        Me.cmdValores = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblLotLimp = New VBLibrary.VB6Label()
        Me.Label21 = New VBLibrary.VB6Label()
        Me.lblCargoLimp = New VBLibrary.VB6Label()
        Me.Label23 = New VBLibrary.VB6Label()
        Me.lblHCFinal = New VBLibrary.VB6Label()
        Me.lblHCInicial = New VBLibrary.VB6Label()
        Me.Label19 = New VBLibrary.VB6Label()
        Me.Label18 = New VBLibrary.VB6Label()
        Me.Label22 = New VBLibrary.VB6Label()
        Me.optLimpeza_001 = New VBLibrary.VB6OptionButton()
        Me.optLimpeza_002 = New VBLibrary.VB6OptionButton()
        Me.cmdPList_010 = New VBLibrary.VB6CommandButton()
        Me.txCdLotacLimp = New VBLibrary.VB6TextBox()
        Me.cmdPList_011 = New VBLibrary.VB6CommandButton()
        Me.txCdCargoLimp = New VBLibrary.VB6TextBox()
        Me.cmdLimpa = New VBLibrary.VB6CommandButton()
        Me.optLimpeza_000 = New VBLibrary.VB6OptionButton()
        Me.cmdPList_009 = New VBLibrary.VB6CommandButton()
        Me.cmdPList_008 = New VBLibrary.VB6CommandButton()
        Me.txHCFinal = New VBLibrary.VB6TextBox()
        Me.txHCInicial = New VBLibrary.VB6TextBox()
        Me.Line1 = New VBLibrary.VB6Line()
        Me.Line2 = New VBLibrary.VB6Line()
        Me.Line3 = New VBLibrary.VB6Line()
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
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.SSTab3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab3.SuspendLayout()
        Me.SSTab3_TabPage0.SuspendLayout()
        Me.SSTab3_TabPage1.SuspendLayout()
        Me.frRegistra.SuspendLayout()
        Me.SSTab3_TabPage2.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.frHabil.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab2.SuspendLayout()
        Me.SSTab2_TabPage0.SuspendLayout()
        Me.SSTab2_TabPage1.SuspendLayout()
        Me.SSTab2_TabPage2.SuspendLayout()
        Me.SSTab2_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.Picture1.Controls.Add(Me.Label37)
        Me.Picture1.Controls.Add(Me.Label38)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(715, 45)
        Me.Picture1.TabIndex = 143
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
        Me.Label37.TabIndex = 144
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
        Me.Label38.Size = New System.Drawing.Size(177, 13)
        Me.Label38.TabIndex = 145
        Me.Label38.Text = "Cadastro de Planos de Capacitação"
        '
        'cmdDados
        '
        Me.cmdDados.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDados.Enabled = False
        Me.cmdDados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDados.Location = New System.Drawing.Point(630, 490)
        Me.cmdDados.Name = "cmdDados"
        Me.cmdDados.Size = New System.Drawing.Size(77, 22)
        Me.cmdDados.TabIndex = 6
        Me.cmdDados.Text = "&Dados"
        Me.cmdDados.UseVisualStyleBackColor = False
        '
        'cbTpPess
        '
        Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPess.Location = New System.Drawing.Point(212, 108)
        Me.cbTpPess.Name = "cbTpPess"
        Me.cbTpPess.Size = New System.Drawing.Size(161, 21)
        Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbTpPess.TabIndex = 110
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(36, 108)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(85, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbFilial.TabIndex = 109
        '
        'SSTab3
        '
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage0)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage1)
        Me.SSTab3.Controls.Add(Me.SSTab3_TabPage2)
        Me.SSTab3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab3.Location = New System.Drawing.Point(8, 136)
        Me.SSTab3.Multiline = True
        Me.SSTab3.Name = "SSTab3"
        Me.SSTab3.SelectedIndex = 0
        Me.SSTab3.ShowToolTips = True
        Me.SSTab3.Size = New System.Drawing.Size(386, 373)
        Me.SSTab3.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab3.Tab = 0
        Me.SSTab3.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab3.TabIndex = 87
        Me.SSTab3.TabMaxWidth = 0
        '
        'SSTab3_TabPage0
        '
        Me.SSTab3_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage0.Controls.Add(Me.TVPlanos)
        Me.SSTab3_TabPage0.Controls.Add(Me.txMatric)
        Me.SSTab3_TabPage0.Controls.Add(Me.cmdPList_001)
        Me.SSTab3_TabPage0.Controls.Add(Me.Label2)
        Me.SSTab3_TabPage0.Controls.Add(Me.lblNome)
        Me.SSTab3_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage0.Name = "SSTab3_TabPage0"
        Me.SSTab3_TabPage0.Size = New System.Drawing.Size(378, 345)
        Me.SSTab3_TabPage0.TabIndex = 0
        Me.SSTab3_TabPage0.Text = "Individual"
        '
        'TVPlanos
        '
        Me.TVPlanos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVPlanos.Indent = 38
        Me.TVPlanos.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TVPlanos.Location = New System.Drawing.Point(4, 52)
        Me.TVPlanos.Name = "TVPlanos"
        Me.TVPlanos.ShowRootLines = False
        Me.TVPlanos.Size = New System.Drawing.Size(368, 287)
        Me.TVPlanos.TabIndex = 142
        '
        'txMatric
        '
        Me.txMatric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMatric.Location = New System.Drawing.Point(5, 24)
        Me.txMatric.Name = "txMatric"
        Me.txMatric.Size = New System.Drawing.Size(77, 20)
        Me.txMatric.TabIndex = 89
        '
        'cmdPList_001
        '
        Me.cmdPList_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_001.Location = New System.Drawing.Point(86, 23)
        Me.cmdPList_001.Name = "cmdPList_001"
        Me.cmdPList_001.Picture = CType(resources.GetObject("cmdPList_001.Picture"), System.Drawing.Image)
        Me.cmdPList_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_001.TabIndex = 88
        Me.cmdPList_001.Text = "..."
        Me.cmdPList_001.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 91
        Me.Label2.Text = "Matrícula"
        '
        'lblNome
        '
        Me.lblNome.BackColor = System.Drawing.SystemColors.Control
        Me.lblNome.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblNome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.ForeColor = System.Drawing.Color.Blue
        Me.lblNome.Location = New System.Drawing.Point(116, 25)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(256, 17)
        Me.lblNome.TabIndex = 90
        '
        'SSTab3_TabPage1
        '
        Me.SSTab3_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage1.Controls.Add(Me.cmdDesmTodos)
        Me.SSTab3_TabPage1.Controls.Add(Me.cmdSelTodos)
        Me.SSTab3_TabPage1.Controls.Add(Me.frRegistra)
        Me.SSTab3_TabPage1.Controls.Add(Me.cmdProxBloco)
        Me.SSTab3_TabPage1.Controls.Add(Me.cmdRestaura)
        Me.SSTab3_TabPage1.Controls.Add(Me.chkOrdem)
        Me.SSTab3_TabPage1.Controls.Add(Me.txTamBloco)
        Me.SSTab3_TabPage1.Controls.Add(Me.List2)
        Me.SSTab3_TabPage1.Controls.Add(Me.lblArgum)
        Me.SSTab3_TabPage1.Controls.Add(Me.Label24)
        Me.SSTab3_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage1.Name = "SSTab3_TabPage1"
        Me.SSTab3_TabPage1.Size = New System.Drawing.Size(378, 345)
        Me.SSTab3_TabPage1.TabIndex = 1
        Me.SSTab3_TabPage1.Text = "Participantes"
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(204, 258)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(105, 21)
        Me.cmdDesmTodos.TabIndex = 140
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(64, 258)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(105, 21)
        Me.cmdSelTodos.TabIndex = 139
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'frRegistra
        '
        Me.frRegistra.BackColor = System.Drawing.SystemColors.Control
        Me.frRegistra.Controls.Add(Me.cmdRegistra)
        Me.frRegistra.Controls.Add(Me.txCodEvento)
        Me.frRegistra.Controls.Add(Me.cmdPList_012)
        Me.frRegistra.Controls.Add(Me.txCodCurso)
        Me.frRegistra.Controls.Add(Me.cmdPList_013)
        Me.frRegistra.Controls.Add(Me.Label29)
        Me.frRegistra.Controls.Add(Me.Label30)
        Me.frRegistra.Controls.Add(Me.Label31)
        Me.frRegistra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRegistra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRegistra.Location = New System.Drawing.Point(8, 280)
        Me.frRegistra.Name = "frRegistra"
        Me.frRegistra.Size = New System.Drawing.Size(365, 62)
        Me.frRegistra.TabIndex = 120
        Me.frRegistra.TabStop = False
        Me.frRegistra.Text = "Registra como Participantes"
        '
        'cmdRegistra
        '
        Me.cmdRegistra.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegistra.Enabled = False
        Me.cmdRegistra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegistra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegistra.Location = New System.Drawing.Point(301, 19)
        Me.cmdRegistra.Name = "cmdRegistra"
        Me.cmdRegistra.Size = New System.Drawing.Size(57, 22)
        Me.cmdRegistra.TabIndex = 125
        Me.cmdRegistra.Text = "&Registra"
        Me.ToolTip1.SetToolTip(Me.cmdRegistra, "Inscreve as pessoas selecionadas no evento vinculado à identificação sem questiona" & _
                "mento.")
        Me.cmdRegistra.UseVisualStyleBackColor = False
        '
        'txCodEvento
        '
        Me.txCodEvento.Enabled = False
        Me.txCodEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodEvento.Location = New System.Drawing.Point(188, 20)
        Me.txCodEvento.Name = "txCodEvento"
        Me.txCodEvento.Size = New System.Drawing.Size(81, 20)
        Me.txCodEvento.TabIndex = 124
        '
        'cmdPList_012
        '
        Me.cmdPList_012.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_012.Enabled = False
        Me.cmdPList_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_012.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_012.Location = New System.Drawing.Point(272, 19)
        Me.cmdPList_012.Name = "cmdPList_012"
        Me.cmdPList_012.Picture = CType(resources.GetObject("cmdPList_012.Picture"), System.Drawing.Image)
        Me.cmdPList_012.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_012.TabIndex = 123
        Me.cmdPList_012.Text = "..."
        Me.cmdPList_012.UseVisualStyleBackColor = False
        '
        'txCodCurso
        '
        Me.txCodCurso.Enabled = False
        Me.txCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCurso.Location = New System.Drawing.Point(40, 20)
        Me.txCodCurso.Name = "txCodCurso"
        Me.txCodCurso.Size = New System.Drawing.Size(77, 20)
        Me.txCodCurso.TabIndex = 122
        '
        'cmdPList_013
        '
        Me.cmdPList_013.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_013.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_013.Location = New System.Drawing.Point(120, 19)
        Me.cmdPList_013.Name = "cmdPList_013"
        Me.cmdPList_013.Picture = CType(resources.GetObject("cmdPList_013.Picture"), System.Drawing.Image)
        Me.cmdPList_013.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_013.TabIndex = 121
        Me.cmdPList_013.Text = "..."
        Me.cmdPList_013.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Blue
        Me.Label29.Location = New System.Drawing.Point(8, 43)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(350, 13)
        Me.Label29.TabIndex = 128
        Me.Label29.Text = "Os selecionados são incluídos na lista de participantes do curso/evento."
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(3, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(34, 13)
        Me.Label30.TabIndex = 127
        Me.Label30.Text = "Curso"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(144, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 13)
        Me.Label31.TabIndex = 126
        Me.Label31.Text = "Evento"
        '
        'cmdProxBloco
        '
        Me.cmdProxBloco.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProxBloco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProxBloco.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProxBloco.Location = New System.Drawing.Point(288, 12)
        Me.cmdProxBloco.Name = "cmdProxBloco"
        Me.cmdProxBloco.Size = New System.Drawing.Size(85, 22)
        Me.cmdProxBloco.TabIndex = 97
        Me.cmdProxBloco.Text = "&Próximo Bloco"
        Me.cmdProxBloco.UseVisualStyleBackColor = False
        '
        'cmdRestaura
        '
        Me.cmdRestaura.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRestaura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRestaura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRestaura.Location = New System.Drawing.Point(198, 12)
        Me.cmdRestaura.Name = "cmdRestaura"
        Me.cmdRestaura.Size = New System.Drawing.Size(85, 22)
        Me.cmdRestaura.TabIndex = 96
        Me.cmdRestaura.Text = "&Restaura"
        Me.cmdRestaura.UseVisualStyleBackColor = False
        '
        'chkOrdem
        '
        Me.chkOrdem.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrdem.Location = New System.Drawing.Point(12, 36)
        Me.chkOrdem.Name = "chkOrdem"
        Me.chkOrdem.Size = New System.Drawing.Size(135, 16)
        Me.chkOrdem.TabIndex = 95
        Me.chkOrdem.Text = "Ordem de Matrículas"
        Me.chkOrdem.UseVisualStyleBackColor = False
        '
        'txTamBloco
        '
        Me.txTamBloco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTamBloco.Location = New System.Drawing.Point(120, 10)
        Me.txTamBloco.Name = "txTamBloco"
        Me.txTamBloco.Size = New System.Drawing.Size(53, 20)
        Me.txTamBloco.TabIndex = 94
        '
        'List2
        '
        Me.List2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2.Location = New System.Drawing.Point(8, 68)
        Me.List2.Name = "List2"
        Me.List2.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.List2.Size = New System.Drawing.Size(365, 186)
        Me.List2.TabIndex = 92
        '
        'lblArgum
        '
        Me.lblArgum.AutoSize = True
        Me.lblArgum.BackColor = System.Drawing.SystemColors.Control
        Me.lblArgum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArgum.ForeColor = System.Drawing.Color.Blue
        Me.lblArgum.Location = New System.Drawing.Point(5, 53)
        Me.lblArgum.Name = "lblArgum"
        Me.lblArgum.Size = New System.Drawing.Size(45, 13)
        Me.lblArgum.TabIndex = 98
        Me.lblArgum.Text = "Label25"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(9, 12)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(105, 17)
        Me.Label24.TabIndex = 93
        Me.Label24.Text = "Nro. Regs. p/ Bloco"
        '
        'SSTab3_TabPage2
        '
        Me.SSTab3_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab3_TabPage2.Controls.Add(Me.Label25)
        Me.SSTab3_TabPage2.Controls.Add(Me.lblArgumVerif)
        Me.SSTab3_TabPage2.Controls.Add(Me.Label27)
        Me.SSTab3_TabPage2.Controls.Add(Me.List3)
        Me.SSTab3_TabPage2.Controls.Add(Me.cmdProxBlocoVerif)
        Me.SSTab3_TabPage2.Controls.Add(Me.cmdResturaVerif)
        Me.SSTab3_TabPage2.Controls.Add(Me.txTamBlocoVerif)
        Me.SSTab3_TabPage2.Controls.Add(Me.optVerif_000)
        Me.SSTab3_TabPage2.Controls.Add(Me.optVerif_001)
        Me.SSTab3_TabPage2.Controls.Add(Me.txeDataVerif)
        Me.SSTab3_TabPage2.Controls.Add(Me.cmdImpVerif)
        Me.SSTab3_TabPage2.Controls.Add(Me.optVerif_002)
        Me.SSTab3_TabPage2.Controls.Add(Me.cmdDemitidos)
        Me.SSTab3_TabPage2.Controls.Add(Me.chkOrdemVerif)
        Me.SSTab3_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab3_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab3_TabPage2.Name = "SSTab3_TabPage2"
        Me.SSTab3_TabPage2.Size = New System.Drawing.Size(378, 345)
        Me.SSTab3_TabPage2.TabIndex = 2
        Me.SSTab3_TabPage2.Text = "Verificação"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(5, 93)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(140, 13)
        Me.Label25.TabIndex = 100
        Me.Label25.Text = "Colaboradores fora do plano"
        '
        'lblArgumVerif
        '
        Me.lblArgumVerif.AutoSize = True
        Me.lblArgumVerif.BackColor = System.Drawing.SystemColors.Control
        Me.lblArgumVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArgumVerif.ForeColor = System.Drawing.Color.Blue
        Me.lblArgumVerif.Location = New System.Drawing.Point(150, 93)
        Me.lblArgumVerif.Name = "lblArgumVerif"
        Me.lblArgumVerif.Size = New System.Drawing.Size(45, 13)
        Me.lblArgumVerif.TabIndex = 104
        Me.lblArgumVerif.Text = "Label25"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(8, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(105, 17)
        Me.Label27.TabIndex = 105
        Me.Label27.Text = "Nro. Regs. p/ Bloco"
        '
        'List3
        '
        Me.List3.CheckOnClick = True
        Me.List3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List3.Location = New System.Drawing.Point(8, 112)
        Me.List3.Name = "List3"
        Me.List3.Size = New System.Drawing.Size(364, 229)
        Me.List3.TabIndex = 99
        '
        'cmdProxBlocoVerif
        '
        Me.cmdProxBlocoVerif.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProxBlocoVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProxBlocoVerif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProxBlocoVerif.Location = New System.Drawing.Point(288, 28)
        Me.cmdProxBlocoVerif.Name = "cmdProxBlocoVerif"
        Me.cmdProxBlocoVerif.Size = New System.Drawing.Size(85, 22)
        Me.cmdProxBlocoVerif.TabIndex = 101
        Me.cmdProxBlocoVerif.Text = "&Próximo Bloco"
        Me.cmdProxBlocoVerif.UseVisualStyleBackColor = False
        '
        'cmdResturaVerif
        '
        Me.cmdResturaVerif.BackColor = System.Drawing.SystemColors.Control
        Me.cmdResturaVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdResturaVerif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdResturaVerif.Location = New System.Drawing.Point(212, 28)
        Me.cmdResturaVerif.Name = "cmdResturaVerif"
        Me.cmdResturaVerif.Size = New System.Drawing.Size(73, 22)
        Me.cmdResturaVerif.TabIndex = 102
        Me.cmdResturaVerif.Text = "&Restaura"
        Me.cmdResturaVerif.UseVisualStyleBackColor = False
        '
        'txTamBlocoVerif
        '
        Me.txTamBlocoVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTamBlocoVerif.Location = New System.Drawing.Point(117, 6)
        Me.txTamBlocoVerif.Name = "txTamBlocoVerif"
        Me.txTamBlocoVerif.Size = New System.Drawing.Size(53, 20)
        Me.txTamBlocoVerif.TabIndex = 103
        '
        'optVerif_000
        '
        Me.optVerif_000.BackColor = System.Drawing.SystemColors.Control
        Me.optVerif_000.Checked = True
        Me.optVerif_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVerif_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optVerif_000.Location = New System.Drawing.Point(8, 28)
        Me.optVerif_000.Name = "optVerif_000"
        Me.optVerif_000.Size = New System.Drawing.Size(64, 17)
        Me.optVerif_000.TabIndex = 106
        Me.optVerif_000.TabStop = True
        Me.optVerif_000.Text = "Total"
        Me.optVerif_000.UseVisualStyleBackColor = False
        '
        'optVerif_001
        '
        Me.optVerif_001.BackColor = System.Drawing.SystemColors.Control
        Me.optVerif_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVerif_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optVerif_001.Location = New System.Drawing.Point(8, 48)
        Me.optVerif_001.Name = "optVerif_001"
        Me.optVerif_001.Size = New System.Drawing.Size(117, 20)
        Me.optVerif_001.TabIndex = 107
        Me.optVerif_001.TabStop = True
        Me.optVerif_001.Text = "Admitidos a partir"
        Me.optVerif_001.UseVisualStyleBackColor = False
        '
        'txeDataVerif
        '
        Me.txeDataVerif.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDataVerif.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataVerif.HidePromptOnLeave = True
        Me.txeDataVerif.Location = New System.Drawing.Point(130, 50)
        Me.txeDataVerif.Mask = "##/##/####"
        Me.txeDataVerif.Name = "txeDataVerif"
        Me.txeDataVerif.ResetOnPrompt = False
        Me.txeDataVerif.ResetOnSpace = False
        Me.txeDataVerif.Size = New System.Drawing.Size(77, 20)
        Me.txeDataVerif.TabIndex = 108
        Me.txeDataVerif.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'cmdImpVerif
        '
        Me.cmdImpVerif.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImpVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImpVerif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImpVerif.Location = New System.Drawing.Point(288, 52)
        Me.cmdImpVerif.Name = "cmdImpVerif"
        Me.cmdImpVerif.Size = New System.Drawing.Size(85, 22)
        Me.cmdImpVerif.TabIndex = 113
        Me.cmdImpVerif.Text = "Impri&me"
        Me.cmdImpVerif.UseVisualStyleBackColor = False
        '
        'optVerif_002
        '
        Me.optVerif_002.BackColor = System.Drawing.SystemColors.Control
        Me.optVerif_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optVerif_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optVerif_002.Location = New System.Drawing.Point(8, 68)
        Me.optVerif_002.Name = "optVerif_002"
        Me.optVerif_002.Size = New System.Drawing.Size(124, 17)
        Me.optVerif_002.TabIndex = 115
        Me.optVerif_002.TabStop = True
        Me.optVerif_002.Text = "Demitidos a partir"
        Me.optVerif_002.UseVisualStyleBackColor = False
        '
        'cmdDemitidos
        '
        Me.cmdDemitidos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDemitidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDemitidos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDemitidos.Location = New System.Drawing.Point(240, 76)
        Me.cmdDemitidos.Name = "cmdDemitidos"
        Me.cmdDemitidos.Size = New System.Drawing.Size(133, 22)
        Me.cmdDemitidos.TabIndex = 116
        Me.cmdDemitidos.Text = "&Remove Demitidos"
        Me.cmdDemitidos.UseVisualStyleBackColor = False
        Me.cmdDemitidos.Visible = False
        '
        'chkOrdemVerif
        '
        Me.chkOrdemVerif.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrdemVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdemVerif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrdemVerif.Location = New System.Drawing.Point(245, 8)
        Me.chkOrdemVerif.Name = "chkOrdemVerif"
        Me.chkOrdemVerif.Size = New System.Drawing.Size(127, 16)
        Me.chkOrdemVerif.TabIndex = 119
        Me.chkOrdemVerif.Text = "Ordem de Matrículas"
        Me.chkOrdemVerif.UseVisualStyleBackColor = False
        '
        'cbEmpresa
        '
        Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresa.Location = New System.Drawing.Point(397, 108)
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(309, 21)
        Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbEmpresa.TabIndex = 50
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(396, 156)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(313, 333)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 25
        Me.SSTab1.TabMaxWidth = 0
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdExcluiColab)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdIncluiHabil)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdIncluiColab)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdExcluiHabil)
        Me.SSTab1_TabPage0.Controls.Add(Me.frHabil)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblLotPlano)
        Me.SSTab1_TabPage0.Controls.Add(Me.lblMODO)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(305, 305)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Dados"
        '
        'cmdExcluiColab
        '
        Me.cmdExcluiColab.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcluiColab.Enabled = False
        Me.cmdExcluiColab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcluiColab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcluiColab.Location = New System.Drawing.Point(180, 160)
        Me.cmdExcluiColab.Name = "cmdExcluiColab"
        Me.cmdExcluiColab.Size = New System.Drawing.Size(117, 22)
        Me.cmdExcluiColab.TabIndex = 5
        Me.cmdExcluiColab.Text = "Exclui Colaborador"
        Me.cmdExcluiColab.UseVisualStyleBackColor = False
        '
        'cmdIncluiHabil
        '
        Me.cmdIncluiHabil.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiHabil.Enabled = False
        Me.cmdIncluiHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiHabil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiHabil.Location = New System.Drawing.Point(60, 132)
        Me.cmdIncluiHabil.Name = "cmdIncluiHabil"
        Me.cmdIncluiHabil.Size = New System.Drawing.Size(117, 22)
        Me.cmdIncluiHabil.TabIndex = 2
        Me.cmdIncluiHabil.Text = "Inclui &Habil/Conhec"
        Me.cmdIncluiHabil.UseVisualStyleBackColor = False
        '
        'cmdIncluiColab
        '
        Me.cmdIncluiColab.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncluiColab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncluiColab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncluiColab.Location = New System.Drawing.Point(60, 160)
        Me.cmdIncluiColab.Name = "cmdIncluiColab"
        Me.cmdIncluiColab.Size = New System.Drawing.Size(117, 22)
        Me.cmdIncluiColab.TabIndex = 4
        Me.cmdIncluiColab.Text = "Inclui &Colaborador"
        Me.cmdIncluiColab.UseVisualStyleBackColor = False
        '
        'cmdExcluiHabil
        '
        Me.cmdExcluiHabil.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcluiHabil.Enabled = False
        Me.cmdExcluiHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcluiHabil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcluiHabil.Location = New System.Drawing.Point(180, 132)
        Me.cmdExcluiHabil.Name = "cmdExcluiHabil"
        Me.cmdExcluiHabil.Size = New System.Drawing.Size(117, 22)
        Me.cmdExcluiHabil.TabIndex = 3
        Me.cmdExcluiHabil.Text = "Exclui Habil/Conhec"
        Me.cmdExcluiHabil.UseVisualStyleBackColor = False
        '
        'frHabil
        '
        Me.frHabil.BackColor = System.Drawing.SystemColors.Control
        Me.frHabil.Controls.Add(Me.cbPrioridade)
        Me.frHabil.Controls.Add(Me.txCodHabil)
        Me.frHabil.Controls.Add(Me.cmdPList_002)
        Me.frHabil.Controls.Add(Me.Label28)
        Me.frHabil.Controls.Add(Me.Label3)
        Me.frHabil.Controls.Add(Me.lblHabil)
        Me.frHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frHabil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frHabil.Location = New System.Drawing.Point(12, 32)
        Me.frHabil.Name = "frHabil"
        Me.frHabil.Size = New System.Drawing.Size(285, 93)
        Me.frHabil.TabIndex = 26
        Me.frHabil.TabStop = False
        Me.frHabil.Text = "Habil./Conhecimento"
        '
        'cbPrioridade
        '
        Me.cbPrioridade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrioridade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPrioridade.Location = New System.Drawing.Point(144, 64)
        Me.cbPrioridade.Name = "cbPrioridade"
        Me.cbPrioridade.Size = New System.Drawing.Size(131, 21)
        Me.cbPrioridade.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbPrioridade.TabIndex = 1
        '
        'txCodHabil
        '
        Me.txCodHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodHabil.Location = New System.Drawing.Point(138, 16)
        Me.txCodHabil.Name = "txCodHabil"
        Me.txCodHabil.Size = New System.Drawing.Size(77, 20)
        Me.txCodHabil.TabIndex = 0
        '
        'cmdPList_002
        '
        Me.cmdPList_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_002.Location = New System.Drawing.Point(219, 15)
        Me.cmdPList_002.Name = "cmdPList_002"
        Me.cmdPList_002.Picture = CType(resources.GetObject("cmdPList_002.Picture"), System.Drawing.Image)
        Me.cmdPList_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_002.TabIndex = 7
        Me.cmdPList_002.Text = "..."
        Me.cmdPList_002.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(87, 67)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(54, 13)
        Me.Label28.TabIndex = 117
        Me.Label28.Text = "Prioridade"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(5, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 13)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Habilidade/Conhecimento"
        '
        'lblHabil
        '
        Me.lblHabil.BackColor = System.Drawing.SystemColors.Control
        Me.lblHabil.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHabil.ForeColor = System.Drawing.Color.Blue
        Me.lblHabil.Location = New System.Drawing.Point(8, 40)
        Me.lblHabil.Name = "lblHabil"
        Me.lblHabil.Size = New System.Drawing.Size(268, 17)
        Me.lblHabil.TabIndex = 27
        '
        'lblLotPlano
        '
        Me.lblLotPlano.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotPlano.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblLotPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotPlano.ForeColor = System.Drawing.Color.Blue
        Me.lblLotPlano.Location = New System.Drawing.Point(12, 12)
        Me.lblLotPlano.Name = "lblLotPlano"
        Me.lblLotPlano.Size = New System.Drawing.Size(237, 17)
        Me.lblLotPlano.TabIndex = 118
        '
        'lblMODO
        '
        Me.lblMODO.BackColor = System.Drawing.SystemColors.Control
        Me.lblMODO.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblMODO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMODO.ForeColor = System.Drawing.Color.Blue
        Me.lblMODO.Location = New System.Drawing.Point(8, 260)
        Me.lblMODO.Name = "lblMODO"
        Me.lblMODO.Size = New System.Drawing.Size(289, 17)
        Me.lblMODO.TabIndex = 86
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.Label11)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblSelCargo)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label14)
        Me.SSTab1_TabPage1.Controls.Add(Me.lblLotacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.Label20)
        Me.SSTab1_TabPage1.Controls.Add(Me.optSelecao_001)
        Me.SSTab1_TabPage1.Controls.Add(Me.optSelecao_002)
        Me.SSTab1_TabPage1.Controls.Add(Me.txSelCodCargo)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPList_003)
        Me.SSTab1_TabPage1.Controls.Add(Me.txCodLotacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdPList_004)
        Me.SSTab1_TabPage1.Controls.Add(Me.chkPlanoAcomp)
        Me.SSTab1_TabPage1.Controls.Add(Me.optSelecao_000)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(305, 305)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Seleção"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(19, 123)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 43
        Me.Label11.Text = "Código do Cargo"
        '
        'lblSelCargo
        '
        Me.lblSelCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSelCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblSelCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblSelCargo.Location = New System.Drawing.Point(24, 148)
        Me.lblSelCargo.Name = "lblSelCargo"
        Me.lblSelCargo.Size = New System.Drawing.Size(265, 17)
        Me.lblSelCargo.TabIndex = 44
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(23, 195)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 46
        Me.Label14.Text = "Lotação"
        '
        'lblLotacao
        '
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(24, 220)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(265, 17)
        Me.lblLotacao.TabIndex = 47
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(8, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(272, 13)
        Me.Label20.TabIndex = 76
        Me.Label20.Text = "Opções para busca de Matrícula e exibição dos Valores"
        '
        'optSelecao_001
        '
        Me.optSelecao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optSelecao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSelecao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSelecao_001.Location = New System.Drawing.Point(8, 96)
        Me.optSelecao_001.Name = "optSelecao_001"
        Me.optSelecao_001.Size = New System.Drawing.Size(157, 17)
        Me.optSelecao_001.TabIndex = 41
        Me.optSelecao_001.TabStop = True
        Me.optSelecao_001.Text = "Para o Cargo abaixo"
        Me.optSelecao_001.UseVisualStyleBackColor = False
        '
        'optSelecao_002
        '
        Me.optSelecao_002.BackColor = System.Drawing.SystemColors.Control
        Me.optSelecao_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSelecao_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSelecao_002.Location = New System.Drawing.Point(8, 174)
        Me.optSelecao_002.Name = "optSelecao_002"
        Me.optSelecao_002.Size = New System.Drawing.Size(189, 17)
        Me.optSelecao_002.TabIndex = 42
        Me.optSelecao_002.TabStop = True
        Me.optSelecao_002.Text = "Para a Lotação abaixo"
        Me.optSelecao_002.UseVisualStyleBackColor = False
        '
        'txSelCodCargo
        '
        Me.txSelCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSelCodCargo.Location = New System.Drawing.Point(108, 120)
        Me.txSelCodCargo.Name = "txSelCodCargo"
        Me.txSelCodCargo.Size = New System.Drawing.Size(85, 20)
        Me.txSelCodCargo.TabIndex = 8
        '
        'cmdPList_003
        '
        Me.cmdPList_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_003.Location = New System.Drawing.Point(198, 119)
        Me.cmdPList_003.Name = "cmdPList_003"
        Me.cmdPList_003.Picture = CType(resources.GetObject("cmdPList_003.Picture"), System.Drawing.Image)
        Me.cmdPList_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_003.TabIndex = 20
        Me.cmdPList_003.Text = "..."
        Me.cmdPList_003.UseVisualStyleBackColor = False
        '
        'txCodLotacao
        '
        Me.txCodLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodLotacao.Location = New System.Drawing.Point(72, 192)
        Me.txCodLotacao.Name = "txCodLotacao"
        Me.txCodLotacao.Size = New System.Drawing.Size(121, 20)
        Me.txCodLotacao.TabIndex = 9
        '
        'cmdPList_004
        '
        Me.cmdPList_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_004.Location = New System.Drawing.Point(198, 191)
        Me.cmdPList_004.Name = "cmdPList_004"
        Me.cmdPList_004.Picture = CType(resources.GetObject("cmdPList_004.Picture"), System.Drawing.Image)
        Me.cmdPList_004.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_004.TabIndex = 45
        Me.cmdPList_004.Text = "..."
        Me.cmdPList_004.UseVisualStyleBackColor = False
        '
        'chkPlanoAcomp
        '
        Me.chkPlanoAcomp.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlanoAcomp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPlanoAcomp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlanoAcomp.Location = New System.Drawing.Point(8, 12)
        Me.chkPlanoAcomp.Name = "chkPlanoAcomp"
        Me.chkPlanoAcomp.Size = New System.Drawing.Size(237, 18)
        Me.chkPlanoAcomp.TabIndex = 52
        Me.chkPlanoAcomp.Text = "Plano Original"
        Me.chkPlanoAcomp.UseVisualStyleBackColor = False
        '
        'optSelecao_000
        '
        Me.optSelecao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optSelecao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optSelecao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optSelecao_000.Location = New System.Drawing.Point(8, 72)
        Me.optSelecao_000.Name = "optSelecao_000"
        Me.optSelecao_000.Size = New System.Drawing.Size(177, 17)
        Me.optSelecao_000.TabIndex = 77
        Me.optSelecao_000.TabStop = True
        Me.optSelecao_000.Text = "Em todo o Plano/Empresa"
        Me.optSelecao_000.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.Label9)
        Me.SSTab1_TabPage2.Controls.Add(Me.List4)
        Me.SSTab1_TabPage2.Controls.Add(Me.List1)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdGera)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdPList_005)
        Me.SSTab1_TabPage2.Controls.Add(Me.SSTab2)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(305, 305)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Geração"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(7, 257)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(193, 44)
        Me.Label9.TabIndex = 49
        Me.Label9.Text = "Apenas os Colaboradores da Empresa selecionada serão incluídos no Plano"
        '
        'List4
        '
        Me.List4.CheckOnClick = True
        Me.List4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List4.Location = New System.Drawing.Point(8, 188)
        Me.List4.Name = "List4"
        Me.List4.Size = New System.Drawing.Size(293, 64)
        Me.List4.TabIndex = 150
        Me.List4.Visible = False
        '
        'List1
        '
        Me.List1.CheckOnClick = True
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 184)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(293, 64)
        Me.List1.TabIndex = 48
        '
        'cmdGera
        '
        Me.cmdGera.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGera.Location = New System.Drawing.Point(204, 278)
        Me.cmdGera.Name = "cmdGera"
        Me.cmdGera.Size = New System.Drawing.Size(97, 22)
        Me.cmdGera.TabIndex = 14
        Me.cmdGera.Text = "&Gera Plano"
        Me.cmdGera.UseVisualStyleBackColor = False
        '
        'cmdPList_005
        '
        Me.cmdPList_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_005.Enabled = False
        Me.cmdPList_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_005.Location = New System.Drawing.Point(204, 255)
        Me.cmdPList_005.Name = "cmdPList_005"
        Me.cmdPList_005.Size = New System.Drawing.Size(97, 22)
        Me.cmdPList_005.TabIndex = 13
        Me.cmdPList_005.Text = "Inclui Habilidade"
        Me.cmdPList_005.UseVisualStyleBackColor = False
        '
        'SSTab2
        '
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage0)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage1)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage2)
        Me.SSTab2.Controls.Add(Me.SSTab2_TabPage3)
        Me.SSTab2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab2.Location = New System.Drawing.Point(8, 8)
        Me.SSTab2.Multiline = True
        Me.SSTab2.Name = "SSTab2"
        Me.SSTab2.SelectedIndex = 0
        Me.SSTab2.ShowToolTips = True
        Me.SSTab2.Size = New System.Drawing.Size(297, 175)
        Me.SSTab2.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab2.Tab = 0
        Me.SSTab2.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab2.TabIndex = 60
        Me.SSTab2.TabMaxWidth = 0
        '
        'SSTab2_TabPage0
        '
        Me.SSTab2_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage0.Controls.Add(Me.chkGapAceito)
        Me.SSTab2_TabPage0.Controls.Add(Me.txCodCargo)
        Me.SSTab2_TabPage0.Controls.Add(Me.cmdPList_000)
        Me.SSTab2_TabPage0.Controls.Add(Me.chkHabilCargo)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label39)
        Me.SSTab2_TabPage0.Controls.Add(Me.Label1)
        Me.SSTab2_TabPage0.Controls.Add(Me.lblCargo)
        Me.SSTab2_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage0.Name = "SSTab2_TabPage0"
        Me.SSTab2_TabPage0.Size = New System.Drawing.Size(289, 147)
        Me.SSTab2_TabPage0.TabIndex = 0
        Me.SSTab2_TabPage0.Text = "Cargo"
        '
        'chkGapAceito
        '
        Me.chkGapAceito.BackColor = System.Drawing.SystemColors.Control
        Me.chkGapAceito.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGapAceito.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGapAceito.Location = New System.Drawing.Point(8, 61)
        Me.chkGapAceito.Name = "chkGapAceito"
        Me.chkGapAceito.Size = New System.Drawing.Size(185, 17)
        Me.chkGapAceito.TabIndex = 141
        Me.chkGapAceito.Text = "Consite GAP (Currículo x Cargo)"
        Me.ToolTip1.SetToolTip(Me.chkGapAceito, "Verifica  no currículo do colaborador se as habilidades abaixo assinaladas estão " & _
                "de acordo com as exigências do cargo, caso contrário  as habilidades são incluída" & _
                "s no plano de capacitação.")
        Me.chkGapAceito.UseVisualStyleBackColor = False
        '
        'txCodCargo
        '
        Me.txCodCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCargo.Location = New System.Drawing.Point(96, 20)
        Me.txCodCargo.Name = "txCodCargo"
        Me.txCodCargo.Size = New System.Drawing.Size(81, 20)
        Me.txCodCargo.TabIndex = 10
        '
        'cmdPList_000
        '
        Me.cmdPList_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_000.Location = New System.Drawing.Point(181, 19)
        Me.cmdPList_000.Name = "cmdPList_000"
        Me.cmdPList_000.Picture = CType(resources.GetObject("cmdPList_000.Picture"), System.Drawing.Image)
        Me.cmdPList_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_000.TabIndex = 21
        Me.cmdPList_000.Text = "..."
        Me.cmdPList_000.UseVisualStyleBackColor = False
        '
        'chkHabilCargo
        '
        Me.chkHabilCargo.BackColor = System.Drawing.SystemColors.Control
        Me.chkHabilCargo.Checked = True
        Me.chkHabilCargo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHabilCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHabilCargo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHabilCargo.Location = New System.Drawing.Point(8, 3)
        Me.chkHabilCargo.Name = "chkHabilCargo"
        Me.chkHabilCargo.Size = New System.Drawing.Size(249, 17)
        Me.chkHabilCargo.TabIndex = 61
        Me.chkHabilCargo.Text = "Busca Habilidades/Conhecimentos do Cargo"
        Me.chkHabilCargo.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Blue
        Me.Label39.Location = New System.Drawing.Point(5, 79)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(279, 67)
        Me.Label39.TabIndex = 149
        Me.Label39.Text = resources.GetString("Label39.Text")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 63
        Me.Label1.Text = "Código do Cargo"
        '
        'lblCargo
        '
        Me.lblCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblCargo.Location = New System.Drawing.Point(8, 44)
        Me.lblCargo.Name = "lblCargo"
        Me.lblCargo.Size = New System.Drawing.Size(273, 17)
        Me.lblCargo.TabIndex = 62
        '
        'SSTab2_TabPage1
        '
        Me.SSTab2_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage1.Controls.Add(Me.lblLotacInicial)
        Me.SSTab2_TabPage1.Controls.Add(Me.Label16)
        Me.SSTab2_TabPage1.Controls.Add(Me.lblLotacFinal)
        Me.SSTab2_TabPage1.Controls.Add(Me.Label17)
        Me.SSTab2_TabPage1.Controls.Add(Me.txLotacI)
        Me.SSTab2_TabPage1.Controls.Add(Me.cmdPList_006)
        Me.SSTab2_TabPage1.Controls.Add(Me.txLotacF)
        Me.SSTab2_TabPage1.Controls.Add(Me.cmdPList_007)
        Me.SSTab2_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage1.Name = "SSTab2_TabPage1"
        Me.SSTab2_TabPage1.Size = New System.Drawing.Size(289, 147)
        Me.SSTab2_TabPage1.TabIndex = 1
        Me.SSTab2_TabPage1.Text = "Lotação"
        '
        'lblLotacInicial
        '
        Me.lblLotacInicial.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacInicial.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLotacInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacInicial.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacInicial.Location = New System.Drawing.Point(8, 48)
        Me.lblLotacInicial.Name = "lblLotacInicial"
        Me.lblLotacInicial.Size = New System.Drawing.Size(269, 13)
        Me.lblLotacInicial.TabIndex = 65
        Me.lblLotacInicial.Text = "LotacInicial"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(19, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(34, 13)
        Me.Label16.TabIndex = 66
        Me.Label16.Text = "Inicial"
        '
        'lblLotacFinal
        '
        Me.lblLotacFinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacFinal.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLotacFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacFinal.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacFinal.Location = New System.Drawing.Point(8, 104)
        Me.lblLotacFinal.Name = "lblLotacFinal"
        Me.lblLotacFinal.Size = New System.Drawing.Size(273, 13)
        Me.lblLotacFinal.TabIndex = 68
        Me.lblLotacFinal.Text = "LotacFinal"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(24, 83)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 69
        Me.Label17.Text = "Final"
        '
        'txLotacI
        '
        Me.txLotacI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacI.Location = New System.Drawing.Point(56, 24)
        Me.txLotacI.MaxLength = 17
        Me.txLotacI.Name = "txLotacI"
        Me.txLotacI.Size = New System.Drawing.Size(133, 20)
        Me.txLotacI.TabIndex = 11
        '
        'cmdPList_006
        '
        Me.cmdPList_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_006.Location = New System.Drawing.Point(192, 23)
        Me.cmdPList_006.Name = "cmdPList_006"
        Me.cmdPList_006.Picture = CType(resources.GetObject("cmdPList_006.Picture"), System.Drawing.Image)
        Me.cmdPList_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_006.TabIndex = 64
        Me.cmdPList_006.Text = "..."
        Me.cmdPList_006.UseVisualStyleBackColor = False
        '
        'txLotacF
        '
        Me.txLotacF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacF.Location = New System.Drawing.Point(56, 80)
        Me.txLotacF.MaxLength = 17
        Me.txLotacF.Name = "txLotacF"
        Me.txLotacF.Size = New System.Drawing.Size(133, 20)
        Me.txLotacF.TabIndex = 12
        '
        'cmdPList_007
        '
        Me.cmdPList_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_007.Location = New System.Drawing.Point(192, 79)
        Me.cmdPList_007.Name = "cmdPList_007"
        Me.cmdPList_007.Picture = CType(resources.GetObject("cmdPList_007.Picture"), System.Drawing.Image)
        Me.cmdPList_007.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_007.TabIndex = 67
        Me.cmdPList_007.Text = "..."
        Me.cmdPList_007.UseVisualStyleBackColor = False
        '
        'SSTab2_TabPage2
        '
        Me.SSTab2_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage2.Controls.Add(Me.Label26)
        Me.SSTab2_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage2.Name = "SSTab2_TabPage2"
        Me.SSTab2_TabPage2.Size = New System.Drawing.Size(289, 147)
        Me.SSTab2_TabPage2.TabIndex = 2
        Me.SSTab2_TabPage2.Text = "Verificação"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(3, 11)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(283, 48)
        Me.Label26.TabIndex = 114
        Me.Label26.Text = "Uma ou mais Habilidades/Conhecimentos devem ser incluídos na lista abaixo para ca" & _
            "da Colaborador assinalado na relação à esquerda"
        '
        'SSTab2_TabPage3
        '
        Me.SSTab2_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab2_TabPage3.Controls.Add(Me.lblCursoCargo)
        Me.SSTab2_TabPage3.Controls.Add(Me.Label32)
        Me.SSTab2_TabPage3.Controls.Add(Me.Label33)
        Me.SSTab2_TabPage3.Controls.Add(Me.Label34)
        Me.SSTab2_TabPage3.Controls.Add(Me.Label35)
        Me.SSTab2_TabPage3.Controls.Add(Me.Label36)
        Me.SSTab2_TabPage3.Controls.Add(Me.txeDtVctoCurso)
        Me.SSTab2_TabPage3.Controls.Add(Me.cmdPList_014)
        Me.SSTab2_TabPage3.Controls.Add(Me.txCodCursoCargo)
        Me.SSTab2_TabPage3.Controls.Add(Me.chkVerifVctoCurso)
        Me.SSTab2_TabPage3.Controls.Add(Me.txMesesVcto)
        Me.SSTab2_TabPage3.Controls.Add(Me.chkGrpCurso)
        Me.SSTab2_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab2_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab2_TabPage3.Name = "SSTab2_TabPage3"
        Me.SSTab2_TabPage3.Size = New System.Drawing.Size(289, 147)
        Me.SSTab2_TabPage3.TabIndex = 3
        Me.SSTab2_TabPage3.Text = "Curso"
        '
        'lblCursoCargo
        '
        Me.lblCursoCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCursoCargo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCursoCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCursoCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblCursoCargo.Location = New System.Drawing.Point(112, 40)
        Me.lblCursoCargo.Name = "lblCursoCargo"
        Me.lblCursoCargo.Size = New System.Drawing.Size(173, 13)
        Me.lblCursoCargo.TabIndex = 131
        Me.lblCursoCargo.Text = "Curso"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(5, 16)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(34, 13)
        Me.Label32.TabIndex = 132
        Me.Label32.Text = "Curso"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(125, 98)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(126, 17)
        Me.Label33.TabIndex = 135
        Me.Label33.Text = "Periodicidade em Meses"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(5, 99)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(30, 13)
        Me.Label34.TabIndex = 137
        Me.Label34.Text = "Data"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(64, 123)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(181, 13)
        Me.Label35.TabIndex = 138
        Me.Label35.Text = "Busca pessoas com cargo vinculado"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Blue
        Me.Label36.Location = New System.Drawing.Point(136, 65)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(141, 13)
        Me.Label36.TabIndex = 147
        Me.Label36.Text = "(Data de término do curso.)"
        '
        'txeDtVctoCurso
        '
        Me.txeDtVctoCurso.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtVctoCurso.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtVctoCurso.Enabled = False
        Me.txeDtVctoCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtVctoCurso.HidePromptOnLeave = True
        Me.txeDtVctoCurso.Location = New System.Drawing.Point(36, 96)
        Me.txeDtVctoCurso.Mask = "##/##/####"
        Me.txeDtVctoCurso.Name = "txeDtVctoCurso"
        Me.txeDtVctoCurso.ResetOnPrompt = False
        Me.txeDtVctoCurso.ResetOnSpace = False
        Me.txeDtVctoCurso.Size = New System.Drawing.Size(77, 20)
        Me.txeDtVctoCurso.TabIndex = 134
        Me.txeDtVctoCurso.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cmdPList_014
        '
        Me.cmdPList_014.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_014.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_014.Location = New System.Drawing.Point(88, 35)
        Me.cmdPList_014.Name = "cmdPList_014"
        Me.cmdPList_014.Picture = CType(resources.GetObject("cmdPList_014.Picture"), System.Drawing.Image)
        Me.cmdPList_014.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_014.TabIndex = 129
        Me.cmdPList_014.Text = "..."
        Me.cmdPList_014.UseVisualStyleBackColor = False
        '
        'txCodCursoCargo
        '
        Me.txCodCursoCargo.Enabled = False
        Me.txCodCursoCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCursoCargo.Location = New System.Drawing.Point(8, 36)
        Me.txCodCursoCargo.Name = "txCodCursoCargo"
        Me.txCodCursoCargo.Size = New System.Drawing.Size(77, 20)
        Me.txCodCursoCargo.TabIndex = 130
        '
        'chkVerifVctoCurso
        '
        Me.chkVerifVctoCurso.BackColor = System.Drawing.SystemColors.Control
        Me.chkVerifVctoCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkVerifVctoCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVerifVctoCurso.Location = New System.Drawing.Point(8, 64)
        Me.chkVerifVctoCurso.Name = "chkVerifVctoCurso"
        Me.chkVerifVctoCurso.Size = New System.Drawing.Size(131, 17)
        Me.chkVerifVctoCurso.TabIndex = 133
        Me.chkVerifVctoCurso.Text = "Verifica Vecto. Curso"
        Me.chkVerifVctoCurso.UseVisualStyleBackColor = False
        '
        'txMesesVcto
        '
        Me.txMesesVcto.Enabled = False
        Me.txMesesVcto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMesesVcto.Location = New System.Drawing.Point(252, 96)
        Me.txMesesVcto.MaxLength = 2
        Me.txMesesVcto.Name = "txMesesVcto"
        Me.txMesesVcto.Size = New System.Drawing.Size(33, 20)
        Me.txMesesVcto.TabIndex = 136
        '
        'chkGrpCurso
        '
        Me.chkGrpCurso.BackColor = System.Drawing.SystemColors.Control
        Me.chkGrpCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGrpCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGrpCurso.Location = New System.Drawing.Point(110, 14)
        Me.chkGrpCurso.Name = "chkGrpCurso"
        Me.chkGrpCurso.Size = New System.Drawing.Size(177, 17)
        Me.chkGrpCurso.TabIndex = 148
        Me.chkGrpCurso.Text = "Pesquisa por Grupos de Cursos"
        Me.chkGrpCurso.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.lblNroColab)
        Me.SSTab1_TabPage3.Controls.Add(Me.Label7)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblTitOrcam)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblOrcado)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblQHEstimada)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblAtivRealizada)
        Me.SSTab1_TabPage3.Controls.Add(Me.Label8)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblSaldo)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblInvest)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblTitInvest)
        Me.SSTab1_TabPage3.Controls.Add(Me.Label12)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblPercRealiz)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblNroHabilidades)
        Me.SSTab1_TabPage3.Controls.Add(Me.Label13)
        Me.SSTab1_TabPage3.Controls.Add(Me.Label10)
        Me.SSTab1_TabPage3.Controls.Add(Me.Label4)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblColabTreinados)
        Me.SSTab1_TabPage3.Controls.Add(Me.Label15)
        Me.SSTab1_TabPage3.Controls.Add(Me.lblQHRealizada)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdValores)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(305, 305)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Valores"
        '
        'lblNroColab
        '
        Me.lblNroColab.BackColor = System.Drawing.SystemColors.Control
        Me.lblNroColab.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblNroColab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroColab.ForeColor = System.Drawing.Color.Blue
        Me.lblNroColab.Location = New System.Drawing.Point(144, 16)
        Me.lblNroColab.Name = "lblNroColab"
        Me.lblNroColab.Size = New System.Drawing.Size(69, 17)
        Me.lblNroColab.TabIndex = 29
        Me.lblNroColab.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Colaborad. a Treinar"
        '
        'lblTitOrcam
        '
        Me.lblTitOrcam.AutoSize = True
        Me.lblTitOrcam.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitOrcam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitOrcam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitOrcam.Location = New System.Drawing.Point(12, 160)
        Me.lblTitOrcam.Name = "lblTitOrcam"
        Me.lblTitOrcam.Size = New System.Drawing.Size(108, 13)
        Me.lblTitOrcam.TabIndex = 31
        Me.lblTitOrcam.Text = "Orçamento Aprovado"
        '
        'lblOrcado
        '
        Me.lblOrcado.BackColor = System.Drawing.SystemColors.Control
        Me.lblOrcado.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblOrcado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOrcado.ForeColor = System.Drawing.Color.Blue
        Me.lblOrcado.Location = New System.Drawing.Point(144, 160)
        Me.lblOrcado.Name = "lblOrcado"
        Me.lblOrcado.Size = New System.Drawing.Size(101, 17)
        Me.lblOrcado.TabIndex = 32
        Me.lblOrcado.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQHEstimada
        '
        Me.lblQHEstimada.BackColor = System.Drawing.SystemColors.Control
        Me.lblQHEstimada.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblQHEstimada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQHEstimada.ForeColor = System.Drawing.Color.Blue
        Me.lblQHEstimada.Location = New System.Drawing.Point(144, 64)
        Me.lblQHEstimada.Name = "lblQHEstimada"
        Me.lblQHEstimada.Size = New System.Drawing.Size(69, 17)
        Me.lblQHEstimada.TabIndex = 33
        Me.lblQHEstimada.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblAtivRealizada
        '
        Me.lblAtivRealizada.BackColor = System.Drawing.SystemColors.Control
        Me.lblAtivRealizada.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblAtivRealizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAtivRealizada.ForeColor = System.Drawing.Color.Blue
        Me.lblAtivRealizada.Location = New System.Drawing.Point(144, 112)
        Me.lblAtivRealizada.Name = "lblAtivRealizada"
        Me.lblAtivRealizada.Size = New System.Drawing.Size(69, 17)
        Me.lblAtivRealizada.TabIndex = 34
        Me.lblAtivRealizada.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Atividades Realizadas"
        '
        'lblSaldo
        '
        Me.lblSaldo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldo.ForeColor = System.Drawing.Color.Blue
        Me.lblSaldo.Location = New System.Drawing.Point(144, 208)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(101, 17)
        Me.lblSaldo.TabIndex = 36
        Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblInvest
        '
        Me.lblInvest.BackColor = System.Drawing.SystemColors.Control
        Me.lblInvest.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblInvest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInvest.ForeColor = System.Drawing.Color.Blue
        Me.lblInvest.Location = New System.Drawing.Point(144, 184)
        Me.lblInvest.Name = "lblInvest"
        Me.lblInvest.Size = New System.Drawing.Size(101, 17)
        Me.lblInvest.TabIndex = 37
        Me.lblInvest.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblTitInvest
        '
        Me.lblTitInvest.AutoSize = True
        Me.lblTitInvest.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitInvest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitInvest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitInvest.Location = New System.Drawing.Point(12, 184)
        Me.lblTitInvest.Name = "lblTitInvest"
        Me.lblTitInvest.Size = New System.Drawing.Size(99, 13)
        Me.lblTitInvest.TabIndex = 38
        Me.lblTitInvest.Text = "Investim. Realizado"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(12, 208)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 13)
        Me.Label12.TabIndex = 39
        Me.Label12.Text = "Saldo"
        '
        'lblPercRealiz
        '
        Me.lblPercRealiz.BackColor = System.Drawing.SystemColors.Control
        Me.lblPercRealiz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPercRealiz.ForeColor = System.Drawing.Color.Blue
        Me.lblPercRealiz.Location = New System.Drawing.Point(218, 43)
        Me.lblPercRealiz.Name = "lblPercRealiz"
        Me.lblPercRealiz.Size = New System.Drawing.Size(41, 13)
        Me.lblPercRealiz.TabIndex = 40
        Me.lblPercRealiz.Text = "0,00%"
        Me.lblPercRealiz.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNroHabilidades
        '
        Me.lblNroHabilidades.BackColor = System.Drawing.SystemColors.Control
        Me.lblNroHabilidades.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblNroHabilidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNroHabilidades.ForeColor = System.Drawing.Color.Blue
        Me.lblNroHabilidades.Location = New System.Drawing.Point(144, 136)
        Me.lblNroHabilidades.Name = "lblNroHabilidades"
        Me.lblNroHabilidades.Size = New System.Drawing.Size(69, 17)
        Me.lblNroHabilidades.TabIndex = 53
        Me.lblNroHabilidades.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 136)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(100, 13)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Nro. de Habilidades"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 13)
        Me.Label10.TabIndex = 55
        Me.Label10.Text = "Carga Horária Estimada"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 13)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "Colaborad. Treinados"
        '
        'lblColabTreinados
        '
        Me.lblColabTreinados.BackColor = System.Drawing.SystemColors.Control
        Me.lblColabTreinados.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblColabTreinados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblColabTreinados.ForeColor = System.Drawing.Color.Blue
        Me.lblColabTreinados.Location = New System.Drawing.Point(144, 40)
        Me.lblColabTreinados.Name = "lblColabTreinados"
        Me.lblColabTreinados.Size = New System.Drawing.Size(69, 17)
        Me.lblColabTreinados.TabIndex = 57
        Me.lblColabTreinados.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(12, 88)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(122, 13)
        Me.Label15.TabIndex = 58
        Me.Label15.Text = "Carga Horária Realizada"
        '
        'lblQHRealizada
        '
        Me.lblQHRealizada.BackColor = System.Drawing.SystemColors.Control
        Me.lblQHRealizada.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblQHRealizada.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQHRealizada.ForeColor = System.Drawing.Color.Blue
        Me.lblQHRealizada.Location = New System.Drawing.Point(144, 87)
        Me.lblQHRealizada.Name = "lblQHRealizada"
        Me.lblQHRealizada.Size = New System.Drawing.Size(69, 17)
        Me.lblQHRealizada.TabIndex = 59
        Me.lblQHRealizada.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdValores
        '
        Me.cmdValores.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValores.Enabled = False
        Me.cmdValores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdValores.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValores.Location = New System.Drawing.Point(144, 248)
        Me.cmdValores.Name = "cmdValores"
        Me.cmdValores.Size = New System.Drawing.Size(154, 24)
        Me.cmdValores.TabIndex = 51
        Me.cmdValores.Text = "Custo por Habil./Conhecim."
        Me.ToolTip1.SetToolTip(Me.cmdValores, "Carga Horária e Custos por Habil/Conhecimento")
        Me.cmdValores.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.lblLotLimp)
        Me.SSTab1_TabPage4.Controls.Add(Me.Label21)
        Me.SSTab1_TabPage4.Controls.Add(Me.lblCargoLimp)
        Me.SSTab1_TabPage4.Controls.Add(Me.Label23)
        Me.SSTab1_TabPage4.Controls.Add(Me.lblHCFinal)
        Me.SSTab1_TabPage4.Controls.Add(Me.lblHCInicial)
        Me.SSTab1_TabPage4.Controls.Add(Me.Label19)
        Me.SSTab1_TabPage4.Controls.Add(Me.Label18)
        Me.SSTab1_TabPage4.Controls.Add(Me.Label22)
        Me.SSTab1_TabPage4.Controls.Add(Me.optLimpeza_001)
        Me.SSTab1_TabPage4.Controls.Add(Me.optLimpeza_002)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdPList_010)
        Me.SSTab1_TabPage4.Controls.Add(Me.txCdLotacLimp)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdPList_011)
        Me.SSTab1_TabPage4.Controls.Add(Me.txCdCargoLimp)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdLimpa)
        Me.SSTab1_TabPage4.Controls.Add(Me.optLimpeza_000)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdPList_009)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdPList_008)
        Me.SSTab1_TabPage4.Controls.Add(Me.txHCFinal)
        Me.SSTab1_TabPage4.Controls.Add(Me.txHCInicial)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(305, 305)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Limpeza"
        '
        'lblLotLimp
        '
        Me.lblLotLimp.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotLimp.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblLotLimp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotLimp.ForeColor = System.Drawing.Color.Blue
        Me.lblLotLimp.Location = New System.Drawing.Point(32, 136)
        Me.lblLotLimp.Name = "lblLotLimp"
        Me.lblLotLimp.Size = New System.Drawing.Size(265, 17)
        Me.lblLotLimp.TabIndex = 72
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(29, 115)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(46, 13)
        Me.Label21.TabIndex = 73
        Me.Label21.Text = "Lotação"
        '
        'lblCargoLimp
        '
        Me.lblCargoLimp.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargoLimp.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSingle
        Me.lblCargoLimp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargoLimp.ForeColor = System.Drawing.Color.Blue
        Me.lblCargoLimp.Location = New System.Drawing.Point(32, 68)
        Me.lblCargoLimp.Name = "lblCargoLimp"
        Me.lblCargoLimp.Size = New System.Drawing.Size(269, 17)
        Me.lblCargoLimp.TabIndex = 74
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(30, 47)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(86, 13)
        Me.Label23.TabIndex = 75
        Me.Label23.Text = "Código do Cargo"
        '
        'lblHCFinal
        '
        Me.lblHCFinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblHCFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHCFinal.ForeColor = System.Drawing.Color.Blue
        Me.lblHCFinal.Location = New System.Drawing.Point(20, 242)
        Me.lblHCFinal.Name = "lblHCFinal"
        Me.lblHCFinal.Size = New System.Drawing.Size(225, 13)
        Me.lblHCFinal.TabIndex = 81
        Me.lblHCFinal.Text = "HCFinal"
        '
        'lblHCInicial
        '
        Me.lblHCInicial.BackColor = System.Drawing.SystemColors.Control
        Me.lblHCInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHCInicial.ForeColor = System.Drawing.Color.Blue
        Me.lblHCInicial.Location = New System.Drawing.Point(20, 202)
        Me.lblHCInicial.Name = "lblHCInicial"
        Me.lblHCInicial.Size = New System.Drawing.Size(221, 13)
        Me.lblHCInicial.TabIndex = 82
        Me.lblHCInicial.Text = "HCInic"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(24, 223)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(29, 13)
        Me.Label19.TabIndex = 83
        Me.Label19.Text = "Final"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(19, 183)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(34, 13)
        Me.Label18.TabIndex = 84
        Me.Label18.Text = "Inicial"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(48, 156)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(133, 13)
        Me.Label22.TabIndex = 85
        Me.Label22.Text = "Habilidade/Conhecimento "
        '
        'optLimpeza_001
        '
        Me.optLimpeza_001.BackColor = System.Drawing.SystemColors.Control
        Me.optLimpeza_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLimpeza_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLimpeza_001.Location = New System.Drawing.Point(16, 27)
        Me.optLimpeza_001.Name = "optLimpeza_001"
        Me.optLimpeza_001.Size = New System.Drawing.Size(89, 17)
        Me.optLimpeza_001.TabIndex = 70
        Me.optLimpeza_001.TabStop = True
        Me.optLimpeza_001.Text = "Para o Cargo"
        Me.optLimpeza_001.UseVisualStyleBackColor = False
        '
        'optLimpeza_002
        '
        Me.optLimpeza_002.BackColor = System.Drawing.SystemColors.Control
        Me.optLimpeza_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLimpeza_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLimpeza_002.Location = New System.Drawing.Point(16, 92)
        Me.optLimpeza_002.Name = "optLimpeza_002"
        Me.optLimpeza_002.Size = New System.Drawing.Size(104, 17)
        Me.optLimpeza_002.TabIndex = 71
        Me.optLimpeza_002.TabStop = True
        Me.optLimpeza_002.Text = "Para a Lotação"
        Me.optLimpeza_002.UseVisualStyleBackColor = False
        '
        'cmdPList_010
        '
        Me.cmdPList_010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_010.Location = New System.Drawing.Point(202, 111)
        Me.cmdPList_010.Name = "cmdPList_010"
        Me.cmdPList_010.Picture = CType(resources.GetObject("cmdPList_010.Picture"), System.Drawing.Image)
        Me.cmdPList_010.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_010.TabIndex = 23
        Me.cmdPList_010.Text = "..."
        Me.cmdPList_010.UseVisualStyleBackColor = False
        '
        'txCdLotacLimp
        '
        Me.txCdLotacLimp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdLotacLimp.Location = New System.Drawing.Point(78, 112)
        Me.txCdLotacLimp.Name = "txCdLotacLimp"
        Me.txCdLotacLimp.Size = New System.Drawing.Size(121, 20)
        Me.txCdLotacLimp.TabIndex = 16
        '
        'cmdPList_011
        '
        Me.cmdPList_011.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_011.Location = New System.Drawing.Point(207, 43)
        Me.cmdPList_011.Name = "cmdPList_011"
        Me.cmdPList_011.Picture = CType(resources.GetObject("cmdPList_011.Picture"), System.Drawing.Image)
        Me.cmdPList_011.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_011.TabIndex = 22
        Me.cmdPList_011.Text = "..."
        Me.cmdPList_011.UseVisualStyleBackColor = False
        '
        'txCdCargoLimp
        '
        Me.txCdCargoLimp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdCargoLimp.Location = New System.Drawing.Point(119, 44)
        Me.txCdCargoLimp.Name = "txCdCargoLimp"
        Me.txCdCargoLimp.Size = New System.Drawing.Size(85, 20)
        Me.txCdCargoLimp.TabIndex = 15
        '
        'cmdLimpa
        '
        Me.cmdLimpa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdLimpa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLimpa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdLimpa.Location = New System.Drawing.Point(224, 260)
        Me.cmdLimpa.Name = "cmdLimpa"
        Me.cmdLimpa.Size = New System.Drawing.Size(73, 22)
        Me.cmdLimpa.TabIndex = 19
        Me.cmdLimpa.TabStop = False
        Me.cmdLimpa.Text = "&Limpa"
        Me.cmdLimpa.UseVisualStyleBackColor = False
        '
        'optLimpeza_000
        '
        Me.optLimpeza_000.BackColor = System.Drawing.SystemColors.Control
        Me.optLimpeza_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optLimpeza_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optLimpeza_000.Location = New System.Drawing.Point(16, 8)
        Me.optLimpeza_000.Name = "optLimpeza_000"
        Me.optLimpeza_000.Size = New System.Drawing.Size(101, 17)
        Me.optLimpeza_000.TabIndex = 78
        Me.optLimpeza_000.TabStop = True
        Me.optLimpeza_000.Text = "Todo o Plano"
        Me.optLimpeza_000.UseVisualStyleBackColor = False
        '
        'cmdPList_009
        '
        Me.cmdPList_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_009.Location = New System.Drawing.Point(137, 219)
        Me.cmdPList_009.Name = "cmdPList_009"
        Me.cmdPList_009.Picture = CType(resources.GetObject("cmdPList_009.Picture"), System.Drawing.Image)
        Me.cmdPList_009.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_009.TabIndex = 79
        Me.cmdPList_009.Text = "..."
        Me.cmdPList_009.UseVisualStyleBackColor = False
        '
        'cmdPList_008
        '
        Me.cmdPList_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPList_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPList_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPList_008.Location = New System.Drawing.Point(137, 179)
        Me.cmdPList_008.Name = "cmdPList_008"
        Me.cmdPList_008.Picture = CType(resources.GetObject("cmdPList_008.Picture"), System.Drawing.Image)
        Me.cmdPList_008.Size = New System.Drawing.Size(24, 22)
        Me.cmdPList_008.TabIndex = 80
        Me.cmdPList_008.Text = "..."
        Me.cmdPList_008.UseVisualStyleBackColor = False
        '
        'txHCFinal
        '
        Me.txHCFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txHCFinal.Location = New System.Drawing.Point(56, 220)
        Me.txHCFinal.Name = "txHCFinal"
        Me.txHCFinal.Size = New System.Drawing.Size(77, 20)
        Me.txHCFinal.TabIndex = 18
        '
        'txHCInicial
        '
        Me.txHCInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txHCInicial.Location = New System.Drawing.Point(56, 180)
        Me.txHCInicial.Name = "txHCInicial"
        Me.txHCInicial.Size = New System.Drawing.Size(77, 20)
        Me.txHCInicial.TabIndex = 17
        '
        'Line1
        '
        Me.Line1.Container = Me.SSTab1_TabPage1
        Me.Line1.Name = "Line1"
        Me.Line1.Name6 = "Line1"
        Me.Line1.ParentForm = Me
        Me.Line1.X1 = 120.0!
        Me.Line1.X2 = 4500.0!
        Me.Line1.Y1 = 484.5454!
        Me.Line1.Y2 = 484.5454!
        '
        'Line2
        '
        Me.Line2.BorderWidth = 2
        Me.Line2.Container = Me.SSTab1_TabPage4
        Me.Line2.Name = "Line2"
        Me.Line2.Name6 = "Line2"
        Me.Line2.ParentForm = Me
        Me.Line2.X1 = 2700.0!
        Me.Line2.X2 = 4440.0!
        Me.Line2.Y1 = 2404.545!
        Me.Line2.Y2 = 2404.545!
        '
        'Line3
        '
        Me.Line3.BorderWidth = 2
        Me.Line3.Container = Me.SSTab1_TabPage4
        Me.Line3.Name = "Line3"
        Me.Line3.Name6 = "Line3"
        Me.Line3.ParentForm = Me
        Me.Line3.X1 = 180.0!
        Me.Line3.X2 = 600.0!
        Me.Line3.Y1 = 2404.545!
        Me.Line3.Y2 = 2404.545!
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
        Me.stBar_Control.TabIndex = 24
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
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "950" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código do Plano de Capacitação"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        Me.stBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        Me.stBar_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        Me.stBar_Panel5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        Me.stBar_Panel6.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel6.DoubleClickEnabled = True
        Me.stBar_Panel6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel6.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel6.Name = "stBar_Panel6"
        Me.stBar_Panel6.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel6.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1215" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel6.ToolTipText = "Status do Plano"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(400, 484)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 145
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(715, 39)
        Me.CRTBAR1.TabIndex = 146
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(128, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 112
        Me.Label6.Text = "Tipo de Pessoa"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(27, 13)
        Me.Label5.TabIndex = 111
        Me.Label5.Text = "Filial"
        '
        'f77PlanoCapDetalhe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(715, 517)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdDados)
        Me.Controls.Add(Me.cbTpPess)
        Me.Controls.Add(Me.cbFilial)
        Me.Controls.Add(Me.SSTab3)
        Me.Controls.Add(Me.cbEmpresa)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 80201200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77PlanoCapDetalhe"
        Me.Text = "Plano de Capacitação - Detalhe"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.SSTab3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab3.ResumeLayout(False)
        Me.SSTab3_TabPage0.ResumeLayout(False)
        Me.SSTab3_TabPage0.PerformLayout()
        Me.SSTab3_TabPage1.ResumeLayout(False)
        Me.SSTab3_TabPage1.PerformLayout()
        Me.frRegistra.ResumeLayout(False)
        Me.frRegistra.PerformLayout()
        Me.SSTab3_TabPage2.ResumeLayout(False)
        Me.SSTab3_TabPage2.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.frHabil.ResumeLayout(False)
        Me.frHabil.PerformLayout()
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage1.PerformLayout()
        Me.SSTab1_TabPage2.ResumeLayout(False)
        CType(Me.SSTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab2.ResumeLayout(False)
        Me.SSTab2_TabPage0.ResumeLayout(False)
        Me.SSTab2_TabPage0.PerformLayout()
        Me.SSTab2_TabPage1.ResumeLayout(False)
        Me.SSTab2_TabPage1.PerformLayout()
        Me.SSTab2_TabPage2.ResumeLayout(False)
        Me.SSTab2_TabPage3.ResumeLayout(False)
        Me.SSTab2_TabPage3.PerformLayout()
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage3.PerformLayout()
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage4.PerformLayout()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

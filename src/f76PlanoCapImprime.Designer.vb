<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76PlanoCapImprime
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        opRelPlano = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opRelPlano_005, opRelPlano_004, opRelPlano_003, opRelPlano_002, opRelPlano_000, opRelPlano_001})
        cmdPLst = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPLst_003, cmdPLst_002, cmdPLst_001, cmdPLst_000, cmdPLst_005, cmdPLst_004})
        MyBase.ObjectIsInitializing = False
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76PlanoCapImprime))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label96 = New VBLibrary.VB6Label()
        Me.frPrioridade = New VBLibrary.VB6Frame()
        Me.cbPrioridade = New VBLibrary.VB6ComboBox()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.cbNroVersao = New VBLibrary.VB6ComboBox()
        Me.opRelPlano_005 = New VBLibrary.VB6OptionButton()
        Me.opRelPlano_004 = New VBLibrary.VB6OptionButton()
        Me.opRelPlano_003 = New VBLibrary.VB6OptionButton()
        Me.opRelPlano_002 = New VBLibrary.VB6OptionButton()
        Me.opRelPlano_000 = New VBLibrary.VB6OptionButton()
        Me.opRelPlano_001 = New VBLibrary.VB6OptionButton()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.frColab = New VBLibrary.VB6Frame()
        Me.cbEmpresa = New VBLibrary.VB6ComboBox()
        Me.cbTpPess = New VBLibrary.VB6ComboBox()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.txMatrF = New VBLibrary.VB6TextBox()
        Me.cmdPLst_003 = New VBLibrary.VB6CommandButton()
        Me.txMatrI = New VBLibrary.VB6TextBox()
        Me.cmdPLst_002 = New VBLibrary.VB6CommandButton()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblMatrF = New VBLibrary.VB6Label()
        Me.lblMatrI = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frLotacao = New VBLibrary.VB6Frame()
        Me.txLotacF = New VBLibrary.VB6TextBox()
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton()
        Me.txLotacI = New VBLibrary.VB6TextBox()
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton()
        Me.lblLotacFinal = New VBLibrary.VB6Label()
        Me.lblLotacInicial = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.frHabilidade = New VBLibrary.VB6Frame()
        Me.cmdPLst_005 = New VBLibrary.VB6CommandButton()
        Me.txHabilI = New VBLibrary.VB6TextBox()
        Me.cmdPLst_004 = New VBLibrary.VB6CommandButton()
        Me.txHabilF = New VBLibrary.VB6TextBox()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.lblHabilInicial = New VBLibrary.VB6Label()
        Me.lblHabilFinal = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frPrioridade.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frColab.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frLotacao.SuspendLayout()
        Me.frHabilidade.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(467, 49)
        Me.Picture1.TabIndex = 45
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 46
        Me.lblTitulo.Text = "Impressão"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(172, 13)
        Me.Label96.TabIndex = 47
        Me.Label96.Text = "Emissão do Plano de Capacitação."
        '
        'frPrioridade
        '
        Me.frPrioridade.BackColor = System.Drawing.SystemColors.Control
        Me.frPrioridade.Controls.Add(Me.cbPrioridade)
        Me.frPrioridade.Controls.Add(Me.Label28)
        Me.frPrioridade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frPrioridade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frPrioridade.Location = New System.Drawing.Point(8, 196)
        Me.frPrioridade.Name = "frPrioridade"
        Me.frPrioridade.Size = New System.Drawing.Size(217, 49)
        Me.frPrioridade.TabIndex = 42
        Me.frPrioridade.TabStop = False
        Me.frPrioridade.Text = "Seleção de Prioridade"
        '
        'cbPrioridade
        '
        Me.cbPrioridade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrioridade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbPrioridade.Location = New System.Drawing.Point(68, 20)
        Me.cbPrioridade.Name = "cbPrioridade"
        Me.cbPrioridade.Size = New System.Drawing.Size(129, 21)
        Me.cbPrioridade.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbPrioridade.TabIndex = 43
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(11, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(54, 13)
        Me.Label28.TabIndex = 44
        Me.Label28.Text = "Prioridade"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cbNroVersao)
        Me.Frame3.Controls.Add(Me.opRelPlano_005)
        Me.Frame3.Controls.Add(Me.opRelPlano_004)
        Me.Frame3.Controls.Add(Me.opRelPlano_003)
        Me.Frame3.Controls.Add(Me.opRelPlano_002)
        Me.Frame3.Controls.Add(Me.opRelPlano_000)
        Me.Frame3.Controls.Add(Me.opRelPlano_001)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 92)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(449, 101)
        Me.Frame3.TabIndex = 23
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Relatórios"
        '
        'cbNroVersao
        '
        Me.cbNroVersao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbNroVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbNroVersao.Location = New System.Drawing.Point(364, 60)
        Me.cbNroVersao.Name = "cbNroVersao"
        Me.cbNroVersao.Size = New System.Drawing.Size(53, 21)
        Me.cbNroVersao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbNroVersao.TabIndex = 40
        '
        'opRelPlano_005
        '
        Me.opRelPlano_005.BackColor = System.Drawing.SystemColors.Control
        Me.opRelPlano_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRelPlano_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRelPlano_005.Location = New System.Drawing.Point(248, 40)
        Me.opRelPlano_005.Name = "opRelPlano_005"
        Me.opRelPlano_005.Size = New System.Drawing.Size(161, 17)
        Me.opRelPlano_005.TabIndex = 39
        Me.opRelPlano_005.TabStop = True
        Me.opRelPlano_005.Text = "Suplementação do Plano"
        Me.opRelPlano_005.UseVisualStyleBackColor = False
        '
        'opRelPlano_004
        '
        Me.opRelPlano_004.BackColor = System.Drawing.SystemColors.Control
        Me.opRelPlano_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRelPlano_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRelPlano_004.Location = New System.Drawing.Point(16, 80)
        Me.opRelPlano_004.Name = "opRelPlano_004"
        Me.opRelPlano_004.Size = New System.Drawing.Size(191, 16)
        Me.opRelPlano_004.TabIndex = 38
        Me.opRelPlano_004.TabStop = True
        Me.opRelPlano_004.Text = "Por Nível de Habil./Conhecim."
        Me.opRelPlano_004.UseVisualStyleBackColor = False
        '
        'opRelPlano_003
        '
        Me.opRelPlano_003.BackColor = System.Drawing.SystemColors.Control
        Me.opRelPlano_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRelPlano_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRelPlano_003.Location = New System.Drawing.Point(16, 60)
        Me.opRelPlano_003.Name = "opRelPlano_003"
        Me.opRelPlano_003.Size = New System.Drawing.Size(147, 16)
        Me.opRelPlano_003.TabIndex = 27
        Me.opRelPlano_003.TabStop = True
        Me.opRelPlano_003.Text = "Plano por Habilidade"
        Me.opRelPlano_003.UseVisualStyleBackColor = False
        '
        'opRelPlano_002
        '
        Me.opRelPlano_002.BackColor = System.Drawing.SystemColors.Control
        Me.opRelPlano_002.Checked = True
        Me.opRelPlano_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRelPlano_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRelPlano_002.Location = New System.Drawing.Point(16, 40)
        Me.opRelPlano_002.Name = "opRelPlano_002"
        Me.opRelPlano_002.Size = New System.Drawing.Size(175, 16)
        Me.opRelPlano_002.TabIndex = 26
        Me.opRelPlano_002.TabStop = True
        Me.opRelPlano_002.Text = "Plano por Colaborador"
        Me.opRelPlano_002.UseVisualStyleBackColor = False
        '
        'opRelPlano_000
        '
        Me.opRelPlano_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRelPlano_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRelPlano_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRelPlano_000.Location = New System.Drawing.Point(16, 20)
        Me.opRelPlano_000.Name = "opRelPlano_000"
        Me.opRelPlano_000.Size = New System.Drawing.Size(135, 16)
        Me.opRelPlano_000.TabIndex = 25
        Me.opRelPlano_000.TabStop = True
        Me.opRelPlano_000.Text = "Plano por Lotação"
        Me.opRelPlano_000.UseVisualStyleBackColor = False
        '
        'opRelPlano_001
        '
        Me.opRelPlano_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRelPlano_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRelPlano_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRelPlano_001.Location = New System.Drawing.Point(248, 20)
        Me.opRelPlano_001.Name = "opRelPlano_001"
        Me.opRelPlano_001.Size = New System.Drawing.Size(173, 17)
        Me.opRelPlano_001.TabIndex = 24
        Me.opRelPlano_001.TabStop = True
        Me.opRelPlano_001.Text = "Acompanhamento do Plano"
        Me.opRelPlano_001.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(268, 64)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Versão da Suplem."
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(392, 216)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 46
        '
        'frColab
        '
        Me.frColab.BackColor = System.Drawing.SystemColors.Control
        Me.frColab.Controls.Add(Me.cbEmpresa)
        Me.frColab.Controls.Add(Me.cbTpPess)
        Me.frColab.Controls.Add(Me.cbFilial)
        Me.frColab.Controls.Add(Me.txMatrF)
        Me.frColab.Controls.Add(Me.cmdPLst_003)
        Me.frColab.Controls.Add(Me.txMatrI)
        Me.frColab.Controls.Add(Me.cmdPLst_002)
        Me.frColab.Controls.Add(Me.Label5)
        Me.frColab.Controls.Add(Me.Label6)
        Me.frColab.Controls.Add(Me.Label7)
        Me.frColab.Controls.Add(Me.lblMatrF)
        Me.frColab.Controls.Add(Me.lblMatrI)
        Me.frColab.Controls.Add(Me.Label3)
        Me.frColab.Controls.Add(Me.Label1)
        Me.frColab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frColab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frColab.Location = New System.Drawing.Point(8, 328)
        Me.frColab.Name = "frColab"
        Me.frColab.Size = New System.Drawing.Size(449, 153)
        Me.frColab.TabIndex = 14
        Me.frColab.TabStop = False
        Me.frColab.Text = "Intervalo para seleção de colaboradores:"
        '
        'cbEmpresa
        '
        Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbEmpresa.Location = New System.Drawing.Point(64, 20)
        Me.cbEmpresa.Name = "cbEmpresa"
        Me.cbEmpresa.Size = New System.Drawing.Size(353, 21)
        Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbEmpresa.TabIndex = 2
        '
        'cbTpPess
        '
        Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPess.Location = New System.Drawing.Point(248, 48)
        Me.cbTpPess.Name = "cbTpPess"
        Me.cbTpPess.Size = New System.Drawing.Size(169, 21)
        Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpPess.TabIndex = 4
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(64, 48)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(85, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbFilial.TabIndex = 3
        '
        'txMatrF
        '
        Me.txMatrF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMatrF.Location = New System.Drawing.Point(15, 126)
        Me.txMatrF.Name = "txMatrF"
        Me.txMatrF.Size = New System.Drawing.Size(89, 20)
        Me.txMatrF.TabIndex = 6
        '
        'cmdPLst_003
        '
        Me.cmdPLst_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_003.Location = New System.Drawing.Point(108, 125)
        Me.cmdPLst_003.Name = "cmdPLst_003"
        Me.cmdPLst_003.Picture = CType(resources.GetObject("cmdPLst_003.Picture"), System.Drawing.Image)
        Me.cmdPLst_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_003.TabIndex = 17
        Me.cmdPLst_003.Text = "..."
        Me.cmdPLst_003.UseVisualStyleBackColor = False
        '
        'txMatrI
        '
        Me.txMatrI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txMatrI.Location = New System.Drawing.Point(15, 88)
        Me.txMatrI.Name = "txMatrI"
        Me.txMatrI.Size = New System.Drawing.Size(89, 20)
        Me.txMatrI.TabIndex = 5
        '
        'cmdPLst_002
        '
        Me.cmdPLst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_002.Location = New System.Drawing.Point(108, 87)
        Me.cmdPLst_002.Name = "cmdPLst_002"
        Me.cmdPLst_002.Picture = CType(resources.GetObject("cmdPLst_002.Picture"), System.Drawing.Image)
        Me.cmdPLst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_002.TabIndex = 15
        Me.cmdPLst_002.Text = "..."
        Me.cmdPLst_002.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(13, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Empresa"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(164, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(81, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Tipo de Pessoa"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(34, 51)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Filial"
        '
        'lblMatrF
        '
        Me.lblMatrF.BackColor = System.Drawing.SystemColors.Control
        Me.lblMatrF.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMatrF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatrF.ForeColor = System.Drawing.Color.Blue
        Me.lblMatrF.Location = New System.Drawing.Point(137, 130)
        Me.lblMatrF.Name = "lblMatrF"
        Me.lblMatrF.Size = New System.Drawing.Size(253, 13)
        Me.lblMatrF.TabIndex = 20
        Me.lblMatrF.Text = "lblMatrF"
        '
        'lblMatrI
        '
        Me.lblMatrI.BackColor = System.Drawing.SystemColors.Control
        Me.lblMatrI.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblMatrI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatrI.ForeColor = System.Drawing.Color.Blue
        Me.lblMatrI.Location = New System.Drawing.Point(137, 92)
        Me.lblMatrI.Name = "lblMatrI"
        Me.lblMatrI.Size = New System.Drawing.Size(253, 13)
        Me.lblMatrI.TabIndex = 19
        Me.lblMatrI.Text = "lblMatrI"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Matrícula"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Matrícula"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(467, 39)
        Me.CRTBAR1.TabIndex = 48
        '
        'frLotacao
        '
        Me.frLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.frLotacao.Controls.Add(Me.txLotacF)
        Me.frLotacao.Controls.Add(Me.cmdPLst_001)
        Me.frLotacao.Controls.Add(Me.txLotacI)
        Me.frLotacao.Controls.Add(Me.cmdPLst_000)
        Me.frLotacao.Controls.Add(Me.lblLotacFinal)
        Me.frLotacao.Controls.Add(Me.lblLotacInicial)
        Me.frLotacao.Controls.Add(Me.Label4)
        Me.frLotacao.Controls.Add(Me.Label2)
        Me.frLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frLotacao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frLotacao.Location = New System.Drawing.Point(8, 248)
        Me.frLotacao.Name = "frLotacao"
        Me.frLotacao.Size = New System.Drawing.Size(449, 77)
        Me.frLotacao.TabIndex = 9
        Me.frLotacao.TabStop = False
        Me.frLotacao.Text = "Intervalo de lotações para seleção:"
        '
        'txLotacF
        '
        Me.txLotacF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacF.Location = New System.Drawing.Point(48, 48)
        Me.txLotacF.MaxLength = 17
        Me.txLotacF.Name = "txLotacF"
        Me.txLotacF.Size = New System.Drawing.Size(133, 20)
        Me.txLotacF.TabIndex = 1
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(185, 47)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_001.TabIndex = 8
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txLotacI
        '
        Me.txLotacI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacI.Location = New System.Drawing.Point(48, 20)
        Me.txLotacI.MaxLength = 17
        Me.txLotacI.Name = "txLotacI"
        Me.txLotacI.Size = New System.Drawing.Size(133, 20)
        Me.txLotacI.TabIndex = 0
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(185, 19)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 7
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'lblLotacFinal
        '
        Me.lblLotacFinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacFinal.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLotacFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacFinal.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacFinal.Location = New System.Drawing.Point(215, 52)
        Me.lblLotacFinal.Name = "lblLotacFinal"
        Me.lblLotacFinal.Size = New System.Drawing.Size(225, 13)
        Me.lblLotacFinal.TabIndex = 13
        Me.lblLotacFinal.Text = "LotacFinal"
        '
        'lblLotacInicial
        '
        Me.lblLotacInicial.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacInicial.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblLotacInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacInicial.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacInicial.Location = New System.Drawing.Point(215, 24)
        Me.lblLotacInicial.Name = "lblLotacInicial"
        Me.lblLotacInicial.Size = New System.Drawing.Size(225, 13)
        Me.lblLotacInicial.TabIndex = 12
        Me.lblLotacInicial.Text = "LotacInicial"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Final"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Inicial"
        '
        'frHabilidade
        '
        Me.frHabilidade.BackColor = System.Drawing.SystemColors.Control
        Me.frHabilidade.Controls.Add(Me.cmdPLst_005)
        Me.frHabilidade.Controls.Add(Me.txHabilI)
        Me.frHabilidade.Controls.Add(Me.cmdPLst_004)
        Me.frHabilidade.Controls.Add(Me.txHabilF)
        Me.frHabilidade.Controls.Add(Me.Label11)
        Me.frHabilidade.Controls.Add(Me.Label10)
        Me.frHabilidade.Controls.Add(Me.lblHabilInicial)
        Me.frHabilidade.Controls.Add(Me.lblHabilFinal)
        Me.frHabilidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frHabilidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frHabilidade.Location = New System.Drawing.Point(8, 248)
        Me.frHabilidade.Name = "frHabilidade"
        Me.frHabilidade.Size = New System.Drawing.Size(449, 77)
        Me.frHabilidade.TabIndex = 29
        Me.frHabilidade.TabStop = False
        Me.frHabilidade.Text = "Intervalo de habilidades para seleção:"
        '
        'cmdPLst_005
        '
        Me.cmdPLst_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_005.Location = New System.Drawing.Point(184, 48)
        Me.cmdPLst_005.Name = "cmdPLst_005"
        Me.cmdPLst_005.Picture = CType(resources.GetObject("cmdPLst_005.Picture"), System.Drawing.Image)
        Me.cmdPLst_005.Size = New System.Drawing.Size(19, 19)
        Me.cmdPLst_005.TabIndex = 33
        Me.cmdPLst_005.Text = "..."
        Me.cmdPLst_005.UseVisualStyleBackColor = False
        '
        'txHabilI
        '
        Me.txHabilI.Enabled = False
        Me.txHabilI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txHabilI.Location = New System.Drawing.Point(48, 20)
        Me.txHabilI.MaxLength = 17
        Me.txHabilI.Name = "txHabilI"
        Me.txHabilI.Size = New System.Drawing.Size(133, 20)
        Me.txHabilI.TabIndex = 32
        '
        'cmdPLst_004
        '
        Me.cmdPLst_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_004.Location = New System.Drawing.Point(184, 20)
        Me.cmdPLst_004.Name = "cmdPLst_004"
        Me.cmdPLst_004.Picture = CType(resources.GetObject("cmdPLst_004.Picture"), System.Drawing.Image)
        Me.cmdPLst_004.Size = New System.Drawing.Size(19, 19)
        Me.cmdPLst_004.TabIndex = 31
        Me.cmdPLst_004.Text = "..."
        Me.cmdPLst_004.UseVisualStyleBackColor = False
        '
        'txHabilF
        '
        Me.txHabilF.Enabled = False
        Me.txHabilF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txHabilF.Location = New System.Drawing.Point(48, 48)
        Me.txHabilF.MaxLength = 17
        Me.txHabilF.Name = "txHabilF"
        Me.txHabilF.Size = New System.Drawing.Size(133, 20)
        Me.txHabilF.TabIndex = 30
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 13)
        Me.Label11.TabIndex = 37
        Me.Label11.Text = "Final"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Inicial"
        '
        'lblHabilInicial
        '
        Me.lblHabilInicial.BackColor = System.Drawing.SystemColors.Control
        Me.lblHabilInicial.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblHabilInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHabilInicial.ForeColor = System.Drawing.Color.Blue
        Me.lblHabilInicial.Location = New System.Drawing.Point(212, 24)
        Me.lblHabilInicial.Name = "lblHabilInicial"
        Me.lblHabilInicial.Size = New System.Drawing.Size(229, 13)
        Me.lblHabilInicial.TabIndex = 35
        Me.lblHabilInicial.Text = "lblHabilInicial"
        '
        'lblHabilFinal
        '
        Me.lblHabilFinal.BackColor = System.Drawing.SystemColors.Control
        Me.lblHabilFinal.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblHabilFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHabilFinal.ForeColor = System.Drawing.Color.Blue
        Me.lblHabilFinal.Location = New System.Drawing.Point(212, 52)
        Me.lblHabilFinal.Name = "lblHabilFinal"
        Me.lblHabilFinal.Size = New System.Drawing.Size(229, 13)
        Me.lblHabilFinal.TabIndex = 34
        Me.lblHabilFinal.Text = "lblHabilFinal"
        '
        'f76PlanoCapImprime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(467, 491)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frPrioridade)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.frColab)
        Me.Controls.Add(Me.frLotacao)
        Me.Controls.Add(Me.frHabilidade)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(139, 65)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76PlanoCapImprime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Planos de Capacitação"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frPrioridade.ResumeLayout(False)
        Me.frPrioridade.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frColab.ResumeLayout(False)
        Me.frColab.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frLotacao.ResumeLayout(False)
        Me.frLotacao.PerformLayout()
        Me.frHabilidade.ResumeLayout(False)
        Me.frHabilidade.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#Region "MovedVariables"
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label96 As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents frPrioridade As VBLibrary.VB6Frame
	Public WithEvents cbPrioridade As VBLibrary.VB6ComboBox
	Public WithEvents Label28 As VBLibrary.VB6Label
	Public WithEvents Frame3 As VBLibrary.VB6Frame
	Public WithEvents cbNroVersao As VBLibrary.VB6ComboBox
	Public WithEvents opRelPlano_005 As VBLibrary.VB6OptionButton
	Public WithEvents opRelPlano_004 As VBLibrary.VB6OptionButton
	Public WithEvents opRelPlano_003 As VBLibrary.VB6OptionButton
	Public WithEvents opRelPlano_002 As VBLibrary.VB6OptionButton
	Public WithEvents opRelPlano_000 As VBLibrary.VB6OptionButton
	Public WithEvents opRelPlano_001 As VBLibrary.VB6OptionButton
    Public opRelPlano As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents frColab As VBLibrary.VB6Frame
	Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
	Public WithEvents cbTpPess As VBLibrary.VB6ComboBox
	Public WithEvents cbFilial As VBLibrary.VB6ComboBox
	Public WithEvents txMatrF As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_003 As VBLibrary.VB6CommandButton
	Public WithEvents txMatrI As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_002 As VBLibrary.VB6CommandButton
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents lblMatrF As VBLibrary.VB6Label
	Public WithEvents lblMatrI As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents frLotacao As VBLibrary.VB6Frame
	Public WithEvents txLotacF As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
	Public WithEvents txLotacI As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
	Public WithEvents lblLotacFinal As VBLibrary.VB6Label
	Public WithEvents lblLotacInicial As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents frHabilidade As VBLibrary.VB6Frame
	Public WithEvents cmdPLst_005 As VBLibrary.VB6CommandButton
	Public WithEvents txHabilI As VBLibrary.VB6TextBox
	Public WithEvents cmdPLst_004 As VBLibrary.VB6CommandButton
	Public WithEvents txHabilF As VBLibrary.VB6TextBox
	Public WithEvents Label11 As VBLibrary.VB6Label
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents lblHabilInicial As VBLibrary.VB6Label
	Public WithEvents lblHabilFinal As VBLibrary.VB6Label
#End Region
End Class

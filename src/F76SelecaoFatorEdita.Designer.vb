<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76SelecaoFatorEdita
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Private components As System.ComponentModel.IContainer
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents opCond_000 As VBLibrary.VB6OptionButton
	Public WithEvents opCond_001 As VBLibrary.VB6OptionButton
	Public WithEvents Frame2 As VBLibrary.VB6Frame
	Public WithEvents opGF_001 As VBLibrary.VB6OptionButton
	Public WithEvents opGF_000 As VBLibrary.VB6OptionButton
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents cmdPickList As VBLibrary.VB6CommandButton
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents frLigacoes As VBLibrary.VB6Frame
	Public WithEvents chkParent_000 As VBLibrary.VB6CheckBox
	Public WithEvents chkParent_001 As VBLibrary.VB6CheckBox
	Public WithEvents optLig_000 As VBLibrary.VB6OptionButton
	Public WithEvents optLig_001 As VBLibrary.VB6OptionButton
	Public WithEvents optLig_002 As VBLibrary.VB6OptionButton
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents cmdPlst As VBLibrary.VB6CommandButton
	Public WithEvents txGrau As VBLibrary.VB6TextBox
	Public WithEvents txCdFator As VBLibrary.VB6TextBox
	Public WithEvents lblGrupofator As VBLibrary.VB6Label
	Public WithEvents lblCodGrupoFator As VBLibrary.VB6Label
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents lblFator As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76SelecaoFatorEdita))
Me.Frame1 = New VBLibrary.VB6Frame
Me.opCond_000 = New VBLibrary.VB6OptionButton
Me.opCond_001 = New VBLibrary.VB6OptionButton
Me.Frame2 = New VBLibrary.VB6Frame
Me.opGF_001 = New VBLibrary.VB6OptionButton
Me.opGF_000 = New VBLibrary.VB6OptionButton
Me.Label4 = New VBLibrary.VB6Label
Me.PL1 = New CRPLst80.PL
Me.cmdPickList = New VBLibrary.VB6CommandButton
Me.CRTBAR1 = New CRToolBar80.CRTBAR
Me.Picture1 = New VBLibrary.VB6PictureBox
Me.lblTitulo = New VBLibrary.VB6Label
Me.Label5 = New VBLibrary.VB6Label
Me.frLigacoes = New VBLibrary.VB6Frame
Me.chkParent_000 = New VBLibrary.VB6CheckBox
Me.chkParent_001 = New VBLibrary.VB6CheckBox
Me.optLig_000 = New VBLibrary.VB6OptionButton
Me.optLig_001 = New VBLibrary.VB6OptionButton
Me.optLig_002 = New VBLibrary.VB6OptionButton
Me.Label3 = New VBLibrary.VB6Label
Me.Label6 = New VBLibrary.VB6Label
Me.cmdPlst = New VBLibrary.VB6CommandButton
Me.txGrau = New VBLibrary.VB6TextBox
Me.txCdFator = New VBLibrary.VB6TextBox
Me.lblGrupofator = New VBLibrary.VB6Label
Me.lblCodGrupoFator = New VBLibrary.VB6Label
Me.Label7 = New VBLibrary.VB6Label
Me.Label2 = New VBLibrary.VB6Label
Me.Label1 = New VBLibrary.VB6Label
Me.lblFator = New VBLibrary.VB6Label
Me.Frame1.SuspendLayout()
Me.Frame2.SuspendLayout()
CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
Me.Picture1.SuspendLayout()
Me.frLigacoes.SuspendLayout()
Me.SuspendLayout()
'
'Frame1
'
Me.Frame1.BackColor = System.Drawing.SystemColors.Control
Me.Frame1.Controls.Add(Me.opCond_000)
Me.Frame1.Controls.Add(Me.opCond_001)
Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame1.Location = New System.Drawing.Point(197, 148)
Me.Frame1.Name = "Frame1"
Me.Frame1.Size = New System.Drawing.Size(152, 38)
Me.Frame1.TabIndex = 26
Me.Frame1.TabStop = False
Me.Frame1.Text = "Condição para o Grau"
'
'opCond_000
'
Me.opCond_000.BackColor = System.Drawing.SystemColors.Control
Me.opCond_000.Checked = True
Me.opCond_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.opCond_000.ForeColor = System.Drawing.SystemColors.ControlText
Me.opCond_000.Location = New System.Drawing.Point(12, 16)
Me.opCond_000.Name = "opCond_000"
Me.opCond_000.Size = New System.Drawing.Size(53, 17)
Me.opCond_000.TabIndex = 28
Me.opCond_000.TabStop = True
Me.opCond_000.Text = "Igual"
Me.opCond_000.UseVisualStyleBackColor = False
'
'opCond_001
'
Me.opCond_001.BackColor = System.Drawing.SystemColors.Control
Me.opCond_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.opCond_001.ForeColor = System.Drawing.SystemColors.ControlText
Me.opCond_001.Location = New System.Drawing.Point(68, 16)
Me.opCond_001.Name = "opCond_001"
Me.opCond_001.Size = New System.Drawing.Size(69, 17)
Me.opCond_001.TabIndex = 27
Me.opCond_001.TabStop = True
Me.opCond_001.Text = "Diferente"
Me.opCond_001.UseVisualStyleBackColor = False
'
'Frame2
'
Me.Frame2.BackColor = System.Drawing.SystemColors.Control
Me.Frame2.Controls.Add(Me.opGF_001)
Me.Frame2.Controls.Add(Me.opGF_000)
Me.Frame2.Controls.Add(Me.Label4)
Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Frame2.Location = New System.Drawing.Point(98, 256)
Me.Frame2.Name = "Frame2"
Me.Frame2.Size = New System.Drawing.Size(301, 35)
Me.Frame2.TabIndex = 22
Me.Frame2.TabStop = False
'
'opGF_001
'
Me.opGF_001.BackColor = System.Drawing.SystemColors.Control
Me.opGF_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.opGF_001.ForeColor = System.Drawing.SystemColors.ControlText
Me.opGF_001.Location = New System.Drawing.Point(180, 12)
Me.opGF_001.Name = "opGF_001"
Me.opGF_001.Size = New System.Drawing.Size(74, 16)
Me.opGF_001.TabIndex = 24
Me.opGF_001.TabStop = True
Me.opGF_001.Text = "Fator"
Me.opGF_001.UseVisualStyleBackColor = False
'
'opGF_000
'
Me.opGF_000.BackColor = System.Drawing.SystemColors.Control
Me.opGF_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.opGF_000.ForeColor = System.Drawing.SystemColors.ControlText
Me.opGF_000.Location = New System.Drawing.Point(96, 12)
Me.opGF_000.Name = "opGF_000"
Me.opGF_000.Size = New System.Drawing.Size(70, 16)
Me.opGF_000.TabIndex = 23
Me.opGF_000.TabStop = True
Me.opGF_000.Text = "Grau"
Me.opGF_000.UseVisualStyleBackColor = False
'
'Label4
'
Me.Label4.AutoSize = True
Me.Label4.BackColor = System.Drawing.SystemColors.Control
Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(12, 12)
Me.Label4.Name = "Label4"
Me.Label4.Size = New System.Drawing.Size(56, 13)
Me.Label4.TabIndex = 25
Me.Label4.Text = "Busca Por"
'
'PL1
'
Me.PL1.BackColor = System.Drawing.SystemColors.Control
Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.PL1.InvisibleAtRuntime = True
Me.PL1.KeyPreview = True
Me.PL1.Location = New System.Drawing.Point(16, 172)
Me.PL1.Name = "PL1"
Me.PL1.Size = New System.Drawing.Size(22, 22)
Me.PL1.TabIndex = 27
'
'cmdPickList
'
Me.cmdPickList.BackColor = System.Drawing.SystemColors.Control
Me.cmdPickList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdPickList.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPickList.Location = New System.Drawing.Point(162, 99)
Me.cmdPickList.Name = "cmdPickList"
Me.cmdPickList.Size = New System.Drawing.Size(24, 22)
Me.cmdPickList.TabIndex = 18
Me.cmdPickList.Text = "..."
Me.cmdPickList.UseVisualStyleBackColor = False
'
'CRTBAR1
'
Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
Me.CRTBAR1.Name = "CRTBAR1"
Me.CRTBAR1.Size = New System.Drawing.Size(487, 39)
Me.CRTBAR1.TabIndex = 17
'
'Picture1
'
Me.Picture1.BackColor = System.Drawing.SystemColors.Window
Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
Me.Picture1.Controls.Add(Me.lblTitulo)
Me.Picture1.Controls.Add(Me.Label5)
Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Picture1.Location = New System.Drawing.Point(0, 0)
Me.Picture1.Name = "Picture1"
Me.Picture1.Size = New System.Drawing.Size(487, 49)
Me.Picture1.TabIndex = 14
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
Me.lblTitulo.Size = New System.Drawing.Size(117, 13)
Me.lblTitulo.TabIndex = 15
Me.lblTitulo.Text = "Fatores de Seleção"
'
'Label5
'
Me.Label5.AutoSize = True
Me.Label5.BackColor = System.Drawing.SystemColors.Control
Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label5.Location = New System.Drawing.Point(24, 24)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(267, 13)
Me.Label5.TabIndex = 16
Me.Label5.Text = "Permite a escolher Fatores para a Seleção identificada."
'
'frLigacoes
'
Me.frLigacoes.BackColor = System.Drawing.SystemColors.Control
Me.frLigacoes.Controls.Add(Me.chkParent_000)
Me.frLigacoes.Controls.Add(Me.chkParent_001)
Me.frLigacoes.Controls.Add(Me.optLig_000)
Me.frLigacoes.Controls.Add(Me.optLig_001)
Me.frLigacoes.Controls.Add(Me.optLig_002)
Me.frLigacoes.Controls.Add(Me.Label3)
Me.frLigacoes.Controls.Add(Me.Label6)
Me.frLigacoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.frLigacoes.ForeColor = System.Drawing.SystemColors.ControlText
Me.frLigacoes.Location = New System.Drawing.Point(98, 188)
Me.frLigacoes.Name = "frLigacoes"
Me.frLigacoes.Size = New System.Drawing.Size(301, 65)
Me.frLigacoes.TabIndex = 11
Me.frLigacoes.TabStop = False
Me.frLigacoes.Text = "Ligações"
'
'chkParent_000
'
Me.chkParent_000.BackColor = System.Drawing.SystemColors.Control
Me.chkParent_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.chkParent_000.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkParent_000.Location = New System.Drawing.Point(96, 40)
Me.chkParent_000.Name = "chkParent_000"
Me.chkParent_000.Size = New System.Drawing.Size(80, 17)
Me.chkParent_000.TabIndex = 6
Me.chkParent_000.Text = "' ( ' - abre"
Me.chkParent_000.UseVisualStyleBackColor = False
'
'chkParent_001
'
Me.chkParent_001.BackColor = System.Drawing.SystemColors.Control
Me.chkParent_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.chkParent_001.ForeColor = System.Drawing.SystemColors.ControlText
Me.chkParent_001.Location = New System.Drawing.Point(200, 40)
Me.chkParent_001.Name = "chkParent_001"
Me.chkParent_001.Size = New System.Drawing.Size(84, 17)
Me.chkParent_001.TabIndex = 7
Me.chkParent_001.Text = "' ) ' - fecha"
Me.chkParent_001.UseVisualStyleBackColor = False
'
'optLig_000
'
Me.optLig_000.BackColor = System.Drawing.SystemColors.Control
Me.optLig_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.optLig_000.ForeColor = System.Drawing.SystemColors.ControlText
Me.optLig_000.Location = New System.Drawing.Point(96, 16)
Me.optLig_000.Name = "optLig_000"
Me.optLig_000.Size = New System.Drawing.Size(62, 18)
Me.optLig_000.TabIndex = 3
Me.optLig_000.TabStop = True
Me.optLig_000.Text = "Sem"
Me.optLig_000.UseVisualStyleBackColor = False
'
'optLig_001
'
Me.optLig_001.BackColor = System.Drawing.SystemColors.Control
Me.optLig_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.optLig_001.ForeColor = System.Drawing.SystemColors.ControlText
Me.optLig_001.Location = New System.Drawing.Point(168, 16)
Me.optLig_001.Name = "optLig_001"
Me.optLig_001.Size = New System.Drawing.Size(50, 18)
Me.optLig_001.TabIndex = 4
Me.optLig_001.TabStop = True
Me.optLig_001.Text = "E"
Me.optLig_001.UseVisualStyleBackColor = False
'
'optLig_002
'
Me.optLig_002.BackColor = System.Drawing.SystemColors.Control
Me.optLig_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.optLig_002.ForeColor = System.Drawing.SystemColors.ControlText
Me.optLig_002.Location = New System.Drawing.Point(224, 16)
Me.optLig_002.Name = "optLig_002"
Me.optLig_002.Size = New System.Drawing.Size(66, 18)
Me.optLig_002.TabIndex = 5
Me.optLig_002.TabStop = True
Me.optLig_002.Text = "OU"
Me.optLig_002.UseVisualStyleBackColor = False
'
'Label3
'
Me.Label3.AutoSize = True
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(12, 40)
Me.Label3.Name = "Label3"
Me.Label3.Size = New System.Drawing.Size(65, 13)
Me.Label3.TabIndex = 13
Me.Label3.Text = "Grupamento"
'
'Label6
'
Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vb2D
Me.Label6.AutoSize = True
Me.Label6.BackColor = System.Drawing.SystemColors.Window
Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
Me.Label6.Location = New System.Drawing.Point(32, 16)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(39, 13)
Me.Label6.TabIndex = 12
Me.Label6.Text = "Lógica"
'
'cmdPlst
'
Me.cmdPlst.BackColor = System.Drawing.SystemColors.Control
Me.cmdPlst.DisabledPicture = CType(resources.GetObject("cmdPlst.DisabledPicture"), System.Drawing.Image)
Me.cmdPlst.Enabled = False
Me.cmdPlst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdPlst.ForeColor = System.Drawing.SystemColors.ControlText
Me.cmdPlst.Location = New System.Drawing.Point(162, 127)
Me.cmdPlst.Name = "cmdPlst"
Me.cmdPlst.Picture = CType(resources.GetObject("cmdPlst.Picture"), System.Drawing.Image)
Me.cmdPlst.Size = New System.Drawing.Size(24, 22)
Me.cmdPlst.TabIndex = 1
Me.cmdPlst.Text = "..."
Me.cmdPlst.UseVisualStyleBackColor = False
'
'txGrau
'
Me.txGrau.Enabled = False
Me.txGrau.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txGrau.Location = New System.Drawing.Point(100, 160)
Me.txGrau.Name = "txGrau"
Me.txGrau.Size = New System.Drawing.Size(57, 20)
Me.txGrau.TabIndex = 2
'
'txCdFator
'
Me.txCdFator.Enabled = False
Me.txCdFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.txCdFator.Location = New System.Drawing.Point(100, 128)
Me.txCdFator.Name = "txCdFator"
Me.txCdFator.Size = New System.Drawing.Size(57, 20)
Me.txCdFator.TabIndex = 0
'
'lblGrupofator
'
Me.lblGrupofator.BackColor = System.Drawing.SystemColors.Control
Me.lblGrupofator.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.lblGrupofator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblGrupofator.ForeColor = System.Drawing.Color.Blue
Me.lblGrupofator.Location = New System.Drawing.Point(191, 103)
Me.lblGrupofator.Name = "lblGrupofator"
Me.lblGrupofator.Size = New System.Drawing.Size(281, 13)
Me.lblGrupofator.TabIndex = 21
Me.lblGrupofator.Text = "Grupo"
'
'lblCodGrupoFator
'
Me.lblCodGrupoFator.BackColor = System.Drawing.SystemColors.Control
Me.lblCodGrupoFator.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
Me.lblCodGrupoFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblCodGrupoFator.ForeColor = System.Drawing.Color.Blue
Me.lblCodGrupoFator.Location = New System.Drawing.Point(100, 100)
Me.lblCodGrupoFator.Name = "lblCodGrupoFator"
Me.lblCodGrupoFator.Size = New System.Drawing.Size(57, 17)
Me.lblCodGrupoFator.TabIndex = 20
'
'Label7
'
Me.Label7.AutoSize = True
Me.Label7.BackColor = System.Drawing.SystemColors.Control
Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label7.Location = New System.Drawing.Point(8, 101)
Me.Label7.Name = "Label7"
Me.Label7.Size = New System.Drawing.Size(89, 13)
Me.Label7.TabIndex = 19
Me.Label7.Text = "Grupo de Fatores"
'
'Label2
'
Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vb2D
Me.Label2.AutoSize = True
Me.Label2.BackColor = System.Drawing.SystemColors.Window
Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
Me.Label2.Location = New System.Drawing.Point(67, 163)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(30, 13)
Me.Label2.TabIndex = 10
Me.Label2.Text = "Grau"
'
'Label1
'
Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vb2D
Me.Label1.AutoSize = True
Me.Label1.BackColor = System.Drawing.SystemColors.Window
Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Label1.Location = New System.Drawing.Point(66, 131)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(31, 13)
Me.Label1.TabIndex = 8
Me.Label1.Text = "Fator"
'
'lblFator
'
Me.lblFator.Appearance = VBLibrary.VB6AppearanceConstants.vb2D
Me.lblFator.BackColor = System.Drawing.SystemColors.Window
Me.lblFator.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
Me.lblFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblFator.ForeColor = System.Drawing.Color.Blue
Me.lblFator.Location = New System.Drawing.Point(193, 131)
Me.lblFator.Name = "lblFator"
Me.lblFator.Size = New System.Drawing.Size(284, 13)
Me.lblFator.TabIndex = 9
Me.lblFator.Text = "Fator"
'
'f76SelecaoFatorEdita
'
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
Me.AutoSize = True
Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
Me.ClientSize = New System.Drawing.Size(487, 298)
Me.Controls.Add(Me.CRTBAR1)
Me.Controls.Add(Me.Picture1)
Me.Controls.Add(Me.Frame1)
Me.Controls.Add(Me.Frame2)
Me.Controls.Add(Me.PL1)
Me.Controls.Add(Me.cmdPickList)
Me.Controls.Add(Me.frLigacoes)
Me.Controls.Add(Me.cmdPlst)
Me.Controls.Add(Me.txGrau)
Me.Controls.Add(Me.txCdFator)
Me.Controls.Add(Me.lblGrupofator)
Me.Controls.Add(Me.lblCodGrupoFator)
Me.Controls.Add(Me.Label7)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label1)
Me.Controls.Add(Me.lblFator)
Me.HelpContextID = 80205300
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(121, 167)
Me.MaxButton = False
Me.MinButton = False
Me.MinimizeBox = False
Me.Name = "f76SelecaoFatorEdita"
Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
Me.Text = "Seleção"
Me.Frame1.ResumeLayout(False)
Me.Frame2.ResumeLayout(False)
Me.Frame2.PerformLayout()
CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
Me.Picture1.ResumeLayout(False)
Me.Picture1.PerformLayout()
Me.frLigacoes.ResumeLayout(False)
Me.frLigacoes.PerformLayout()
Me.ResumeLayout(False)
Me.PerformLayout()

	End Sub
#End Region
End Class

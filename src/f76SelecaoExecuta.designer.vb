<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76SelecaoExecuta
	Inherits VBLibrary.VB6Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Public chkCand As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
	Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public optAval As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public OptEmp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

	Public ToolTip1 As New System.Windows.Forms.ToolTip
	Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
	Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
	Public WithEvents Frame3 As VBLibrary.VB6Frame
	Public WithEvents chkCand_000 As VBLibrary.VB6CheckBox
	Public WithEvents chkCand_001 As VBLibrary.VB6CheckBox
	Public WithEvents chkAtivo As VBLibrary.VB6CheckBox
	Public WithEvents chkDesligado As VBLibrary.VB6CheckBox
    Public WithEvents frRegistra As VBLibrary.VB6Frame
    Public WithEvents cmdRegistra As VBLibrary.VB6CommandButton
    Public WithEvents txCodEvento As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodCurso As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblEvento As VBLibrary.VB6Label
    Public WithEvents lblCurso As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Picture2 As VBLibrary.VB6PictureBox
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents optAval_003 As VBLibrary.VB6OptionButton
    Public WithEvents optAval_002 As VBLibrary.VB6OptionButton
    Public WithEvents optAval_001 As VBLibrary.VB6OptionButton
    Public WithEvents optAval_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents OptEmp_001 As VBLibrary.VB6OptionButton
    Public WithEvents OptEmp_000 As VBLibrary.VB6OptionButton
    Public WithEvents List1 As VBLibrary.VB6CheckedListBox
    Public WithEvents txCdIdent As VBLibrary.VB6TextBox
    Public WithEvents txDescr As VBLibrary.VB6TextBox
    Public WithEvents cmdExecuta As VBLibrary.VB6CommandButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Line1 As VBLibrary.VB6Line
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lblAguarde As VBLibrary.VB6Label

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

#Region "Windows Form Designer generated code "
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76SelecaoExecuta))
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.chkCand_000 = New VBLibrary.VB6CheckBox
        Me.chkCand_001 = New VBLibrary.VB6CheckBox
        Me.chkAtivo = New VBLibrary.VB6CheckBox
        Me.chkDesligado = New VBLibrary.VB6CheckBox
        Me.frRegistra = New VBLibrary.VB6Frame
        Me.cmdRegistra = New VBLibrary.VB6CommandButton
        Me.txCodEvento = New VBLibrary.VB6TextBox
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton
        Me.txCodCurso = New VBLibrary.VB6TextBox
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.lblEvento = New VBLibrary.VB6Label
        Me.lblCurso = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Picture2 = New VBLibrary.VB6PictureBox
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Frame2 = New VBLibrary.VB6Frame
        Me.optAval_003 = New VBLibrary.VB6OptionButton
        Me.optAval_002 = New VBLibrary.VB6OptionButton
        Me.optAval_001 = New VBLibrary.VB6OptionButton
        Me.optAval_000 = New VBLibrary.VB6OptionButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.OptEmp_001 = New VBLibrary.VB6OptionButton
        Me.OptEmp_000 = New VBLibrary.VB6OptionButton
        Me.List1 = New VBLibrary.VB6CheckedListBox
        Me.txCdIdent = New VBLibrary.VB6TextBox
        Me.txDescr = New VBLibrary.VB6TextBox
        Me.cmdExecuta = New VBLibrary.VB6CommandButton
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Line1 = New VBLibrary.VB6Line
        Me.Label2 = New VBLibrary.VB6Label
        Me.lblAguarde = New VBLibrary.VB6Label
        Me.Frame3.SuspendLayout()
        Me.frRegistra.SuspendLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(420, 320)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(112, 22)
        Me.cmdSelTodos.TabIndex = 34
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(420, 346)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(112, 22)
        Me.cmdDesmTodos.TabIndex = 33
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkCand_000)
        Me.Frame3.Controls.Add(Me.chkCand_001)
        Me.Frame3.Controls.Add(Me.chkAtivo)
        Me.Frame3.Controls.Add(Me.chkDesligado)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(420, 112)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(169, 70)
        Me.Frame3.TabIndex = 28
        Me.Frame3.TabStop = False
        '
        'chkCand_000
        '
        Me.chkCand_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkCand_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCand_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCand_000.Location = New System.Drawing.Point(12, 12)
        Me.chkCand_000.Name = "chkCand_000"
        Me.chkCand_000.Size = New System.Drawing.Size(87, 16)
        Me.chkCand_000.TabIndex = 32
        Me.chkCand_000.Text = "Candidato"
        Me.chkCand_000.UseVisualStyleBackColor = False
        '
        'chkCand_001
        '
        Me.chkCand_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkCand_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCand_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCand_001.Location = New System.Drawing.Point(12, 32)
        Me.chkCand_001.Name = "chkCand_001"
        Me.chkCand_001.Size = New System.Drawing.Size(95, 16)
        Me.chkCand_001.TabIndex = 31
        Me.chkCand_001.Text = "Colaborador"
        Me.chkCand_001.UseVisualStyleBackColor = False
        '
        'chkAtivo
        '
        Me.chkAtivo.BackColor = System.Drawing.SystemColors.Control
        Me.chkAtivo.Enabled = False
        Me.chkAtivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAtivo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAtivo.Location = New System.Drawing.Point(26, 49)
        Me.chkAtivo.Name = "chkAtivo"
        Me.chkAtivo.Size = New System.Drawing.Size(55, 16)
        Me.chkAtivo.TabIndex = 30
        Me.chkAtivo.Text = "Ativos"
        Me.chkAtivo.UseVisualStyleBackColor = False
        '
        'chkDesligado
        '
        Me.chkDesligado.BackColor = System.Drawing.SystemColors.Control
        Me.chkDesligado.Enabled = False
        Me.chkDesligado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDesligado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDesligado.Location = New System.Drawing.Point(86, 49)
        Me.chkDesligado.Name = "chkDesligado"
        Me.chkDesligado.Size = New System.Drawing.Size(82, 16)
        Me.chkDesligado.TabIndex = 29
        Me.chkDesligado.Text = "Desligados"
        Me.chkDesligado.UseVisualStyleBackColor = False
        '
        'frRegistra
        '
        Me.frRegistra.BackColor = System.Drawing.SystemColors.Control
        Me.frRegistra.Controls.Add(Me.cmdRegistra)
        Me.frRegistra.Controls.Add(Me.txCodEvento)
        Me.frRegistra.Controls.Add(Me.cmdPlist_001)
        Me.frRegistra.Controls.Add(Me.txCodCurso)
        Me.frRegistra.Controls.Add(Me.cmdPlist_000)
        Me.frRegistra.Controls.Add(Me.Label3)
        Me.frRegistra.Controls.Add(Me.Label1)
        Me.frRegistra.Controls.Add(Me.lblEvento)
        Me.frRegistra.Controls.Add(Me.lblCurso)
        Me.frRegistra.Controls.Add(Me.Label5)
        Me.frRegistra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRegistra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRegistra.Location = New System.Drawing.Point(8, 380)
        Me.frRegistra.Name = "frRegistra"
        Me.frRegistra.Size = New System.Drawing.Size(581, 101)
        Me.frRegistra.TabIndex = 17
        Me.frRegistra.TabStop = False
        Me.frRegistra.Text = "Registra como Participantes"
        '
        'cmdRegistra
        '
        Me.cmdRegistra.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRegistra.Enabled = False
        Me.cmdRegistra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRegistra.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRegistra.Location = New System.Drawing.Point(476, 68)
        Me.cmdRegistra.Name = "cmdRegistra"
        Me.cmdRegistra.Size = New System.Drawing.Size(81, 22)
        Me.cmdRegistra.TabIndex = 26
        Me.cmdRegistra.Text = "&Registra"
        Me.ToolTip1.SetToolTip(Me.cmdRegistra, "Inscreve as pessoas selecionadas no evento vinculado à identificação sem question" & _
                "amento.")
        Me.cmdRegistra.UseVisualStyleBackColor = False
        '
        'txCodEvento
        '
        Me.txCodEvento.Enabled = False
        Me.txCodEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodEvento.Location = New System.Drawing.Point(96, 44)
        Me.txCodEvento.Name = "txCodEvento"
        Me.txCodEvento.Size = New System.Drawing.Size(81, 20)
        Me.txCodEvento.TabIndex = 21
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.Enabled = False
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(180, 43)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 20
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'txCodCurso
        '
        Me.txCodCurso.Enabled = False
        Me.txCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCurso.Location = New System.Drawing.Point(96, 20)
        Me.txCodCurso.Name = "txCodCurso"
        Me.txCodCurso.Size = New System.Drawing.Size(81, 20)
        Me.txCodCurso.TabIndex = 19
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(180, 19)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 18
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(8, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(462, 30)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Os nomes marcados na lista acima serão incluídos na Relação de Participantes para" & _
            " o Evento de Treinamento do Curso selecionado."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(25, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Qual o Curso"
        '
        'lblEvento
        '
        Me.lblEvento.Appearance = VBLibrary.VB6AppearanceConstants.[Flat]
        Me.lblEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblEvento.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvento.ForeColor = System.Drawing.Color.Blue
        Me.lblEvento.Location = New System.Drawing.Point(206, 48)
        Me.lblEvento.Name = "lblEvento"
        Me.lblEvento.Size = New System.Drawing.Size(322, 13)
        Me.lblEvento.TabIndex = 24
        Me.lblEvento.Text = "(Código de Identificação)"
        '
        'lblCurso
        '
        Me.lblCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCurso.Location = New System.Drawing.Point(207, 24)
        Me.lblCurso.Name = "lblCurso"
        Me.lblCurso.Size = New System.Drawing.Size(321, 13)
        Me.lblCurso.TabIndex = 23
        Me.lblCurso.Text = "Curso"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(7, 47)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Evento do Curso"
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture2.Controls.Add(Me.Label7)
        Me.Picture2.Controls.Add(Me.Label8)
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(600, 45)
        Me.Picture2.TabIndex = 14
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
        Me.Label7.Size = New System.Drawing.Size(131, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Execução de Seleção"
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
        Me.Label8.Size = New System.Drawing.Size(357, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Permite executar a Seleção montada e mover para a lista de participantes."
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BackgroundImage = CType(resources.GetObject("Picture1.BackgroundImage"), System.Drawing.Image)
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(448, 76)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(36, 36)
        Me.Picture1.TabIndex = 13
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optAval_003)
        Me.Frame2.Controls.Add(Me.optAval_002)
        Me.Frame2.Controls.Add(Me.optAval_001)
        Me.Frame2.Controls.Add(Me.optAval_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 192)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(401, 46)
        Me.Frame2.TabIndex = 8
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Para a avaliação deve considerar:"
        '
        'optAval_003
        '
        Me.optAval_003.BackColor = System.Drawing.SystemColors.Control
        Me.optAval_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAval_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAval_003.Location = New System.Drawing.Point(300, 20)
        Me.optAval_003.Name = "optAval_003"
        Me.optAval_003.Size = New System.Drawing.Size(87, 16)
        Me.optAval_003.TabIndex = 12
        Me.optAval_003.TabStop = True
        Me.optAval_003.Text = "Um E outro"
        Me.optAval_003.UseVisualStyleBackColor = False
        '
        'optAval_002
        '
        Me.optAval_002.BackColor = System.Drawing.SystemColors.Control
        Me.optAval_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAval_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAval_002.Location = New System.Drawing.Point(196, 20)
        Me.optAval_002.Name = "optAval_002"
        Me.optAval_002.Size = New System.Drawing.Size(99, 16)
        Me.optAval_002.TabIndex = 11
        Me.optAval_002.TabStop = True
        Me.optAval_002.Text = "Um  OU outro"
        Me.optAval_002.UseVisualStyleBackColor = False
        '
        'optAval_001
        '
        Me.optAval_001.BackColor = System.Drawing.SystemColors.Control
        Me.optAval_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAval_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAval_001.Location = New System.Drawing.Point(104, 20)
        Me.optAval_001.Name = "optAval_001"
        Me.optAval_001.Size = New System.Drawing.Size(83, 16)
        Me.optAval_001.TabIndex = 10
        Me.optAval_001.TabStop = True
        Me.optAval_001.Text = "Só Fatores"
        Me.optAval_001.UseVisualStyleBackColor = False
        '
        'optAval_000
        '
        Me.optAval_000.BackColor = System.Drawing.SystemColors.Control
        Me.optAval_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAval_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAval_000.Location = New System.Drawing.Point(12, 20)
        Me.optAval_000.Name = "optAval_000"
        Me.optAval_000.Size = New System.Drawing.Size(87, 16)
        Me.optAval_000.TabIndex = 9
        Me.optAval_000.TabStop = True
        Me.optAval_000.Text = "Só Atributos"
        Me.optAval_000.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptEmp_001)
        Me.Frame1.Controls.Add(Me.OptEmp_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 112)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(401, 70)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Abrangência"
        '
        'OptEmp_001
        '
        Me.OptEmp_001.BackColor = System.Drawing.SystemColors.Control
        Me.OptEmp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptEmp_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptEmp_001.Location = New System.Drawing.Point(12, 36)
        Me.OptEmp_001.Name = "OptEmp_001"
        Me.OptEmp_001.Size = New System.Drawing.Size(301, 17)
        Me.OptEmp_001.TabIndex = 7
        Me.OptEmp_001.TabStop = True
        Me.OptEmp_001.Text = "Seleciona entre todas as empresas cadastradas"
        Me.OptEmp_001.UseVisualStyleBackColor = False
        '
        'OptEmp_000
        '
        Me.OptEmp_000.BackColor = System.Drawing.SystemColors.Control
        Me.OptEmp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptEmp_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptEmp_000.Location = New System.Drawing.Point(12, 16)
        Me.OptEmp_000.Name = "OptEmp_000"
        Me.OptEmp_000.Size = New System.Drawing.Size(349, 17)
        Me.OptEmp_000.TabIndex = 6
        Me.OptEmp_000.TabStop = True
        Me.OptEmp_000.Text = "Seleciona para a empresa atual (corrente)"
        Me.OptEmp_000.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.CheckOnClick = True
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 244)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(401, 124)
        Me.List1.TabIndex = 4
        '
        'txCdIdent
        '
        Me.txCdIdent.Enabled = False
        Me.txCdIdent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdIdent.Location = New System.Drawing.Point(80, 88)
        Me.txCdIdent.Name = "txCdIdent"
        Me.txCdIdent.Size = New System.Drawing.Size(65, 20)
        Me.txCdIdent.TabIndex = 2
        '
        'txDescr
        '
        Me.txDescr.Enabled = False
        Me.txDescr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescr.Location = New System.Drawing.Point(152, 88)
        Me.txDescr.Name = "txDescr"
        Me.txDescr.Size = New System.Drawing.Size(257, 20)
        Me.txDescr.TabIndex = 1
        '
        'cmdExecuta
        '
        Me.cmdExecuta.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExecuta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExecuta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExecuta.Location = New System.Drawing.Point(460, 244)
        Me.cmdExecuta.Name = "cmdExecuta"
        Me.cmdExecuta.Size = New System.Drawing.Size(85, 22)
        Me.cmdExecuta.TabIndex = 0
        Me.cmdExecuta.Text = "&Seleciona"
        Me.cmdExecuta.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(448, 196)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 35
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(600, 39)
        Me.CRTBAR1.TabIndex = 35
        '
        'Line1
        '
        Me.Line1.BorderWidth = CType(2, Short)
        Me.Line1.Container = Me
        Me.Line1.Name = "Line1"
        Me.Line1.Name6 = "Line1"
        Me.Line1.ParentForm = Me
        Me.Line1.X1 = 120.0!
        Me.Line1.X2 = 8820.0!
        Me.Line1.Y1 = 2820.0!
        Me.Line1.Y2 = 2820.0!
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Identificação"
        '
        'lblAguarde
        '
        Me.lblAguarde.BackColor = System.Drawing.SystemColors.Control
        Me.lblAguarde.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAguarde.ForeColor = System.Drawing.Color.Blue
        Me.lblAguarde.Location = New System.Drawing.Point(443, 269)
        Me.lblAguarde.Name = "lblAguarde"
        Me.lblAguarde.Size = New System.Drawing.Size(128, 35)
        Me.lblAguarde.TabIndex = 36
        Me.lblAguarde.Text = "Aguarde! Executando a Pesquisa..."
        Me.lblAguarde.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblAguarde.Visible = False
        '
        'f76SelecaoExecuta
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(600, 491)
        Me.Controls.Add(Me.lblAguarde)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.cmdSelTodos)
        Me.Controls.Add(Me.cmdDesmTodos)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.frRegistra)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.txCdIdent)
        Me.Controls.Add(Me.txDescr)
        Me.Controls.Add(Me.cmdExecuta)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Label2)
        Me.HelpContextID = 80205100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(90, 70)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76SelecaoExecuta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Seleção"
        Me.Frame3.ResumeLayout(False)
        Me.frRegistra.ResumeLayout(False)
        Me.frRegistra.PerformLayout()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77SelPartTreinColetiva
    Inherits VBLibrary.VB6Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77SelPartTreinColetiva))
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.cbSituacao = New VBLibrary.VB6ComboBox()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label28 = New VBLibrary.VB6Label()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.cmdDesmarcaTodos = New VBLibrary.VB6CommandButton()
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
        Me.cmdInicialFiltros = New VBLibrary.VB6CommandButton()
        Me.cmdPrograma = New VBLibrary.VB6CommandButton()
        Me.cmdExecSelec = New VBLibrary.VB6CommandButton()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.txArea = New VBLibrary.VB6TextBox()
        Me.cmdPlist_011 = New VBLibrary.VB6CommandButton()
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
        Me.txCodGPS = New VBLibrary.VB6TextBox()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.cbTpPes = New VBLibrary.VB6ComboBox()
        Me.cmdPlist_006 = New VBLibrary.VB6CommandButton()
        Me.txTpContr = New VBLibrary.VB6TextBox()
        Me.cbCond = New VBLibrary.VB6ComboBox()
        Me.cmdPlist_007 = New VBLibrary.VB6CommandButton()
        Me.txLotacI = New VBLibrary.VB6TextBox()
        Me.cmdPlist_008 = New VBLibrary.VB6CommandButton()
        Me.txLotacF = New VBLibrary.VB6TextBox()
        Me.cmdPlist_009 = New VBLibrary.VB6CommandButton()
        Me.txCargoI = New VBLibrary.VB6TextBox()
        Me.cmdPlist_010 = New VBLibrary.VB6CommandButton()
        Me.txCargoF = New VBLibrary.VB6TextBox()
        Me.txeDataAdmissao = New VBLibrary.VB6MaskEdBox()
        Me.lblArea = New VBLibrary.VB6Label()
        Me.Label30 = New VBLibrary.VB6Label()
        Me.Label29 = New VBLibrary.VB6Label()
        Me.lblCdGrps = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label11 = New VBLibrary.VB6Label()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label10 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label17 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.List1 = New VBLibrary.VB6CheckedListBox()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Frame2.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cbSituacao)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(340, 400)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(377, 69)
        Me.Frame2.TabIndex = 41
        Me.Frame2.TabStop = False
        '
        'cbSituacao
        '
        Me.cbSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSituacao.Location = New System.Drawing.Point(61, 20)
        Me.cbSituacao.Name = "cbSituacao"
        Me.cbSituacao.Size = New System.Drawing.Size(253, 21)
        Me.cbSituacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbSituacao.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(6, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(367, 17)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "Situação com a qual o participante será incluído no treinamento."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Situação"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label28)
        Me.Picture1.Controls.Add(Me.Label27)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(723, 49)
        Me.Picture1.TabIndex = 29
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(12, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(291, 13)
        Me.Label28.TabIndex = 31
        Me.Label28.Text = "Seleção Coletiva de Participantes do Treinamento"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(36, 28)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(355, 13)
        Me.Label27.TabIndex = 30
        Me.Label27.Text = "Permite selecionar vários Colaboradores para participarem do treinamento."
        '
        'cmdDesmarcaTodos
        '
        Me.cmdDesmarcaTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarcaTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarcaTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarcaTodos.Location = New System.Drawing.Point(172, 498)
        Me.cmdDesmarcaTodos.Name = "cmdDesmarcaTodos"
        Me.cmdDesmarcaTodos.Size = New System.Drawing.Size(135, 22)
        Me.cmdDesmarcaTodos.TabIndex = 28
        Me.cmdDesmarcaTodos.Text = "Desmarca Todos"
        Me.cmdDesmarcaTodos.UseVisualStyleBackColor = False
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(28, 498)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(135, 22)
        Me.cmdSelTodos.TabIndex = 27
        Me.cmdSelTodos.Text = "Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'cmdInicialFiltros
        '
        Me.cmdInicialFiltros.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInicialFiltros.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInicialFiltros.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInicialFiltros.Location = New System.Drawing.Point(506, 361)
        Me.cmdInicialFiltros.Name = "cmdInicialFiltros"
        Me.cmdInicialFiltros.Size = New System.Drawing.Size(99, 22)
        Me.cmdInicialFiltros.TabIndex = 26
        Me.cmdInicialFiltros.Text = "Inicializa Filtros"
        Me.cmdInicialFiltros.UseVisualStyleBackColor = False
        '
        'cmdPrograma
        '
        Me.cmdPrograma.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPrograma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrograma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPrograma.Location = New System.Drawing.Point(556, 496)
        Me.cmdPrograma.Name = "cmdPrograma"
        Me.cmdPrograma.Size = New System.Drawing.Size(161, 22)
        Me.cmdPrograma.TabIndex = 25
        Me.cmdPrograma.Text = "Inclusão Participantes"
        Me.cmdPrograma.UseVisualStyleBackColor = False
        '
        'cmdExecSelec
        '
        Me.cmdExecSelec.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExecSelec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExecSelec.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExecSelec.Location = New System.Drawing.Point(608, 361)
        Me.cmdExecSelec.Name = "cmdExecSelec"
        Me.cmdExecSelec.Size = New System.Drawing.Size(110, 22)
        Me.cmdExecSelec.TabIndex = 24
        Me.cmdExecSelec.Text = "Executa Seleção"
        Me.cmdExecSelec.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.txArea)
        Me.Frame1.Controls.Add(Me.cmdPlist_011)
        Me.Frame1.Controls.Add(Me.cmdPlist_000)
        Me.Frame1.Controls.Add(Me.txCodGPS)
        Me.Frame1.Controls.Add(Me.cbFilial)
        Me.Frame1.Controls.Add(Me.cbTpPes)
        Me.Frame1.Controls.Add(Me.cmdPlist_006)
        Me.Frame1.Controls.Add(Me.txTpContr)
        Me.Frame1.Controls.Add(Me.cbCond)
        Me.Frame1.Controls.Add(Me.cmdPlist_007)
        Me.Frame1.Controls.Add(Me.txLotacI)
        Me.Frame1.Controls.Add(Me.cmdPlist_008)
        Me.Frame1.Controls.Add(Me.txLotacF)
        Me.Frame1.Controls.Add(Me.cmdPlist_009)
        Me.Frame1.Controls.Add(Me.txCargoI)
        Me.Frame1.Controls.Add(Me.cmdPlist_010)
        Me.Frame1.Controls.Add(Me.txCargoF)
        Me.Frame1.Controls.Add(Me.txeDataAdmissao)
        Me.Frame1.Controls.Add(Me.lblArea)
        Me.Frame1.Controls.Add(Me.Label30)
        Me.Frame1.Controls.Add(Me.Label29)
        Me.Frame1.Controls.Add(Me.lblCdGrps)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(336, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(381, 261)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Filtros de Seleção "
        '
        'txArea
        '
        Me.txArea.Enabled = False
        Me.txArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txArea.Location = New System.Drawing.Point(12, 174)
        Me.txArea.Name = "txArea"
        Me.txArea.Size = New System.Drawing.Size(121, 20)
        Me.txArea.TabIndex = 38
        '
        'cmdPlist_011
        '
        Me.cmdPlist_011.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_011.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_011.Location = New System.Drawing.Point(136, 173)
        Me.cmdPlist_011.Name = "cmdPlist_011"
        Me.cmdPlist_011.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_011.TabIndex = 37
        Me.cmdPlist_011.Text = "..."
        Me.cmdPlist_011.UseVisualStyleBackColor = False
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(136, 229)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 33
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txCodGPS
        '
        Me.txCodGPS.Enabled = False
        Me.txCodGPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodGPS.Location = New System.Drawing.Point(76, 230)
        Me.txCodGPS.Name = "txCodGPS"
        Me.txCodGPS.Size = New System.Drawing.Size(57, 20)
        Me.txCodGPS.TabIndex = 32
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(12, 44)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(199, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbFilial.TabIndex = 14
        '
        'cbTpPes
        '
        Me.cbTpPes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPes.Location = New System.Drawing.Point(220, 44)
        Me.cbTpPes.Name = "cbTpPes"
        Me.cbTpPes.Size = New System.Drawing.Size(131, 21)
        Me.cbTpPes.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbTpPes.TabIndex = 13
        '
        'cmdPlist_006
        '
        Me.cmdPlist_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_006.Location = New System.Drawing.Point(332, 87)
        Me.cmdPlist_006.Name = "cmdPlist_006"
        Me.cmdPlist_006.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_006.TabIndex = 12
        Me.cmdPlist_006.Text = "..."
        Me.cmdPlist_006.UseVisualStyleBackColor = False
        '
        'txTpContr
        '
        Me.txTpContr.BackColor = System.Drawing.Color.White
        Me.txTpContr.Enabled = False
        Me.txTpContr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTpContr.ForeColor = System.Drawing.Color.Black
        Me.txTpContr.Location = New System.Drawing.Point(272, 88)
        Me.txTpContr.Name = "txTpContr"
        Me.txTpContr.Size = New System.Drawing.Size(57, 20)
        Me.txTpContr.TabIndex = 11
        Me.txTpContr.Tag = "TIPCONTR"
        '
        'cbCond
        '
        Me.cbCond.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCond.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbCond.Location = New System.Drawing.Point(12, 88)
        Me.cbCond.Name = "cbCond"
        Me.cbCond.Size = New System.Drawing.Size(117, 21)
        Me.cbCond.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
        Me.cbCond.TabIndex = 10
        '
        'cmdPlist_007
        '
        Me.cmdPlist_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_007.Location = New System.Drawing.Point(136, 131)
        Me.cmdPlist_007.Name = "cmdPlist_007"
        Me.cmdPlist_007.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_007.TabIndex = 9
        Me.cmdPlist_007.Text = "..."
        Me.cmdPlist_007.UseVisualStyleBackColor = False
        '
        'txLotacI
        '
        Me.txLotacI.Enabled = False
        Me.txLotacI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacI.Location = New System.Drawing.Point(12, 132)
        Me.txLotacI.MaxLength = 17
        Me.txLotacI.Name = "txLotacI"
        Me.txLotacI.Size = New System.Drawing.Size(121, 20)
        Me.txLotacI.TabIndex = 8
        '
        'cmdPlist_008
        '
        Me.cmdPlist_008.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_008.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_008.Location = New System.Drawing.Point(332, 131)
        Me.cmdPlist_008.Name = "cmdPlist_008"
        Me.cmdPlist_008.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_008.TabIndex = 7
        Me.cmdPlist_008.Text = "..."
        Me.cmdPlist_008.UseVisualStyleBackColor = False
        '
        'txLotacF
        '
        Me.txLotacF.Enabled = False
        Me.txLotacF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLotacF.Location = New System.Drawing.Point(208, 132)
        Me.txLotacF.MaxLength = 17
        Me.txLotacF.Name = "txLotacF"
        Me.txLotacF.Size = New System.Drawing.Size(121, 20)
        Me.txLotacF.TabIndex = 6
        '
        'cmdPlist_009
        '
        Me.cmdPlist_009.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_009.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_009.Location = New System.Drawing.Point(136, 201)
        Me.cmdPlist_009.Name = "cmdPlist_009"
        Me.cmdPlist_009.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_009.TabIndex = 5
        Me.cmdPlist_009.TabStop = False
        Me.cmdPlist_009.Text = "..."
        Me.cmdPlist_009.UseVisualStyleBackColor = False
        '
        'txCargoI
        '
        Me.txCargoI.Enabled = False
        Me.txCargoI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCargoI.Location = New System.Drawing.Point(76, 202)
        Me.txCargoI.Name = "txCargoI"
        Me.txCargoI.Size = New System.Drawing.Size(57, 20)
        Me.txCargoI.TabIndex = 4
        Me.txCargoI.TabStop = False
        '
        'cmdPlist_010
        '
        Me.cmdPlist_010.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_010.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_010.Location = New System.Drawing.Point(332, 201)
        Me.cmdPlist_010.Name = "cmdPlist_010"
        Me.cmdPlist_010.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_010.TabIndex = 3
        Me.cmdPlist_010.TabStop = False
        Me.cmdPlist_010.Text = "..."
        Me.cmdPlist_010.UseVisualStyleBackColor = False
        '
        'txCargoF
        '
        Me.txCargoF.Enabled = False
        Me.txCargoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCargoF.Location = New System.Drawing.Point(272, 202)
        Me.txCargoF.Name = "txCargoF"
        Me.txCargoF.Size = New System.Drawing.Size(57, 20)
        Me.txCargoF.TabIndex = 2
        Me.txCargoF.TabStop = False
        '
        'txeDataAdmissao
        '
        Me.txeDataAdmissao.AllowPromptAsInput = False
        Me.txeDataAdmissao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDataAdmissao.HidePromptOnLeave = True
        Me.txeDataAdmissao.Location = New System.Drawing.Point(136, 88)
        Me.txeDataAdmissao.Mask = "##/##/####"
        Me.txeDataAdmissao.Name = "txeDataAdmissao"
        Me.txeDataAdmissao.ResetOnPrompt = False
        Me.txeDataAdmissao.ResetOnSpace = False
        Me.txeDataAdmissao.Size = New System.Drawing.Size(77, 20)
        Me.txeDataAdmissao.TabIndex = 15
        Me.txeDataAdmissao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblArea
        '
        Me.lblArea.BackColor = System.Drawing.SystemColors.Control
        Me.lblArea.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblArea.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArea.ForeColor = System.Drawing.Color.Blue
        Me.lblArea.Location = New System.Drawing.Point(160, 174)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(196, 13)
        Me.lblArea.TabIndex = 40
        Me.lblArea.Text = "lblArea"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(9, 158)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(88, 13)
        Me.Label30.TabIndex = 39
        Me.Label30.Text = "Área da Empresa"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(17, 233)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(54, 13)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "Cód. GPS"
        '
        'lblCdGrps
        '
        Me.lblCdGrps.BackColor = System.Drawing.SystemColors.Control
        Me.lblCdGrps.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblCdGrps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCdGrps.ForeColor = System.Drawing.Color.Blue
        Me.lblCdGrps.Location = New System.Drawing.Point(160, 230)
        Me.lblCdGrps.Name = "lblCdGrps"
        Me.lblCdGrps.Size = New System.Drawing.Size(188, 13)
        Me.lblCdGrps.TabIndex = 34
        Me.lblCdGrps.Text = "GPS"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Admissão"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(9, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 13)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Filial"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(217, 28)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Tipo de Pessoa"
        '
        'Label13
        '
        Me.Label13.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Window
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label13.Location = New System.Drawing.Point(269, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(86, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Tipo de Contrato"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 116)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Lotação Inicial"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(205, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Lotação Final"
        '
        'Label17
        '
        Me.Label17.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Window
        Me.Label17.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label17.Location = New System.Drawing.Point(8, 205)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(65, 13)
        Me.Label17.TabIndex = 17
        Me.Label17.Text = "Cargo Inicial"
        '
        'Label12
        '
        Me.Label12.Appearance = VBLibrary.VB6AppearanceConstants.vbFlat
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Window
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label12.Location = New System.Drawing.Point(208, 205)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "Cargo Final"
        '
        'List1
        '
        Me.List1.CheckOnClick = True
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 100)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(317, 394)
        Me.List1.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(332, 492)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 42
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(723, 39)
        Me.CRTBAR1.TabIndex = 36
        '
        'f77SelPartTreinColetiva
        '
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(723, 526)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.cmdDesmarcaTodos)
        Me.Controls.Add(Me.cmdSelTodos)
        Me.Controls.Add(Me.cmdInicialFiltros)
        Me.Controls.Add(Me.cmdPrograma)
        Me.Controls.Add(Me.cmdExecSelec)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 60204200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(56, 43)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77SelPartTreinColetiva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Seleção Coletiva"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents cbSituacao As VBLibrary.VB6ComboBox
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label28 As VBLibrary.VB6Label
    Public WithEvents Label27 As VBLibrary.VB6Label
    Public WithEvents cmdDesmarcaTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdInicialFiltros As VBLibrary.VB6CommandButton
    Public WithEvents cmdPrograma As VBLibrary.VB6CommandButton
    Public WithEvents cmdExecSelec As VBLibrary.VB6CommandButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents txArea As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_011 As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodGPS As VBLibrary.VB6TextBox
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents cbTpPes As VBLibrary.VB6ComboBox
    Public WithEvents cmdPlist_006 As VBLibrary.VB6CommandButton
    Public WithEvents txTpContr As VBLibrary.VB6TextBox
    Public WithEvents cbCond As VBLibrary.VB6ComboBox
    Public WithEvents cmdPlist_007 As VBLibrary.VB6CommandButton
    Public WithEvents txLotacI As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_008 As VBLibrary.VB6CommandButton
    Public WithEvents txLotacF As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_009 As VBLibrary.VB6CommandButton
    Public WithEvents txCargoI As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_010 As VBLibrary.VB6CommandButton
    Public WithEvents txCargoF As VBLibrary.VB6TextBox
    Public WithEvents txeDataAdmissao As VBLibrary.VB6MaskEdBox
    Public WithEvents lblArea As VBLibrary.VB6Label
    Public WithEvents Label30 As VBLibrary.VB6Label
    Public WithEvents Label29 As VBLibrary.VB6Label
    Public WithEvents lblCdGrps As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents List1 As VBLibrary.VB6CheckedListBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalEficFichaTabulacao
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

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77AvalEficFichaTabulacao))
        Me.txCodCurso = New VBLibrary.VB6TextBox()
        Me.cmdPlst_002 = New VBLibrary.VB6CommandButton()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.chkIncluiDesligados = New VBLibrary.VB6CheckBox()
        Me.Frame4 = New VBLibrary.VB6Frame()
        Me.opRes_001 = New VBLibrary.VB6OptionButton()
        Me.opRes_002 = New VBLibrary.VB6OptionButton()
        Me.opRes_000 = New VBLibrary.VB6OptionButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.txNomeLotacao = New VBLibrary.VB6TextBox()
        Me.optOpc_002 = New VBLibrary.VB6OptionButton()
        Me.cbFilial = New VBLibrary.VB6ComboBox()
        Me.optOpc_001 = New VBLibrary.VB6OptionButton()
        Me.optOpc_000 = New VBLibrary.VB6OptionButton()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.lstTpPes = New VBLibrary.VB6ListBox()
        Me.cmdSelTodos = New VBLibrary.VB6CommandButton()
        Me.cmdDesmTodos = New VBLibrary.VB6CommandButton()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.txCodFicha = New VBLibrary.VB6TextBox()
        Me.frEdicaoTxL = New VBLibrary.VB6Frame()
        Me.txValorL = New VBLibrary.VB6TextBox()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblTitulo = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.frSelecao = New VBLibrary.VB6Frame()
        Me.txeDtInicio = New VBLibrary.VB6MaskEdBox()
        Me.txeDtFim = New VBLibrary.VB6MaskEdBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.TVQuestoes = New VBLibrary.VB6TreeView()
        Me.cmdTabula = New VBLibrary.VB6CommandButton()
        Me.PL1 = New CRPLst80.PL()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Frame5 = New VBLibrary.VB6Frame()
        Me.opCand_000 = New VBLibrary.VB6OptionButton()
        Me.opCand_001 = New VBLibrary.VB6OptionButton()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.lblCurso = New VBLibrary.VB6Label()
        Me.lblFicha = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.frEdicaoTxL.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frSelecao.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Frame5.SuspendLayout()
        Me.SuspendLayout()
        '
        'txCodCurso
        '
        Me.txCodCurso.Enabled = False
        Me.txCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCurso.Location = New System.Drawing.Point(512, 221)
        Me.txCodCurso.Name = "txCodCurso"
        Me.txCodCurso.Size = New System.Drawing.Size(77, 20)
        Me.txCodCurso.TabIndex = 38
        '
        'cmdPlst_002
        '
        Me.cmdPlst_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_002.Location = New System.Drawing.Point(593, 220)
        Me.cmdPlst_002.Name = "cmdPlst_002"
        Me.cmdPlst_002.Picture = CType(resources.GetObject("cmdPlst_002.Picture"), System.Drawing.Image)
        Me.cmdPlst_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_002.TabIndex = 37
        Me.cmdPlst_002.TabStop = False
        Me.cmdPlst_002.Text = "..."
        Me.cmdPlst_002.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkIncluiDesligados)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(476, 544)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(129, 29)
        Me.Frame1.TabIndex = 35
        Me.Frame1.TabStop = False
        '
        'chkIncluiDesligados
        '
        Me.chkIncluiDesligados.BackColor = System.Drawing.SystemColors.Control
        Me.chkIncluiDesligados.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkIncluiDesligados.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIncluiDesligados.Location = New System.Drawing.Point(12, 10)
        Me.chkIncluiDesligados.Name = "chkIncluiDesligados"
        Me.chkIncluiDesligados.Size = New System.Drawing.Size(112, 17)
        Me.chkIncluiDesligados.TabIndex = 36
        Me.chkIncluiDesligados.Text = "Inclui Desligados"
        Me.chkIncluiDesligados.UseVisualStyleBackColor = False
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.opRes_001)
        Me.Frame4.Controls.Add(Me.opRes_002)
        Me.Frame4.Controls.Add(Me.opRes_000)
        Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(476, 448)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(289, 41)
        Me.Frame4.TabIndex = 27
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Opções de Quebra"
        '
        'opRes_001
        '
        Me.opRes_001.BackColor = System.Drawing.SystemColors.Control
        Me.opRes_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRes_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRes_001.Location = New System.Drawing.Point(116, 20)
        Me.opRes_001.Name = "opRes_001"
        Me.opRes_001.Size = New System.Drawing.Size(65, 16)
        Me.opRes_001.TabIndex = 30
        Me.opRes_001.TabStop = True
        Me.opRes_001.Text = "Filial"
        Me.opRes_001.UseVisualStyleBackColor = False
        '
        'opRes_002
        '
        Me.opRes_002.BackColor = System.Drawing.SystemColors.Control
        Me.opRes_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRes_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRes_002.Location = New System.Drawing.Point(196, 20)
        Me.opRes_002.Name = "opRes_002"
        Me.opRes_002.Size = New System.Drawing.Size(89, 16)
        Me.opRes_002.TabIndex = 29
        Me.opRes_002.TabStop = True
        Me.opRes_002.Text = "Lotação"
        Me.opRes_002.UseVisualStyleBackColor = False
        '
        'opRes_000
        '
        Me.opRes_000.BackColor = System.Drawing.SystemColors.Control
        Me.opRes_000.Checked = True
        Me.opRes_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opRes_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opRes_000.Location = New System.Drawing.Point(16, 20)
        Me.opRes_000.Name = "opRes_000"
        Me.opRes_000.Size = New System.Drawing.Size(81, 16)
        Me.opRes_000.TabIndex = 28
        Me.opRes_000.TabStop = True
        Me.opRes_000.Text = "Empresa"
        Me.opRes_000.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.txNomeLotacao)
        Me.Frame2.Controls.Add(Me.optOpc_002)
        Me.Frame2.Controls.Add(Me.cbFilial)
        Me.Frame2.Controls.Add(Me.optOpc_001)
        Me.Frame2.Controls.Add(Me.optOpc_000)
        Me.Frame2.Controls.Add(Me.cmdPlst_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(476, 316)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(289, 129)
        Me.Frame2.TabIndex = 20
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções de Emissão"
        '
        'txNomeLotacao
        '
        Me.txNomeLotacao.Enabled = False
        Me.txNomeLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNomeLotacao.Location = New System.Drawing.Point(28, 100)
        Me.txNomeLotacao.Name = "txNomeLotacao"
        Me.txNomeLotacao.Size = New System.Drawing.Size(229, 20)
        Me.txNomeLotacao.TabIndex = 26
        '
        'optOpc_002
        '
        Me.optOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_002.Enabled = False
        Me.optOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_002.Location = New System.Drawing.Point(12, 82)
        Me.optOpc_002.Name = "optOpc_002"
        Me.optOpc_002.Size = New System.Drawing.Size(123, 17)
        Me.optOpc_002.TabIndex = 25
        Me.optOpc_002.TabStop = True
        Me.optOpc_002.Text = "Lotação Específica"
        Me.optOpc_002.UseVisualStyleBackColor = False
        '
        'cbFilial
        '
        Me.cbFilial.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFilial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFilial.Location = New System.Drawing.Point(28, 57)
        Me.cbFilial.Name = "cbFilial"
        Me.cbFilial.Size = New System.Drawing.Size(255, 21)
        Me.cbFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.VB6_CBS_DROPDOWNLIST
        Me.cbFilial.TabIndex = 24
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(12, 37)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(111, 17)
        Me.optOpc_001.TabIndex = 23
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Filial Específica"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(12, 18)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(75, 17)
        Me.optOpc_000.TabIndex = 22
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Empresa"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(260, 99)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"), System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(25, 22)
        Me.cmdPlst_000.TabIndex = 21
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.lstTpPes)
        Me.Frame3.Controls.Add(Me.cmdSelTodos)
        Me.Frame3.Controls.Add(Me.cmdDesmTodos)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(476, 84)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(289, 134)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Seleção de Tipos de Pessoa"
        '
        'lstTpPes
        '
        Me.lstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTpPes.Location = New System.Drawing.Point(32, 20)
        Me.lstTpPes.Name = "lstTpPes"
        Me.lstTpPes.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstTpPes.Size = New System.Drawing.Size(229, 82)
        Me.lstTpPes.Sorted = True
        Me.lstTpPes.TabIndex = 19
        '
        'cmdSelTodos
        '
        Me.cmdSelTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSelTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSelTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSelTodos.Location = New System.Drawing.Point(32, 108)
        Me.cmdSelTodos.Name = "cmdSelTodos"
        Me.cmdSelTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdSelTodos.TabIndex = 18
        Me.cmdSelTodos.Text = "&Seleciona Todos"
        Me.cmdSelTodos.UseVisualStyleBackColor = False
        '
        'cmdDesmTodos
        '
        Me.cmdDesmTodos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmTodos.Location = New System.Drawing.Point(152, 108)
        Me.cmdDesmTodos.Name = "cmdDesmTodos"
        Me.cmdDesmTodos.Size = New System.Drawing.Size(109, 22)
        Me.cmdDesmTodos.TabIndex = 17
        Me.cmdDesmTodos.Text = "&Desmarca Todos"
        Me.cmdDesmTodos.UseVisualStyleBackColor = False
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(550, 287)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"), System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 13
        Me.cmdPlst_001.TabStop = False
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = False
        '
        'txCodFicha
        '
        Me.txCodFicha.Enabled = False
        Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodFicha.Location = New System.Drawing.Point(477, 288)
        Me.txCodFicha.MaxLength = 8
        Me.txCodFicha.Name = "txCodFicha"
        Me.txCodFicha.Size = New System.Drawing.Size(69, 20)
        Me.txCodFicha.TabIndex = 12
        '
        'frEdicaoTxL
        '
        Me.frEdicaoTxL.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicaoTxL.Controls.Add(Me.txValorL)
        Me.frEdicaoTxL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicaoTxL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicaoTxL.Location = New System.Drawing.Point(7, 436)
        Me.frEdicaoTxL.Name = "frEdicaoTxL"
        Me.frEdicaoTxL.Size = New System.Drawing.Size(461, 137)
        Me.frEdicaoTxL.TabIndex = 10
        Me.frEdicaoTxL.TabStop = False
        Me.frEdicaoTxL.Text = "Respostas Textuais"
        '
        'txValorL
        '
        Me.txValorL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txValorL.Location = New System.Drawing.Point(12, 20)
        Me.txValorL.MaxLength = 1400
        Me.txValorL.Multiline = True
        Me.txValorL.Name = "txValorL"
        Me.txValorL.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.VB6_SB_Vertical
        Me.txValorL.Size = New System.Drawing.Size(437, 105)
        Me.txValorL.TabIndex = 11
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6_BS_FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(773, 45)
        Me.Picture1.TabIndex = 7
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_BS_Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(162, 13)
        Me.lblTitulo.TabIndex = 9
        Me.lblTitulo.Text = "Tabulação dos Resultados."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_BS_Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(351, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Executa a tabulação das fichas de avaliação de eficácia de treinamento."
        '
        'frSelecao
        '
        Me.frSelecao.BackColor = System.Drawing.SystemColors.Control
        Me.frSelecao.Controls.Add(Me.txeDtInicio)
        Me.frSelecao.Controls.Add(Me.txeDtFim)
        Me.frSelecao.Controls.Add(Me.Label4)
        Me.frSelecao.Controls.Add(Me.Label1)
        Me.frSelecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frSelecao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frSelecao.Location = New System.Drawing.Point(476, 492)
        Me.frSelecao.Name = "frSelecao"
        Me.frSelecao.Size = New System.Drawing.Size(289, 49)
        Me.frSelecao.TabIndex = 4
        Me.frSelecao.TabStop = False
        Me.frSelecao.Text = "Intervalo de Datas de Realização de Cursos"
        '
        'txeDtInicio
        '
        Me.txeDtInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.VB6_ClipLiterals
        Me.txeDtInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtInicio.HidePromptOnLeave = True
        Me.txeDtInicio.Location = New System.Drawing.Point(52, 20)
        Me.txeDtInicio.Mask = "##/##/####"
        Me.txeDtInicio.Name = "txeDtInicio"
        Me.txeDtInicio.ResetOnPrompt = False
        Me.txeDtInicio.ResetOnSpace = False
        Me.txeDtInicio.Size = New System.Drawing.Size(81, 20)
        Me.txeDtInicio.TabIndex = 0
        Me.txeDtInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txeDtFim
        '
        Me.txeDtFim.ClipMode = VBLibrary.MSMask.ClipModeConstants.VB6_ClipLiterals
        Me.txeDtFim.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtFim.HidePromptOnLeave = True
        Me.txeDtFim.Location = New System.Drawing.Point(192, 20)
        Me.txeDtFim.Mask = "##/##/####"
        Me.txeDtFim.Name = "txeDtFim"
        Me.txeDtFim.ResetOnPrompt = False
        Me.txeDtFim.ResetOnSpace = False
        Me.txeDtFim.Size = New System.Drawing.Size(81, 20)
        Me.txeDtFim.TabIndex = 1
        Me.txeDtFim.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(144, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Término"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Início"
        '
        'TVQuestoes
        '
        Me.TVQuestoes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TVQuestoes.Indent = 38
        Me.TVQuestoes.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.VB6_tvwAutomatic
        Me.TVQuestoes.Location = New System.Drawing.Point(7, 92)
        Me.TVQuestoes.Name = "TVQuestoes"
        Me.TVQuestoes.ShowRootLines = False
        Me.TVQuestoes.Size = New System.Drawing.Size(461, 337)
        Me.TVQuestoes.TabIndex = 3
        '
        'cmdTabula
        '
        Me.cmdTabula.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTabula.Enabled = False
        Me.cmdTabula.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTabula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTabula.Location = New System.Drawing.Point(637, 551)
        Me.cmdTabula.Name = "cmdTabula"
        Me.cmdTabula.Size = New System.Drawing.Size(129, 22)
        Me.cmdTabula.TabIndex = 2
        Me.cmdTabula.Text = "&Tabula"
        Me.cmdTabula.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(736, 269)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 39
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(773, 39)
        Me.CRTBAR1.TabIndex = 31
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.opCand_000)
        Me.Frame5.Controls.Add(Me.opCand_001)
        Me.Frame5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(476, 512)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(289, 29)
        Me.Frame5.TabIndex = 32
        Me.Frame5.TabStop = False
        Me.Frame5.Visible = False
        '
        'opCand_000
        '
        Me.opCand_000.BackColor = System.Drawing.SystemColors.Control
        Me.opCand_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCand_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCand_000.Location = New System.Drawing.Point(16, 12)
        Me.opCand_000.Name = "opCand_000"
        Me.opCand_000.Size = New System.Drawing.Size(81, 13)
        Me.opCand_000.TabIndex = 34
        Me.opCand_000.TabStop = True
        Me.opCand_000.Text = "Colaborador"
        Me.opCand_000.UseVisualStyleBackColor = False
        '
        'opCand_001
        '
        Me.opCand_001.BackColor = System.Drawing.SystemColors.Control
        Me.opCand_001.Checked = True
        Me.opCand_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opCand_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opCand_001.Location = New System.Drawing.Point(176, 12)
        Me.opCand_001.Name = "opCand_001"
        Me.opCand_001.Size = New System.Drawing.Size(69, 13)
        Me.opCand_001.TabIndex = 33
        Me.opCand_001.TabStop = True
        Me.opCand_001.Text = "Candidato"
        Me.opCand_001.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(475, 224)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Curso"
        '
        'lblCurso
        '
        Me.lblCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurso.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_BS_Transparent
        Me.lblCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCurso.Location = New System.Drawing.Point(474, 244)
        Me.lblCurso.Name = "lblCurso"
        Me.lblCurso.Size = New System.Drawing.Size(289, 27)
        Me.lblCurso.TabIndex = 39
        Me.lblCurso.Text = "Curso"
        '
        'lblFicha
        '
        Me.lblFicha.BackColor = System.Drawing.SystemColors.Control
        Me.lblFicha.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_BS_Transparent
        Me.lblFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFicha.ForeColor = System.Drawing.Color.Blue
        Me.lblFicha.Location = New System.Drawing.Point(578, 291)
        Me.lblFicha.Name = "lblFicha"
        Me.lblFicha.Size = New System.Drawing.Size(187, 15)
        Me.lblFicha.TabIndex = 15
        Me.lblFicha.Text = "Ficha"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(474, 272)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(98, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Ficha de Entrevista"
        '
        'f77AvalEficFichaTabulacao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(773, 579)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.txCodCurso)
        Me.Controls.Add(Me.cmdPlst_002)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdPlst_001)
        Me.Controls.Add(Me.txCodFicha)
        Me.Controls.Add(Me.frEdicaoTxL)
        Me.Controls.Add(Me.frSelecao)
        Me.Controls.Add(Me.TVQuestoes)
        Me.Controls.Add(Me.cmdTabula)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblCurso)
        Me.Controls.Add(Me.lblFicha)
        Me.Controls.Add(Me.Label5)
        Me.HelpContextID = 50220000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77AvalEficFichaTabulacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação de Eficácia do Treinamento"
        Me.Frame1.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.frEdicaoTxL.ResumeLayout(False)
        Me.frEdicaoTxL.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frSelecao.ResumeLayout(False)
        Me.frSelecao.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Frame5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txCodCurso As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_002 As VBLibrary.VB6CommandButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents chkIncluiDesligados As VBLibrary.VB6CheckBox
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents opRes_001 As VBLibrary.VB6OptionButton
    Public WithEvents opRes_002 As VBLibrary.VB6OptionButton
    Public WithEvents opRes_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents txNomeLotacao As VBLibrary.VB6TextBox
    Public WithEvents optOpc_002 As VBLibrary.VB6OptionButton
    Public WithEvents cbFilial As VBLibrary.VB6ComboBox
    Public WithEvents optOpc_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOpc_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents lstTpPes As VBLibrary.VB6ListBox
    Public WithEvents cmdSelTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmTodos As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodFicha As VBLibrary.VB6TextBox
    Public WithEvents frEdicaoTxL As VBLibrary.VB6Frame
    Public WithEvents txValorL As VBLibrary.VB6TextBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents frSelecao As VBLibrary.VB6Frame
    Public WithEvents txeDtInicio As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDtFim As VBLibrary.VB6MaskEdBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents TVQuestoes As VBLibrary.VB6TreeView
    Public WithEvents cmdTabula As VBLibrary.VB6CommandButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Frame5 As VBLibrary.VB6Frame
    Public WithEvents opCand_000 As VBLibrary.VB6OptionButton
    Public WithEvents opCand_001 As VBLibrary.VB6OptionButton
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lblCurso As VBLibrary.VB6Label
    Public WithEvents lblFicha As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
End Class

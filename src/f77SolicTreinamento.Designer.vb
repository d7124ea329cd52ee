<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77SolicTreinamento
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
  Me.components = New System.ComponentModel.Container
  Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77SolicTreinamento))
  Me.SSTab1 = New VBLibrary.VB6SSTab
  Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage
  Me.cbSelStatus = New VBLibrary.VB6ComboBox
  Me.grTreinamentos = New VBLibrary.VB6MSFlexGrid
  Me.Label1 = New VBLibrary.VB6Label
  Me.lblTreinamentos = New VBLibrary.VB6Label
  Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage
  Me.Frame4 = New VBLibrary.VB6Frame
  Me.cbStatus = New VBLibrary.VB6ComboBox
  Me.txNroSolicitacao = New VBLibrary.VB6TextBox
  Me.txDataInclusao = New VBLibrary.VB6TextBox
  Me.txDataAprovacao = New VBLibrary.VB6TextBox
  Me.lstColaboradores = New VBLibrary.VB6ListBox
  Me.txNomeTrein = New VBLibrary.VB6TextBox
  Me.txJust = New VBLibrary.VB6TextBox
  Me.txObj = New VBLibrary.VB6TextBox
  Me.txObservacaoAV = New VBLibrary.VB6TextBox
  Me.Frame1 = New VBLibrary.VB6Frame
  Me.chkNecessAval = New VBLibrary.VB6CheckBox
  Me.optTipoPrazoAval_001 = New VBLibrary.VB6OptionButton
  Me.optTipoPrazoAval_000 = New VBLibrary.VB6OptionButton
  Me.txNroMesouSem = New VBLibrary.VB6TextBox
  Me.txOutro = New VBLibrary.VB6TextBox
  Me.chkOutro = New VBLibrary.VB6CheckBox
  Me.chkResultInd = New VBLibrary.VB6CheckBox
  Me.chkAudi = New VBLibrary.VB6CheckBox
  Me.chkFicha = New VBLibrary.VB6CheckBox
  Me.chkProva = New VBLibrary.VB6CheckBox
  Me.Label10 = New VBLibrary.VB6Label
  Me.txValTrein = New VBLibrary.VB6TextBox
  Me.txCentroCusto = New VBLibrary.VB6TextBox
  Me.Frame2 = New VBLibrary.VB6Frame
  Me.optReservaSala_001 = New VBLibrary.VB6OptionButton
  Me.optReservaSala_000 = New VBLibrary.VB6OptionButton
  Me.Frame3 = New VBLibrary.VB6Frame
  Me.optCoffeBreak_001 = New VBLibrary.VB6OptionButton
  Me.optCoffeBreak_000 = New VBLibrary.VB6OptionButton
  Me.txDatasTreinamento = New VBLibrary.VB6TextBox
  Me.txCargaHoraria = New VBLibrary.VB6TextBox
  Me.txLocal = New VBLibrary.VB6TextBox
  Me.txResponsavel = New VBLibrary.VB6TextBox
  Me.txIdioma = New VBLibrary.VB6TextBox
  Me.txHorarioRealizacao = New VBLibrary.VB6TextBox
  Me.txRequisitante = New VBLibrary.VB6TextBox
  Me.Label20 = New VBLibrary.VB6Label
  Me.Label3 = New VBLibrary.VB6Label
  Me.Label2 = New VBLibrary.VB6Label
  Me.Label4 = New VBLibrary.VB6Label
  Me.Label5 = New VBLibrary.VB6Label
  Me.Label6 = New VBLibrary.VB6Label
  Me.Label7 = New VBLibrary.VB6Label
  Me.Label8 = New VBLibrary.VB6Label
  Me.Label9 = New VBLibrary.VB6Label
  Me.Label11 = New VBLibrary.VB6Label
  Me.Label12 = New VBLibrary.VB6Label
  Me.Label13 = New VBLibrary.VB6Label
  Me.Label14 = New VBLibrary.VB6Label
  Me.Label15 = New VBLibrary.VB6Label
  Me.Label16 = New VBLibrary.VB6Label
  Me.Label17 = New VBLibrary.VB6Label
  Me.Label18 = New VBLibrary.VB6Label
  Me.Label19 = New VBLibrary.VB6Label
  Me.Picture1 = New VBLibrary.VB6PictureBox
  Me.lblTitulo = New VBLibrary.VB6Label
  Me.lblTituloDesc = New VBLibrary.VB6Label
  Me.CRTBAR1 = New CRToolBar80.CRTBAR
  CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.SSTab1.SuspendLayout()
  Me.SSTab1_TabPage0.SuspendLayout()
  CType(Me.grTreinamentos, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.SSTab1_TabPage1.SuspendLayout()
  Me.Frame4.SuspendLayout()
  Me.Frame1.SuspendLayout()
  Me.Frame2.SuspendLayout()
  Me.Frame3.SuspendLayout()
  CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.Picture1.SuspendLayout()
  CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
  Me.SuspendLayout()
  '
  'SSTab1
  '
  Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
  Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
  Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
  Me.SSTab1.Location = New System.Drawing.Point(8, 88)
  Me.SSTab1.Multiline = True
  Me.SSTab1.Name = "SSTab1"
  Me.SSTab1.SelectedIndex = 0
  Me.SSTab1.ShowToolTips = True
  Me.SSTab1.Size = New System.Drawing.Size(1069, 511)
  Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
  Me.SSTab1.Tab = CType(0, Short)
  Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
  Me.SSTab1.TabIndex = 4
  Me.SSTab1.TabMaxWidth = 0!
  '
  'SSTab1_TabPage0
  '
  Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
  Me.SSTab1_TabPage0.Controls.Add(Me.cbSelStatus)
  Me.SSTab1_TabPage0.Controls.Add(Me.grTreinamentos)
  Me.SSTab1_TabPage0.Controls.Add(Me.Label1)
  Me.SSTab1_TabPage0.Controls.Add(Me.lblTreinamentos)
  Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
  Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
  Me.SSTab1_TabPage0.Size = New System.Drawing.Size(1061, 483)
  Me.SSTab1_TabPage0.TabIndex = 0
  Me.SSTab1_TabPage0.Text = "Geral"
  '
  'cbSelStatus
  '
  Me.cbSelStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
  Me.cbSelStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cbSelStatus.ItemDataValues = "0\ -\ Aberto\r0\r1\ -\ Realizado\r0\r2\ -\ Cancelado\r0\r3\ -\ Todos\r0"
  Me.cbSelStatus.Location = New System.Drawing.Point(892, 9)
  Me.cbSelStatus.Name = "cbSelStatus"
  Me.cbSelStatus.Size = New System.Drawing.Size(163, 21)
  Me.cbSelStatus.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
  Me.cbSelStatus.TabIndex = 7
  '
  'grTreinamentos
  '
  Me.grTreinamentos.AllowBigSelection = False
  Me.grTreinamentos.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
  Me.grTreinamentos.BackColorBkg = System.Drawing.Color.Empty
  Me.grTreinamentos.BackColorFixed = System.Drawing.Color.Empty
  Me.grTreinamentos.BackColorSel = System.Drawing.Color.Empty
  Me.grTreinamentos.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
  Me.grTreinamentos.FixedCols = 0
  Me.grTreinamentos.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
  Me.grTreinamentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.grTreinamentos.ForeColorFixed = System.Drawing.Color.Empty
  Me.grTreinamentos.ForeColorSel = System.Drawing.Color.Red
  Me.grTreinamentos.FormatString = Nothing
  Me.grTreinamentos.GridColor = System.Drawing.Color.Empty
  Me.grTreinamentos.GridColorFixed = System.Drawing.Color.Empty
  Me.grTreinamentos.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
  Me.grTreinamentos.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
  Me.grTreinamentos.GridLineWidth = CType(0, Short)
  Me.grTreinamentos.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
  Me.grTreinamentos.Location = New System.Drawing.Point(16, 36)
  Me.grTreinamentos.Name = "grTreinamentos"
  Me.grTreinamentos.Redraw = False
  Me.grTreinamentos.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
  Me.grTreinamentos.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
  Me.grTreinamentos.Size = New System.Drawing.Size(1042, 438)
  Me.grTreinamentos.TabIndex = 5
  '
  'Label1
  '
  Me.Label1.AutoSize = True
  Me.Label1.BackColor = System.Drawing.SystemColors.Control
  Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
  Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label1.Location = New System.Drawing.Point(844, 13)
  Me.Label1.Name = "Label1"
  Me.Label1.Size = New System.Drawing.Size(50, 13)
  Me.Label1.TabIndex = 8
  Me.Label1.Text = "Exibição:"
  '
  'lblTreinamentos
  '
  Me.lblTreinamentos.AutoSize = True
  Me.lblTreinamentos.BackColor = System.Drawing.SystemColors.Control
  Me.lblTreinamentos.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
  Me.lblTreinamentos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.lblTreinamentos.ForeColor = System.Drawing.SystemColors.ControlText
  Me.lblTreinamentos.Location = New System.Drawing.Point(16, 20)
  Me.lblTreinamentos.Name = "lblTreinamentos"
  Me.lblTreinamentos.Size = New System.Drawing.Size(129, 13)
  Me.lblTreinamentos.TabIndex = 6
  Me.lblTreinamentos.Text = "Relação de Treinamentos"
  '
  'SSTab1_TabPage1
  '
  Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
  Me.SSTab1_TabPage1.Controls.Add(Me.Frame4)
  Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
  Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
  Me.SSTab1_TabPage1.Size = New System.Drawing.Size(1061, 483)
  Me.SSTab1_TabPage1.TabIndex = 1
  Me.SSTab1_TabPage1.Text = "Detalhado"
  '
  'Frame4
  '
  Me.Frame4.BackColor = System.Drawing.SystemColors.Control
  Me.Frame4.Controls.Add(Me.cbStatus)
  Me.Frame4.Controls.Add(Me.txNroSolicitacao)
  Me.Frame4.Controls.Add(Me.txDataInclusao)
  Me.Frame4.Controls.Add(Me.txDataAprovacao)
  Me.Frame4.Controls.Add(Me.lstColaboradores)
  Me.Frame4.Controls.Add(Me.txNomeTrein)
  Me.Frame4.Controls.Add(Me.txJust)
  Me.Frame4.Controls.Add(Me.txObj)
  Me.Frame4.Controls.Add(Me.txObservacaoAV)
  Me.Frame4.Controls.Add(Me.Frame1)
  Me.Frame4.Controls.Add(Me.txValTrein)
  Me.Frame4.Controls.Add(Me.txCentroCusto)
  Me.Frame4.Controls.Add(Me.Frame2)
  Me.Frame4.Controls.Add(Me.Frame3)
  Me.Frame4.Controls.Add(Me.txDatasTreinamento)
  Me.Frame4.Controls.Add(Me.txCargaHoraria)
  Me.Frame4.Controls.Add(Me.txLocal)
  Me.Frame4.Controls.Add(Me.txResponsavel)
  Me.Frame4.Controls.Add(Me.txIdioma)
  Me.Frame4.Controls.Add(Me.txHorarioRealizacao)
  Me.Frame4.Controls.Add(Me.txRequisitante)
  Me.Frame4.Controls.Add(Me.Label20)
  Me.Frame4.Controls.Add(Me.Label3)
  Me.Frame4.Controls.Add(Me.Label2)
  Me.Frame4.Controls.Add(Me.Label4)
  Me.Frame4.Controls.Add(Me.Label5)
  Me.Frame4.Controls.Add(Me.Label6)
  Me.Frame4.Controls.Add(Me.Label7)
  Me.Frame4.Controls.Add(Me.Label8)
  Me.Frame4.Controls.Add(Me.Label9)
  Me.Frame4.Controls.Add(Me.Label11)
  Me.Frame4.Controls.Add(Me.Label12)
  Me.Frame4.Controls.Add(Me.Label13)
  Me.Frame4.Controls.Add(Me.Label14)
  Me.Frame4.Controls.Add(Me.Label15)
  Me.Frame4.Controls.Add(Me.Label16)
  Me.Frame4.Controls.Add(Me.Label17)
  Me.Frame4.Controls.Add(Me.Label18)
  Me.Frame4.Controls.Add(Me.Label19)
  Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Frame4.Location = New System.Drawing.Point(16, 9)
  Me.Frame4.Name = "Frame4"
  Me.Frame4.Size = New System.Drawing.Size(1041, 473)
  Me.Frame4.TabIndex = 9
  Me.Frame4.TabStop = False
  '
  'cbStatus
  '
  Me.cbStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
  Me.cbStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.cbStatus.ItemDataValues = "0\ -\ Aberto\r0\r1\ -\ Realizado\r0\r2\ -\ Cancelado\r0"
  Me.cbStatus.Location = New System.Drawing.Point(904, 36)
  Me.cbStatus.Name = "cbStatus"
  Me.cbStatus.Size = New System.Drawing.Size(123, 21)
  Me.cbStatus.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropDownList
  Me.cbStatus.TabIndex = 62
  '
  'txNroSolicitacao
  '
  Me.txNroSolicitacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txNroSolicitacao.Location = New System.Drawing.Point(16, 37)
  Me.txNroSolicitacao.Name = "txNroSolicitacao"
  Me.txNroSolicitacao.ReadOnly = True
  Me.txNroSolicitacao.Size = New System.Drawing.Size(81, 20)
  Me.txNroSolicitacao.TabIndex = 44
  '
  'txDataInclusao
  '
  Me.txDataInclusao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txDataInclusao.Location = New System.Drawing.Point(784, 36)
  Me.txDataInclusao.Name = "txDataInclusao"
  Me.txDataInclusao.ReadOnly = True
  Me.txDataInclusao.Size = New System.Drawing.Size(113, 20)
  Me.txDataInclusao.TabIndex = 43
  '
  'txDataAprovacao
  '
  Me.txDataAprovacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txDataAprovacao.Location = New System.Drawing.Point(912, 439)
  Me.txDataAprovacao.Name = "txDataAprovacao"
  Me.txDataAprovacao.ReadOnly = True
  Me.txDataAprovacao.Size = New System.Drawing.Size(113, 20)
  Me.txDataAprovacao.TabIndex = 42
  '
  'lstColaboradores
  '
  Me.lstColaboradores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.lstColaboradores.Location = New System.Drawing.Point(16, 84)
  Me.lstColaboradores.Name = "lstColaboradores"
  Me.lstColaboradores.Size = New System.Drawing.Size(449, 212)
  Me.lstColaboradores.TabIndex = 41
  '
  'txNomeTrein
  '
  Me.txNomeTrein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txNomeTrein.Location = New System.Drawing.Point(104, 36)
  Me.txNomeTrein.Name = "txNomeTrein"
  Me.txNomeTrein.ReadOnly = True
  Me.txNomeTrein.Size = New System.Drawing.Size(361, 20)
  Me.txNomeTrein.TabIndex = 40
  '
  'txJust
  '
  Me.txJust.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txJust.Location = New System.Drawing.Point(472, 84)
  Me.txJust.Multiline = True
  Me.txJust.Name = "txJust"
  Me.txJust.ReadOnly = True
  Me.txJust.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
  Me.txJust.Size = New System.Drawing.Size(553, 54)
  Me.txJust.TabIndex = 39
  '
  'txObj
  '
  Me.txObj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txObj.Location = New System.Drawing.Point(472, 164)
  Me.txObj.Multiline = True
  Me.txObj.Name = "txObj"
  Me.txObj.ReadOnly = True
  Me.txObj.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
  Me.txObj.Size = New System.Drawing.Size(553, 54)
  Me.txObj.TabIndex = 38
  '
  'txObservacaoAV
  '
  Me.txObservacaoAV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txObservacaoAV.Location = New System.Drawing.Point(472, 242)
  Me.txObservacaoAV.Multiline = True
  Me.txObservacaoAV.Name = "txObservacaoAV"
  Me.txObservacaoAV.ReadOnly = True
  Me.txObservacaoAV.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
  Me.txObservacaoAV.Size = New System.Drawing.Size(553, 54)
  Me.txObservacaoAV.TabIndex = 37
  '
  'Frame1
  '
  Me.Frame1.BackColor = System.Drawing.SystemColors.Control
  Me.Frame1.Controls.Add(Me.chkNecessAval)
  Me.Frame1.Controls.Add(Me.optTipoPrazoAval_001)
  Me.Frame1.Controls.Add(Me.optTipoPrazoAval_000)
  Me.Frame1.Controls.Add(Me.txNroMesouSem)
  Me.Frame1.Controls.Add(Me.txOutro)
  Me.Frame1.Controls.Add(Me.chkOutro)
  Me.Frame1.Controls.Add(Me.chkResultInd)
  Me.Frame1.Controls.Add(Me.chkAudi)
  Me.Frame1.Controls.Add(Me.chkFicha)
  Me.Frame1.Controls.Add(Me.chkProva)
  Me.Frame1.Controls.Add(Me.Label10)
  Me.Frame1.Enabled = False
  Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Frame1.Location = New System.Drawing.Point(16, 300)
  Me.Frame1.Name = "Frame1"
  Me.Frame1.Size = New System.Drawing.Size(321, 161)
  Me.Frame1.TabIndex = 25
  Me.Frame1.TabStop = False
  '
  'chkNecessAval
  '
  Me.chkNecessAval.BackColor = System.Drawing.SystemColors.Control
  Me.chkNecessAval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.chkNecessAval.ForeColor = System.Drawing.SystemColors.ControlText
  Me.chkNecessAval.Location = New System.Drawing.Point(8, 136)
  Me.chkNecessAval.Name = "chkNecessAval"
  Me.chkNecessAval.Size = New System.Drawing.Size(281, 17)
  Me.chkNecessAval.TabIndex = 35
  Me.chkNecessAval.Text = "Sem necessidade de Avaliação de Eficàcia"
  Me.chkNecessAval.UseVisualStyleBackColor = False
  '
  'optTipoPrazoAval_001
  '
  Me.optTipoPrazoAval_001.BackColor = System.Drawing.SystemColors.Control
  Me.optTipoPrazoAval_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.optTipoPrazoAval_001.ForeColor = System.Drawing.SystemColors.ControlText
  Me.optTipoPrazoAval_001.Location = New System.Drawing.Point(256, 115)
  Me.optTipoPrazoAval_001.Name = "optTipoPrazoAval_001"
  Me.optTipoPrazoAval_001.Size = New System.Drawing.Size(57, 17)
  Me.optTipoPrazoAval_001.TabIndex = 34
  Me.optTipoPrazoAval_001.TabStop = True
  Me.optTipoPrazoAval_001.Text = "meses"
  Me.optTipoPrazoAval_001.UseVisualStyleBackColor = False
  '
  'optTipoPrazoAval_000
  '
  Me.optTipoPrazoAval_000.BackColor = System.Drawing.SystemColors.Control
  Me.optTipoPrazoAval_000.Checked = True
  Me.optTipoPrazoAval_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.optTipoPrazoAval_000.ForeColor = System.Drawing.SystemColors.ControlText
  Me.optTipoPrazoAval_000.Location = New System.Drawing.Point(186, 115)
  Me.optTipoPrazoAval_000.Name = "optTipoPrazoAval_000"
  Me.optTipoPrazoAval_000.Size = New System.Drawing.Size(67, 17)
  Me.optTipoPrazoAval_000.TabIndex = 33
  Me.optTipoPrazoAval_000.TabStop = True
  Me.optTipoPrazoAval_000.Text = "semanas"
  Me.optTipoPrazoAval_000.UseVisualStyleBackColor = False
  '
  'txNroMesouSem
  '
  Me.txNroMesouSem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txNroMesouSem.Location = New System.Drawing.Point(139, 112)
  Me.txNroMesouSem.Name = "txNroMesouSem"
  Me.txNroMesouSem.ReadOnly = True
  Me.txNroMesouSem.Size = New System.Drawing.Size(41, 20)
  Me.txNroMesouSem.TabIndex = 32
  '
  'txOutro
  '
  Me.txOutro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txOutro.Location = New System.Drawing.Point(64, 88)
  Me.txOutro.Name = "txOutro"
  Me.txOutro.Size = New System.Drawing.Size(241, 20)
  Me.txOutro.TabIndex = 31
  '
  'chkOutro
  '
  Me.chkOutro.BackColor = System.Drawing.SystemColors.Control
  Me.chkOutro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.chkOutro.ForeColor = System.Drawing.SystemColors.ControlText
  Me.chkOutro.Location = New System.Drawing.Point(8, 90)
  Me.chkOutro.Name = "chkOutro"
  Me.chkOutro.Size = New System.Drawing.Size(56, 17)
  Me.chkOutro.TabIndex = 30
  Me.chkOutro.Text = "Outro:"
  Me.chkOutro.UseVisualStyleBackColor = False
  '
  'chkResultInd
  '
  Me.chkResultInd.BackColor = System.Drawing.SystemColors.Control
  Me.chkResultInd.Enabled = False
  Me.chkResultInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.chkResultInd.ForeColor = System.Drawing.SystemColors.ControlText
  Me.chkResultInd.Location = New System.Drawing.Point(8, 71)
  Me.chkResultInd.Name = "chkResultInd"
  Me.chkResultInd.Size = New System.Drawing.Size(145, 17)
  Me.chkResultInd.TabIndex = 29
  Me.chkResultInd.Text = "Resultado de Indicador"
  Me.chkResultInd.UseVisualStyleBackColor = False
  '
  'chkAudi
  '
  Me.chkAudi.BackColor = System.Drawing.SystemColors.Control
  Me.chkAudi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.chkAudi.ForeColor = System.Drawing.SystemColors.ControlText
  Me.chkAudi.Location = New System.Drawing.Point(8, 54)
  Me.chkAudi.Name = "chkAudi"
  Me.chkAudi.Size = New System.Drawing.Size(105, 17)
  Me.chkAudi.TabIndex = 28
  Me.chkAudi.Text = "Mini Auditoria"
  Me.chkAudi.UseVisualStyleBackColor = False
  '
  'chkFicha
  '
  Me.chkFicha.BackColor = System.Drawing.SystemColors.Control
  Me.chkFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.chkFicha.ForeColor = System.Drawing.SystemColors.ControlText
  Me.chkFicha.Location = New System.Drawing.Point(8, 34)
  Me.chkFicha.Name = "chkFicha"
  Me.chkFicha.Size = New System.Drawing.Size(145, 17)
  Me.chkFicha.TabIndex = 27
  Me.chkFicha.Text = "Ficha de Av. de Eficácia"
  Me.chkFicha.UseVisualStyleBackColor = False
  '
  'chkProva
  '
  Me.chkProva.BackColor = System.Drawing.SystemColors.Control
  Me.chkProva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.chkProva.ForeColor = System.Drawing.SystemColors.ControlText
  Me.chkProva.Location = New System.Drawing.Point(8, 16)
  Me.chkProva.Name = "chkProva"
  Me.chkProva.Size = New System.Drawing.Size(49, 17)
  Me.chkProva.TabIndex = 26
  Me.chkProva.Text = "Prova"
  Me.chkProva.UseVisualStyleBackColor = False
  '
  'Label10
  '
  Me.Label10.AutoSize = True
  Me.Label10.BackColor = System.Drawing.SystemColors.Control
  Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label10.Location = New System.Drawing.Point(27, 116)
  Me.Label10.Name = "Label10"
  Me.Label10.Size = New System.Drawing.Size(112, 13)
  Me.Label10.TabIndex = 36
  Me.Label10.Text = "A ser avaliado daqui a"
  '
  'txValTrein
  '
  Me.txValTrein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txValTrein.Location = New System.Drawing.Point(344, 324)
  Me.txValTrein.Name = "txValTrein"
  Me.txValTrein.ReadOnly = True
  Me.txValTrein.Size = New System.Drawing.Size(121, 20)
  Me.txValTrein.TabIndex = 24
  '
  'txCentroCusto
  '
  Me.txCentroCusto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txCentroCusto.Location = New System.Drawing.Point(472, 324)
  Me.txCentroCusto.Name = "txCentroCusto"
  Me.txCentroCusto.ReadOnly = True
  Me.txCentroCusto.Size = New System.Drawing.Size(273, 20)
  Me.txCentroCusto.TabIndex = 23
  '
  'Frame2
  '
  Me.Frame2.BackColor = System.Drawing.SystemColors.Control
  Me.Frame2.Controls.Add(Me.optReservaSala_001)
  Me.Frame2.Controls.Add(Me.optReservaSala_000)
  Me.Frame2.Enabled = False
  Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Frame2.Location = New System.Drawing.Point(344, 356)
  Me.Frame2.Name = "Frame2"
  Me.Frame2.Size = New System.Drawing.Size(121, 49)
  Me.Frame2.TabIndex = 20
  Me.Frame2.TabStop = False
  Me.Frame2.Text = "Reserva de sala"
  '
  'optReservaSala_001
  '
  Me.optReservaSala_001.BackColor = System.Drawing.SystemColors.Control
  Me.optReservaSala_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.optReservaSala_001.ForeColor = System.Drawing.SystemColors.ControlText
  Me.optReservaSala_001.Location = New System.Drawing.Point(64, 21)
  Me.optReservaSala_001.Name = "optReservaSala_001"
  Me.optReservaSala_001.Size = New System.Drawing.Size(49, 17)
  Me.optReservaSala_001.TabIndex = 22
  Me.optReservaSala_001.TabStop = True
  Me.optReservaSala_001.Text = "Não"
  Me.optReservaSala_001.UseVisualStyleBackColor = False
  '
  'optReservaSala_000
  '
  Me.optReservaSala_000.BackColor = System.Drawing.SystemColors.Control
  Me.optReservaSala_000.Checked = True
  Me.optReservaSala_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.optReservaSala_000.ForeColor = System.Drawing.SystemColors.ControlText
  Me.optReservaSala_000.Location = New System.Drawing.Point(16, 21)
  Me.optReservaSala_000.Name = "optReservaSala_000"
  Me.optReservaSala_000.Size = New System.Drawing.Size(43, 17)
  Me.optReservaSala_000.TabIndex = 21
  Me.optReservaSala_000.TabStop = True
  Me.optReservaSala_000.Text = "Sim"
  Me.optReservaSala_000.UseVisualStyleBackColor = False
  '
  'Frame3
  '
  Me.Frame3.BackColor = System.Drawing.SystemColors.Control
  Me.Frame3.Controls.Add(Me.optCoffeBreak_001)
  Me.Frame3.Controls.Add(Me.optCoffeBreak_000)
  Me.Frame3.Enabled = False
  Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Frame3.Location = New System.Drawing.Point(344, 412)
  Me.Frame3.Name = "Frame3"
  Me.Frame3.Size = New System.Drawing.Size(121, 49)
  Me.Frame3.TabIndex = 17
  Me.Frame3.TabStop = False
  Me.Frame3.Text = "Coffe-break"
  '
  'optCoffeBreak_001
  '
  Me.optCoffeBreak_001.BackColor = System.Drawing.SystemColors.Control
  Me.optCoffeBreak_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.optCoffeBreak_001.ForeColor = System.Drawing.SystemColors.ControlText
  Me.optCoffeBreak_001.Location = New System.Drawing.Point(64, 24)
  Me.optCoffeBreak_001.Name = "optCoffeBreak_001"
  Me.optCoffeBreak_001.Size = New System.Drawing.Size(52, 17)
  Me.optCoffeBreak_001.TabIndex = 19
  Me.optCoffeBreak_001.TabStop = True
  Me.optCoffeBreak_001.Text = "Não"
  Me.optCoffeBreak_001.UseVisualStyleBackColor = False
  '
  'optCoffeBreak_000
  '
  Me.optCoffeBreak_000.BackColor = System.Drawing.SystemColors.Control
  Me.optCoffeBreak_000.Checked = True
  Me.optCoffeBreak_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.optCoffeBreak_000.ForeColor = System.Drawing.SystemColors.ControlText
  Me.optCoffeBreak_000.Location = New System.Drawing.Point(16, 24)
  Me.optCoffeBreak_000.Name = "optCoffeBreak_000"
  Me.optCoffeBreak_000.Size = New System.Drawing.Size(46, 17)
  Me.optCoffeBreak_000.TabIndex = 18
  Me.optCoffeBreak_000.TabStop = True
  Me.optCoffeBreak_000.Text = "Sim"
  Me.optCoffeBreak_000.UseVisualStyleBackColor = False
  '
  'txDatasTreinamento
  '
  Me.txDatasTreinamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txDatasTreinamento.Location = New System.Drawing.Point(472, 380)
  Me.txDatasTreinamento.Name = "txDatasTreinamento"
  Me.txDatasTreinamento.ReadOnly = True
  Me.txDatasTreinamento.Size = New System.Drawing.Size(273, 20)
  Me.txDatasTreinamento.TabIndex = 16
  '
  'txCargaHoraria
  '
  Me.txCargaHoraria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txCargaHoraria.Location = New System.Drawing.Point(752, 380)
  Me.txCargaHoraria.Name = "txCargaHoraria"
  Me.txCargaHoraria.ReadOnly = True
  Me.txCargaHoraria.Size = New System.Drawing.Size(153, 20)
  Me.txCargaHoraria.TabIndex = 15
  '
  'txLocal
  '
  Me.txLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txLocal.Location = New System.Drawing.Point(752, 324)
  Me.txLocal.Name = "txLocal"
  Me.txLocal.ReadOnly = True
  Me.txLocal.Size = New System.Drawing.Size(273, 20)
  Me.txLocal.TabIndex = 14
  '
  'txResponsavel
  '
  Me.txResponsavel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txResponsavel.Location = New System.Drawing.Point(472, 439)
  Me.txResponsavel.Name = "txResponsavel"
  Me.txResponsavel.ReadOnly = True
  Me.txResponsavel.Size = New System.Drawing.Size(273, 20)
  Me.txResponsavel.TabIndex = 13
  '
  'txIdioma
  '
  Me.txIdioma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txIdioma.Location = New System.Drawing.Point(752, 439)
  Me.txIdioma.Name = "txIdioma"
  Me.txIdioma.ReadOnly = True
  Me.txIdioma.Size = New System.Drawing.Size(153, 20)
  Me.txIdioma.TabIndex = 12
  '
  'txHorarioRealizacao
  '
  Me.txHorarioRealizacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txHorarioRealizacao.Location = New System.Drawing.Point(912, 380)
  Me.txHorarioRealizacao.Name = "txHorarioRealizacao"
  Me.txHorarioRealizacao.ReadOnly = True
  Me.txHorarioRealizacao.Size = New System.Drawing.Size(113, 20)
  Me.txHorarioRealizacao.TabIndex = 11
  '
  'txRequisitante
  '
  Me.txRequisitante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.txRequisitante.Location = New System.Drawing.Point(472, 36)
  Me.txRequisitante.Name = "txRequisitante"
  Me.txRequisitante.ReadOnly = True
  Me.txRequisitante.Size = New System.Drawing.Size(305, 20)
  Me.txRequisitante.TabIndex = 10
  '
  'Label20
  '
  Me.Label20.AutoSize = True
  Me.Label20.BackColor = System.Drawing.SystemColors.Control
  Me.Label20.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
  Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label20.Location = New System.Drawing.Point(904, 20)
  Me.Label20.Name = "Label20"
  Me.Label20.Size = New System.Drawing.Size(49, 13)
  Me.Label20.TabIndex = 63
  Me.Label20.Text = "Situação"
  '
  'Label3
  '
  Me.Label3.AutoSize = True
  Me.Label3.BackColor = System.Drawing.SystemColors.Control
  Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label3.Location = New System.Drawing.Point(16, 20)
  Me.Label3.Name = "Label3"
  Me.Label3.Size = New System.Drawing.Size(82, 13)
  Me.Label3.TabIndex = 61
  Me.Label3.Text = "Nro. Solicitação"
  '
  'Label2
  '
  Me.Label2.AutoSize = True
  Me.Label2.BackColor = System.Drawing.SystemColors.Control
  Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label2.Location = New System.Drawing.Point(784, 20)
  Me.Label2.Name = "Label2"
  Me.Label2.Size = New System.Drawing.Size(73, 13)
  Me.Label2.TabIndex = 60
  Me.Label2.Text = "Data Inclusão"
  '
  'Label4
  '
  Me.Label4.AutoSize = True
  Me.Label4.BackColor = System.Drawing.SystemColors.Control
  Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label4.Location = New System.Drawing.Point(912, 423)
  Me.Label4.Name = "Label4"
  Me.Label4.Size = New System.Drawing.Size(85, 13)
  Me.Label4.TabIndex = 59
  Me.Label4.Text = "Data Aprovação"
  '
  'Label5
  '
  Me.Label5.AutoSize = True
  Me.Label5.BackColor = System.Drawing.SystemColors.Control
  Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label5.Location = New System.Drawing.Point(16, 68)
  Me.Label5.Name = "Label5"
  Me.Label5.Size = New System.Drawing.Size(113, 13)
  Me.Label5.TabIndex = 58
  Me.Label5.Text = "Para os colaboradores"
  '
  'Label6
  '
  Me.Label6.AutoSize = True
  Me.Label6.BackColor = System.Drawing.SystemColors.Control
  Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label6.Location = New System.Drawing.Point(104, 20)
  Me.Label6.Name = "Label6"
  Me.Label6.Size = New System.Drawing.Size(97, 13)
  Me.Label6.TabIndex = 57
  Me.Label6.Text = "Nome Treinamento"
  '
  'Label7
  '
  Me.Label7.AutoSize = True
  Me.Label7.BackColor = System.Drawing.SystemColors.Control
  Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label7.Location = New System.Drawing.Point(472, 68)
  Me.Label7.Name = "Label7"
  Me.Label7.Size = New System.Drawing.Size(62, 13)
  Me.Label7.TabIndex = 56
  Me.Label7.Text = "Justificativa"
  '
  'Label8
  '
  Me.Label8.AutoSize = True
  Me.Label8.BackColor = System.Drawing.SystemColors.Control
  Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label8.Location = New System.Drawing.Point(472, 148)
  Me.Label8.Name = "Label8"
  Me.Label8.Size = New System.Drawing.Size(46, 13)
  Me.Label8.TabIndex = 55
  Me.Label8.Text = "Objetivo"
  '
  'Label9
  '
  Me.Label9.AutoSize = True
  Me.Label9.BackColor = System.Drawing.SystemColors.Control
  Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label9.Location = New System.Drawing.Point(472, 226)
  Me.Label9.Name = "Label9"
  Me.Label9.Size = New System.Drawing.Size(117, 13)
  Me.Label9.TabIndex = 54
  Me.Label9.Text = "Observação Aprovador"
  '
  'Label11
  '
  Me.Label11.AutoSize = True
  Me.Label11.BackColor = System.Drawing.SystemColors.Control
  Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label11.Location = New System.Drawing.Point(344, 308)
  Me.Label11.Name = "Label11"
  Me.Label11.Size = New System.Drawing.Size(108, 13)
  Me.Label11.TabIndex = 53
  Me.Label11.Text = "Valor do Treinamento"
  '
  'Label12
  '
  Me.Label12.AutoSize = True
  Me.Label12.BackColor = System.Drawing.SystemColors.Control
  Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label12.Location = New System.Drawing.Point(472, 308)
  Me.Label12.Name = "Label12"
  Me.Label12.Size = New System.Drawing.Size(179, 13)
  Me.Label12.TabIndex = 52
  Me.Label12.Text = "Centro(s) de Custo a ser descontado"
  '
  'Label13
  '
  Me.Label13.AutoSize = True
  Me.Label13.BackColor = System.Drawing.SystemColors.Control
  Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label13.Location = New System.Drawing.Point(472, 364)
  Me.Label13.Name = "Label13"
  Me.Label13.Size = New System.Drawing.Size(118, 13)
  Me.Label13.TabIndex = 51
  Me.Label13.Text = "Data(s) do Treinamento"
  '
  'Label14
  '
  Me.Label14.AutoSize = True
  Me.Label14.BackColor = System.Drawing.SystemColors.Control
  Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label14.Location = New System.Drawing.Point(752, 364)
  Me.Label14.Name = "Label14"
  Me.Label14.Size = New System.Drawing.Size(72, 13)
  Me.Label14.TabIndex = 50
  Me.Label14.Text = "Carga Horária"
  '
  'Label15
  '
  Me.Label15.AutoSize = True
  Me.Label15.BackColor = System.Drawing.SystemColors.Control
  Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label15.Location = New System.Drawing.Point(752, 308)
  Me.Label15.Name = "Label15"
  Me.Label15.Size = New System.Drawing.Size(110, 13)
  Me.Label15.TabIndex = 49
  Me.Label15.Text = "Local do Treinamento"
  '
  'Label16
  '
  Me.Label16.AutoSize = True
  Me.Label16.BackColor = System.Drawing.SystemColors.Control
  Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label16.Location = New System.Drawing.Point(472, 423)
  Me.Label16.Name = "Label16"
  Me.Label16.Size = New System.Drawing.Size(112, 13)
  Me.Label16.TabIndex = 48
  Me.Label16.Text = "Responsável/Instrutor"
  '
  'Label17
  '
  Me.Label17.AutoSize = True
  Me.Label17.BackColor = System.Drawing.SystemColors.Control
  Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label17.Location = New System.Drawing.Point(752, 423)
  Me.Label17.Name = "Label17"
  Me.Label17.Size = New System.Drawing.Size(38, 13)
  Me.Label17.TabIndex = 47
  Me.Label17.Text = "Idioma"
  '
  'Label18
  '
  Me.Label18.AutoSize = True
  Me.Label18.BackColor = System.Drawing.SystemColors.Control
  Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label18.Location = New System.Drawing.Point(912, 364)
  Me.Label18.Name = "Label18"
  Me.Label18.Size = New System.Drawing.Size(112, 13)
  Me.Label18.TabIndex = 46
  Me.Label18.Text = "Horário de Realização"
  '
  'Label19
  '
  Me.Label19.AutoSize = True
  Me.Label19.BackColor = System.Drawing.SystemColors.Control
  Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
  Me.Label19.Location = New System.Drawing.Point(472, 20)
  Me.Label19.Name = "Label19"
  Me.Label19.Size = New System.Drawing.Size(66, 13)
  Me.Label19.TabIndex = 45
  Me.Label19.Text = "Requisitante"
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
  Me.Picture1.Size = New System.Drawing.Size(1085, 45)
  Me.Picture1.TabIndex = 0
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
  Me.lblTitulo.Size = New System.Drawing.Size(149, 13)
  Me.lblTitulo.TabIndex = 2
  Me.lblTitulo.Text = "Treinamentos Solicitados"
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
  Me.lblTituloDesc.Size = New System.Drawing.Size(339, 13)
  Me.lblTituloDesc.TabIndex = 1
  Me.lblTituloDesc.Text = "Permite visualizar as solicitações de treinamento realizadas pelo Portal."
  '
  'CRTBAR1
  '
  Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
  Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
  Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
  Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
  Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
  Me.CRTBAR1.Name = "CRTBAR1"
  Me.CRTBAR1.Size = New System.Drawing.Size(1085, 39)
  Me.CRTBAR1.TabIndex = 3
  '
  'f77SolicTreinamento
  '
  Me.AutoSize = True
  Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
  Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
  Me.ClientSize = New System.Drawing.Size(1085, 608)
  Me.Controls.Add(Me.CRTBAR1)
  Me.Controls.Add(Me.Picture1)
  Me.Controls.Add(Me.SSTab1)
  Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
  Me.Location = New System.Drawing.Point(0, 1)
  Me.MaxButton = False
  Me.MDIChild = True
  Me.MinButton = False
  Me.MinimizeBox = False
  Me.Name = "f77SolicTreinamento"
  Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
  Me.Text = "Lista"
  CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
  Me.SSTab1.ResumeLayout(False)
  Me.SSTab1_TabPage0.ResumeLayout(False)
  Me.SSTab1_TabPage0.PerformLayout()
  CType(Me.grTreinamentos, System.ComponentModel.ISupportInitialize).EndInit()
  Me.SSTab1_TabPage1.ResumeLayout(False)
  Me.Frame4.ResumeLayout(False)
  Me.Frame4.PerformLayout()
  Me.Frame1.ResumeLayout(False)
  Me.Frame1.PerformLayout()
  Me.Frame2.ResumeLayout(False)
  Me.Frame3.ResumeLayout(False)
  CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
  Me.Picture1.ResumeLayout(False)
  Me.Picture1.PerformLayout()
  CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
  Me.ResumeLayout(False)

    End Sub
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cbSelStatus As VBLibrary.VB6ComboBox
    Public WithEvents grTreinamentos As VBLibrary.VB6MSFlexGrid
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblTreinamentos As VBLibrary.VB6Label
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents Frame4 As VBLibrary.VB6Frame
    Public WithEvents cbStatus As VBLibrary.VB6ComboBox
    Public WithEvents txNroSolicitacao As VBLibrary.VB6TextBox
    Public WithEvents txDataInclusao As VBLibrary.VB6TextBox
    Public WithEvents txDataAprovacao As VBLibrary.VB6TextBox
    Public WithEvents lstColaboradores As VBLibrary.VB6ListBox
    Public WithEvents txNomeTrein As VBLibrary.VB6TextBox
    Public WithEvents txJust As VBLibrary.VB6TextBox
    Public WithEvents txObj As VBLibrary.VB6TextBox
    Public WithEvents txObservacaoAV As VBLibrary.VB6TextBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents chkNecessAval As VBLibrary.VB6CheckBox
    Public WithEvents optTipoPrazoAval_001 As VBLibrary.VB6OptionButton
    Public WithEvents optTipoPrazoAval_000 As VBLibrary.VB6OptionButton
    Public optTipoPrazoAval As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents txNroMesouSem As VBLibrary.VB6TextBox
    Public WithEvents txOutro As VBLibrary.VB6TextBox
    Public WithEvents chkOutro As VBLibrary.VB6CheckBox
    Public WithEvents chkResultInd As VBLibrary.VB6CheckBox
    Public WithEvents chkAudi As VBLibrary.VB6CheckBox
    Public WithEvents chkFicha As VBLibrary.VB6CheckBox
    Public WithEvents chkProva As VBLibrary.VB6CheckBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents txValTrein As VBLibrary.VB6TextBox
    Public WithEvents txCentroCusto As VBLibrary.VB6TextBox
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents optReservaSala_001 As VBLibrary.VB6OptionButton
    Public WithEvents optReservaSala_000 As VBLibrary.VB6OptionButton
    Public optReservaSala As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents optCoffeBreak_001 As VBLibrary.VB6OptionButton
    Public WithEvents optCoffeBreak_000 As VBLibrary.VB6OptionButton
    Public optCoffeBreak As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents txDatasTreinamento As VBLibrary.VB6TextBox
    Public WithEvents txCargaHoraria As VBLibrary.VB6TextBox
    Public WithEvents txLocal As VBLibrary.VB6TextBox
    Public WithEvents txResponsavel As VBLibrary.VB6TextBox
    Public WithEvents txIdioma As VBLibrary.VB6TextBox
    Public WithEvents txHorarioRealizacao As VBLibrary.VB6TextBox
    Public WithEvents txRequisitante As VBLibrary.VB6TextBox
    Public WithEvents Label20 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label15 As VBLibrary.VB6Label
    Public WithEvents Label16 As VBLibrary.VB6Label
    Public WithEvents Label17 As VBLibrary.VB6Label
    Public WithEvents Label18 As VBLibrary.VB6Label
    Public WithEvents Label19 As VBLibrary.VB6Label
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents lblTituloDesc As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

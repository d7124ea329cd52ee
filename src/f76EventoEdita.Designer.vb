<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76EventoEdita
    Inherits VBLibrary.VB6Form

    'Component overrides dispose to clean up the component list.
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

    'Required by Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76EventoEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTit = New VBLibrary.VB6Label
        Me.lblTitDesc = New VBLibrary.VB6Label
        Me.cmdInstrut = New VBLibrary.VB6CommandButton
        Me.frRevisao = New VBLibrary.VB6Frame
        Me.optRevisao_000 = New VBLibrary.VB6OptionButton
        Me.optRevisao_001 = New VBLibrary.VB6OptionButton
        Me.txNroVagas = New VBLibrary.VB6TextBox
        Me.cmdRecursos = New VBLibrary.VB6CommandButton
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton
        Me.txCodFicha = New VBLibrary.VB6TextBox
        Me.txCustoTotal = New VBLibrary.VB6TextBox
        Me.cmdDatas = New VBLibrary.VB6CommandButton
        Me.cbDatas = New VBLibrary.VB6ComboBox
        Me.cmdCustos = New VBLibrary.VB6CommandButton
        Me.cmdPlist_001 = New VBLibrary.VB6CommandButton
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.optAdm_001 = New VBLibrary.VB6OptionButton
        Me.optAdm_000 = New VBLibrary.VB6OptionButton
        Me.txRespons = New VBLibrary.VB6TextBox
        Me.cbSituacao = New VBLibrary.VB6ComboBox
        Me.txCdLocal = New VBLibrary.VB6TextBox
        Me.txTitulo = New VBLibrary.VB6TextBox
        Me.txCdEvento = New VBLibrary.VB6TextBox
        Me.txCidade = New VBLibrary.VB6TextBox
        Me.txPais = New VBLibrary.VB6TextBox
        Me.txEstado = New VBLibrary.VB6TextBox
        Me.cmdPlist_003 = New VBLibrary.VB6CommandButton
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.txHrEvento = New VBLibrary.VB6MaskEdBox
        Me.lblHrEvento = New VBLibrary.VB6Label
        Me.Line1 = New VBLibrary.VB6Line
        Me.lblCapCurso = New VBLibrary.VB6Label
        Me.Label11 = New VBLibrary.VB6Label
        Me.lblRateio = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.lblPartic = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.lblFichaAR = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.lblLocal = New VBLibrary.VB6Label
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.lblTitEvento = New VBLibrary.VB6Label
        Me.Label13 = New VBLibrary.VB6Label
        Me.Label14 = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frRevisao.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6FixedSingle
        Me.Picture1.Controls.Add(Me.lblTit)
        Me.Picture1.Controls.Add(Me.lblTitDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(479, 49)
        Me.Picture1.TabIndex = 44
        '
        'lblTit
        '
        Me.lblTit.AutoSize = True
        Me.lblTit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTit.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.lblTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTit.Location = New System.Drawing.Point(8, 4)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(117, 13)
        Me.lblTit.TabIndex = 46
        Me.lblTit.Text = "Inclui/Edita Evento"
        '
        'lblTitDesc
        '
        Me.lblTitDesc.AutoSize = True
        Me.lblTitDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitDesc.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.lblTitDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitDesc.Location = New System.Drawing.Point(24, 24)
        Me.lblTitDesc.Name = "lblTitDesc"
        Me.lblTitDesc.Size = New System.Drawing.Size(202, 13)
        Me.lblTitDesc.TabIndex = 45
        Me.lblTitDesc.Text = "Manutenção da agenda de treinamentos."
        '
        'cmdInstrut
        '
        Me.cmdInstrut.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInstrut.Enabled = False
        Me.cmdInstrut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInstrut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInstrut.Location = New System.Drawing.Point(204, 432)
        Me.cmdInstrut.Name = "cmdInstrut"
        Me.cmdInstrut.Size = New System.Drawing.Size(81, 22)
        Me.cmdInstrut.TabIndex = 43
        Me.cmdInstrut.Text = "I&nstrutores"
        Me.cmdInstrut.UseVisualStyleBackColor = False
        '
        'frRevisao
        '
        Me.frRevisao.BackColor = System.Drawing.SystemColors.Control
        Me.frRevisao.Controls.Add(Me.optRevisao_000)
        Me.frRevisao.Controls.Add(Me.optRevisao_001)
        Me.frRevisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frRevisao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frRevisao.Location = New System.Drawing.Point(340, 352)
        Me.frRevisao.Name = "frRevisao"
        Me.frRevisao.Size = New System.Drawing.Size(125, 57)
        Me.frRevisao.TabIndex = 40
        Me.frRevisao.TabStop = False
        Me.frRevisao.Text = "Revisão"
        '
        'optRevisao_000
        '
        Me.optRevisao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optRevisao_000.Checked = True
        Me.optRevisao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRevisao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRevisao_000.Location = New System.Drawing.Point(16, 16)
        Me.optRevisao_000.Name = "optRevisao_000"
        Me.optRevisao_000.Size = New System.Drawing.Size(90, 17)
        Me.optRevisao_000.TabIndex = 42
        Me.optRevisao_000.TabStop = True
        Me.optRevisao_000.Text = "Em aberto"
        Me.optRevisao_000.UseVisualStyleBackColor = False
        '
        'optRevisao_001
        '
        Me.optRevisao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optRevisao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optRevisao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optRevisao_001.Location = New System.Drawing.Point(16, 36)
        Me.optRevisao_001.Name = "optRevisao_001"
        Me.optRevisao_001.Size = New System.Drawing.Size(46, 17)
        Me.optRevisao_001.TabIndex = 41
        Me.optRevisao_001.TabStop = True
        Me.optRevisao_001.Text = "OK"
        Me.optRevisao_001.UseVisualStyleBackColor = False
        '
        'txNroVagas
        '
        Me.txNroVagas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroVagas.Location = New System.Drawing.Point(69, 168)
        Me.txNroVagas.MaxLength = 3
        Me.txNroVagas.Multiline = True
        Me.txNroVagas.Name = "txNroVagas"
        Me.txNroVagas.Size = New System.Drawing.Size(49, 19)
        Me.txNroVagas.TabIndex = 3
        Me.txNroVagas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdRecursos
        '
        Me.cmdRecursos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRecursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRecursos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRecursos.Location = New System.Drawing.Point(288, 432)
        Me.cmdRecursos.Name = "cmdRecursos"
        Me.cmdRecursos.Size = New System.Drawing.Size(73, 22)
        Me.cmdRecursos.TabIndex = 33
        Me.cmdRecursos.Text = "&Recursos"
        Me.cmdRecursos.UseVisualStyleBackColor = False
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(145, 291)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 12
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txCodFicha
        '
        Me.txCodFicha.Enabled = False
        Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodFicha.Location = New System.Drawing.Point(69, 292)
        Me.txCodFicha.Name = "txCodFicha"
        Me.txCodFicha.Size = New System.Drawing.Size(73, 20)
        Me.txCodFicha.TabIndex = 31
        '
        'txCustoTotal
        '
        Me.txCustoTotal.Enabled = False
        Me.txCustoTotal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCustoTotal.Location = New System.Drawing.Point(69, 360)
        Me.txCustoTotal.MaxLength = 12
        Me.txCustoTotal.Multiline = True
        Me.txCustoTotal.Name = "txCustoTotal"
        Me.txCustoTotal.Size = New System.Drawing.Size(93, 19)
        Me.txCustoTotal.TabIndex = 14
        Me.txCustoTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdDatas
        '
        Me.cmdDatas.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDatas.Enabled = False
        Me.cmdDatas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDatas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDatas.Location = New System.Drawing.Point(340, 323)
        Me.cmdDatas.Name = "cmdDatas"
        Me.cmdDatas.Size = New System.Drawing.Size(81, 23)
        Me.cmdDatas.TabIndex = 15
        Me.cmdDatas.Text = "&Datas"
        Me.cmdDatas.UseVisualStyleBackColor = False
        '
        'cbDatas
        '
        Me.cbDatas.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDatas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbDatas.Location = New System.Drawing.Point(69, 324)
        Me.cbDatas.Name = "cbDatas"
        Me.cbDatas.Size = New System.Drawing.Size(264, 21)
        Me.cbDatas.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbDatas.TabIndex = 13
        '
        'cmdCustos
        '
        Me.cmdCustos.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCustos.Enabled = False
        Me.cmdCustos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCustos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCustos.Location = New System.Drawing.Point(364, 432)
        Me.cmdCustos.Name = "cmdCustos"
        Me.cmdCustos.Size = New System.Drawing.Size(105, 22)
        Me.cmdCustos.TabIndex = 27
        Me.cmdCustos.Text = "&Valores do Evento"
        Me.cmdCustos.UseVisualStyleBackColor = False
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(153, 191)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 4
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optAdm_001)
        Me.Frame1.Controls.Add(Me.optAdm_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(372, 192)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(93, 53)
        Me.Frame1.TabIndex = 17
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Administração"
        '
        'optAdm_001
        '
        Me.optAdm_001.BackColor = System.Drawing.SystemColors.Control
        Me.optAdm_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAdm_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAdm_001.Location = New System.Drawing.Point(12, 32)
        Me.optAdm_001.Name = "optAdm_001"
        Me.optAdm_001.Size = New System.Drawing.Size(67, 16)
        Me.optAdm_001.TabIndex = 9
        Me.optAdm_001.TabStop = True
        Me.optAdm_001.Text = "Externa"
        Me.optAdm_001.UseVisualStyleBackColor = False
        '
        'optAdm_000
        '
        Me.optAdm_000.BackColor = System.Drawing.SystemColors.Control
        Me.optAdm_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAdm_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAdm_000.Location = New System.Drawing.Point(12, 16)
        Me.optAdm_000.Name = "optAdm_000"
        Me.optAdm_000.Size = New System.Drawing.Size(67, 16)
        Me.optAdm_000.TabIndex = 8
        Me.optAdm_000.TabStop = True
        Me.optAdm_000.Text = "Interna"
        Me.optAdm_000.UseVisualStyleBackColor = False
        '
        'txRespons
        '
        Me.txRespons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRespons.Location = New System.Drawing.Point(69, 144)
        Me.txRespons.MaxLength = 30
        Me.txRespons.Name = "txRespons"
        Me.txRespons.Size = New System.Drawing.Size(353, 20)
        Me.txRespons.TabIndex = 2
        '
        'cbSituacao
        '
        Me.cbSituacao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSituacao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbSituacao.Location = New System.Drawing.Point(69, 264)
        Me.cbSituacao.Name = "cbSituacao"
        Me.cbSituacao.Size = New System.Drawing.Size(137, 21)
        Me.cbSituacao.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbSituacao.TabIndex = 11
        '
        'txCdLocal
        '
        Me.txCdLocal.Enabled = False
        Me.txCdLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdLocal.Location = New System.Drawing.Point(69, 192)
        Me.txCdLocal.Name = "txCdLocal"
        Me.txCdLocal.Size = New System.Drawing.Size(81, 20)
        Me.txCdLocal.TabIndex = 16
        '
        'txTitulo
        '
        Me.txTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTitulo.Location = New System.Drawing.Point(69, 120)
        Me.txTitulo.MaxLength = 60
        Me.txTitulo.Name = "txTitulo"
        Me.txTitulo.Size = New System.Drawing.Size(353, 20)
        Me.txTitulo.TabIndex = 1
        '
        'txCdEvento
        '
        Me.txCdEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdEvento.Location = New System.Drawing.Point(69, 96)
        Me.txCdEvento.MaxLength = 8
        Me.txCdEvento.Name = "txCdEvento"
        Me.txCdEvento.Size = New System.Drawing.Size(81, 20)
        Me.txCdEvento.TabIndex = 0
        '
        'txCidade
        '
        Me.txCidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCidade.Location = New System.Drawing.Point(69, 216)
        Me.txCidade.MaxLength = 25
        Me.txCidade.Name = "txCidade"
        Me.txCidade.Size = New System.Drawing.Size(185, 20)
        Me.txCidade.TabIndex = 5
        '
        'txPais
        '
        Me.txPais.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txPais.Location = New System.Drawing.Point(69, 240)
        Me.txPais.MaxLength = 20
        Me.txPais.Name = "txPais"
        Me.txPais.Size = New System.Drawing.Size(137, 20)
        Me.txPais.TabIndex = 10
        '
        'txEstado
        '
        Me.txEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txEstado.Location = New System.Drawing.Point(284, 216)
        Me.txEstado.MaxLength = 2
        Me.txEstado.Name = "txEstado"
        Me.txEstado.Size = New System.Drawing.Size(33, 20)
        Me.txEstado.TabIndex = 6
        '
        'cmdPlist_003
        '
        Me.cmdPlist_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_003.Location = New System.Drawing.Point(322, 215)
        Me.cmdPlist_003.Name = "cmdPlist_003"
        Me.cmdPlist_003.Picture = CType(resources.GetObject("cmdPlist_003.Picture"), System.Drawing.Image)
        Me.cmdPlist_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_003.TabIndex = 7
        Me.cmdPlist_003.Text = "..."
        Me.cmdPlist_003.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(448, 96)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 45
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(479, 39)
        Me.CRTBAR1.TabIndex = 47
        '
        'txHrEvento
        '
        Me.txHrEvento.AllowPromptAsInput = False
        Me.txHrEvento.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txHrEvento.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txHrEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txHrEvento.HidePromptOnLeave = True
        Me.txHrEvento.Location = New System.Drawing.Point(408, 264)
        Me.txHrEvento.Mask = "###:##"
        Me.txHrEvento.Name = "txHrEvento"
        Me.txHrEvento.ResetOnPrompt = False
        Me.txHrEvento.ResetOnSpace = False
        Me.txHrEvento.Size = New System.Drawing.Size(53, 20)
        Me.txHrEvento.TabIndex = 49
        Me.txHrEvento.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblHrEvento
        '
        Me.lblHrEvento.AutoSize = True
        Me.lblHrEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblHrEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHrEvento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblHrEvento.Location = New System.Drawing.Point(320, 267)
        Me.lblHrEvento.Name = "lblHrEvento"
        Me.lblHrEvento.Size = New System.Drawing.Size(85, 13)
        Me.lblHrEvento.TabIndex = 48
        Me.lblHrEvento.Text = "Duração Evento"
        '
        'Line1
        '
        Me.Line1.BorderWidth = CType(2, Short)
        Me.Line1.Container = Me
        Me.Line1.Name = "Line1"
        Me.Line1.Name6 = "Line1"
        Me.Line1.ParentForm = Me
        Me.Line1.X1 = 180
        Me.Line1.X2 = 7020
        Me.Line1.Y1 = 6300
        Me.Line1.Y2 = 6300
        '
        'lblCapCurso
        '
        Me.lblCapCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCapCurso.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6FixedSingle
        Me.lblCapCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCapCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCapCurso.Location = New System.Drawing.Point(125, 168)
        Me.lblCapCurso.Name = "lblCapCurso"
        Me.lblCapCurso.Size = New System.Drawing.Size(161, 17)
        Me.lblCapCurso.TabIndex = 39
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(29, 171)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 38
        Me.Label11.Text = "Vagas"
        '
        'lblRateio
        '
        Me.lblRateio.BackColor = System.Drawing.SystemColors.Control
        Me.lblRateio.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6FixedSingle
        Me.lblRateio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateio.ForeColor = System.Drawing.Color.Blue
        Me.lblRateio.Location = New System.Drawing.Point(252, 384)
        Me.lblRateio.Name = "lblRateio"
        Me.lblRateio.Size = New System.Drawing.Size(77, 17)
        Me.lblRateio.TabIndex = 37
        Me.lblRateio.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(211, 384)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "Rateio"
        '
        'lblPartic
        '
        Me.lblPartic.BackColor = System.Drawing.SystemColors.Control
        Me.lblPartic.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6FixedSingle
        Me.lblPartic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPartic.ForeColor = System.Drawing.Color.Blue
        Me.lblPartic.Location = New System.Drawing.Point(252, 360)
        Me.lblPartic.Name = "lblPartic"
        Me.lblPartic.Size = New System.Drawing.Size(77, 17)
        Me.lblPartic.TabIndex = 35
        Me.lblPartic.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(181, 360)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Participantes"
        '
        'lblFichaAR
        '
        Me.lblFichaAR.BackColor = System.Drawing.SystemColors.Control
        Me.lblFichaAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFichaAR.ForeColor = System.Drawing.Color.Blue
        Me.lblFichaAR.Location = New System.Drawing.Point(170, 296)
        Me.lblFichaAR.Name = "lblFichaAR"
        Me.lblFichaAR.Size = New System.Drawing.Size(301, 13)
        Me.lblFichaAR.TabIndex = 32
        Me.lblFichaAR.Text = "ficha AR"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 288)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 26)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Ficha de Avaliação"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Enabled = False
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(29, 363)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Custo "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(31, 327)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 13)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Datas"
        '
        'lblLocal
        '
        Me.lblLocal.BackColor = System.Drawing.SystemColors.Control
        Me.lblLocal.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.lblLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocal.ForeColor = System.Drawing.Color.Blue
        Me.lblLocal.Location = New System.Drawing.Point(178, 196)
        Me.lblLocal.Name = "lblLocal"
        Me.lblLocal.Size = New System.Drawing.Size(193, 13)
        Me.lblLocal.TabIndex = 26
        Me.lblLocal.Text = "Local"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(14, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Respons."
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(16, 267)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(49, 13)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "Situação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(33, 195)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Local"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(31, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Título"
        '
        'lblTitEvento
        '
        Me.lblTitEvento.AutoSize = True
        Me.lblTitEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitEvento.BackStyle = VBLibrary.VB6BackStyleConstants.VB6Transparent
        Me.lblTitEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitEvento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitEvento.Location = New System.Drawing.Point(25, 99)
        Me.lblTitEvento.Name = "lblTitEvento"
        Me.lblTitEvento.Size = New System.Drawing.Size(41, 13)
        Me.lblTitEvento.TabIndex = 21
        Me.lblTitEvento.Text = "Evento"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(26, 219)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(40, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Cidade"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(36, 244)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "País"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(260, 219)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 13)
        Me.Label12.TabIndex = 18
        Me.Label12.Text = "UF"
        '
        'f76EventoEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(479, 464)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdInstrut)
        Me.Controls.Add(Me.frRevisao)
        Me.Controls.Add(Me.txNroVagas)
        Me.Controls.Add(Me.cmdRecursos)
        Me.Controls.Add(Me.cmdPlist_000)
        Me.Controls.Add(Me.txCodFicha)
        Me.Controls.Add(Me.txCustoTotal)
        Me.Controls.Add(Me.cmdDatas)
        Me.Controls.Add(Me.cbDatas)
        Me.Controls.Add(Me.cmdCustos)
        Me.Controls.Add(Me.cmdPlist_001)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txRespons)
        Me.Controls.Add(Me.cbSituacao)
        Me.Controls.Add(Me.txCdLocal)
        Me.Controls.Add(Me.txTitulo)
        Me.Controls.Add(Me.txCdEvento)
        Me.Controls.Add(Me.txCidade)
        Me.Controls.Add(Me.txPais)
        Me.Controls.Add(Me.txEstado)
        Me.Controls.Add(Me.cmdPlist_003)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txHrEvento)
        Me.Controls.Add(Me.lblHrEvento)
        Me.Controls.Add(Me.lblCapCurso)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblRateio)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblPartic)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblFichaAR)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblLocal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTitEvento)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label12)
        Me.HelpContextID = 80202200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76EventoEdita"
        Me.Text = "Agenda de Eventos"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frRevisao.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public optRevisao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optAdm As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTit As VBLibrary.VB6Label
    Public WithEvents lblTitDesc As VBLibrary.VB6Label
    Public WithEvents cmdInstrut As VBLibrary.VB6CommandButton
    Public WithEvents frRevisao As VBLibrary.VB6Frame
    Public WithEvents optRevisao_000 As VBLibrary.VB6OptionButton
    Public WithEvents optRevisao_001 As VBLibrary.VB6OptionButton
    Public WithEvents txNroVagas As VBLibrary.VB6TextBox
    Public WithEvents cmdRecursos As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodFicha As VBLibrary.VB6TextBox
    Public WithEvents txCustoTotal As VBLibrary.VB6TextBox
    Public WithEvents cmdDatas As VBLibrary.VB6CommandButton
    Public WithEvents cbDatas As VBLibrary.VB6ComboBox
    Public WithEvents cmdCustos As VBLibrary.VB6CommandButton
    Public WithEvents cmdPlist_001 As VBLibrary.VB6CommandButton
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optAdm_001 As VBLibrary.VB6OptionButton
    Public WithEvents optAdm_000 As VBLibrary.VB6OptionButton
    Public WithEvents txRespons As VBLibrary.VB6TextBox
    Public WithEvents cbSituacao As VBLibrary.VB6ComboBox
    Public WithEvents txCdLocal As VBLibrary.VB6TextBox
    Public WithEvents txTitulo As VBLibrary.VB6TextBox
    Public WithEvents txCdEvento As VBLibrary.VB6TextBox
    Public WithEvents txCidade As VBLibrary.VB6TextBox
    Public WithEvents txPais As VBLibrary.VB6TextBox
    Public WithEvents txEstado As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_003 As VBLibrary.VB6CommandButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents txHrEvento As VBLibrary.VB6MaskEdBox
    Public WithEvents lblHrEvento As VBLibrary.VB6Label
    Public WithEvents Line1 As VBLibrary.VB6Line
    Public WithEvents lblCapCurso As VBLibrary.VB6Label
    Public WithEvents Label11 As VBLibrary.VB6Label
    Public WithEvents lblRateio As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblPartic As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents lblFichaAR As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblLocal As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lblTitEvento As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents Label14 As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77PlanoCapacitacao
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77PlanoCapacitacao))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label10 = New VBLibrary.VB6Label
        Me.Label9 = New VBLibrary.VB6Label
        Me.TWPlanos = New VBLibrary.VB6TreeView
        Me.frEdicao = New VBLibrary.VB6Frame
        Me.cmdAtualiza = New VBLibrary.VB6CommandButton
        Me.cmdTransfer = New VBLibrary.VB6CommandButton
        Me.cmdSuplemento = New VBLibrary.VB6CommandButton
        Me.txOrcamSuplem = New VBLibrary.VB6TextBox
        Me.cmdHistorico = New VBLibrary.VB6CommandButton
        Me.txRevisao = New VBLibrary.VB6TextBox
        Me.txVersao = New VBLibrary.VB6TextBox
        Me.frStatus = New VBLibrary.VB6Frame
        Me.cmdReabrePlano = New VBLibrary.VB6CommandButton
        Me.cmdProcStatus = New VBLibrary.VB6CommandButton
        Me.lblStatus = New VBLibrary.VB6Label
        Me.txOrcamAprov = New VBLibrary.VB6TextBox
        Me.cmdDetalhe = New VBLibrary.VB6CommandButton
        Me.txDenom = New VBLibrary.VB6TextBox
        Me.txCodPlano = New VBLibrary.VB6TextBox
        Me.txeDtFim = New VBLibrary.VB6MaskEdBox
        Me.txeDtInicio = New VBLibrary.VB6MaskEdBox
        Me.Label8 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frStatus.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label10)
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(677, 45)
        Me.Picture1.TabIndex = 27
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(142, 13)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Planos de Capacitação "
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(28, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(177, 13)
        Me.Label9.TabIndex = 28
        Me.Label9.Text = "Cadastro de Planos de Capacitação"
        '
        'TWPlanos
        '
        Me.TWPlanos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWPlanos.Indent = 38
        Me.TWPlanos.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWPlanos.Location = New System.Drawing.Point(6, 93)
        Me.TWPlanos.Name = "TWPlanos"
        Me.TWPlanos.ShowRootLines = False
        Me.TWPlanos.Size = New System.Drawing.Size(369, 365)
        Me.TWPlanos.TabIndex = 26
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.cmdAtualiza)
        Me.frEdicao.Controls.Add(Me.cmdTransfer)
        Me.frEdicao.Controls.Add(Me.cmdSuplemento)
        Me.frEdicao.Controls.Add(Me.txOrcamSuplem)
        Me.frEdicao.Controls.Add(Me.cmdHistorico)
        Me.frEdicao.Controls.Add(Me.txRevisao)
        Me.frEdicao.Controls.Add(Me.txVersao)
        Me.frEdicao.Controls.Add(Me.frStatus)
        Me.frEdicao.Controls.Add(Me.txOrcamAprov)
        Me.frEdicao.Controls.Add(Me.cmdDetalhe)
        Me.frEdicao.Controls.Add(Me.txDenom)
        Me.frEdicao.Controls.Add(Me.txCodPlano)
        Me.frEdicao.Controls.Add(Me.txeDtFim)
        Me.frEdicao.Controls.Add(Me.txeDtInicio)
        Me.frEdicao.Controls.Add(Me.Label8)
        Me.frEdicao.Controls.Add(Me.Label7)
        Me.frEdicao.Controls.Add(Me.Label6)
        Me.frEdicao.Controls.Add(Me.Label5)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label3)
        Me.frEdicao.Controls.Add(Me.Label4)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(380, 88)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(289, 365)
        Me.frEdicao.TabIndex = 12
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<<não selecionado>>"
        '
        'cmdAtualiza
        '
        Me.cmdAtualiza.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAtualiza.Enabled = False
        Me.cmdAtualiza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAtualiza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAtualiza.Location = New System.Drawing.Point(12, 304)
        Me.cmdAtualiza.Name = "cmdAtualiza"
        Me.cmdAtualiza.Size = New System.Drawing.Size(109, 22)
        Me.cmdAtualiza.TabIndex = 11
        Me.cmdAtualiza.Text = "&Atualiza Plano"
        Me.cmdAtualiza.UseVisualStyleBackColor = False
        '
        'cmdTransfer
        '
        Me.cmdTransfer.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransfer.Enabled = False
        Me.cmdTransfer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransfer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransfer.Location = New System.Drawing.Point(124, 304)
        Me.cmdTransfer.Name = "cmdTransfer"
        Me.cmdTransfer.Size = New System.Drawing.Size(109, 21)
        Me.cmdTransfer.TabIndex = 10
        Me.cmdTransfer.Text = "&Transferência"
        Me.cmdTransfer.UseVisualStyleBackColor = False
        Me.cmdTransfer.Visible = False
        '
        'cmdSuplemento
        '
        Me.cmdSuplemento.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSuplemento.Enabled = False
        Me.cmdSuplemento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSuplemento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSuplemento.Location = New System.Drawing.Point(124, 276)
        Me.cmdSuplemento.Name = "cmdSuplemento"
        Me.cmdSuplemento.Size = New System.Drawing.Size(109, 21)
        Me.cmdSuplemento.TabIndex = 8
        Me.cmdSuplemento.Text = "Suple&mentação"
        Me.cmdSuplemento.UseVisualStyleBackColor = False
        '
        'txOrcamSuplem
        '
        Me.txOrcamSuplem.Enabled = False
        Me.txOrcamSuplem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txOrcamSuplem.Location = New System.Drawing.Point(148, 164)
        Me.txOrcamSuplem.Multiline = True
        Me.txOrcamSuplem.Name = "txOrcamSuplem"
        Me.txOrcamSuplem.Size = New System.Drawing.Size(117, 19)
        Me.txOrcamSuplem.TabIndex = 24
        Me.txOrcamSuplem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdHistorico
        '
        Me.cmdHistorico.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHistorico.Enabled = False
        Me.cmdHistorico.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHistorico.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHistorico.Location = New System.Drawing.Point(12, 332)
        Me.cmdHistorico.Name = "cmdHistorico"
        Me.cmdHistorico.Size = New System.Drawing.Size(109, 22)
        Me.cmdHistorico.TabIndex = 9
        Me.cmdHistorico.Text = "&Histórico"
        Me.cmdHistorico.UseVisualStyleBackColor = False
        '
        'txRevisao
        '
        Me.txRevisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRevisao.Location = New System.Drawing.Point(132, 32)
        Me.txRevisao.MaxLength = 2
        Me.txRevisao.Name = "txRevisao"
        Me.txRevisao.Size = New System.Drawing.Size(25, 20)
        Me.txRevisao.TabIndex = 2
        '
        'txVersao
        '
        Me.txVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txVersao.Location = New System.Drawing.Point(96, 32)
        Me.txVersao.MaxLength = 1
        Me.txVersao.Name = "txVersao"
        Me.txVersao.Size = New System.Drawing.Size(21, 20)
        Me.txVersao.TabIndex = 1
        '
        'frStatus
        '
        Me.frStatus.BackColor = System.Drawing.SystemColors.Control
        Me.frStatus.Controls.Add(Me.cmdReabrePlano)
        Me.frStatus.Controls.Add(Me.cmdProcStatus)
        Me.frStatus.Controls.Add(Me.lblStatus)
        Me.frStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frStatus.Location = New System.Drawing.Point(8, 188)
        Me.frStatus.Name = "frStatus"
        Me.frStatus.Size = New System.Drawing.Size(257, 77)
        Me.frStatus.TabIndex = 19
        Me.frStatus.TabStop = False
        Me.frStatus.Text = "Status"
        '
        'cmdReabrePlano
        '
        Me.cmdReabrePlano.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReabrePlano.Enabled = False
        Me.cmdReabrePlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReabrePlano.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReabrePlano.Location = New System.Drawing.Point(112, 48)
        Me.cmdReabrePlano.Name = "cmdReabrePlano"
        Me.cmdReabrePlano.Size = New System.Drawing.Size(136, 22)
        Me.cmdReabrePlano.TabIndex = 25
        Me.cmdReabrePlano.Text = "Reabertura do Plano"
        Me.ToolTip1.SetToolTip(Me.cmdReabrePlano, "A reabertura de um Plano de Capacitação só é recomendada em casos especiais, tais" & _
                " como correção de informações incorretas.")
        Me.cmdReabrePlano.UseVisualStyleBackColor = False
        '
        'cmdProcStatus
        '
        Me.cmdProcStatus.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcStatus.Location = New System.Drawing.Point(112, 16)
        Me.cmdProcStatus.Name = "cmdProcStatus"
        Me.cmdProcStatus.Size = New System.Drawing.Size(136, 22)
        Me.cmdProcStatus.TabIndex = 20
        Me.cmdProcStatus.Text = "Status"
        Me.cmdProcStatus.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        Me.lblStatus.BackColor = System.Drawing.SystemColors.Control
        Me.lblStatus.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.ForeColor = System.Drawing.Color.Red
        Me.lblStatus.Location = New System.Drawing.Point(8, 16)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(93, 19)
        Me.lblStatus.TabIndex = 22
        '
        'txOrcamAprov
        '
        Me.txOrcamAprov.Enabled = False
        Me.txOrcamAprov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txOrcamAprov.Location = New System.Drawing.Point(148, 136)
        Me.txOrcamAprov.MaxLength = 12
        Me.txOrcamAprov.Multiline = True
        Me.txOrcamAprov.Name = "txOrcamAprov"
        Me.txOrcamAprov.Size = New System.Drawing.Size(117, 19)
        Me.txOrcamAprov.TabIndex = 6
        Me.txOrcamAprov.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdDetalhe
        '
        Me.cmdDetalhe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDetalhe.Enabled = False
        Me.cmdDetalhe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDetalhe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDetalhe.Location = New System.Drawing.Point(12, 276)
        Me.cmdDetalhe.Name = "cmdDetalhe"
        Me.cmdDetalhe.Size = New System.Drawing.Size(109, 22)
        Me.cmdDetalhe.TabIndex = 7
        Me.cmdDetalhe.Text = "&Detalhe do Plano"
        Me.cmdDetalhe.UseVisualStyleBackColor = False
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(8, 72)
        Me.txDenom.MaxLength = 30
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(261, 20)
        Me.txDenom.TabIndex = 3
        '
        'txCodPlano
        '
        Me.txCodPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPlano.Location = New System.Drawing.Point(8, 32)
        Me.txCodPlano.MaxLength = 8
        Me.txCodPlano.Name = "txCodPlano"
        Me.txCodPlano.Size = New System.Drawing.Size(73, 20)
        Me.txCodPlano.TabIndex = 0
        '
        'txeDtFim
        '
        Me.txeDtFim.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtFim.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtFim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtFim.HidePromptOnLeave = True
        Me.txeDtFim.Location = New System.Drawing.Point(196, 104)
        Me.txeDtFim.Mask = "##/##/####"
        Me.txeDtFim.Name = "txeDtFim"
        Me.txeDtFim.ResetOnPrompt = False
        Me.txeDtFim.ResetOnSpace = False
        Me.txeDtFim.Size = New System.Drawing.Size(69, 20)
        Me.txeDtFim.TabIndex = 5
        Me.txeDtFim.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txeDtInicio
        '
        Me.txeDtInicio.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.txeDtInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDtInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txeDtInicio.HidePromptOnLeave = True
        Me.txeDtInicio.Location = New System.Drawing.Point(88, 104)
        Me.txeDtInicio.Mask = "##/##/####"
        Me.txeDtInicio.Name = "txeDtInicio"
        Me.txeDtInicio.ResetOnPrompt = False
        Me.txeDtInicio.ResetOnSpace = False
        Me.txeDtInicio.Size = New System.Drawing.Size(69, 20)
        Me.txeDtInicio.TabIndex = 4
        Me.txeDtInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(64, 167)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Suplementação"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(136, 36)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "--"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(37, 139)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Orçamento Aprovado"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(88, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(84, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Versão/Revisão"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Cód. do Plano"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Denominação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Vigência: Início"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(170, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Fim"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(677, 39)
        Me.CRTBAR1.TabIndex = 30
        '
        'f77PlanoCapacitacao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(677, 460)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWPlanos)
        Me.Controls.Add(Me.frEdicao)
        Me.HelpContextID = 80201100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77PlanoCapacitacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Treinamentos"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frStatus.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public ToolTip1 As New System.Windows.Forms.ToolTip
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents TWPlanos As VBLibrary.VB6TreeView
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents cmdAtualiza As VBLibrary.VB6CommandButton
    Public WithEvents cmdTransfer As VBLibrary.VB6CommandButton
    Public WithEvents cmdSuplemento As VBLibrary.VB6CommandButton
    Public WithEvents txOrcamSuplem As VBLibrary.VB6TextBox
    Public WithEvents cmdHistorico As VBLibrary.VB6CommandButton
    Public WithEvents txRevisao As VBLibrary.VB6TextBox
    Public WithEvents txVersao As VBLibrary.VB6TextBox
    Public WithEvents frStatus As VBLibrary.VB6Frame
    Public WithEvents cmdReabrePlano As VBLibrary.VB6CommandButton
    Public WithEvents cmdProcStatus As VBLibrary.VB6CommandButton
    Public WithEvents lblStatus As VBLibrary.VB6Label
    Public WithEvents txOrcamAprov As VBLibrary.VB6TextBox
    Public WithEvents cmdDetalhe As VBLibrary.VB6CommandButton
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents txCodPlano As VBLibrary.VB6TextBox
    Public WithEvents txeDtFim As VBLibrary.VB6MaskEdBox
    Public WithEvents txeDtInicio As VBLibrary.VB6MaskEdBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

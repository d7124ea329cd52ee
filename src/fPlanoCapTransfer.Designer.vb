<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fPlanoCapTransfer
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_003})
        optOperacao = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optOperacao_001, optOperacao_000})
        MyBase.ObjectIsInitializing = False
    End Sub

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fPlanoCapTransfer))
        Me.frDestino = New VBLibrary.VB6Frame()
        Me.txCodPlano = New VBLibrary.VB6TextBox()
        Me.cmdPlist_003 = New VBLibrary.VB6CommandButton()
        Me.txVersao = New VBLibrary.VB6TextBox()
        Me.txRevisao = New VBLibrary.VB6TextBox()
        Me.lblMsgDest = New VBLibrary.VB6Label()
        Me.lblPlano = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.progBar = New VBLibrary.VB6ProgressBar()
        Me.PL1 = New CRPLst80.PL()
        Me.optOperacao_001 = New VBLibrary.VB6OptionButton()
        Me.optOperacao_000 = New VBLibrary.VB6OptionButton()
        Me.cmdTransfere = New VBLibrary.VB6CommandButton()
        Me.cmdOK = New VBLibrary.VB6CommandButton()
        Me.lblTransferindo = New VBLibrary.VB6Label()
        Me.Line1 = New VBLibrary.VB6Line()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblDenomPlano = New VBLibrary.VB6Label()
        Me.lblVerRev = New VBLibrary.VB6Label()
        Me.lblCodPlano = New VBLibrary.VB6Label()
        Me.lblMsgOrig = New VBLibrary.VB6Label()
        Me.lblMsg = New VBLibrary.VB6Label()
        Me.frDestino.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frDestino
        '
        Me.frDestino.BackColor = System.Drawing.SystemColors.Control
        Me.frDestino.Controls.Add(Me.txCodPlano)
        Me.frDestino.Controls.Add(Me.cmdPlist_003)
        Me.frDestino.Controls.Add(Me.txVersao)
        Me.frDestino.Controls.Add(Me.txRevisao)
        Me.frDestino.Controls.Add(Me.lblMsgDest)
        Me.frDestino.Controls.Add(Me.lblPlano)
        Me.frDestino.Controls.Add(Me.Label9)
        Me.frDestino.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDestino.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDestino.Location = New System.Drawing.Point(8, 136)
        Me.frDestino.Name = "frDestino"
        Me.frDestino.Size = New System.Drawing.Size(397, 65)
        Me.frDestino.TabIndex = 12
        Me.frDestino.TabStop = False
        Me.frDestino.Text = "Plano Destino da Transferência"
        '
        'txCodPlano
        '
        Me.txCodPlano.Enabled = False
        Me.txCodPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodPlano.Location = New System.Drawing.Point(8, 36)
        Me.txCodPlano.Name = "txCodPlano"
        Me.txCodPlano.Size = New System.Drawing.Size(69, 20)
        Me.txCodPlano.TabIndex = 16
        '
        'cmdPlist_003
        '
        Me.cmdPlist_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_003.Location = New System.Drawing.Point(80, 35)
        Me.cmdPlist_003.Name = "cmdPlist_003"
        Me.cmdPlist_003.Picture = CType(resources.GetObject("cmdPlist_003.Picture"), System.Drawing.Image)
        Me.cmdPlist_003.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_003.TabIndex = 15
        Me.cmdPlist_003.Text = "..."
        Me.cmdPlist_003.UseVisualStyleBackColor = False
        '
        'txVersao
        '
        Me.txVersao.Enabled = False
        Me.txVersao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txVersao.Location = New System.Drawing.Point(108, 36)
        Me.txVersao.Name = "txVersao"
        Me.txVersao.Size = New System.Drawing.Size(21, 20)
        Me.txVersao.TabIndex = 14
        '
        'txRevisao
        '
        Me.txRevisao.Enabled = False
        Me.txRevisao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txRevisao.Location = New System.Drawing.Point(133, 36)
        Me.txRevisao.Name = "txRevisao"
        Me.txRevisao.Size = New System.Drawing.Size(25, 20)
        Me.txRevisao.TabIndex = 13
        '
        'lblMsgDest
        '
        Me.lblMsgDest.AutoSize = True
        Me.lblMsgDest.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsgDest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgDest.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsgDest.Location = New System.Drawing.Point(8, 16)
        Me.lblMsgDest.Name = "lblMsgDest"
        Me.lblMsgDest.Size = New System.Drawing.Size(74, 13)
        Me.lblMsgDest.TabIndex = 19
        Me.lblMsgDest.Text = "Cód. do Plano"
        '
        'lblPlano
        '
        Me.lblPlano.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlano.ForeColor = System.Drawing.Color.Blue
        Me.lblPlano.Location = New System.Drawing.Point(162, 39)
        Me.lblPlano.Name = "lblPlano"
        Me.lblPlano.Size = New System.Drawing.Size(229, 17)
        Me.lblPlano.TabIndex = 18
        Me.lblPlano.Text = "Plano"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(108, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "Versão"
        '
        'progBar
        '
        Me.progBar.Align = VBLibrary.VBRUN.AlignConstants.vbAlignNone
        Me.progBar.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.progBar.Location = New System.Drawing.Point(56, 236)
        Me.progBar.Name = "progBar"
        Me.progBar.Size = New System.Drawing.Size(349, 17)
        Me.progBar.TabIndex = 10
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(376, 4)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 13
        '
        'optOperacao_001
        '
        Me.optOperacao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOperacao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOperacao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOperacao_001.Location = New System.Drawing.Point(152, 8)
        Me.optOperacao_001.Name = "optOperacao_001"
        Me.optOperacao_001.Size = New System.Drawing.Size(137, 17)
        Me.optOperacao_001.TabIndex = 4
        Me.optOperacao_001.TabStop = True
        Me.optOperacao_001.Text = "&Dezfaz Transferência"
        Me.optOperacao_001.UseVisualStyleBackColor = False
        '
        'optOperacao_000
        '
        Me.optOperacao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOperacao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOperacao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOperacao_000.Location = New System.Drawing.Point(8, 8)
        Me.optOperacao_000.Name = "optOperacao_000"
        Me.optOperacao_000.Size = New System.Drawing.Size(125, 17)
        Me.optOperacao_000.TabIndex = 3
        Me.optOperacao_000.TabStop = True
        Me.optOperacao_000.Text = "Transfere Histórico"
        Me.optOperacao_000.UseVisualStyleBackColor = False
        '
        'cmdTransfere
        '
        Me.cmdTransfere.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTransfere.Enabled = False
        Me.cmdTransfere.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransfere.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTransfere.Location = New System.Drawing.Point(333, 268)
        Me.cmdTransfere.Name = "cmdTransfere"
        Me.cmdTransfere.Size = New System.Drawing.Size(73, 22)
        Me.cmdTransfere.TabIndex = 1
        Me.cmdTransfere.Text = "&Transfere"
        Me.cmdTransfere.UseVisualStyleBackColor = False
        '
        'cmdOK
        '
        Me.cmdOK.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOK.Location = New System.Drawing.Point(256, 268)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(73, 22)
        Me.cmdOK.TabIndex = 0
        Me.cmdOK.Text = "&Sai"
        Me.cmdOK.UseVisualStyleBackColor = False
        '
        'lblTransferindo
        '
        Me.lblTransferindo.AutoSize = True
        Me.lblTransferindo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTransferindo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransferindo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTransferindo.Location = New System.Drawing.Point(53, 216)
        Me.lblTransferindo.Name = "lblTransferindo"
        Me.lblTransferindo.Size = New System.Drawing.Size(122, 13)
        Me.lblTransferindo.TabIndex = 11
        Me.lblTransferindo.Text = "Transferindo históricos..."
        '
        'Line1
        '
        Me.Line1.BorderWidth = CType(2, Short)
        Me.Line1.Container = Me
        Me.Line1.Name = "Line1"
        Me.Line1.Name6 = "Line1"
        Me.Line1.ParentForm = Me
        Me.Line1.X1 = 120.0!
        Me.Line1.X2 = 6060.0!
        Me.Line1.Y1 = 1860.0!
        Me.Line1.Y2 = 1860.0!
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(0, 13)
        Me.Label1.TabIndex = 9
        '
        'lblDenomPlano
        '
        Me.lblDenomPlano.BackColor = System.Drawing.SystemColors.Control
        Me.lblDenomPlano.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblDenomPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDenomPlano.ForeColor = System.Drawing.Color.Blue
        Me.lblDenomPlano.Location = New System.Drawing.Point(120, 96)
        Me.lblDenomPlano.Name = "lblDenomPlano"
        Me.lblDenomPlano.Size = New System.Drawing.Size(281, 17)
        Me.lblDenomPlano.TabIndex = 8
        '
        'lblVerRev
        '
        Me.lblVerRev.BackColor = System.Drawing.SystemColors.Control
        Me.lblVerRev.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblVerRev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVerRev.ForeColor = System.Drawing.Color.Blue
        Me.lblVerRev.Location = New System.Drawing.Point(76, 96)
        Me.lblVerRev.Name = "lblVerRev"
        Me.lblVerRev.Size = New System.Drawing.Size(41, 17)
        Me.lblVerRev.TabIndex = 7
        '
        'lblCodPlano
        '
        Me.lblCodPlano.BackColor = System.Drawing.SystemColors.Control
        Me.lblCodPlano.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblCodPlano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodPlano.ForeColor = System.Drawing.Color.Blue
        Me.lblCodPlano.Location = New System.Drawing.Point(8, 96)
        Me.lblCodPlano.Name = "lblCodPlano"
        Me.lblCodPlano.Size = New System.Drawing.Size(65, 17)
        Me.lblCodPlano.TabIndex = 6
        '
        'lblMsgOrig
        '
        Me.lblMsgOrig.AutoSize = True
        Me.lblMsgOrig.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsgOrig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgOrig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsgOrig.Location = New System.Drawing.Point(5, 79)
        Me.lblMsgOrig.Name = "lblMsgOrig"
        Me.lblMsgOrig.Size = New System.Drawing.Size(70, 13)
        Me.lblMsgOrig.TabIndex = 5
        Me.lblMsgOrig.Text = "Plano Origem"
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg.Location = New System.Drawing.Point(8, 36)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(393, 39)
        Me.lblMsg.TabIndex = 2
        '
        'fPlanoCapTransfer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(414, 299)
        Me.Controls.Add(Me.frDestino)
        Me.Controls.Add(Me.progBar)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.optOperacao_001)
        Me.Controls.Add(Me.optOperacao_000)
        Me.Controls.Add(Me.cmdTransfere)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lblTransferindo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDenomPlano)
        Me.Controls.Add(Me.lblVerRev)
        Me.Controls.Add(Me.lblCodPlano)
        Me.Controls.Add(Me.lblMsgOrig)
        Me.Controls.Add(Me.lblMsg)
        Me.HelpContextID = 80201120
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fPlanoCapTransfer"
        Me.Text = "Transferência de Históricos"
        Me.frDestino.ResumeLayout(False)
        Me.frDestino.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Line1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optOperacao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents frDestino As VBLibrary.VB6Frame
    Public WithEvents txCodPlano As VBLibrary.VB6TextBox
    Public WithEvents cmdPlist_003 As VBLibrary.VB6CommandButton
    Public WithEvents txVersao As VBLibrary.VB6TextBox
    Public WithEvents txRevisao As VBLibrary.VB6TextBox
    Public WithEvents lblMsgDest As VBLibrary.VB6Label
    Public WithEvents lblPlano As VBLibrary.VB6Label
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents progBar As VBLibrary.VB6ProgressBar
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents optOperacao_001 As VBLibrary.VB6OptionButton
    Public WithEvents optOperacao_000 As VBLibrary.VB6OptionButton
    Public WithEvents cmdTransfere As VBLibrary.VB6CommandButton
    Public WithEvents cmdOK As VBLibrary.VB6CommandButton
    Public WithEvents lblTransferindo As VBLibrary.VB6Label
    Public WithEvents Line1 As VBLibrary.VB6Line
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblDenomPlano As VBLibrary.VB6Label
    Public WithEvents lblVerRev As VBLibrary.VB6Label
    Public WithEvents lblCodPlano As VBLibrary.VB6Label
    Public WithEvents lblMsgOrig As VBLibrary.VB6Label
    Public WithEvents lblMsg As VBLibrary.VB6Label
End Class

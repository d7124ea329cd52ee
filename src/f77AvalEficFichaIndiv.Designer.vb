<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalEficFichaIndiv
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
        Me.components = New System.ComponentModel.Container ()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77AvalEficFichaIndiv))
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.txCodFicha = New VBLibrary.VB6TextBox()
        Me.cmdPlst_001 = New VBLibrary.VB6CommandButton()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.lblFicha = New VBLibrary.VB6Label()
        Me.frEdicaoTxC = New VBLibrary.VB6Frame()
        Me.txValorC = New VBLibrary.VB6TextBox()
        Me.cmdPlst_000 = New VBLibrary.VB6CommandButton()
        Me.lblTituloResposta = New VBLibrary.VB6Label()
        Me.txQuestao = New VBLibrary.VB6TextBox()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label27 = New VBLibrary.VB6Label()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.grQuest = New VBLibrary.VB6MSFlexGrid()
        Me.PL1 = New CRPLst80.PL()
        Me.stBar = New VBLibrary.VB6StatusBar()
        Me.stBar_Control = New System.Windows.Forms.StatusStrip()
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frEdicaoTxL = New VBLibrary.VB6Frame()
        Me.txValorL = New VBLibrary.VB6TextBox()
        Me.lblQuestao = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Frame3.SuspendLayout
        Me.frEdicaoTxC.SuspendLayout
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Picture1.SuspendLayout
        CType(Me.grQuest,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.stBar,System.ComponentModel.ISupportInitialize).BeginInit
        Me.stBar_Control.SuspendLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.frEdicaoTxL.SuspendLayout
        Me.SuspendLayout
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.txCodFicha)
        Me.Frame3.Controls.Add(Me.cmdPlst_001)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.lblFicha)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 112)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(781, 37)
        Me.Frame3.TabIndex = 14
        Me.Frame3.TabStop = false
        '
        'txCodFicha
        '
        Me.txCodFicha.Enabled = false
        Me.txCodFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txCodFicha.Location = New System.Drawing.Point(116, 12)
        Me.txCodFicha.MaxLength = 8
        Me.txCodFicha.Name = "txCodFicha"
        Me.txCodFicha.Size = New System.Drawing.Size(85, 20)
        Me.txCodFicha.TabIndex = 16
        '
        'cmdPlst_001
        '
        Me.cmdPlst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_001.Location = New System.Drawing.Point(205, 11)
        Me.cmdPlst_001.Name = "cmdPlst_001"
        Me.cmdPlst_001.Picture = CType(resources.GetObject("cmdPlst_001.Picture"),System.Drawing.Image)
        Me.cmdPlst_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_001.TabIndex = 15
        Me.cmdPlst_001.TabStop = false
        Me.cmdPlst_001.Text = "..."
        Me.cmdPlst_001.UseVisualStyleBackColor = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Ficha de Entrevista"
        '
        'lblFicha
        '
        Me.lblFicha.BackColor = System.Drawing.SystemColors.Control
        Me.lblFicha.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFicha.ForeColor = System.Drawing.Color.Blue
        Me.lblFicha.Location = New System.Drawing.Point(236, 16)
        Me.lblFicha.Name = "lblFicha"
        Me.lblFicha.Size = New System.Drawing.Size(536, 13)
        Me.lblFicha.TabIndex = 17
        Me.lblFicha.Text = "Ficha"
        '
        'frEdicaoTxC
        '
        Me.frEdicaoTxC.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicaoTxC.Controls.Add(Me.txValorC)
        Me.frEdicaoTxC.Controls.Add(Me.cmdPlst_000)
        Me.frEdicaoTxC.Controls.Add(Me.lblTituloResposta)
        Me.frEdicaoTxC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.frEdicaoTxC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicaoTxC.Location = New System.Drawing.Point(8, 437)
        Me.frEdicaoTxC.Name = "frEdicaoTxC"
        Me.frEdicaoTxC.Size = New System.Drawing.Size(777, 49)
        Me.frEdicaoTxC.TabIndex = 8
        Me.frEdicaoTxC.TabStop = false
        Me.frEdicaoTxC.Text = "Resposta"
        '
        'txValorC
        '
        Me.txValorC.Enabled = false
        Me.txValorC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txValorC.Location = New System.Drawing.Point(13, 20)
        Me.txValorC.Name = "txValorC"
        Me.txValorC.Size = New System.Drawing.Size(57, 20)
        Me.txValorC.TabIndex = 10
        '
        'cmdPlst_000
        '
        Me.cmdPlst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.cmdPlst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst_000.Location = New System.Drawing.Point(76, 19)
        Me.cmdPlst_000.Name = "cmdPlst_000"
        Me.cmdPlst_000.Picture = CType(resources.GetObject("cmdPlst_000.Picture"),System.Drawing.Image)
        Me.cmdPlst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlst_000.TabIndex = 9
        Me.cmdPlst_000.TabStop = false
        Me.cmdPlst_000.Text = "..."
        Me.cmdPlst_000.UseVisualStyleBackColor = false
        '
        'lblTituloResposta
        '
        Me.lblTituloResposta.BackColor = System.Drawing.SystemColors.Control
        Me.lblTituloResposta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblTituloResposta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTituloResposta.Location = New System.Drawing.Point(104, 24)
        Me.lblTituloResposta.Name = "lblTituloResposta"
        Me.lblTituloResposta.Size = New System.Drawing.Size(661, 13)
        Me.lblTituloResposta.TabIndex = 12
        Me.lblTituloResposta.Text = "lblTituloResposta"
        '
        'txQuestao
        '
        Me.txQuestao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txQuestao.Location = New System.Drawing.Point(32, 388)
        Me.txQuestao.Name = "txQuestao"
        Me.txQuestao.Size = New System.Drawing.Size(29, 20)
        Me.txQuestao.TabIndex = 0
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label27)
        Me.Picture1.Controls.Add(Me.Label7)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(795, 49)
        Me.Picture1.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(12, 8)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(126, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Tabulação Individual"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(36, 28)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(300, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Tabulação individual da avaliação de eficácia do treinamento."
        '
        'grQuest
        '
        Me.grQuest.AllowBigSelection = false
        Me.grQuest.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grQuest.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grQuest.BackColorBkg = System.Drawing.Color.Empty
        Me.grQuest.BackColorFixed = System.Drawing.Color.Empty
        Me.grQuest.BackColorSel = System.Drawing.Color.Empty
        Me.grQuest.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grQuest.FixedCols = 0
        Me.grQuest.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusHeavy
        Me.grQuest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.grQuest.ForeColorFixed = System.Drawing.Color.Empty
        Me.grQuest.ForeColorSel = System.Drawing.Color.Empty
        Me.grQuest.FormatString = Nothing
        Me.grQuest.GridColor = System.Drawing.Color.Empty
        Me.grQuest.GridColorFixed = System.Drawing.Color.Empty
        Me.grQuest.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grQuest.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grQuest.GridLineWidth = CType(0,Short)
        Me.grQuest.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grQuest.Location = New System.Drawing.Point(8, 156)
        Me.grQuest.Name = "grQuest"
        Me.grQuest.Redraw = false
        Me.grQuest.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grQuest.Size = New System.Drawing.Size(781, 229)
        Me.grQuest.TabIndex = 19
        Me.grQuest.TabStop = false
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.PL1.InvisibleAtRuntime = true
        Me.PL1.KeyPreview = true
        Me.PL1.Location = New System.Drawing.Point(548, 388)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 20
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 87)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.AutoSize = false
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.None
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 87)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = true
        Me.stBar_Control.Size = New System.Drawing.Size(213, 22)
        Me.stBar_Control.TabIndex = 5
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = false
        Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = true
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.Tag = "MinWidth"&Global.Microsoft.VisualBasic.ChrW(13)&"2000"&Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Matrícula"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = false
        Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = true
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "MinWidth"&Global.Microsoft.VisualBasic.ChrW(13)&"9799"&Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Nome do Colaborador"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(795, 39)
        Me.CRTBAR1.TabIndex = 13
        '
        'frEdicaoTxL
        '
        Me.frEdicaoTxL.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicaoTxL.Controls.Add(Me.txValorL)
        Me.frEdicaoTxL.Enabled = false
        Me.frEdicaoTxL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.frEdicaoTxL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicaoTxL.Location = New System.Drawing.Point(8, 436)
        Me.frEdicaoTxL.Name = "frEdicaoTxL"
        Me.frEdicaoTxL.Size = New System.Drawing.Size(777, 137)
        Me.frEdicaoTxL.TabIndex = 1
        Me.frEdicaoTxL.TabStop = false
        Me.frEdicaoTxL.Text = "Resposta"
        '
        'txValorL
        '
        Me.txValorL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txValorL.Location = New System.Drawing.Point(12, 20)
        Me.txValorL.MaxLength = 1400
        Me.txValorL.Multiline = true
        Me.txValorL.Name = "txValorL"
        Me.txValorL.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.vbVertical
        Me.txValorL.Size = New System.Drawing.Size(753, 105)
        Me.txValorL.TabIndex = 6
        '
        'lblQuestao
        '
        Me.lblQuestao.BackColor = System.Drawing.SystemColors.Control
        Me.lblQuestao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblQuestao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblQuestao.Location = New System.Drawing.Point(66, 392)
        Me.lblQuestao.Name = "lblQuestao"
        Me.lblQuestao.Size = New System.Drawing.Size(710, 41)
        Me.lblQuestao.TabIndex = 11
        Me.lblQuestao.Text = "lblQuestao"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 392)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Q#"
        '
        'f77AvalEficFichaIndiv
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(795, 581)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.frEdicaoTxC)
        Me.Controls.Add(Me.txQuestao)
        Me.Controls.Add(Me.grQuest)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.frEdicaoTxL)
        Me.Controls.Add(Me.lblQuestao)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 50219000
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = false
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "f77AvalEficFichaIndiv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação de Eficácia do Treinamento"
        Me.Frame3.ResumeLayout(false)
        Me.Frame3.PerformLayout
        Me.frEdicaoTxC.ResumeLayout(false)
        Me.frEdicaoTxC.PerformLayout
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        CType(Me.grQuest,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PL1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.stBar,System.ComponentModel.ISupportInitialize).EndInit
        Me.stBar_Control.ResumeLayout(false)
        Me.stBar_Control.PerformLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
        Me.frEdicaoTxL.ResumeLayout(false)
        Me.frEdicaoTxL.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents txCodFicha As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_001 As VBLibrary.VB6CommandButton
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblFicha As VBLibrary.VB6Label
    Public WithEvents frEdicaoTxC As VBLibrary.VB6Frame
    Public WithEvents txValorC As VBLibrary.VB6TextBox
    Public WithEvents cmdPlst_000 As VBLibrary.VB6CommandButton
    Public WithEvents lblTituloResposta As VBLibrary.VB6Label
    Public WithEvents txQuestao As VBLibrary.VB6TextBox
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label27 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents grQuest As VBLibrary.VB6MSFlexGrid
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents frEdicaoTxL As VBLibrary.VB6Frame
    Public WithEvents txValorL As VBLibrary.VB6TextBox
    Public WithEvents lblQuestao As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
End Class

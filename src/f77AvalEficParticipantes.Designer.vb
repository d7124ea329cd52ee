<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalEficParticipantes
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponents()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
#End Region

    Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77AvalEficParticipantes))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.grPart = New VBLibrary.VB6MSFlexGrid()
        Me.cmdPlist_002 = New VBLibrary.VB6CommandButton()
        Me.txCodCurso = New VBLibrary.VB6TextBox()
        Me.PL1 = New CRPLst80.PL()
        Me.cmdPlist_000 = New VBLibrary.VB6CommandButton()
        Me.txCdEvento = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.lblTitEvento = New VBLibrary.VB6Label()
        Me.lblCurso = New VBLibrary.VB6Label()
        Me.lblEvento = New VBLibrary.VB6Label()
        Me.lblTitCurso = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grPart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(546, 45)
        Me.Picture1.TabIndex = 10
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(126, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Tabulação Individual"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Tabulação individual da avaliação de eficácia do treinamento."
        '
        'grPart
        '
        Me.grPart.AllowBigSelection = False
        Me.grPart.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.grPart.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.grPart.BackColorBkg = System.Drawing.Color.Empty
        Me.grPart.BackColorFixed = System.Drawing.Color.Empty
        Me.grPart.BackColorSel = System.Drawing.Color.Empty
        Me.grPart.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.grPart.Enabled = False
        Me.grPart.FixedCols = 0
        Me.grPart.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.grPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grPart.ForeColorFixed = System.Drawing.Color.Empty
        Me.grPart.ForeColorSel = System.Drawing.Color.Red
        Me.grPart.FormatString = Nothing
        Me.grPart.GridColor = System.Drawing.Color.Empty
        Me.grPart.GridColorFixed = System.Drawing.Color.Empty
        Me.grPart.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grPart.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.grPart.GridLineWidth = CType(0, Short)
        Me.grPart.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.grPart.Location = New System.Drawing.Point(8, 140)
        Me.grPart.Name = "grPart"
        Me.grPart.Redraw = False
        Me.grPart.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.grPart.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.grPart.Size = New System.Drawing.Size(531, 417)
        Me.grPart.TabIndex = 8
        '
        'cmdPlist_002
        '
        Me.cmdPlist_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_002.Location = New System.Drawing.Point(148, 87)
        Me.cmdPlist_002.Name = "cmdPlist_002"
        Me.cmdPlist_002.Picture = CType(resources.GetObject("cmdPlist_002.Picture"), System.Drawing.Image)
        Me.cmdPlist_002.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_002.TabIndex = 2
        Me.cmdPlist_002.Text = "..."
        Me.cmdPlist_002.UseVisualStyleBackColor = False
        '
        'txCodCurso
        '
        Me.txCodCurso.Enabled = False
        Me.txCodCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodCurso.Location = New System.Drawing.Point(52, 88)
        Me.txCodCurso.Name = "txCodCurso"
        Me.txCodCurso.Size = New System.Drawing.Size(93, 20)
        Me.txCodCurso.TabIndex = 0
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(520, 104)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 11
        '
        'cmdPlist_000
        '
        Me.cmdPlist_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_000.Enabled = False
        Me.cmdPlist_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_000.Location = New System.Drawing.Point(148, 111)
        Me.cmdPlist_000.Name = "cmdPlist_000"
        Me.cmdPlist_000.Picture = CType(resources.GetObject("cmdPlist_000.Picture"), System.Drawing.Image)
        Me.cmdPlist_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_000.TabIndex = 3
        Me.cmdPlist_000.Text = "..."
        Me.cmdPlist_000.UseVisualStyleBackColor = False
        '
        'txCdEvento
        '
        Me.txCdEvento.Enabled = False
        Me.txCdEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdEvento.Location = New System.Drawing.Point(52, 112)
        Me.txCdEvento.Name = "txCdEvento"
        Me.txCdEvento.Size = New System.Drawing.Size(93, 20)
        Me.txCdEvento.TabIndex = 1
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(546, 39)
        Me.CRTBAR1.TabIndex = 9
        '
        'lblTitEvento
        '
        Me.lblTitEvento.AutoSize = True
        Me.lblTitEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitEvento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitEvento.Location = New System.Drawing.Point(8, 115)
        Me.lblTitEvento.Name = "lblTitEvento"
        Me.lblTitEvento.Size = New System.Drawing.Size(41, 13)
        Me.lblTitEvento.TabIndex = 7
        Me.lblTitEvento.Text = "Evento"
        '
        'lblCurso
        '
        Me.lblCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurso.ForeColor = System.Drawing.Color.Blue
        Me.lblCurso.Location = New System.Drawing.Point(178, 92)
        Me.lblCurso.Name = "lblCurso"
        Me.lblCurso.Size = New System.Drawing.Size(361, 13)
        Me.lblCurso.TabIndex = 6
        Me.lblCurso.Text = "Curso"
        '
        'lblEvento
        '
        Me.lblEvento.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.lblEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblEvento.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvento.ForeColor = System.Drawing.Color.Blue
        Me.lblEvento.Location = New System.Drawing.Point(176, 116)
        Me.lblEvento.Name = "lblEvento"
        Me.lblEvento.Size = New System.Drawing.Size(314, 13)
        Me.lblEvento.TabIndex = 5
        Me.lblEvento.Text = "(Código de Identificação)"
        '
        'lblTitCurso
        '
        Me.lblTitCurso.AutoSize = True
        Me.lblTitCurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitCurso.Location = New System.Drawing.Point(16, 91)
        Me.lblTitCurso.Name = "lblTitCurso"
        Me.lblTitCurso.Size = New System.Drawing.Size(34, 13)
        Me.lblTitCurso.TabIndex = 4
        Me.lblTitCurso.Text = "Curso"
        '
        'f77AvalEficParticipantes
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(546, 563)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.grPart)
        Me.Controls.Add(Me.cmdPlist_002)
        Me.Controls.Add(Me.txCodCurso)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.cmdPlist_000)
        Me.Controls.Add(Me.txCdEvento)
        Me.Controls.Add(Me.lblTitEvento)
        Me.Controls.Add(Me.lblCurso)
        Me.Controls.Add(Me.lblEvento)
        Me.Controls.Add(Me.lblTitCurso)
        Me.HelpContextID = 80203000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(88, 54)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77AvalEficParticipantes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8202000"
        Me.Text = "Avaliação de Eficácia do Treinamento"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grPart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents grPart As VBLibrary.VB6MSFlexGrid
    Public WithEvents cmdPlist_002 As VBLibrary.VB6CommandButton
    Public WithEvents txCodCurso As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCdEvento As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblTitEvento As VBLibrary.VB6Label
    Public WithEvents lblCurso As VBLibrary.VB6Label
    Public WithEvents lblEvento As VBLibrary.VB6Label
    Public WithEvents lblTitCurso As VBLibrary.VB6Label
End Class

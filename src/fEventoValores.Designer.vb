<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fEventoValores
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fEventoValores))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTit = New VBLibrary.VB6Label
        Me.lblTitDesc = New VBLibrary.VB6Label
        Me.stBar = New VBLibrary.VB6StatusBar
        Me.stBar_Control = New System.Windows.Forms.StatusStrip
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid
        Me.cmdApura = New VBLibrary.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.lblRateio = New VBLibrary.VB6Label
        Me.Label10 = New VBLibrary.VB6Label
        Me.lblNPart = New VBLibrary.VB6Label
        Me.llabel9 = New VBLibrary.VB6Label
        Me.Label7 = New VBLibrary.VB6Label
        Me.Shape2 = New VBLibrary.VB6Shape
        Me.lblSaldo = New VBLibrary.VB6Label
        Me.lblDesp = New VBLibrary.VB6Label
        Me.lblRec = New VBLibrary.VB6Label
        Me.Label6 = New VBLibrary.VB6Label
        Me.Label5 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Shape1 = New VBLibrary.VB6Shape
        Me.Label2 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.[Single]
        Me.Picture1.Controls.Add(Me.lblTit)
        Me.Picture1.Controls.Add(Me.lblTitDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(524, 49)
        Me.Picture1.TabIndex = 16
        '
        'lblTit
        '
        Me.lblTit.AutoSize = True
        Me.lblTit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTit.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTit.Location = New System.Drawing.Point(8, 4)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(189, 13)
        Me.lblTit.TabIndex = 17
        Me.lblTit.Text = "Receitas e Despesas do Evento"
        '
        'lblTitDesc
        '
        Me.lblTitDesc.AutoSize = True
        Me.lblTitDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitDesc.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitDesc.Location = New System.Drawing.Point(24, 24)
        Me.lblTitDesc.Name = "lblTitDesc"
        Me.lblTitDesc.Size = New System.Drawing.Size(217, 13)
        Me.lblTitDesc.TabIndex = 18
        Me.lblTitDesc.Text = "Registro das receitas e despesas do evento."
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 88)
        Me.stBar.Name = "stBar"
        Me.stBar.Size = New System.Drawing.Size(2, 2)
        Me.stBar.StatusStrip = Me.stBar_Control
        '
        'stBar_Control
        '
        Me.stBar_Control.AutoSize = False
        Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
        Me.stBar_Control.Dock = System.Windows.Forms.DockStyle.None
        Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 88)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(213, 22)
        Me.stBar_Control.TabIndex = 15
        '
        'stBar_Panel1
        '
        Me.stBar_Panel1.AutoSize = False
        Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel1.DoubleClickEnabled = True
        Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.Name = "stBar_Panel1"
        Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código do Evento"
        '
        'stBar_Panel2
        '
        Me.stBar_Panel2.AutoSize = False
        Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel2.DoubleClickEnabled = True
        Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.Name = "stBar_Panel2"
        Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel2.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "6350" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Denominação do Evento"
        '
        'Grid1
        '
        Me.Grid1.AllowBigSelection = False
        Me.Grid1.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns
        Me.Grid1.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
        Me.Grid1.BackColor = System.Drawing.Color.White
        Me.Grid1.BackColorBkg = System.Drawing.Color.Empty
        Me.Grid1.BackColorFixed = System.Drawing.Color.Empty
        Me.Grid1.BackColorSel = System.Drawing.Color.Empty
        Me.Grid1.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
        Me.Grid1.FixedCols = 0
        Me.Grid1.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
        Me.Grid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Grid1.ForeColorFixed = System.Drawing.Color.Empty
        Me.Grid1.ForeColorSel = System.Drawing.Color.Empty
        Me.Grid1.FormatString = Nothing
        Me.Grid1.GridColor = System.Drawing.Color.Empty
        Me.Grid1.GridColorFixed = System.Drawing.Color.Empty
        Me.Grid1.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.Grid1.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
        Me.Grid1.GridLineWidth = CType(0, Short)
        Me.Grid1.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
        Me.Grid1.Location = New System.Drawing.Point(8, 113)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Redraw = False
        Me.Grid1.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid1.Size = New System.Drawing.Size(509, 173)
        Me.Grid1.TabIndex = 14
        '
        'cmdApura
        '
        Me.cmdApura.BackColor = System.Drawing.SystemColors.Control
        Me.cmdApura.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdApura.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdApura.Location = New System.Drawing.Point(44, 360)
        Me.cmdApura.Name = "cmdApura"
        Me.cmdApura.Size = New System.Drawing.Size(145, 22)
        Me.cmdApura.TabIndex = 0
        Me.cmdApura.Text = "&Apuração Automática"
        Me.cmdApura.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(524, 39)
        Me.CRTBAR1.TabIndex = 19
        '
        'lblRateio
        '
        Me.lblRateio.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.lblRateio.BackColor = System.Drawing.SystemColors.Control
        Me.lblRateio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRateio.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRateio.Location = New System.Drawing.Point(364, 380)
        Me.lblRateio.Name = "lblRateio"
        Me.lblRateio.Size = New System.Drawing.Size(137, 13)
        Me.lblRateio.TabIndex = 13
        Me.lblRateio.Text = "Rateio"
        Me.lblRateio.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Silver
        Me.Label10.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label10.Location = New System.Drawing.Point(264, 380)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(98, 13)
        Me.Label10.TabIndex = 12
        Me.Label10.Text = "Rateio da Despesa"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblNPart
        '
        Me.lblNPart.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.lblNPart.BackColor = System.Drawing.SystemColors.Control
        Me.lblNPart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNPart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblNPart.Location = New System.Drawing.Point(364, 360)
        Me.lblNPart.Name = "lblNPart"
        Me.lblNPart.Size = New System.Drawing.Size(137, 13)
        Me.lblNPart.TabIndex = 11
        Me.lblNPart.Text = "Partic"
        Me.lblNPart.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'llabel9
        '
        Me.llabel9.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.llabel9.AutoSize = True
        Me.llabel9.BackColor = System.Drawing.SystemColors.Window
        Me.llabel9.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.llabel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.llabel9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.llabel9.Location = New System.Drawing.Point(268, 360)
        Me.llabel9.Name = "llabel9"
        Me.llabel9.Size = New System.Drawing.Size(91, 13)
        Me.llabel9.TabIndex = 10
        Me.llabel9.Text = "Nro. Participantes"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 296)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(54, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Despesas"
        '
        'Shape2
        '
        Me.Shape2.Container = Me
        Me.Shape2.Height = 1695.0!
        Me.Shape2.Left = 3720.0!
        Me.Shape2.Name = "Shape2"
        Me.Shape2.Name6 = "Shape2"
        Me.Shape2.ParentForm = Me
        Me.Shape2.Top = 4380.0!
        Me.Shape2.Width = 4035.0!
        '
        'lblSaldo
        '
        Me.lblSaldo.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.lblSaldo.BackColor = System.Drawing.SystemColors.Control
        Me.lblSaldo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSaldo.ForeColor = System.Drawing.Color.Blue
        Me.lblSaldo.Location = New System.Drawing.Point(364, 340)
        Me.lblSaldo.Name = "lblSaldo"
        Me.lblSaldo.Size = New System.Drawing.Size(137, 13)
        Me.lblSaldo.TabIndex = 8
        Me.lblSaldo.Text = "Saldo"
        Me.lblSaldo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblDesp
        '
        Me.lblDesp.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.lblDesp.BackColor = System.Drawing.SystemColors.Control
        Me.lblDesp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDesp.ForeColor = System.Drawing.Color.Black
        Me.lblDesp.Location = New System.Drawing.Point(364, 320)
        Me.lblDesp.Name = "lblDesp"
        Me.lblDesp.Size = New System.Drawing.Size(137, 13)
        Me.lblDesp.TabIndex = 7
        Me.lblDesp.Text = "Desp"
        Me.lblDesp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblRec
        '
        Me.lblRec.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.lblRec.BackColor = System.Drawing.SystemColors.Control
        Me.lblRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRec.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblRec.Location = New System.Drawing.Point(364, 300)
        Me.lblRec.Name = "lblRec"
        Me.lblRec.Size = New System.Drawing.Size(137, 13)
        Me.lblRec.TabIndex = 6
        Me.lblRec.Text = "Rec"
        Me.lblRec.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(328, 340)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Saldo"
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(308, 320)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Despesas"
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(312, 300)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Receitas"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(256, 296)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Resumo"
        '
        'Shape1
        '
        Me.Shape1.Container = Me
        Me.Shape1.Height = 1695.0!
        Me.Shape1.Left = 120.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = 4380.0!
        Me.Shape1.Width = 3435.0!
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.vb6Flat
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(24, 316)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(215, 33)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Apura as Despesas e efetua o Rateio baseado nas informações do Evento"
        '
        'fEventoValores
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(524, 414)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.cmdApura)
        Me.Controls.Add(Me.lblRateio)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblNPart)
        Me.Controls.Add(Me.llabel9)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblSaldo)
        Me.Controls.Add(Me.lblDesp)
        Me.Controls.Add(Me.lblRec)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 80202400
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(64, 58)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fEventoValores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Evento"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitDesc As VBLibrary.VB6Label
    Public WithEvents lblTit As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents cmdApura As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblRateio As VBLibrary.VB6Label
    Public WithEvents Label10 As VBLibrary.VB6Label
    Public WithEvents lblNPart As VBLibrary.VB6Label
    Public WithEvents llabel9 As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Shape2 As VBLibrary.VB6Shape
    Public WithEvents lblSaldo As VBLibrary.VB6Label
    Public WithEvents lblDesp As VBLibrary.VB6Label
    Public WithEvents lblRec As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Shape1 As VBLibrary.VB6Shape
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class f76Conceitos
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		Me.ObjectIsInitializing = True
		InitializeComponent()
		Me.ObjectIsInitializing = False
	End Sub
	
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label12 As VBLibrary.VB6Label
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label1 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Conceitos))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.lblTitulo = New VBLibrary.VB6Label
		Me.Label12 = New VBLibrary.VB6Label
		Me.Grid1 = New VBLibrary.VB6MSFlexGrid
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Label1 = New VBLibrary.VB6Label
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.Color.White
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
		Me.Picture1.Controls.Add(Me.lblTitulo)
		Me.Picture1.Controls.Add(Me.Label12)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(580, 45)
		Me.Picture1.TabIndex = 2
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
		Me.lblTitulo.Size = New System.Drawing.Size(63, 13)
		Me.lblTitulo.TabIndex = 3
		Me.lblTitulo.Text = "Conceitos"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(16, 24)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(295, 13)
		Me.Label12.TabIndex = 4
		Me.Label12.Text = "Cadastro de Conceitos escalonados para uso em avaliações."
		'
		'Grid1
		'
		Me.Grid1.AllowBigSelection = False
		Me.Grid1.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.flexFlat
		Me.Grid1.BackColorBkg = System.Drawing.Color.Empty
		Me.Grid1.BackColorFixed = System.Drawing.Color.Empty
		Me.Grid1.BackColorSel = System.Drawing.Color.Empty
		Me.Grid1.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.flexBorderNone
		Me.Grid1.FixedCols = 0
		Me.Grid1.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.flexFocusNone
		Me.Grid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Grid1.ForeColorFixed = System.Drawing.Color.Empty
		Me.Grid1.ForeColorSel = System.Drawing.Color.Red
		Me.Grid1.FormatString = Nothing
		Me.Grid1.GridColor = System.Drawing.Color.Empty
		Me.Grid1.GridColorFixed = System.Drawing.Color.Empty
		Me.Grid1.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.Grid1.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.flexGridNone
		Me.Grid1.GridLineWidth = CType(0, Short)
		Me.Grid1.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.flexHighlightNever
		Me.Grid1.Location = New System.Drawing.Point(8, 88)
		Me.Grid1.Name = "Grid1"
		Me.Grid1.Redraw = False
		Me.Grid1.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
		Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
		Me.Grid1.Size = New System.Drawing.Size(567, 233)
		Me.Grid1.TabIndex = 1
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(580, 39)
		Me.CRTBAR1.TabIndex = 5
		'
		'Label1
		'
		Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
		Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Blue
		Me.Label1.Location = New System.Drawing.Point(8, 324)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(569, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Os valores MÍNIMO e MÁXIMO representam notas ou pontos numa metodologia de avaliaç" & _
	"ão, a critério do usuário"
		'
		'f76Conceitos
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(580, 349)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Grid1)
		Me.Controls.Add(Me.Label1)
		Me.HelpContextID = 80104000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(20, 56)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.Name = "f76Conceitos"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "8105000"
		Me.Text = "Cadastros"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		
	End Sub
#End Region 
End Class

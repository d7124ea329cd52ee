<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class fTreinVisualizaImport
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
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents cmdEfetiva As VBLibrary.VB6CommandButton
    Public WithEvents grVizImp As VBLibrary.VB6MSFlexGrid
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents lblData As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fTreinVisualizaImport))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.cmdEfetiva = New VBLibrary.VB6CommandButton
        Me.grVizImp = New VBLibrary.VB6MSFlexGrid
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.lblData = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.grVizImp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label4)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(728, 49)
        Me.Picture1.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Visualização e Efetivação"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(24, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(341, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Visualização e efetivação dos participantes de treinamento importados."
        '
        'cmdEfetiva
        '
        Me.cmdEfetiva.BackColor = System.Drawing.SystemColors.Control
        Me.cmdEfetiva.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEfetiva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdEfetiva.Location = New System.Drawing.Point(559, 388)
        Me.cmdEfetiva.Name = "cmdEfetiva"
        Me.cmdEfetiva.Size = New System.Drawing.Size(161, 22)
        Me.cmdEfetiva.TabIndex = 0
        Me.cmdEfetiva.Text = "Gera Lista de Participantes"
        Me.cmdEfetiva.UseVisualStyleBackColor = False
        '
        'grVizImp
        '
        Me.grVizImp.AllowBigSelection = False
        Me.grVizImp.AllowUserResizing = VBLibrary.MSFlexGridLib.AllowUserResizeSettings.Columns
        Me.grVizImp.Appearance = VBLibrary.MSFlexGridLib.AppearanceSettings.Flat
        Me.grVizImp.BackColorBkg = System.Drawing.Color.Empty
        Me.grVizImp.BackColorFixed = System.Drawing.Color.Empty
        Me.grVizImp.BackColorSel = System.Drawing.Color.Empty
        Me.grVizImp.BorderStyle = VBLibrary.MSFlexGridLib.BorderStyleSettings.[None]
        Me.grVizImp.Cols = 7
        Me.grVizImp.FixedCols = 0
        Me.grVizImp.FocusRect = VBLibrary.MSFlexGridLib.FocusRectSettings.Heavy
        Me.grVizImp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVizImp.ForeColorFixed = System.Drawing.Color.Empty
        Me.grVizImp.ForeColorSel = System.Drawing.Color.Empty
        Me.grVizImp.FormatString = Nothing
        Me.grVizImp.GridColor = System.Drawing.Color.Empty
        Me.grVizImp.GridColorFixed = System.Drawing.Color.Empty
        Me.grVizImp.GridLines = VBLibrary.MSFlexGridLib.GridLineSettings.[None]
        Me.grVizImp.GridLinesFixed = VBLibrary.MSFlexGridLib.GridLineSettings.[None]
        Me.grVizImp.GridLineWidth = CType(0, Short)
        Me.grVizImp.HighLight = VBLibrary.MSFlexGridLib.HighLightSettings.WithFocus
        Me.grVizImp.Location = New System.Drawing.Point(8, 94)
        Me.grVizImp.Name = "grVizImp"
        Me.grVizImp.Redraw = False
        Me.grVizImp.Rows = 3
        Me.grVizImp.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.ByRow
        Me.grVizImp.Size = New System.Drawing.Size(711, 285)
        Me.grVizImp.TabIndex = 1
        Me.grVizImp.WordWrap = True
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(728, 39)
        Me.CRTBAR1.TabIndex = 7
        '
        'lblData
        '
        Me.lblData.BackColor = System.Drawing.SystemColors.Control
        Me.lblData.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.lblData.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblData.ForeColor = System.Drawing.Color.Red
        Me.lblData.Location = New System.Drawing.Point(40, 388)
        Me.lblData.Name = "lblData"
        Me.lblData.Size = New System.Drawing.Size(69, 19)
        Me.lblData.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 390)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Data"
        '
        'fTreinVisualizaImport
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(728, 417)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdEfetiva)
        Me.Controls.Add(Me.grVizImp)
        Me.Controls.Add(Me.lblData)
        Me.Controls.Add(Me.Label2)
        Me.HelpContextID = 80207200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(15, 65)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "fTreinVisualizaImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "7201000"
        Me.Text = "Treinamentos"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.grVizImp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fRecursos
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblRecursosDesc As VBLibrary.VB6Label
    Public WithEvents lblRecursos As VBLibrary.VB6Label
    Public WithEvents Grid1 As VBLibrary.VB6MSFlexGrid
    Public WithEvents cmdMovimento As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fRecursos))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblRecursos = New VBLibrary.VB6Label
        Me.lblRecursosDesc = New VBLibrary.VB6Label
        Me.Grid1 = New VBLibrary.VB6MSFlexGrid
        Me.cmdMovimento = New VBLibrary.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb3D
        Me.Picture1.Controls.Add(Me.lblRecursos)
        Me.Picture1.Controls.Add(Me.lblRecursosDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(546, 49)
        Me.Picture1.TabIndex = 2
        '
        'lblRecursos
        '
        Me.lblRecursos.AutoSize = True
        Me.lblRecursos.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecursos.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblRecursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecursos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecursos.Location = New System.Drawing.Point(8, 4)
        Me.lblRecursos.Name = "lblRecursos"
        Me.lblRecursos.Size = New System.Drawing.Size(60, 13)
        Me.lblRecursos.TabIndex = 3
        Me.lblRecursos.Text = "Recursos"
        '
        'lblRecursosDesc
        '
        Me.lblRecursosDesc.AutoSize = True
        Me.lblRecursosDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecursosDesc.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblRecursosDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecursosDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecursosDesc.Location = New System.Drawing.Point(24, 24)
        Me.lblRecursosDesc.Name = "lblRecursosDesc"
        Me.lblRecursosDesc.Size = New System.Drawing.Size(187, 13)
        Me.lblRecursosDesc.TabIndex = 4
        Me.lblRecursosDesc.Text = "Manutenção do cadastro de recursos."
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
        Me.Grid1.Location = New System.Drawing.Point(11, 96)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Redraw = False
        Me.Grid1.ScrollBars = VBLibrary.MSFlexGridLib.ScrollBarsSettings.flexScrollBarVertical
        Me.Grid1.SelectionMode = VBLibrary.MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
        Me.Grid1.Size = New System.Drawing.Size(525, 213)
        Me.Grid1.TabIndex = 1
        '
        'cmdMovimento
        '
        Me.cmdMovimento.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMovimento.Enabled = False
        Me.cmdMovimento.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMovimento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMovimento.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMovimento.Location = New System.Drawing.Point(416, 316)
        Me.cmdMovimento.Name = "cmdMovimento"
        Me.cmdMovimento.Size = New System.Drawing.Size(121, 22)
        Me.cmdMovimento.TabIndex = 0
        Me.cmdMovimento.Text = "&Movimentação"
        Me.cmdMovimento.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(546, 39)
        Me.CRTBAR1.TabIndex = 5
        '
        'fRecursos
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(546, 346)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Grid1)
        Me.Controls.Add(Me.cmdMovimento)
        Me.HelpContextID = 80105000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(56, 87)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "fRecursos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8106000"
        Me.Text = "Cadastros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

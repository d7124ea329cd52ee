<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fHistTreinam
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fHistTreinam))
		Me.Picture1 = New VBLibrary.VB6PictureBox()
		Me.lblTitulo = New VBLibrary.VB6Label()
		Me.Label96 = New VBLibrary.VB6Label()
		Me.TVTrein = New VBLibrary.VB6TreeView()
		Me.CRMATR1 = New CRSelMat80.CRMATR()
		Me.List1 = New VBLibrary.VB6ListBox()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		Me.Label7 = New VBLibrary.VB6Label()
		Me.lblCustoTot = New VBLibrary.VB6Label()
		Me.lblCHTot = New VBLibrary.VB6Label()
		Me.Label6 = New VBLibrary.VB6Label()
		Me.lblCustoExtra = New VBLibrary.VB6Label()
		Me.lblCHExtra = New VBLibrary.VB6Label()
		Me.Label5 = New VBLibrary.VB6Label()
		Me.lblCHPln = New VBLibrary.VB6Label()
		Me.lblCustoPln = New VBLibrary.VB6Label()
		Me.Label4 = New VBLibrary.VB6Label()
		Me.Label1 = New VBLibrary.VB6Label()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.Picture1.Controls.Add(Me.lblTitulo)
		Me.Picture1.Controls.Add(Me.Label96)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(698, 49)
		Me.Picture1.TabIndex = 14
		'
		'lblTitulo
		'
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(155, 13)
		Me.lblTitulo.TabIndex = 16
		Me.lblTitulo.Text = "Histórico de Treinamentos"
		'
		'Label96
		'
		Me.Label96.AutoSize = True
		Me.Label96.BackColor = System.Drawing.SystemColors.Control
		Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label96.Location = New System.Drawing.Point(28, 24)
		Me.Label96.Name = "Label96"
		Me.Label96.Size = New System.Drawing.Size(171, 13)
		Me.Label96.TabIndex = 15
		Me.Label96.Text = "Consulta histórico de treinamentos."
		'
		'TVTrein
		'
		Me.TVTrein.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TVTrein.Indent = 38
		Me.TVTrein.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.TVTrein.Location = New System.Drawing.Point(8, 172)
		Me.TVTrein.Name = "TVTrein"
		Me.TVTrein.ShowRootLines = False
		Me.TVTrein.Size = New System.Drawing.Size(341, 301)
		Me.TVTrein.TabIndex = 13
		'
		'CRMATR1
		'
		Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
		Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRMATR1.Location = New System.Drawing.Point(3, 92)
		Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
		Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
		Me.CRMATR1.Name = "CRMATR1"
		Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
		Me.CRMATR1.Size = New System.Drawing.Size(686, 76)
		Me.CRMATR1.TabIndex = 12
		'
		'List1
		'
		Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.List1.Location = New System.Drawing.Point(359, 172)
		Me.List1.Name = "List1"
		Me.List1.Size = New System.Drawing.Size(329, 186)
		Me.List1.TabIndex = 0
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(698, 39)
		Me.CRTBAR1.TabIndex = 17
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(632, 276)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(31, 13)
		Me.Label7.TabIndex = 11
		Me.Label7.Text = "Total"
		'
		'lblCustoTot
		'
		Me.lblCustoTot.BackColor = System.Drawing.SystemColors.Control
		Me.lblCustoTot.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.lblCustoTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustoTot.ForeColor = System.Drawing.Color.Blue
		Me.lblCustoTot.Location = New System.Drawing.Point(604, 416)
		Me.lblCustoTot.Name = "lblCustoTot"
		Me.lblCustoTot.Size = New System.Drawing.Size(81, 17)
		Me.lblCustoTot.TabIndex = 10
		Me.lblCustoTot.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCHTot
		'
		Me.lblCHTot.BackColor = System.Drawing.SystemColors.Control
		Me.lblCHTot.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.lblCHTot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCHTot.ForeColor = System.Drawing.Color.Blue
		Me.lblCHTot.Location = New System.Drawing.Point(604, 440)
		Me.lblCHTot.Name = "lblCHTot"
		Me.lblCHTot.Size = New System.Drawing.Size(81, 17)
		Me.lblCHTot.TabIndex = 9
		Me.lblCHTot.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(524, 364)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(45, 13)
		Me.Label6.TabIndex = 8
		Me.Label6.Text = "Suplem."
		'
		'lblCustoExtra
		'
		Me.lblCustoExtra.BackColor = System.Drawing.SystemColors.Control
		Me.lblCustoExtra.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.lblCustoExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustoExtra.ForeColor = System.Drawing.Color.Blue
		Me.lblCustoExtra.Location = New System.Drawing.Point(516, 384)
		Me.lblCustoExtra.Name = "lblCustoExtra"
		Me.lblCustoExtra.Size = New System.Drawing.Size(81, 17)
		Me.lblCustoExtra.TabIndex = 7
		Me.lblCustoExtra.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCHExtra
		'
		Me.lblCHExtra.BackColor = System.Drawing.SystemColors.Control
		Me.lblCHExtra.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.lblCHExtra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCHExtra.ForeColor = System.Drawing.Color.Blue
		Me.lblCHExtra.Location = New System.Drawing.Point(516, 408)
		Me.lblCHExtra.Name = "lblCHExtra"
		Me.lblCHExtra.Size = New System.Drawing.Size(81, 17)
		Me.lblCHExtra.TabIndex = 6
		Me.lblCHExtra.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(436, 364)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(68, 13)
		Me.Label5.TabIndex = 5
		Me.Label5.Text = "Pelos Planos"
		'
		'lblCHPln
		'
		Me.lblCHPln.BackColor = System.Drawing.SystemColors.Control
		Me.lblCHPln.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.lblCHPln.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCHPln.ForeColor = System.Drawing.Color.Blue
		Me.lblCHPln.Location = New System.Drawing.Point(428, 408)
		Me.lblCHPln.Name = "lblCHPln"
		Me.lblCHPln.Size = New System.Drawing.Size(81, 17)
		Me.lblCHPln.TabIndex = 4
		Me.lblCHPln.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'lblCustoPln
		'
		Me.lblCustoPln.BackColor = System.Drawing.SystemColors.Control
		Me.lblCustoPln.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
		Me.lblCustoPln.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblCustoPln.ForeColor = System.Drawing.Color.Blue
		Me.lblCustoPln.Location = New System.Drawing.Point(428, 384)
		Me.lblCustoPln.Name = "lblCustoPln"
		Me.lblCustoPln.Size = New System.Drawing.Size(81, 17)
		Me.lblCustoPln.TabIndex = 3
		Me.lblCustoPln.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(353, 408)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(72, 13)
		Me.Label4.TabIndex = 2
		Me.Label4.Text = "Carga Horária"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(358, 384)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(67, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Investimento"
		'
		'fHistTreinam
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(698, 485)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.TVTrein)
		Me.Controls.Add(Me.CRMATR1)
		Me.Controls.Add(Me.List1)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.lblCustoTot)
		Me.Controls.Add(Me.lblCHTot)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.lblCustoExtra)
		Me.Controls.Add(Me.lblCHExtra)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.lblCHPln)
		Me.Controls.Add(Me.lblCustoPln)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 80204000
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, -3)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "fHistTreinam"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Histórico de Treinamentos"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents TVTrein As VBLibrary.VB6TreeView
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents lblCustoTot As VBLibrary.VB6Label
	Public WithEvents lblCHTot As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents lblCustoExtra As VBLibrary.VB6Label
	Public WithEvents lblCHExtra As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents lblCHPln As VBLibrary.VB6Label
	Public WithEvents lblCustoPln As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
#End Region 
End Class

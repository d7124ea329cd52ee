<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fConceitoEdita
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
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents cbConc As VBLibrary.VB6ComboBox
	Public WithEvents txNMax As VBLibrary.VB6TextBox
	Public WithEvents txNMin As VBLibrary.VB6TextBox
	Public WithEvents txDesc As VBLibrary.VB6TextBox
	Public WithEvents txCdConc As VBLibrary.VB6TextBox
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label7 As VBLibrary.VB6Label
	Public WithEvents Shape1 As VBLibrary.VB6Shape
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fConceitoEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.cbConc = New VBLibrary.VB6ComboBox()
        Me.txNMax = New VBLibrary.VB6TextBox()
        Me.txNMin = New VBLibrary.VB6TextBox()
        Me.txDesc = New VBLibrary.VB6TextBox()
        Me.txCdConc = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Shape1 = New VBLibrary.VB6Shape()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(271, 49)
        Me.Picture1.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(209, 13)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "Manutenção Cadastro de Conceitos"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(24, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(193, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Manutenção do cadastro de conceitos."
        '
        'cbConc
        '
        Me.cbConc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbConc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cbConc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbConc.Location = New System.Drawing.Point(12, 152)
        Me.cbConc.Name = "cbConc"
        Me.cbConc.Size = New System.Drawing.Size(213, 21)
        Me.cbConc.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbConc.TabIndex = 11
        '
        'txNMax
        '
        Me.txNMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNMax.Location = New System.Drawing.Point(68, 232)
        Me.txNMax.Name = "txNMax"
        Me.txNMax.Size = New System.Drawing.Size(57, 20)
        Me.txNMax.TabIndex = 3
        '
        'txNMin
        '
        Me.txNMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNMin.Location = New System.Drawing.Point(68, 208)
        Me.txNMin.Name = "txNMin"
        Me.txNMin.Size = New System.Drawing.Size(57, 20)
        Me.txNMin.TabIndex = 2
        '
        'txDesc
        '
        Me.txDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDesc.Location = New System.Drawing.Point(64, 108)
        Me.txDesc.MaxLength = 15
        Me.txDesc.Name = "txDesc"
        Me.txDesc.Size = New System.Drawing.Size(193, 20)
        Me.txDesc.TabIndex = 1
        '
        'txCdConc
        '
        Me.txCdConc.Enabled = False
        Me.txCdConc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdConc.Location = New System.Drawing.Point(12, 108)
        Me.txCdConc.MaxLength = 2
        Me.txCdConc.Name = "txCdConc"
        Me.txCdConc.Size = New System.Drawing.Size(41, 20)
        Me.txCdConc.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(271, 39)
        Me.CRTBAR1.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(8, 136)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "Escala"
        '
        'Shape1
        '
        Me.Shape1.Container = Me
        Me.Shape1.Height = 1455.0!
        Me.Shape1.Left = 180.0!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = 2760.0!
        Me.Shape1.Width = 3195.0!
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(23, 235)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(43, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Máximo"
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(24, 211)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Mínimo"
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(88, 188)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "(Notas ou Pontos)"
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(62, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Conceito"
        '
        'Label1
        '
        Me.Label1.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Window
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label1.Location = New System.Drawing.Point(10, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Código"
        '
        'Label3
        '
        Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(20, 188)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Avaliação"
        '
        'fConceitoEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(271, 298)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cbConc)
        Me.Controls.Add(Me.txNMax)
        Me.Controls.Add(Me.txNMin)
        Me.Controls.Add(Me.txDesc)
        Me.Controls.Add(Me.txCdConc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.HelpContextID = 80104100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(131, 92)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fConceitoEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Inclui/Edita Conceito"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fContaTreinamEdita
	Inherits VBLibrary.VB6Form
 	
	<System.Diagnostics.DebuggerNonUserCode()> _
 	Protected Overloads Overrides Sub Dispose( ByVal disposing As Boolean )
		Try 
			If disposing Then
				If Not (components Is Nothing) Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	
	Private components As System.ComponentModel.IContainer
	
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fContaTreinamEdita))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label9 = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.frTipo = New VBLibrary.VB6Frame
		Me.opTipo_001 = New VBLibrary.VB6OptionButton
		Me.opTipo_000 = New VBLibrary.VB6OptionButton
		Me.txDescricao = New VBLibrary.VB6TextBox
		Me.txNroLancamento = New VBLibrary.VB6TextBox
		Me.txContaContabil = New VBLibrary.VB6TextBox
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Label2 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		Me.Label8 = New VBLibrary.VB6Label
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.frTipo.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbBSSolid
		Me.Picture1.Controls.Add(Me.Label9)
		Me.Picture1.Controls.Add(Me.Label3)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(356, 49)
		Me.Picture1.TabIndex = 9
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(8, 4)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(194, 13)
		Me.Label9.TabIndex = 10
		Me.Label9.Text = "Manutenção Contas Treinamento"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(24, 24)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(234, 13)
		Me.Label3.TabIndex = 11
		Me.Label3.Text = "Manutenção do cadastro de contas treinamento"
		'
		'frTipo
		'
		Me.frTipo.BackColor = System.Drawing.SystemColors.Control
		Me.frTipo.Controls.Add(Me.opTipo_001)
		Me.frTipo.Controls.Add(Me.opTipo_000)
		Me.frTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frTipo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frTipo.Location = New System.Drawing.Point(8, 172)
		Me.frTipo.Name = "frTipo"
		Me.frTipo.Size = New System.Drawing.Size(185, 41)
		Me.frTipo.TabIndex = 7
		Me.frTipo.TabStop = False
		Me.frTipo.Text = "Tipo de Conta"
		'
		'opTipo_001
		'
		Me.opTipo_001.BackColor = System.Drawing.SystemColors.Control
		Me.opTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTipo_001.Location = New System.Drawing.Point(104, 19)
		Me.opTipo_001.Name = "opTipo_001"
		Me.opTipo_001.Size = New System.Drawing.Size(75, 16)
		Me.opTipo_001.TabIndex = 8
		Me.opTipo_001.TabStop = True
		Me.opTipo_001.Text = "Despesa"
		Me.opTipo_001.UseVisualStyleBackColor = False
		'
		'opTipo_000
		'
		Me.opTipo_000.BackColor = System.Drawing.SystemColors.Control
		Me.opTipo_000.Checked = True
		Me.opTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.opTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.opTipo_000.Location = New System.Drawing.Point(12, 19)
		Me.opTipo_000.Name = "opTipo_000"
		Me.opTipo_000.Size = New System.Drawing.Size(71, 16)
		Me.opTipo_000.TabIndex = 2
		Me.opTipo_000.TabStop = True
		Me.opTipo_000.Text = "Receita"
		Me.opTipo_000.UseVisualStyleBackColor = False
		'
		'txDescricao
		'
		Me.txDescricao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txDescricao.Location = New System.Drawing.Point(8, 148)
		Me.txDescricao.MaxLength = 40
		Me.txDescricao.Name = "txDescricao"
		Me.txDescricao.Size = New System.Drawing.Size(337, 20)
		Me.txDescricao.TabIndex = 1
		'
		'txNroLancamento
		'
		Me.txNroLancamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txNroLancamento.Location = New System.Drawing.Point(8, 108)
		Me.txNroLancamento.MaxLength = 4
		Me.txNroLancamento.Name = "txNroLancamento"
		Me.txNroLancamento.Size = New System.Drawing.Size(85, 20)
		Me.txNroLancamento.TabIndex = 0
		'
		'txContaContabil
		'
		Me.txContaContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txContaContabil.Location = New System.Drawing.Point(8, 236)
		Me.txContaContabil.MaxLength = 17
		Me.txContaContabil.Name = "txContaContabil"
		Me.txContaContabil.Size = New System.Drawing.Size(147, 20)
		Me.txContaContabil.TabIndex = 3
		Me.txContaContabil.TabStop = False
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(356, 39)
		Me.CRTBAR1.TabIndex = 12
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(5, 132)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(55, 13)
		Me.Label2.TabIndex = 6
		Me.Label2.Text = "Descrição"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(5, 220)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(76, 13)
		Me.Label1.TabIndex = 5
		Me.Label1.Text = "Conta Contábil"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(5, 92)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(73, 13)
		Me.Label8.TabIndex = 4
		Me.Label8.Text = "Nro. da Conta"
		'
		'fContaTreinamEdita
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(356, 265)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.frTipo)
		Me.Controls.Add(Me.txDescricao)
		Me.Controls.Add(Me.txNroLancamento)
		Me.Controls.Add(Me.txContaContabil)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.Label8)
		Me.HelpContextID = 80107100
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, -3)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "fContaTreinamEdita"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Tag = "8302000"
		Me.Text = "Edição Contas Treinamento"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(false)
		Me.Picture1.PerformLayout
		Me.frTipo.ResumeLayout(false)
		CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
		Me.ResumeLayout(false)
		Me.PerformLayout

	End Sub
	Public opTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents frTipo As VBLibrary.VB6Frame
	Public WithEvents opTipo_001 As VBLibrary.VB6OptionButton
	Public WithEvents opTipo_000 As VBLibrary.VB6OptionButton
	Public WithEvents txDescricao As VBLibrary.VB6TextBox
	Public WithEvents txNroLancamento As VBLibrary.VB6TextBox
	Public WithEvents txContaContabil As VBLibrary.VB6TextBox
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
End Class

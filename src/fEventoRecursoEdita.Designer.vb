<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fEventoRecursoEdita
#Region "Windows Form Designer generated code "
	Public optTipo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents lblTit As VBLibrary.VB6Label
	Public WithEvents lblTitDesc As VBLibrary.VB6Label
	Public WithEvents optTipo_000 As VBLibrary.VB6OptionButton
	Public WithEvents optTipo_001 As VBLibrary.VB6OptionButton
	Public WithEvents cmdPlst As VBLibrary.VB6CommandButton
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents txCdRec As VBLibrary.VB6TextBox
	Public WithEvents txDescRec As VBLibrary.VB6TextBox
	Public WithEvents txQtd As VBLibrary.VB6TextBox
	Public WithEvents txFatorUso As VBLibrary.VB6TextBox
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Shape1 As VBLibrary.VB6Shape
	Public WithEvents lblPreco As VBLibrary.VB6Label
	Public WithEvents lblDisp As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Private components As System.ComponentModel.IContainer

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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fEventoRecursoEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTit = New VBLibrary.VB6Label
        Me.lblTitDesc = New VBLibrary.VB6Label
        Me.optTipo_000 = New VBLibrary.VB6OptionButton
        Me.optTipo_001 = New VBLibrary.VB6OptionButton
        Me.cmdPlst = New VBLibrary.VB6CommandButton
        Me.PL1 = New CRPLst80.PL
        Me.txCdRec = New VBLibrary.VB6TextBox
        Me.txDescRec = New VBLibrary.VB6TextBox
        Me.txQtd = New VBLibrary.VB6TextBox
        Me.txFatorUso = New VBLibrary.VB6TextBox
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Shape1 = New VBLibrary.VB6Shape
        Me.lblPreco = New VBLibrary.VB6Label
        Me.lblDisp = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTit)
        Me.Picture1.Controls.Add(Me.lblTitDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(436, 49)
        Me.Picture1.TabIndex = 13
        '
        'lblTit
        '
        Me.lblTit.AutoSize = True
        Me.lblTit.BackColor = System.Drawing.SystemColors.Control
        Me.lblTit.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTit.Location = New System.Drawing.Point(8, 4)
        Me.lblTit.Name = "lblTit"
        Me.lblTit.Size = New System.Drawing.Size(177, 13)
        Me.lblTit.TabIndex = 15
        Me.lblTit.Text = "Recursos alocados ao Evento"
        '
        'lblTitDesc
        '
        Me.lblTitDesc.AutoSize = True
        Me.lblTitDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitDesc.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitDesc.Location = New System.Drawing.Point(24, 24)
        Me.lblTitDesc.Name = "lblTitDesc"
        Me.lblTitDesc.Size = New System.Drawing.Size(152, 13)
        Me.lblTitDesc.TabIndex = 14
        Me.lblTitDesc.Text = "Recursos alocados ao evento."
        '
        'optTipo_000
        '
        Me.optTipo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_000.Location = New System.Drawing.Point(254, 94)
        Me.optTipo_000.Name = "optTipo_000"
        Me.optTipo_000.Size = New System.Drawing.Size(81, 17)
        Me.optTipo_000.TabIndex = 12
        Me.optTipo_000.TabStop = True
        Me.optTipo_000.Text = "Consumo"
        Me.optTipo_000.UseVisualStyleBackColor = False
        '
        'optTipo_001
        '
        Me.optTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_001.Location = New System.Drawing.Point(342, 94)
        Me.optTipo_001.Name = "optTipo_001"
        Me.optTipo_001.Size = New System.Drawing.Size(77, 17)
        Me.optTipo_001.TabIndex = 11
        Me.optTipo_001.TabStop = True
        Me.optTipo_001.Text = "Reusável"
        Me.optTipo_001.UseVisualStyleBackColor = False
        '
        'cmdPlst
        '
        Me.cmdPlst.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlst.DisabledPicture = CType(resources.GetObject("cmdPlst.DisabledPicture"), System.Drawing.Image)
        Me.cmdPlst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlst.Location = New System.Drawing.Point(206, 92)
        Me.cmdPlst.Name = "cmdPlst"
        Me.cmdPlst.Picture = CType(resources.GetObject("cmdPlst.Picture"), System.Drawing.Image)
        Me.cmdPlst.Size = New System.Drawing.Size(25, 22)
        Me.cmdPlst.TabIndex = 10
        Me.cmdPlst.Text = "..."
        Me.cmdPlst.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(8, 144)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 14
        '
        'txCdRec
        '
        Me.txCdRec.Enabled = False
        Me.txCdRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdRec.Location = New System.Drawing.Point(124, 93)
        Me.txCdRec.MaxLength = 8
        Me.txCdRec.Name = "txCdRec"
        Me.txCdRec.Size = New System.Drawing.Size(77, 20)
        Me.txCdRec.TabIndex = 3
        '
        'txDescRec
        '
        Me.txDescRec.Enabled = False
        Me.txDescRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescRec.Location = New System.Drawing.Point(124, 124)
        Me.txDescRec.MaxLength = 30
        Me.txDescRec.Name = "txDescRec"
        Me.txDescRec.Size = New System.Drawing.Size(297, 20)
        Me.txDescRec.TabIndex = 2
        '
        'txQtd
        '
        Me.txQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtd.Location = New System.Drawing.Point(124, 156)
        Me.txQtd.MaxLength = 12
        Me.txQtd.Name = "txQtd"
        Me.txQtd.Size = New System.Drawing.Size(117, 20)
        Me.txQtd.TabIndex = 1
        '
        'txFatorUso
        '
        Me.txFatorUso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txFatorUso.Location = New System.Drawing.Point(124, 188)
        Me.txFatorUso.MaxLength = 12
        Me.txFatorUso.Name = "txFatorUso"
        Me.txFatorUso.Size = New System.Drawing.Size(117, 20)
        Me.txFatorUso.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(436, 39)
        Me.CRTBAR1.TabIndex = 16
        '
        'Shape1
        '
        Me.Shape1.Container = Me
        Me.Shape1.Height = 855
        Me.Shape1.Left = 3780
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = 2280
        Me.Shape1.Width = 2535
        '
        'lblPreco
        '
        Me.lblPreco.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.lblPreco.AutoSize = True
        Me.lblPreco.BackColor = System.Drawing.SystemColors.Window
        Me.lblPreco.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblPreco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPreco.ForeColor = System.Drawing.Color.Blue
        Me.lblPreco.Location = New System.Drawing.Point(260, 191)
        Me.lblPreco.Name = "lblPreco"
        Me.lblPreco.Size = New System.Drawing.Size(35, 13)
        Me.lblPreco.TabIndex = 9
        Me.lblPreco.Text = "Preço"
        '
        'lblDisp
        '
        Me.lblDisp.Appearance = VBLibrary.VB6AppearanceConstants.vbAppearFlat
        Me.lblDisp.AutoSize = True
        Me.lblDisp.BackColor = System.Drawing.SystemColors.Window
        Me.lblDisp.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblDisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisp.ForeColor = System.Drawing.Color.Blue
        Me.lblDisp.Location = New System.Drawing.Point(260, 159)
        Me.lblDisp.Name = "lblDisp"
        Me.lblDisp.Size = New System.Drawing.Size(56, 13)
        Me.lblDisp.TabIndex = 8
        Me.lblDisp.Text = "Disponivel"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(23, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Código do Recurso"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(66, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Descrição"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(59, 159)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Quantidade"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(42, 191)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "% de Utilização"
        '
        'fEventoRecursoEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(436, 224)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.optTipo_000)
        Me.Controls.Add(Me.optTipo_001)
        Me.Controls.Add(Me.cmdPlst)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txCdRec)
        Me.Controls.Add(Me.txDescRec)
        Me.Controls.Add(Me.txQtd)
        Me.Controls.Add(Me.txFatorUso)
        Me.Controls.Add(Me.lblPreco)
        Me.Controls.Add(Me.lblDisp)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.HelpContextID = 80202310
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(130, 114)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fEventoRecursoEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edita/Inclui Recurso do Evento"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Shape1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

Imports VB6 = VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76RelatTreinExtraPlanoB
#Region "Windows Form Designer generated code "
	Public cmdPLst As VB6.VB6ControlArray(Of VB6.VB6CommandButton)
	Public WithEvents Picture1 As VB6.VB6PictureBox
	Public WithEvents Label12 As VB6.VB6Label
	Public WithEvents lblTitulo As VB6.VB6Label
	Public WithEvents Frame1 As VB6.VB6Frame
	Public WithEvents txLotacF As VB6.VB6TextBox
	Public WithEvents cmdPLst_001 As VB6.VB6CommandButton
	Public WithEvents txLotacI As VB6.VB6TextBox
	Public WithEvents cmdPLst_000 As VB6.VB6CommandButton
	Public WithEvents lblLotacFinal As VB6.VB6Label
	Public WithEvents lblLotacInicial As VB6.VB6Label
	Public WithEvents Label4 As VB6.VB6Label
	Public WithEvents Label2 As VB6.VB6Label
	Public WithEvents Frame2 As VB6.VB6Frame
	Public WithEvents txeDataInicio As VB6.VB6MaskEdBox
	Public WithEvents txeDataFinal As VB6.VB6MaskEdBox
	Public WithEvents Label3 As VB6.VB6Label
	Public WithEvents Label1 As VB6.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR

	'Requerido ao Designer Windows Form
	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub

	'OBSERVACAO: o procedimento a seguir ? exigido ao Windows Form Designer
	'Pode ser modificado usando o Windows Form Designer.
	'N?o o modifique usando o editor de c?digo.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76RelatTreinExtraPlanoB))
		Me.Picture1 = New VB6.VB6PictureBox()
		Me.lblTitulo = New VB6.VB6Label()
		Me.Label12 = New VB6.VB6Label()
		Me.Frame1 = New VB6.VB6Frame()
		Me.txLotacF = New VB6.VB6TextBox()
		Me.cmdPLst_001 = New VB6.VB6CommandButton()
		Me.txLotacI = New VB6.VB6TextBox()
		Me.cmdPLst_000 = New VB6.VB6CommandButton()
		Me.lblLotacFinal = New VB6.VB6Label()
		Me.lblLotacInicial = New VB6.VB6Label()
		Me.Label4 = New VB6.VB6Label()
		Me.Label2 = New VB6.VB6Label()
		Me.Frame2 = New VB6.VB6Frame()
		Me.txeDataInicio = New VB6.VB6MaskEdBox()
		Me.txeDataFinal = New VB6.VB6MaskEdBox()
		Me.Label3 = New VB6.VB6Label()
		Me.Label1 = New VB6.VB6Label()
		Me.PL1 = New CRPLst80.PL()
		Me.CRTBAR1 = New CRToolBar80.CRTBAR()
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame2.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.Color.White
		Me.Picture1.BorderStyle = VB6.VB6BorderStyleConstants.FixedSingle
		Me.Picture1.Controls.Add(Me.lblTitulo)
		Me.Picture1.Controls.Add(Me.Label12)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(418, 45)
		Me.Picture1.TabIndex = 14
		'
		'lblTitulo
		'
		Me.lblTitulo.AutoSize = True
		Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
		Me.lblTitulo.BackStyle = VB6.VB6BackStyleConstants.Transparent
		Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
		Me.lblTitulo.Name = "lblTitulo"
		Me.lblTitulo.Size = New System.Drawing.Size(152, 13)
		Me.lblTitulo.TabIndex = 15
		Me.lblTitulo.Text = "Treinamentos Extra-Plano"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.BackStyle = VB6.VB6BackStyleConstants.Transparent
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(16, 24)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(319, 13)
		Me.Label12.TabIndex = 16
		Me.Label12.Text = "Relatório de treinamentos não previstos no Plano de Capacitação."
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.txLotacF)
		Me.Frame1.Controls.Add(Me.cmdPLst_001)
		Me.Frame1.Controls.Add(Me.txLotacI)
		Me.Frame1.Controls.Add(Me.cmdPLst_000)
		Me.Frame1.Controls.Add(Me.lblLotacFinal)
		Me.Frame1.Controls.Add(Me.lblLotacInicial)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(8, 152)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(401, 101)
		Me.Frame1.TabIndex = 9
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Intervalo de lotações para seleção:"
		'
		'txLotacF
		'
		Me.txLotacF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLotacF.Location = New System.Drawing.Point(12, 72)
		Me.txLotacF.MaxLength = 17
		Me.txLotacF.Name = "txLotacF"
		Me.txLotacF.Size = New System.Drawing.Size(133, 20)
		Me.txLotacF.TabIndex = 3
		'
		'cmdPLst_001
		'
		Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_001.Location = New System.Drawing.Point(148, 71)
		Me.cmdPLst_001.Name = "cmdPLst_001"
		Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
		Me.cmdPLst_001.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_001.TabIndex = 5
		Me.cmdPLst_001.Text = "..."
		Me.cmdPLst_001.UseVisualStyleBackColor = False
		'
		'txLotacI
		'
		Me.txLotacI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txLotacI.Location = New System.Drawing.Point(12, 32)
		Me.txLotacI.MaxLength = 17
		Me.txLotacI.Name = "txLotacI"
		Me.txLotacI.Size = New System.Drawing.Size(133, 20)
		Me.txLotacI.TabIndex = 2
		'
		'cmdPLst_000
		'
		Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPLst_000.Location = New System.Drawing.Point(148, 31)
		Me.cmdPLst_000.Name = "cmdPLst_000"
		Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
		Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
		Me.cmdPLst_000.TabIndex = 4
		Me.cmdPLst_000.Text = "..."
		Me.cmdPLst_000.UseVisualStyleBackColor = False
		'
		'lblLotacFinal
		'
		Me.lblLotacFinal.BackColor = System.Drawing.SystemColors.Control
		Me.lblLotacFinal.BackStyle = VB6.VB6BackStyleConstants.Transparent
		Me.lblLotacFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLotacFinal.ForeColor = System.Drawing.Color.Blue
		Me.lblLotacFinal.Location = New System.Drawing.Point(174, 76)
		Me.lblLotacFinal.Name = "lblLotacFinal"
		Me.lblLotacFinal.Size = New System.Drawing.Size(221, 13)
		Me.lblLotacFinal.TabIndex = 13
		Me.lblLotacFinal.Text = "LotacFinal"
		'
		'lblLotacInicial
		'
		Me.lblLotacInicial.BackColor = System.Drawing.SystemColors.Control
		Me.lblLotacInicial.BackStyle = VB6.VB6BackStyleConstants.Transparent
		Me.lblLotacInicial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblLotacInicial.ForeColor = System.Drawing.Color.Blue
		Me.lblLotacInicial.Location = New System.Drawing.Point(174, 36)
		Me.lblLotacInicial.Name = "lblLotacInicial"
		Me.lblLotacInicial.Size = New System.Drawing.Size(217, 13)
		Me.lblLotacInicial.TabIndex = 12
		Me.lblLotacInicial.Text = "LotacInicial"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.BackStyle = VB6.VB6BackStyleConstants.Transparent
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(10, 56)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(71, 13)
		Me.Label4.TabIndex = 11
		Me.Label4.Text = "Lotação Final"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.BackStyle = VB6.VB6BackStyleConstants.Transparent
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(10, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(76, 13)
		Me.Label2.TabIndex = 10
		Me.Label2.Text = "Lotação Inicial"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.txeDataInicio)
		Me.Frame2.Controls.Add(Me.txeDataFinal)
		Me.Frame2.Controls.Add(Me.Label3)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(8, 88)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(401, 57)
		Me.Frame2.TabIndex = 6
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Intervalo de datas para seleção de Eventos:"
		'
		'txeDataInicio
		'
		Me.txeDataInicio.AllowPromptAsInput = False
		Me.txeDataInicio.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataInicio.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataInicio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataInicio.HidePromptOnLeave = True
		Me.txeDataInicio.Location = New System.Drawing.Point(80, 24)
		Me.txeDataInicio.Name = "txeDataInicio"
		Me.txeDataInicio.ResetOnPrompt = False
		Me.txeDataInicio.ResetOnSpace = False
		Me.txeDataInicio.Size = New System.Drawing.Size(81, 20)
		Me.txeDataInicio.TabIndex = 0
		Me.txeDataInicio.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'txeDataFinal
		'
		Me.txeDataFinal.AllowPromptAsInput = False
		Me.txeDataFinal.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
		Me.txeDataFinal.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
		Me.txeDataFinal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txeDataFinal.HidePromptOnLeave = True
		Me.txeDataFinal.Location = New System.Drawing.Point(256, 24)
		Me.txeDataFinal.Name = "txeDataFinal"
		Me.txeDataFinal.ResetOnPrompt = False
		Me.txeDataFinal.ResetOnSpace = False
		Me.txeDataFinal.Size = New System.Drawing.Size(81, 20)
		Me.txeDataFinal.TabIndex = 1
		Me.txeDataFinal.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
		'
		'Label3
		'
		Me.Label3.Appearance = VB6.VB6AppearanceConstants.Flat
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Window
		Me.Label3.BackStyle = VB6.VB6BackStyleConstants.Transparent
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label3.Location = New System.Drawing.Point(230, 27)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(23, 13)
		Me.Label3.TabIndex = 8
		Me.Label3.Text = "Até"
		'
		'Label1
		'
		Me.Label1.Appearance = VB6.VB6AppearanceConstants.Flat
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Window
		Me.Label1.BackStyle = VB6.VB6BackStyleConstants.Transparent
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.Label1.Location = New System.Drawing.Point(56, 27)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(21, 13)
		Me.Label1.TabIndex = 7
		Me.Label1.Text = "De"
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(16, 244)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 15
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VB6.VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(418, 39)
		Me.CRTBAR1.TabIndex = 17
		'
		'f76RelatTreinExtraPlanoB
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
		Me.ClientSize = New System.Drawing.Size(418, 265)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.PL1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(139, 65)
		Me.MaxButton = False
		Me.MDIChild = True
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "f76RelatTreinExtraPlanoB"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Relatórios"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class

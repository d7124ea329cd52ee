Imports VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fARFichaDetalhe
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

    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents TWFicha As VBLibrary.VB6TreeView
	Public WithEvents frEdicao As VBLibrary.VB6Frame
	Public WithEvents txOrdem As VBLibrary.VB6TextBox
	Public WithEvents cmdPlist As VBLibrary.VB6CommandButton
	Public WithEvents txCodQuestao As VBLibrary.VB6TextBox
	Public WithEvents lblTexto As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
	Public WithEvents stBar As VBLibrary.VB6StatusBar
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
	Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fARFichaDetalhe))
		Me.Picture1 = New VBLibrary.VB6PictureBox
		Me.Label5 = New VBLibrary.VB6Label
		Me.Label6 = New VBLibrary.VB6Label
		Me.TWFicha = New VBLibrary.VB6TreeView
		Me.frEdicao = New VBLibrary.VB6Frame
		Me.txOrdem = New VBLibrary.VB6TextBox
		Me.cmdPlist = New VBLibrary.VB6CommandButton
		Me.txCodQuestao = New VBLibrary.VB6TextBox
		Me.lblTexto = New VBLibrary.VB6Label
		Me.Label3 = New VBLibrary.VB6Label
		Me.Label2 = New VBLibrary.VB6Label
		Me.PL1 = New CRPLst80.PL
		Me.stBar = New VBLibrary.VB6StatusBar
		Me.stBar_Control = New System.Windows.Forms.StatusStrip
		Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
		Me.CRTBAR1 = New CRToolBar80.CRTBAR
		Me.Label4 = New VBLibrary.VB6Label
		Me.Label1 = New VBLibrary.VB6Label
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Picture1.SuspendLayout()
		Me.frEdicao.SuspendLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.stBar_Control.SuspendLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Picture1
		'
		Me.Picture1.AutoRedraw = True
		Me.Picture1.AutoSize = True
		Me.Picture1.BackColor = System.Drawing.SystemColors.Window
		Me.Picture1.BorderStyle = CType(VB6BorderStyleConstants.vbFixedSingle, VBLibrary.VB6BorderStyleConstants)
		Me.Picture1.Controls.Add(Me.Label5)
		Me.Picture1.Controls.Add(Me.Label6)
		Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Picture1.Location = New System.Drawing.Point(0, 0)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(663, 49)
		Me.Picture1.TabIndex = 11
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.BackStyle = CType(VB6BackStyleConstants.vbTransparent, VBLibrary.VB6BackStyleConstants)
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 4)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(238, 13)
		Me.Label5.TabIndex = 13
		Me.Label5.Text = "Ficha de Avaliação de Reação - Detalhe"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.BackStyle = CType(VB6BackStyleConstants.vbTransparent, VBLibrary.VB6BackStyleConstants)
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(24, 24)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(269, 13)
		Me.Label6.TabIndex = 12
		Me.Label6.Text = "Cadastro de questões da ficha de avaliação de reação."
		'
		'TWFicha
		'
		Me.TWFicha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TWFicha.Indent = 38
		Me.TWFicha.LabelEdit = MSComctlLib.LabelEditConstants.tvwAutomatic
		Me.TWFicha.Location = New System.Drawing.Point(8, 132)
		Me.TWFicha.Name = "TWFicha"
		Me.TWFicha.ShowRootLines = False
		Me.TWFicha.Size = New System.Drawing.Size(649, 233)
		Me.TWFicha.TabIndex = 10
		'
		'frEdicao
		'
		Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
		Me.frEdicao.Controls.Add(Me.txOrdem)
		Me.frEdicao.Controls.Add(Me.cmdPlist)
		Me.frEdicao.Controls.Add(Me.txCodQuestao)
		Me.frEdicao.Controls.Add(Me.lblTexto)
		Me.frEdicao.Controls.Add(Me.Label3)
		Me.frEdicao.Controls.Add(Me.Label2)
		Me.frEdicao.Enabled = False
		Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frEdicao.Location = New System.Drawing.Point(8, 368)
		Me.frEdicao.Name = "frEdicao"
		Me.frEdicao.Size = New System.Drawing.Size(649, 105)
		Me.frEdicao.TabIndex = 2
		Me.frEdicao.TabStop = False
		Me.frEdicao.Text = "<< >>"
		'
		'txOrdem
		'
		Me.txOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txOrdem.Location = New System.Drawing.Point(72, 32)
		Me.txOrdem.MaxLength = 2
		Me.txOrdem.Name = "txOrdem"
		Me.txOrdem.Size = New System.Drawing.Size(33, 20)
		Me.txOrdem.TabIndex = 7
		'
		'cmdPlist
		'
		Me.cmdPlist.BackColor = System.Drawing.SystemColors.Control
		Me.cmdPlist.Enabled = False
		Me.cmdPlist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdPlist.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdPlist.Location = New System.Drawing.Point(44, 31)
		Me.cmdPlist.Name = "cmdPlist"
		Me.cmdPlist.Picture = CType(resources.GetObject("cmdPlist.Picture"), System.Drawing.Image)
		Me.cmdPlist.Size = New System.Drawing.Size(24, 22)
		Me.cmdPlist.TabIndex = 5
		Me.cmdPlist.TabStop = False
		Me.cmdPlist.Text = "..."
		Me.cmdPlist.UseVisualStyleBackColor = False
		'
		'txCodQuestao
		'
		Me.txCodQuestao.Enabled = False
		Me.txCodQuestao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.txCodQuestao.Location = New System.Drawing.Point(12, 32)
		Me.txCodQuestao.Name = "txCodQuestao"
		Me.txCodQuestao.Size = New System.Drawing.Size(29, 20)
		Me.txCodQuestao.TabIndex = 4
		'
		'lblTexto
		'
		Me.lblTexto.BackColor = System.Drawing.SystemColors.Control
		Me.lblTexto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblTexto.ForeColor = System.Drawing.Color.Blue
		Me.lblTexto.Location = New System.Drawing.Point(112, 32)
		Me.lblTexto.Name = "lblTexto"
		Me.lblTexto.Size = New System.Drawing.Size(529, 65)
		Me.lblTexto.TabIndex = 8
		Me.lblTexto.Text = "Texto"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(69, 16)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(38, 13)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Ordem"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(9, 16)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(47, 13)
		Me.Label2.TabIndex = 3
		Me.Label2.Text = "Questão"
		'
		'PL1
		'
		Me.PL1.BackColor = System.Drawing.SystemColors.Control
		Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PL1.InvisibleAtRuntime = True
		Me.PL1.KeyPreview = True
		Me.PL1.Location = New System.Drawing.Point(488, 468)
		Me.PL1.Name = "PL1"
		Me.PL1.Size = New System.Drawing.Size(22, 22)
		Me.PL1.TabIndex = 12
		'
		'stBar
		'
		Me.stBar.Location = New System.Drawing.Point(0, 91)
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
		Me.stBar_Control.Location = New System.Drawing.Point(0, 91)
		Me.stBar_Control.Name = "stBar_Control"
		Me.stBar_Control.ShowItemToolTips = True
		Me.stBar_Control.Size = New System.Drawing.Size(213, 22)
		Me.stBar_Control.TabIndex = 0
		'
		'stBar_Panel1
		'
		Me.stBar_Panel1.AutoSize = False
		Me.stBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel1.DoubleClickEnabled = True
		Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.Name = "stBar_Panel1"
		Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "950" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel1.ToolTipText = "Código da Ficha de Avaliação"
		'
		'stBar_Panel2
		'
		Me.stBar_Panel2.AutoSize = False
		Me.stBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
					Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.stBar_Panel2.DoubleClickEnabled = True
		Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.Name = "stBar_Panel2"
		Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
		Me.stBar_Panel2.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10)
		Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.stBar_Panel2.ToolTipText = "Denominação da Ficha"
		'
		'CRTBAR1
		'
		Me.CRTBAR1.Align = VBRUN.AlignConstants.vbAlignTop
		Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
		Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
		Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
		Me.CRTBAR1.Name = "CRTBAR1"
		Me.CRTBAR1.Size = New System.Drawing.Size(663, 39)
		Me.CRTBAR1.TabIndex = 14
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Red
		Me.Label4.Location = New System.Drawing.Point(8, 480)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(422, 13)
		Me.Label4.TabIndex = 9
		Me.Label4.Text = "Ordenação: Ordem, Questão.  Ordem padrão é 1. Varia de 1 a 99 dentro de cada Grup" & _
			"o"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(5, 116)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(96, 13)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Questões da Ficha"
		'
		'fARFichaDetalhe
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.AutoSize = True
		Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
		Me.BorderStyle = CType(VBRUN.FormBorderStyleConstants.vbFixedSingle, VBRUN.FormBorderStyleConstants)
		Me.ClientSize = New System.Drawing.Size(663, 498)
		Me.Controls.Add(Me.stBar)
		Me.Controls.Add(Me.CRTBAR1)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.TWFicha)
		Me.Controls.Add(Me.frEdicao)
		Me.Controls.Add(Me.PL1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.stBar_Control)
		Me.HelpContextID = 80302410
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(0, -3)
		Me.MaxButton = False
		Me.MinButton = False
		Me.MinimizeBox = False
		Me.Name = "fARFichaDetalhe"
		Me.Text = "Avaliação de Reação"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Picture1.ResumeLayout(False)
		Me.Picture1.PerformLayout()
		Me.frEdicao.ResumeLayout(False)
		Me.frEdicao.PerformLayout()
		CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
		Me.stBar_Control.ResumeLayout(False)
		Me.stBar_Control.PerformLayout()
		CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
End Class

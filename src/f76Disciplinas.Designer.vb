<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76Disciplinas
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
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
	Public WithEvents TWDiscip As VBLibrary.VB6TreeView
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents Label12 As VBLibrary.VB6Label
	Public WithEvents frDisciplinas As VBLibrary.VB6Frame
	Public WithEvents cmdInstrut As VBLibrary.VB6CommandButton
	Public WithEvents txCdDisc As VBLibrary.VB6TextBox
	Public WithEvents txDenom As VBLibrary.VB6TextBox
	Public WithEvents txQH As VBLibrary.VB6TextBox
	Public WithEvents txConteudo As VBLibrary.VB6TextBox
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label4 As VBLibrary.VB6Label
	Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Disciplinas))
        Me.TWDiscip = CType(New VBLibrary.VB6TreeView(), VBLibrary.VB6TreeView)
        Me.Picture1 = CType(New VBLibrary.VB6PictureBox(), VBLibrary.VB6PictureBox)
        Me.lblTitulo = CType(New VBLibrary.VB6Label(), VBLibrary.VB6Label)
        Me.Label12 = CType(New VBLibrary.VB6Label(), VBLibrary.VB6Label)
        Me.frDisciplinas = CType(New VBLibrary.VB6Frame(), VBLibrary.VB6Frame)
        Me.cmdInstrut = CType(New VBLibrary.VB6CommandButton(), VBLibrary.VB6CommandButton)
        Me.txCdDisc = CType(New VBLibrary.VB6TextBox(), VBLibrary.VB6TextBox)
        Me.txDenom = CType(New VBLibrary.VB6TextBox(), VBLibrary.VB6TextBox)
        Me.txQH = CType(New VBLibrary.VB6TextBox(), VBLibrary.VB6TextBox)
        Me.txConteudo = CType(New VBLibrary.VB6TextBox(), VBLibrary.VB6TextBox)
        Me.Label1 = CType(New VBLibrary.VB6Label(), VBLibrary.VB6Label)
        Me.Label2 = CType(New VBLibrary.VB6Label(), VBLibrary.VB6Label)
        Me.Label3 = CType(New VBLibrary.VB6Label(), VBLibrary.VB6Label)
        Me.Label4 = CType(New VBLibrary.VB6Label(), VBLibrary.VB6Label)
        Me.CRTBAR1 = CType(New CRToolBar80.CRTBAR(), CRToolBar80.CRTBAR)
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frDisciplinas.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TWDiscip
        '
        Me.TWDiscip.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWDiscip.Indent = 38
        Me.TWDiscip.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWDiscip.Location = New System.Drawing.Point(8, 92)
        Me.TWDiscip.Name = "TWDiscip"
        Me.TWDiscip.ShowRootLines = False
        Me.TWDiscip.Size = New System.Drawing.Size(473, 113)
        Me.TWDiscip.TabIndex = 14
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(487, 45)
        Me.Picture1.TabIndex = 10
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(140, 13)
        Me.lblTitulo.TabIndex = 12
        Me.lblTitulo.Text = "Cadastro de Disciplinas"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(28, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(338, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Conjunto de Disciplinas que podem compor um Curso de Treinamento."
        '
        'frDisciplinas
        '
        Me.frDisciplinas.BackColor = System.Drawing.SystemColors.Control
        Me.frDisciplinas.Controls.Add(Me.cmdInstrut)
        Me.frDisciplinas.Controls.Add(Me.txCdDisc)
        Me.frDisciplinas.Controls.Add(Me.txDenom)
        Me.frDisciplinas.Controls.Add(Me.txQH)
        Me.frDisciplinas.Controls.Add(Me.txConteudo)
        Me.frDisciplinas.Controls.Add(Me.Label1)
        Me.frDisciplinas.Controls.Add(Me.Label2)
        Me.frDisciplinas.Controls.Add(Me.Label3)
        Me.frDisciplinas.Controls.Add(Me.Label4)
        Me.frDisciplinas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDisciplinas.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDisciplinas.Location = New System.Drawing.Point(8, 208)
        Me.frDisciplinas.Name = "frDisciplinas"
        Me.frDisciplinas.Size = New System.Drawing.Size(473, 261)
        Me.frDisciplinas.TabIndex = 4
        Me.frDisciplinas.TabStop = False
        Me.frDisciplinas.Text = "<>"
        '
        'cmdInstrut
        '
        Me.cmdInstrut.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInstrut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInstrut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInstrut.Location = New System.Drawing.Point(380, 16)
        Me.cmdInstrut.Name = "cmdInstrut"
        Me.cmdInstrut.Size = New System.Drawing.Size(85, 21)
        Me.cmdInstrut.TabIndex = 9
        Me.cmdInstrut.Text = "I&nstrutores"
        Me.cmdInstrut.UseVisualStyleBackColor = False
        '
        'txCdDisc
        '
        Me.txCdDisc.Enabled = False
        Me.txCdDisc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdDisc.Location = New System.Drawing.Point(115, 20)
        Me.txCdDisc.MaxLength = 8
        Me.txCdDisc.Name = "txCdDisc"
        Me.txCdDisc.Size = New System.Drawing.Size(97, 20)
        Me.txCdDisc.TabIndex = 0
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(115, 44)
        Me.txDenom.MaxLength = 30
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(350, 20)
        Me.txDenom.TabIndex = 1
        '
        'txQH
        '
        Me.txQH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQH.Location = New System.Drawing.Point(115, 68)
        Me.txQH.MaxLength = 6
        Me.txQH.Multiline = True
        Me.txQH.Name = "txQH"
        Me.txQH.Size = New System.Drawing.Size(65, 19)
        Me.txQH.TabIndex = 2
        Me.txQH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txConteudo
        '
        Me.txConteudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txConteudo.Location = New System.Drawing.Point(8, 108)
        Me.txConteudo.MaxLength = 1480
        Me.txConteudo.Multiline = True
        Me.txConteudo.Name = "txConteudo"
        Me.txConteudo.ScrollBars = VBLibrary.VBRUN.ScrollBarConstants.Vertical
        Me.txConteudo.Size = New System.Drawing.Size(457, 145)
        Me.txConteudo.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Código da Disciplina"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(39, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Denominação"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(40, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Carga Horária"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Conteúdo"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.Top
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(487, 39)
        Me.CRTBAR1.TabIndex = 13
        '
        'f76Disciplinas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(487, 476)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWDiscip)
        Me.Controls.Add(Me.frDisciplinas)
        Me.HelpContextID = 80102000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(66, 82)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76Disciplinas"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8102000"
        Me.Text = "Cadastros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frDisciplinas.ResumeLayout(False)
        Me.frDisciplinas.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77AvalEficTpQuestao
    Inherits VBLibrary.VB6Form

    'Descartar substituições de formulário para limpar a lista de componentes.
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

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77AvalEficTpQuestao))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.frEdicao = New VBLibrary.VB6Frame()
        Me.txDenom = New VBLibrary.VB6TextBox()
        Me.frTitulo = New VBLibrary.VB6Frame()
        Me.cmdSalvaTit = New VBLibrary.VB6CommandButton()
        Me.txOrdem = New VBLibrary.VB6TextBox()
        Me.cmdExcTit = New VBLibrary.VB6CommandButton()
        Me.cmdIncTit = New VBLibrary.VB6CommandButton()
        Me.List1 = New VBLibrary.VB6ListBox()
        Me.txTitulo = New VBLibrary.VB6TextBox()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.optResp_001 = New VBLibrary.VB6OptionButton()
        Me.optResp_000 = New VBLibrary.VB6OptionButton()
        Me.txTipo = New VBLibrary.VB6TextBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.TWTipos = New VBLibrary.VB6TreeView()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frEdicao.SuspendLayout()
        Me.frTitulo.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.Label5)
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(822, 49)
        Me.Picture1.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Tipos de Questões"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(24, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(153, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Cadastro de tipos de questões."
        '
        'frEdicao
        '
        Me.frEdicao.BackColor = System.Drawing.SystemColors.Control
        Me.frEdicao.Controls.Add(Me.txDenom)
        Me.frEdicao.Controls.Add(Me.frTitulo)
        Me.frEdicao.Controls.Add(Me.Frame1)
        Me.frEdicao.Controls.Add(Me.txTipo)
        Me.frEdicao.Controls.Add(Me.Label2)
        Me.frEdicao.Controls.Add(Me.Label1)
        Me.frEdicao.Enabled = False
        Me.frEdicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frEdicao.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frEdicao.Location = New System.Drawing.Point(344, 92)
        Me.frEdicao.Name = "frEdicao"
        Me.frEdicao.Size = New System.Drawing.Size(469, 333)
        Me.frEdicao.TabIndex = 8
        Me.frEdicao.TabStop = False
        Me.frEdicao.Text = "<<não selecionado>>"
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(12, 88)
        Me.txDenom.MaxLength = 70
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(445, 20)
        Me.txDenom.TabIndex = 3
        '
        'frTitulo
        '
        Me.frTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.frTitulo.Controls.Add(Me.cmdSalvaTit)
        Me.frTitulo.Controls.Add(Me.txOrdem)
        Me.frTitulo.Controls.Add(Me.cmdExcTit)
        Me.frTitulo.Controls.Add(Me.cmdIncTit)
        Me.frTitulo.Controls.Add(Me.List1)
        Me.frTitulo.Controls.Add(Me.txTitulo)
        Me.frTitulo.Controls.Add(Me.Label4)
        Me.frTitulo.Controls.Add(Me.Label3)
        Me.frTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frTitulo.Location = New System.Drawing.Point(12, 120)
        Me.frTitulo.Name = "frTitulo"
        Me.frTitulo.Size = New System.Drawing.Size(445, 201)
        Me.frTitulo.TabIndex = 11
        Me.frTitulo.TabStop = False
        Me.frTitulo.Text = "Títulos das Colunas Resposta"
        '
        'cmdSalvaTit
        '
        Me.cmdSalvaTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdSalvaTit.Enabled = False
        Me.cmdSalvaTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSalvaTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdSalvaTit.Location = New System.Drawing.Point(270, 136)
        Me.cmdSalvaTit.Name = "cmdSalvaTit"
        Me.cmdSalvaTit.Size = New System.Drawing.Size(80, 22)
        Me.cmdSalvaTit.TabIndex = 6
        Me.cmdSalvaTit.Text = "Salva &Título"
        Me.cmdSalvaTit.UseVisualStyleBackColor = False
        '
        'txOrdem
        '
        Me.txOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txOrdem.Location = New System.Drawing.Point(8, 172)
        Me.txOrdem.MaxLength = 2
        Me.txOrdem.Name = "txOrdem"
        Me.txOrdem.Size = New System.Drawing.Size(33, 20)
        Me.txOrdem.TabIndex = 4
        '
        'cmdExcTit
        '
        Me.cmdExcTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcTit.Enabled = False
        Me.cmdExcTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcTit.Location = New System.Drawing.Point(354, 136)
        Me.cmdExcTit.Name = "cmdExcTit"
        Me.cmdExcTit.Size = New System.Drawing.Size(80, 22)
        Me.cmdExcTit.TabIndex = 14
        Me.cmdExcTit.Text = "Exclui Título"
        Me.cmdExcTit.UseVisualStyleBackColor = False
        '
        'cmdIncTit
        '
        Me.cmdIncTit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncTit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncTit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncTit.Location = New System.Drawing.Point(186, 136)
        Me.cmdIncTit.Name = "cmdIncTit"
        Me.cmdIncTit.Size = New System.Drawing.Size(80, 22)
        Me.cmdIncTit.TabIndex = 13
        Me.cmdIncTit.Text = "In&clui Título"
        Me.cmdIncTit.UseVisualStyleBackColor = False
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.Location = New System.Drawing.Point(8, 24)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(425, 108)
        Me.List1.TabIndex = 12
        '
        'txTitulo
        '
        Me.txTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTitulo.Location = New System.Drawing.Point(48, 172)
        Me.txTitulo.MaxLength = 80
        Me.txTitulo.Name = "txTitulo"
        Me.txTitulo.Size = New System.Drawing.Size(385, 20)
        Me.txTitulo.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(5, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Ordem"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(45, 156)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Título"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optResp_001)
        Me.Frame1.Controls.Add(Me.optResp_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(100, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(149, 54)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Tipo de Resposta"
        '
        'optResp_001
        '
        Me.optResp_001.BackColor = System.Drawing.SystemColors.Control
        Me.optResp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResp_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResp_001.Location = New System.Drawing.Point(8, 32)
        Me.optResp_001.Name = "optResp_001"
        Me.optResp_001.Size = New System.Drawing.Size(127, 17)
        Me.optResp_001.TabIndex = 2
        Me.optResp_001.TabStop = True
        Me.optResp_001.Text = "Texto livre"
        Me.optResp_001.UseVisualStyleBackColor = False
        '
        'optResp_000
        '
        Me.optResp_000.BackColor = System.Drawing.SystemColors.Control
        Me.optResp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optResp_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optResp_000.Location = New System.Drawing.Point(8, 16)
        Me.optResp_000.Name = "optResp_000"
        Me.optResp_000.Size = New System.Drawing.Size(127, 17)
        Me.optResp_000.TabIndex = 1
        Me.optResp_000.TabStop = True
        Me.optResp_000.Text = "Assinalada (Coluna)"
        Me.optResp_000.UseVisualStyleBackColor = False
        '
        'txTipo
        '
        Me.txTipo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTipo.Location = New System.Drawing.Point(52, 24)
        Me.txTipo.Name = "txTipo"
        Me.txTipo.Size = New System.Drawing.Size(41, 20)
        Me.txTipo.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Nome do tipo de questão"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(9, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Código"
        '
        'TWTipos
        '
        Me.TWTipos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWTipos.Indent = 38
        Me.TWTipos.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWTipos.Location = New System.Drawing.Point(8, 92)
        Me.TWTipos.Name = "TWTipos"
        Me.TWTipos.ShowRootLines = False
        Me.TWTipos.Size = New System.Drawing.Size(329, 333)
        Me.TWTipos.TabIndex = 7
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(822, 39)
        Me.CRTBAR1.TabIndex = 21
        '
        'f77AvalEficTpQuestao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(822, 434)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frEdicao)
        Me.Controls.Add(Me.TWTipos)
        Me.HelpContextID = 50214000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77AvalEficTpQuestao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avaliação de Eficácia do Treinamento"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frEdicao.ResumeLayout(False)
        Me.frEdicao.PerformLayout()
        Me.frTitulo.ResumeLayout(False)
        Me.frTitulo.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents frEdicao As VBLibrary.VB6Frame
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents frTitulo As VBLibrary.VB6Frame
    Public WithEvents cmdSalvaTit As VBLibrary.VB6CommandButton
    Public WithEvents txOrdem As VBLibrary.VB6TextBox
    Public WithEvents cmdExcTit As VBLibrary.VB6CommandButton
    Public WithEvents cmdIncTit As VBLibrary.VB6CommandButton
    Public WithEvents List1 As VBLibrary.VB6ListBox
    Public WithEvents txTitulo As VBLibrary.VB6TextBox
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents optResp_001 As VBLibrary.VB6OptionButton
    Public WithEvents optResp_000 As VBLibrary.VB6OptionButton
    Public WithEvents txTipo As VBLibrary.VB6TextBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents TWTipos As VBLibrary.VB6TreeView
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

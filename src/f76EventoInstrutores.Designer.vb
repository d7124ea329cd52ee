Imports VB6 = VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76EventoInstrutores
    Inherits VB6.VB6Form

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76EventoInstrutores))
        Me.TWInstr = New VB6.VB6TreeView
        Me.Picture1 = New VB6.VB6PictureBox
        Me.Label3 = New VB6.VB6Label
        Me.Label8 = New VB6.VB6Label
        Me.Frame1 = New VB6.VB6Frame
        Me.chkInstrutorDaDisciplina = New VB6.VB6CheckBox
        Me.optAloca_001 = New VB6.VB6OptionButton
        Me.optAloca_000 = New VB6.VB6OptionButton
        Me.txInstrutor = New VB6.VB6TextBox
        Me.txDisciplina = New VB6.VB6TextBox
        Me.cmdRemove = New VB6.VB6CommandButton
        Me.stBar = New VB6.VB6StatusBar
        Me.stBar_Control = New System.Windows.Forms.StatusStrip
        Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.txQH = New VB6.VB6TextBox
        Me.cmdAloca = New VB6.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label2 = New VB6.VB6Label
        Me.Label1 = New VB6.VB6Label
        Me.Label7 = New VB6.VB6Label
        Me.Label11 = New VB6.VB6Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stBar_Control.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TWInstr
        '
        Me.TWInstr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWInstr.Indent = 38
        Me.TWInstr.LabelEdit = VB6.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWInstr.Location = New System.Drawing.Point(4, 124)
        Me.TWInstr.Name = "TWInstr"
        Me.TWInstr.ShowRootLines = False
        Me.TWInstr.Size = New System.Drawing.Size(261, 289)
        Me.TWInstr.TabIndex = 17
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VB6.VB6BorderStyleConstants.vb6FixedSingle
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(517, 45)
        Me.Picture1.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VB6.VB6BackStyleConstants.vb6Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Instrutores"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VB6.VB6BackStyleConstants.vb6Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(28, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(198, 13)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Manutenção da alocação de instrutores."
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkInstrutorDaDisciplina)
        Me.Frame1.Controls.Add(Me.optAloca_001)
        Me.Frame1.Controls.Add(Me.optAloca_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(272, 120)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(233, 89)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Parâmetros de Alocação"
        '
        'chkInstrutorDaDisciplina
        '
        Me.chkInstrutorDaDisciplina.BackColor = System.Drawing.SystemColors.Control
        Me.chkInstrutorDaDisciplina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkInstrutorDaDisciplina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInstrutorDaDisciplina.Location = New System.Drawing.Point(32, 60)
        Me.chkInstrutorDaDisciplina.Name = "chkInstrutorDaDisciplina"
        Me.chkInstrutorDaDisciplina.Size = New System.Drawing.Size(134, 17)
        Me.chkInstrutorDaDisciplina.TabIndex = 13
        Me.chkInstrutorDaDisciplina.Text = "Qualquer Instrutor"
        Me.chkInstrutorDaDisciplina.UseVisualStyleBackColor = False
        '
        'optAloca_001
        '
        Me.optAloca_001.BackColor = System.Drawing.SystemColors.Control
        Me.optAloca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAloca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAloca_001.Location = New System.Drawing.Point(12, 40)
        Me.optAloca_001.Name = "optAloca_001"
        Me.optAloca_001.Size = New System.Drawing.Size(170, 17)
        Me.optAloca_001.TabIndex = 12
        Me.optAloca_001.TabStop = True
        Me.optAloca_001.Text = "Aloca Instrutor por Disciplina"
        Me.optAloca_001.UseVisualStyleBackColor = False
        '
        'optAloca_000
        '
        Me.optAloca_000.BackColor = System.Drawing.SystemColors.Control
        Me.optAloca_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAloca_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAloca_000.Location = New System.Drawing.Point(12, 20)
        Me.optAloca_000.Name = "optAloca_000"
        Me.optAloca_000.Size = New System.Drawing.Size(198, 17)
        Me.optAloca_000.TabIndex = 11
        Me.optAloca_000.TabStop = True
        Me.optAloca_000.Text = "Aloca Instrutor para o Evento"
        Me.optAloca_000.UseVisualStyleBackColor = False
        '
        'txInstrutor
        '
        Me.txInstrutor.Enabled = False
        Me.txInstrutor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txInstrutor.Location = New System.Drawing.Point(280, 324)
        Me.txInstrutor.Name = "txInstrutor"
        Me.txInstrutor.Size = New System.Drawing.Size(225, 20)
        Me.txInstrutor.TabIndex = 9
        '
        'txDisciplina
        '
        Me.txDisciplina.Enabled = False
        Me.txDisciplina.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDisciplina.Location = New System.Drawing.Point(280, 284)
        Me.txDisciplina.Name = "txDisciplina"
        Me.txDisciplina.Size = New System.Drawing.Size(225, 20)
        Me.txDisciplina.TabIndex = 7
        '
        'cmdRemove
        '
        Me.cmdRemove.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRemove.Enabled = False
        Me.cmdRemove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRemove.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRemove.Location = New System.Drawing.Point(395, 352)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Size = New System.Drawing.Size(110, 22)
        Me.cmdRemove.TabIndex = 5
        Me.cmdRemove.Text = "&Remove Instrutor"
        Me.cmdRemove.UseVisualStyleBackColor = False
        '
        'stBar
        '
        Me.stBar.Location = New System.Drawing.Point(0, 84)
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
        Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3})
        Me.stBar_Control.Location = New System.Drawing.Point(0, 84)
        Me.stBar_Control.Name = "stBar_Control"
        Me.stBar_Control.ShowItemToolTips = True
        Me.stBar_Control.Size = New System.Drawing.Size(311, 22)
        Me.stBar_Control.TabIndex = 4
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
        Me.stBar_Panel1.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1025" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel1.ToolTipText = "Código do Curso"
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
        Me.stBar_Panel2.Tag = "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "1025" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel2.ToolTipText = "Código do Evento"
        '
        'stBar_Panel3
        '
        Me.stBar_Panel3.AutoSize = False
        Me.stBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.stBar_Panel3.DoubleClickEnabled = True
        Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.Name = "stBar_Panel3"
        Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
        Me.stBar_Panel3.Tag = "AutoSize" & Global.Microsoft.VisualBasic.ChrW(13) & "1" & Global.Microsoft.VisualBasic.ChrW(10) & "MinWidth" & Global.Microsoft.VisualBasic.ChrW(13) & "3500" & Global.Microsoft.VisualBasic.ChrW(10)
        Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.stBar_Panel3.ToolTipText = "Nome do Evento"
        '
        'txQH
        '
        Me.txQH.Enabled = False
        Me.txQH.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQH.Location = New System.Drawing.Point(352, 236)
        Me.txQH.Multiline = True
        Me.txQH.Name = "txQH"
        Me.txQH.Size = New System.Drawing.Size(69, 19)
        Me.txQH.TabIndex = 1
        Me.txQH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdAloca
        '
        Me.cmdAloca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAloca.Enabled = False
        Me.cmdAloca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAloca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAloca.Location = New System.Drawing.Point(280, 352)
        Me.cmdAloca.Name = "cmdAloca"
        Me.cmdAloca.Size = New System.Drawing.Size(110, 22)
        Me.cmdAloca.TabIndex = 0
        Me.cmdAloca.Text = "&Aloca Instrutores"
        Me.cmdAloca.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VB6.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(517, 39)
        Me.CRTBAR1.TabIndex = 18
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(277, 308)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Instrutor"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(276, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Disciplina"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VB6.VB6BackStyleConstants.vb6Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(276, 238)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Carga Horária:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VB6.VB6BackStyleConstants.vb6Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(1, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(118, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Disciplinas e Instrutores"
        '
        'f76EventoInstrutores
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(517, 422)
        Me.Controls.Add(Me.stBar)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWInstr)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.txInstrutor)
        Me.Controls.Add(Me.txDisciplina)
        Me.Controls.Add(Me.cmdRemove)
        Me.Controls.Add(Me.txQH)
        Me.Controls.Add(Me.cmdAloca)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.stBar_Control)
        Me.HelpContextID = 80202100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76EventoInstrutores"
        Me.Text = "Evento"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stBar_Control.ResumeLayout(False)
        Me.stBar_Control.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public optAloca As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public WithEvents TWInstr As VB6.VB6TreeView
    Public WithEvents Picture1 As VB6.VB6PictureBox
    Public WithEvents Label3 As VB6.VB6Label
    Public WithEvents Label8 As VB6.VB6Label
    Public WithEvents Frame1 As VB6.VB6Frame
    Public WithEvents chkInstrutorDaDisciplina As VB6.VB6CheckBox
    Public WithEvents optAloca_001 As VB6.VB6OptionButton
    Public WithEvents optAloca_000 As VB6.VB6OptionButton
    Public WithEvents txInstrutor As VB6.VB6TextBox
    Public WithEvents txDisciplina As VB6.VB6TextBox
    Public WithEvents cmdRemove As VB6.VB6CommandButton
    Public WithEvents stBar As VB6.VB6StatusBar
    Public WithEvents txQH As VB6.VB6TextBox
    Public WithEvents cmdAloca As VB6.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label2 As VB6.VB6Label
    Public WithEvents Label1 As VB6.VB6Label
    Public WithEvents Label7 As VB6.VB6Label
    Public WithEvents Label11 As VB6.VB6Label
    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
End Class

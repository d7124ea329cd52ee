<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76Habilidades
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

    Private components As System.ComponentModel.IContainer
    Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76Habilidades))
        Me.TWHabil = New VBLibrary.VB6TreeView
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.frHabilidades = New VBLibrary.VB6Frame
        Me.txGrupoFator = New VBLibrary.VB6TextBox
        Me.cmdPLst_000 = New VBLibrary.VB6CommandButton
        Me.txCodNivel = New VBLibrary.VB6TextBox
        Me.cmdPLst_001 = New VBLibrary.VB6CommandButton
        Me.txCodHabil = New VBLibrary.VB6TextBox
        Me.txDenom = New VBLibrary.VB6TextBox
        Me.PL1 = New CRPLst80.PL
        Me.lblGrupofator = New VBLibrary.VB6Label
        Me.Label4 = New VBLibrary.VB6Label
        Me.lblNivel = New VBLibrary.VB6Label
        Me.Label3 = New VBLibrary.VB6Label
        Me.Label1 = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frHabilidades.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TWHabil
        '
        Me.TWHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TWHabil.Indent = 38
        Me.TWHabil.LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwAutomatic
        Me.TWHabil.Location = New System.Drawing.Point(8, 88)
        Me.TWHabil.Name = "TWHabil"
        Me.TWHabil.ShowRootLines = False
        Me.TWHabil.Size = New System.Drawing.Size(473, 333)
        Me.TWHabil.TabIndex = 17
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(487, 45)
        Me.Picture1.TabIndex = 5
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(230, 13)
        Me.lblTitulo.TabIndex = 7
        Me.lblTitulo.Text = "Cadastro de Competências/Habilidades"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(28, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(318, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "Conjunto de competências/habilidades sujeitas a serem treinadas."
        '
        'frHabilidades
        '
        Me.frHabilidades.BackColor = System.Drawing.SystemColors.Control
        Me.frHabilidades.Controls.Add(Me.txGrupoFator)
        Me.frHabilidades.Controls.Add(Me.cmdPLst_000)
        Me.frHabilidades.Controls.Add(Me.txCodNivel)
        Me.frHabilidades.Controls.Add(Me.cmdPLst_001)
        Me.frHabilidades.Controls.Add(Me.txCodHabil)
        Me.frHabilidades.Controls.Add(Me.txDenom)
        Me.frHabilidades.Controls.Add(Me.PL1)
        Me.frHabilidades.Controls.Add(Me.lblGrupofator)
        Me.frHabilidades.Controls.Add(Me.Label4)
        Me.frHabilidades.Controls.Add(Me.lblNivel)
        Me.frHabilidades.Controls.Add(Me.Label3)
        Me.frHabilidades.Controls.Add(Me.Label1)
        Me.frHabilidades.Controls.Add(Me.Label2)
        Me.frHabilidades.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frHabilidades.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frHabilidades.Location = New System.Drawing.Point(8, 427)
        Me.frHabilidades.Name = "frHabilidades"
        Me.frHabilidades.Size = New System.Drawing.Size(473, 121)
        Me.frHabilidades.TabIndex = 2
        Me.frHabilidades.TabStop = False
        Me.frHabilidades.Text = "<>"
        '
        'txGrupoFator
        '
        Me.txGrupoFator.Enabled = False
        Me.txGrupoFator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txGrupoFator.Location = New System.Drawing.Point(104, 20)
        Me.txGrupoFator.MaxLength = 8
        Me.txGrupoFator.Name = "txGrupoFator"
        Me.txGrupoFator.Size = New System.Drawing.Size(97, 20)
        Me.txGrupoFator.TabIndex = 16
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(204, 19)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 13
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'txCodNivel
        '
        Me.txCodNivel.Enabled = False
        Me.txCodNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodNivel.Location = New System.Drawing.Point(104, 92)
        Me.txCodNivel.MaxLength = 2
        Me.txCodNivel.Name = "txCodNivel"
        Me.txCodNivel.Size = New System.Drawing.Size(57, 20)
        Me.txCodNivel.TabIndex = 10
        '
        'cmdPLst_001
        '
        Me.cmdPLst_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_001.DisabledPicture = CType(resources.GetObject("cmdPLst_001.DisabledPicture"), System.Drawing.Image)
        Me.cmdPLst_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_001.Location = New System.Drawing.Point(164, 92)
        Me.cmdPLst_001.Name = "cmdPLst_001"
        Me.cmdPLst_001.Picture = CType(resources.GetObject("cmdPLst_001.Picture"), System.Drawing.Image)
        Me.cmdPLst_001.Size = New System.Drawing.Size(24, 21)
        Me.cmdPLst_001.TabIndex = 9
        Me.cmdPLst_001.Text = "..."
        Me.cmdPLst_001.UseVisualStyleBackColor = False
        '
        'txCodHabil
        '
        Me.txCodHabil.Enabled = False
        Me.txCodHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCodHabil.Location = New System.Drawing.Point(104, 44)
        Me.txCodHabil.MaxLength = 8
        Me.txCodHabil.Name = "txCodHabil"
        Me.txCodHabil.Size = New System.Drawing.Size(97, 20)
        Me.txCodHabil.TabIndex = 0
        '
        'txDenom
        '
        Me.txDenom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDenom.Location = New System.Drawing.Point(104, 68)
        Me.txDenom.MaxLength = 70
        Me.txDenom.Name = "txDenom"
        Me.txDenom.Size = New System.Drawing.Size(357, 20)
        Me.txDenom.TabIndex = 1
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(440, 88)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 17
        '
        'lblGrupofator
        '
        Me.lblGrupofator.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupofator.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblGrupofator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupofator.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupofator.Location = New System.Drawing.Point(231, 24)
        Me.lblGrupofator.Name = "lblGrupofator"
        Me.lblGrupofator.Size = New System.Drawing.Size(229, 13)
        Me.lblGrupofator.TabIndex = 15
        Me.lblGrupofator.Text = "Grupo"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Grupo de Fatores"
        '
        'lblNivel
        '
        Me.lblNivel.BackColor = System.Drawing.SystemColors.Control
        Me.lblNivel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNivel.ForeColor = System.Drawing.Color.Blue
        Me.lblNivel.Location = New System.Drawing.Point(192, 96)
        Me.lblNivel.Name = "lblNivel"
        Me.lblNivel.Size = New System.Drawing.Size(233, 13)
        Me.lblNivel.TabIndex = 12
        Me.lblNivel.Text = "lblNivel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(32, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Código Nível"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Código Habilidade"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(28, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Denominação"
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(487, 39)
        Me.CRTBAR1.TabIndex = 8
        '
        'f76Habilidades
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(487, 553)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.TWHabil)
        Me.Controls.Add(Me.frHabilidades)
        Me.HelpContextID = 80102000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(66, 82)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.Name = "f76Habilidades"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8102000"
        Me.Text = "Cadastros"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frHabilidades.ResumeLayout(False)
        Me.frHabilidades.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents TWHabil As VBLibrary.VB6TreeView
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents frHabilidades As VBLibrary.VB6Frame
    Public WithEvents txGrupoFator As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_000 As VBLibrary.VB6CommandButton
    Public WithEvents txCodNivel As VBLibrary.VB6TextBox
    Public WithEvents cmdPLst_001 As VBLibrary.VB6CommandButton
    Public WithEvents txCodHabil As VBLibrary.VB6TextBox
    Public WithEvents txDenom As VBLibrary.VB6TextBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents lblGrupofator As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents lblNivel As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

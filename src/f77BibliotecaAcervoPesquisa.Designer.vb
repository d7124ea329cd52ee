<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BibliotecaAcervoPesquisa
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BibliotecaAcervoPesquisa))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label13 = New VBLibrary.VB6Label()
        Me.Label12 = New VBLibrary.VB6Label()
        Me.PL1 = New CRPLst80.PL()
        Me.chkOpc_004 = New VBLibrary.VB6CheckBox()
        Me.chkOpc_003 = New VBLibrary.VB6CheckBox()
        Me.chkOpc_002 = New VBLibrary.VB6CheckBox()
        Me.chkOpc_001 = New VBLibrary.VB6CheckBox()
        Me.chkOpc_000 = New VBLibrary.VB6CheckBox()
        Me.cmdPesquisa = New VBLibrary.VB6CommandButton()
        Me.txArgPesquisa = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.Fixed3d
        Me.Picture1.Controls.Add(Me.Label13)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(304, 45)
        Me.Picture1.TabIndex = 9
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(217, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Manutenção do Acervo da Biblioteca"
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
        Me.Label12.Size = New System.Drawing.Size(183, 13)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Manutenção do Acervo da Biblioteca"
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(4, 164)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 10
        '
        'chkOpc_004
        '
        Me.chkOpc_004.BackColor = System.Drawing.SystemColors.Control
        Me.chkOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpc_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpc_004.Location = New System.Drawing.Point(36, 244)
        Me.chkOpc_004.Name = "chkOpc_004"
        Me.chkOpc_004.Size = New System.Drawing.Size(140, 17)
        Me.chkOpc_004.TabIndex = 8
        Me.chkOpc_004.Text = "Classificação"
        Me.chkOpc_004.UseVisualStyleBackColor = False
        '
        'chkOpc_003
        '
        Me.chkOpc_003.BackColor = System.Drawing.SystemColors.Control
        Me.chkOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpc_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpc_003.Location = New System.Drawing.Point(36, 224)
        Me.chkOpc_003.Name = "chkOpc_003"
        Me.chkOpc_003.Size = New System.Drawing.Size(160, 17)
        Me.chkOpc_003.TabIndex = 7
        Me.chkOpc_003.Text = "Data da Publicação"
        Me.chkOpc_003.UseVisualStyleBackColor = False
        '
        'chkOpc_002
        '
        Me.chkOpc_002.BackColor = System.Drawing.SystemColors.Control
        Me.chkOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpc_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpc_002.Location = New System.Drawing.Point(36, 204)
        Me.chkOpc_002.Name = "chkOpc_002"
        Me.chkOpc_002.Size = New System.Drawing.Size(172, 17)
        Me.chkOpc_002.TabIndex = 6
        Me.chkOpc_002.Text = "Editor"
        Me.chkOpc_002.UseVisualStyleBackColor = False
        '
        'chkOpc_001
        '
        Me.chkOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.chkOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpc_001.Location = New System.Drawing.Point(36, 184)
        Me.chkOpc_001.Name = "chkOpc_001"
        Me.chkOpc_001.Size = New System.Drawing.Size(180, 17)
        Me.chkOpc_001.TabIndex = 5
        Me.chkOpc_001.Text = "Autor(es)"
        Me.chkOpc_001.UseVisualStyleBackColor = False
        '
        'chkOpc_000
        '
        Me.chkOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.chkOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOpc_000.Location = New System.Drawing.Point(36, 160)
        Me.chkOpc_000.Name = "chkOpc_000"
        Me.chkOpc_000.Size = New System.Drawing.Size(216, 20)
        Me.chkOpc_000.TabIndex = 4
        Me.chkOpc_000.Text = "Titulo/Subtítulo"
        Me.chkOpc_000.UseVisualStyleBackColor = False
        '
        'cmdPesquisa
        '
        Me.cmdPesquisa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPesquisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPesquisa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPesquisa.Location = New System.Drawing.Point(214, 240)
        Me.cmdPesquisa.Name = "cmdPesquisa"
        Me.cmdPesquisa.Size = New System.Drawing.Size(79, 22)
        Me.cmdPesquisa.TabIndex = 3
        Me.cmdPesquisa.Text = "&Pesquisa"
        Me.cmdPesquisa.UseVisualStyleBackColor = False
        '
        'txArgPesquisa
        '
        Me.txArgPesquisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txArgPesquisa.Location = New System.Drawing.Point(20, 112)
        Me.txArgPesquisa.Name = "txArgPesquisa"
        Me.txArgPesquisa.Size = New System.Drawing.Size(272, 20)
        Me.txArgPesquisa.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(304, 39)
        Me.CRTBAR1.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 140)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Em"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Pesquisa por"
        '
        'f77BibliotecaAcervoPesquisa
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(304, 276)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.chkOpc_004)
        Me.Controls.Add(Me.chkOpc_003)
        Me.Controls.Add(Me.chkOpc_002)
        Me.Controls.Add(Me.chkOpc_001)
        Me.Controls.Add(Me.chkOpc_000)
        Me.Controls.Add(Me.cmdPesquisa)
        Me.Controls.Add(Me.txArgPesquisa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 80401200
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(92, 83)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BibliotecaAcervoPesquisa"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pesquisa Bibliográfica"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents Label13 As VBLibrary.VB6Label
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents chkOpc_004 As VBLibrary.VB6CheckBox
    Public WithEvents chkOpc_003 As VBLibrary.VB6CheckBox
    Public WithEvents chkOpc_002 As VBLibrary.VB6CheckBox
    Public WithEvents chkOpc_001 As VBLibrary.VB6CheckBox
    Public WithEvents chkOpc_000 As VBLibrary.VB6CheckBox
    Public WithEvents cmdPesquisa As VBLibrary.VB6CommandButton
    Public WithEvents txArgPesquisa As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
End Class

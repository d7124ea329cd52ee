Imports VB6 = VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77BibliotecaAcervoEdita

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f77BibliotecaAcervoEdita))
        Me.Picture1 = New VB6.VB6PictureBox()
        Me.Label13 = New VB6.VB6Label()
        Me.Label12 = New VB6.VB6Label()
        Me.cmdPlist_001 = New VB6.VB6CommandButton()
        Me.PL1 = New CRPLst80.PL()
        Me.txNroExemp = New VB6.VB6TextBox()
        Me.txClassif = New VB6.VB6TextBox()
        Me.txDatapub = New VB6.VB6TextBox()
        Me.txLocal = New VB6.VB6TextBox()
        Me.txCdEditor = New VB6.VB6TextBox()
        Me.txSubTitulo = New VB6.VB6TextBox()
        Me.txAutores = New VB6.VB6TextBox()
        Me.txCdObra = New VB6.VB6TextBox()
        Me.txTitulo = New VB6.VB6TextBox()
        Me.txComplem = New VB6.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label11 = New VB6.VB6Label()
        Me.lblEditor = New VB6.VB6Label()
        Me.Label10 = New VB6.VB6Label()
        Me.Label9 = New VB6.VB6Label()
        Me.Label8 = New VB6.VB6Label()
        Me.Label7 = New VB6.VB6Label()
        Me.Label3 = New VB6.VB6Label()
        Me.Label5 = New VB6.VB6Label()
        Me.Label6 = New VB6.VB6Label()
        Me.Label1 = New VB6.VB6Label()
        Me.Label2 = New VB6.VB6Label()
        Me.Label4 = New VB6.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VB6.VB6BorderStyleConstants.ieBorderStyleFixedSingle
        Me.Picture1.Controls.Add(Me.Label13)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(448, 45)
        Me.Picture1.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(217, 13)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Manutenção do Acervo da Biblioteca"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(28, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(183, 13)
        Me.Label12.TabIndex = 24
        Me.Label12.Text = "Manutenção do Acervo da Biblioteca"
        '
        'cmdPlist_001
        '
        Me.cmdPlist_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPlist_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPlist_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPlist_001.Location = New System.Drawing.Point(144, 263)
        Me.cmdPlist_001.Name = "cmdPlist_001"
        Me.cmdPlist_001.Picture = CType(resources.GetObject("cmdPlist_001.Picture"), System.Drawing.Image)
        Me.cmdPlist_001.Size = New System.Drawing.Size(24, 22)
        Me.cmdPlist_001.TabIndex = 6
        Me.cmdPlist_001.Text = "..."
        Me.cmdPlist_001.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(12, 244)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 24
        '
        'txNroExemp
        '
        Me.txNroExemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNroExemp.Location = New System.Drawing.Point(380, 92)
        Me.txNroExemp.Name = "txNroExemp"
        Me.txNroExemp.Size = New System.Drawing.Size(57, 20)
        Me.txNroExemp.TabIndex = 1
        '
        'txClassif
        '
        Me.txClassif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txClassif.Location = New System.Drawing.Point(93, 120)
        Me.txClassif.MaxLength = 25
        Me.txClassif.Name = "txClassif"
        Me.txClassif.Size = New System.Drawing.Size(177, 20)
        Me.txClassif.TabIndex = 2
        '
        'txDatapub
        '
        Me.txDatapub.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDatapub.Location = New System.Drawing.Point(340, 288)
        Me.txDatapub.MaxLength = 10
        Me.txDatapub.Name = "txDatapub"
        Me.txDatapub.Size = New System.Drawing.Size(97, 20)
        Me.txDatapub.TabIndex = 8
        '
        'txLocal
        '
        Me.txLocal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txLocal.Location = New System.Drawing.Point(68, 288)
        Me.txLocal.MaxLength = 30
        Me.txLocal.Name = "txLocal"
        Me.txLocal.Size = New System.Drawing.Size(161, 20)
        Me.txLocal.TabIndex = 7
        '
        'txCdEditor
        '
        Me.txCdEditor.Enabled = False
        Me.txCdEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdEditor.Location = New System.Drawing.Point(68, 264)
        Me.txCdEditor.Name = "txCdEditor"
        Me.txCdEditor.Size = New System.Drawing.Size(73, 20)
        Me.txCdEditor.TabIndex = 15
        '
        'txSubTitulo
        '
        Me.txSubTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txSubTitulo.Location = New System.Drawing.Point(68, 176)
        Me.txSubTitulo.MaxLength = 80
        Me.txSubTitulo.Multiline = True
        Me.txSubTitulo.Name = "txSubTitulo"
        Me.txSubTitulo.Size = New System.Drawing.Size(369, 37)
        Me.txSubTitulo.TabIndex = 4
        '
        'txAutores
        '
        Me.txAutores.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txAutores.Location = New System.Drawing.Point(68, 220)
        Me.txAutores.MaxLength = 80
        Me.txAutores.Multiline = True
        Me.txAutores.Name = "txAutores"
        Me.txAutores.Size = New System.Drawing.Size(369, 37)
        Me.txAutores.TabIndex = 5
        '
        'txCdObra
        '
        Me.txCdObra.Enabled = False
        Me.txCdObra.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdObra.Location = New System.Drawing.Point(93, 92)
        Me.txCdObra.MaxLength = 10
        Me.txCdObra.Name = "txCdObra"
        Me.txCdObra.Size = New System.Drawing.Size(97, 20)
        Me.txCdObra.TabIndex = 0
        '
        'txTitulo
        '
        Me.txTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txTitulo.Location = New System.Drawing.Point(68, 152)
        Me.txTitulo.MaxLength = 50
        Me.txTitulo.Name = "txTitulo"
        Me.txTitulo.Size = New System.Drawing.Size(369, 20)
        Me.txTitulo.TabIndex = 3
        '
        'txComplem
        '
        Me.txComplem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txComplem.Location = New System.Drawing.Point(12, 336)
        Me.txComplem.MaxLength = 150
        Me.txComplem.Multiline = True
        Me.txComplem.Name = "txComplem"
        Me.txComplem.ScrollBars = VB6.VBRUN.ScrollBarConstants.vbVertical
        Me.txComplem.Size = New System.Drawing.Size(425, 49)
        Me.txComplem.TabIndex = 9
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VB6.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(448, 39)
        Me.CRTBAR1.TabIndex = 26
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(294, 95)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 13)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Nro. Exemplares"
        '
        'lblEditor
        '
        Me.lblEditor.Appearance = VB6.VB6AppearanceConstants.ieAppearanceFlat
        Me.lblEditor.BackColor = System.Drawing.SystemColors.Control
        Me.lblEditor.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.lblEditor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEditor.ForeColor = System.Drawing.Color.Blue
        Me.lblEditor.Location = New System.Drawing.Point(172, 268)
        Me.lblEditor.Name = "lblEditor"
        Me.lblEditor.Size = New System.Drawing.Size(261, 13)
        Me.lblEditor.TabIndex = 17
        Me.lblEditor.Text = "Editor"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(10, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Nro de Controle"
        '
        'Label9
        '
        Me.Label9.Appearance = VB6.VB6AppearanceConstants.ieAppearanceFlat
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Window
        Me.Label9.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(337, 312)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 13)
        Me.Label9.TabIndex = 20
        Me.Label9.Text = "(Formato livre)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(236, 291)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Data da Publicação"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(32, 291)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Local"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(31, 267)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Editor"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(15, 179)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Subtítulo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 223)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Autor(es)"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(21, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Classificacao"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(30, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Título"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.BackStyle = VB6.VB6BackStyleConstants.ieBackStyleTransparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 320)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(118, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Dados complementares"
        '
        'f77BibliotecaAcervoEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(448, 398)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.cmdPlist_001)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.txNroExemp)
        Me.Controls.Add(Me.txClassif)
        Me.Controls.Add(Me.txDatapub)
        Me.Controls.Add(Me.txLocal)
        Me.Controls.Add(Me.txCdEditor)
        Me.Controls.Add(Me.txSubTitulo)
        Me.Controls.Add(Me.txAutores)
        Me.Controls.Add(Me.txCdObra)
        Me.Controls.Add(Me.txTitulo)
        Me.Controls.Add(Me.txComplem)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.lblEditor)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.HelpContextID = 80401100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(96, 39)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77BibliotecaAcervoEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Biblioteca"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VB6.VB6PictureBox
    Public WithEvents Label13 As VB6.VB6Label
    Public WithEvents Label12 As VB6.VB6Label
    Public WithEvents cmdPlist_001 As VB6.VB6CommandButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents txNroExemp As VB6.VB6TextBox
    Public WithEvents txClassif As VB6.VB6TextBox
    Public WithEvents txDatapub As VB6.VB6TextBox
    Public WithEvents txLocal As VB6.VB6TextBox
    Public WithEvents txCdEditor As VB6.VB6TextBox
    Public WithEvents txSubTitulo As VB6.VB6TextBox
    Public WithEvents txAutores As VB6.VB6TextBox
    Public WithEvents txCdObra As VB6.VB6TextBox
    Public WithEvents txTitulo As VB6.VB6TextBox
    Public WithEvents txComplem As VB6.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label11 As VB6.VB6Label
    Public WithEvents lblEditor As VB6.VB6Label
    Public WithEvents Label10 As VB6.VB6Label
    Public WithEvents Label9 As VB6.VB6Label
    Public WithEvents Label8 As VB6.VB6Label
    Public WithEvents Label7 As VB6.VB6Label
    Public WithEvents Label3 As VB6.VB6Label
    Public WithEvents Label5 As VB6.VB6Label
    Public WithEvents Label6 As VB6.VB6Label
    Public WithEvents Label1 As VB6.VB6Label
    Public WithEvents Label2 As VB6.VB6Label
    Public WithEvents Label4 As VB6.VB6Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fRecursoMovimEdita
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fRecursoMovimEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label9 = New VBLibrary.VB6Label()
        Me.optTpMov_001 = New VBLibrary.VB6OptionButton()
        Me.optTpMov_000 = New VBLibrary.VB6OptionButton()
        Me.txeDataMov = New VBLibrary.VB6MaskEdBox()
        Me.txNroLanc = New VBLibrary.VB6TextBox()
        Me.txDocum = New VBLibrary.VB6TextBox()
        Me.txPreco = New VBLibrary.VB6TextBox()
        Me.txRespons = New VBLibrary.VB6TextBox()
        Me.txQtd = New VBLibrary.VB6TextBox()
        Me.txDescRec = New VBLibrary.VB6TextBox()
        Me.txCdRec = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Shape1 = New VBLibrary.VB6Shape()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.Picture1.SuspendLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.Shape1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = true
        Me.Picture1.AutoSize = true
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.Fixed3D
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Controls.Add(Me.Label9)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(461, 49)
        Me.Picture1.TabIndex = 17
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(177, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Recursos alocados ao Evento"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(24, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Recursos alocados ao evento."
        '
        'optTpMov_001
        '
        Me.optTpMov_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTpMov_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optTpMov_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTpMov_001.Location = New System.Drawing.Point(356, 128)
        Me.optTpMov_001.Name = "optTpMov_001"
        Me.optTpMov_001.Size = New System.Drawing.Size(65, 17)
        Me.optTpMov_001.TabIndex = 2
        Me.optTpMov_001.TabStop = true
        Me.optTpMov_001.Text = "&Saída"
        Me.optTpMov_001.UseVisualStyleBackColor = false
        '
        'optTpMov_000
        '
        Me.optTpMov_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTpMov_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.optTpMov_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTpMov_000.Location = New System.Drawing.Point(280, 128)
        Me.optTpMov_000.Name = "optTpMov_000"
        Me.optTpMov_000.Size = New System.Drawing.Size(65, 17)
        Me.optTpMov_000.TabIndex = 1
        Me.optTpMov_000.TabStop = true
        Me.optTpMov_000.Text = "&Entrada"
        Me.optTpMov_000.UseVisualStyleBackColor = false
        '
        'txeDataMov
        '
        Me.txeDataMov.AllowPromptAsInput = false
        Me.txeDataMov.ClipMode = VBLibrary.MSMask.ClipModeConstants.ExcludeLiterals
        Me.txeDataMov.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.txeDataMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txeDataMov.HidePromptOnLeave = true
        Me.txeDataMov.Location = New System.Drawing.Point(132, 124)
        Me.txeDataMov.Name = "txeDataMov"
        Me.txeDataMov.ResetOnPrompt = false
        Me.txeDataMov.ResetOnSpace = false
        Me.txeDataMov.Size = New System.Drawing.Size(81, 20)
        Me.txeDataMov.TabIndex = 0
        Me.txeDataMov.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'txNroLanc
        '
        Me.txNroLanc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txNroLanc.Location = New System.Drawing.Point(132, 152)
        Me.txNroLanc.MaxLength = 5
        Me.txNroLanc.Name = "txNroLanc"
        Me.txNroLanc.Size = New System.Drawing.Size(61, 20)
        Me.txNroLanc.TabIndex = 3
        '
        'txDocum
        '
        Me.txDocum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txDocum.Location = New System.Drawing.Point(132, 236)
        Me.txDocum.MaxLength = 30
        Me.txDocum.Name = "txDocum"
        Me.txDocum.Size = New System.Drawing.Size(305, 20)
        Me.txDocum.TabIndex = 6
        '
        'txPreco
        '
        Me.txPreco.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txPreco.Location = New System.Drawing.Point(132, 208)
        Me.txPreco.MaxLength = 12
        Me.txPreco.Multiline = true
        Me.txPreco.Name = "txPreco"
        Me.txPreco.Size = New System.Drawing.Size(117, 19)
        Me.txPreco.TabIndex = 5
        Me.txPreco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txRespons
        '
        Me.txRespons.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txRespons.Location = New System.Drawing.Point(132, 264)
        Me.txRespons.MaxLength = 30
        Me.txRespons.Name = "txRespons"
        Me.txRespons.Size = New System.Drawing.Size(305, 20)
        Me.txRespons.TabIndex = 7
        '
        'txQtd
        '
        Me.txQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txQtd.Location = New System.Drawing.Point(132, 180)
        Me.txQtd.MaxLength = 12
        Me.txQtd.Multiline = true
        Me.txQtd.Name = "txQtd"
        Me.txQtd.Size = New System.Drawing.Size(117, 19)
        Me.txQtd.TabIndex = 4
        Me.txQtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txDescRec
        '
        Me.txDescRec.Enabled = false
        Me.txDescRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txDescRec.Location = New System.Drawing.Point(148, 92)
        Me.txDescRec.MaxLength = 30
        Me.txDescRec.Name = "txDescRec"
        Me.txDescRec.Size = New System.Drawing.Size(305, 20)
        Me.txDescRec.TabIndex = 9
        '
        'txCdRec
        '
        Me.txCdRec.Enabled = false
        Me.txCdRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txCdRec.Location = New System.Drawing.Point(64, 92)
        Me.txCdRec.MaxLength = 8
        Me.txCdRec.Name = "txCdRec"
        Me.txCdRec.Size = New System.Drawing.Size(77, 20)
        Me.txCdRec.TabIndex = 8
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(461, 39)
        Me.CRTBAR1.TabIndex = 20
        '
        'Shape1
        '
        Me.Shape1.Container = Me
        Me.Shape1.Height = 2715!
        Me.Shape1.Left = 120!
        Me.Shape1.Name = "Shape1"
        Me.Shape1.Name6 = "Shape1"
        Me.Shape1.ParentForm = Me
        Me.Shape1.Top = 1740!
        Me.Shape1.Width = 6675!
        '
        'Label7
        '
        Me.Label7.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label7.AutoSize = true
        Me.Label7.BackColor = System.Drawing.SystemColors.Window
        Me.Label7.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label7.Location = New System.Drawing.Point(28, 155)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Nro do Lançamento"
        '
        'Label6
        '
        Me.Label6.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label6.AutoSize = true
        Me.Label6.BackColor = System.Drawing.SystemColors.Window
        Me.Label6.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label6.Location = New System.Drawing.Point(55, 211)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Preço Unitário"
        '
        'Label5
        '
        Me.Label5.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label5.AutoSize = true
        Me.Label5.BackColor = System.Drawing.SystemColors.Window
        Me.Label5.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label5.Location = New System.Drawing.Point(65, 267)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Responável"
        '
        'Label4
        '
        Me.Label4.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label4.AutoSize = true
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label4.Location = New System.Drawing.Point(67, 239)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Documento"
        '
        'Label2
        '
        Me.Label2.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label2.Location = New System.Drawing.Point(29, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Data do Movimento"
        '
        'Label3
        '
        Me.Label3.Appearance = VBLibrary.VB6AppearanceConstants.Flat
        Me.Label3.AutoSize = true
        Me.Label3.BackColor = System.Drawing.SystemColors.Window
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label3.Location = New System.Drawing.Point(67, 183)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Quantidade"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Recurso"
        '
        'fRecursoMovimEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = true
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(461, 305)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.optTpMov_001)
        Me.Controls.Add(Me.optTpMov_000)
        Me.Controls.Add(Me.txeDataMov)
        Me.Controls.Add(Me.txNroLanc)
        Me.Controls.Add(Me.txDocum)
        Me.Controls.Add(Me.txPreco)
        Me.Controls.Add(Me.txRespons)
        Me.Controls.Add(Me.txQtd)
        Me.Controls.Add(Me.txDescRec)
        Me.Controls.Add(Me.txCdRec)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 80105210
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(108, 104)
        Me.MaxButton = false
        Me.MinButton = false
        Me.MinimizeBox = false
        Me.Name = "fRecursoMovimEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Inclui/Edita Movimento"
        CType(Me.Picture1,System.ComponentModel.ISupportInitialize).EndInit
        Me.Picture1.ResumeLayout(false)
        Me.Picture1.PerformLayout
        CType(Me.CRTBAR1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Shape1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label9 As VBLibrary.VB6Label
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents optTpMov_001 As VBLibrary.VB6OptionButton
    Public WithEvents optTpMov_000 As VBLibrary.VB6OptionButton
    Public WithEvents txeDataMov As VBLibrary.VB6MaskEdBox
    Public WithEvents txNroLanc As VBLibrary.VB6TextBox
    Public WithEvents txDocum As VBLibrary.VB6TextBox
    Public WithEvents txPreco As VBLibrary.VB6TextBox
    Public WithEvents txRespons As VBLibrary.VB6TextBox
    Public WithEvents txQtd As VBLibrary.VB6TextBox
    Public WithEvents txDescRec As VBLibrary.VB6TextBox
    Public WithEvents txCdRec As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Shape1 As VBLibrary.VB6Shape
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
End Class

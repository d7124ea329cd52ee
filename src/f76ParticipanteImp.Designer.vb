Imports VB6 = VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76ParticipanteImp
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76ParticipanteImp))
        Me.Picture1 = New VB6.VB6PictureBox
        Me.Label1 = New VB6.VB6Label
        Me.Label2 = New VB6.VB6Label
        Me.frMeio = New VB6.VB6Frame
        Me.optMeio_001 = New VB6.VB6OptionButton
        Me.optMeio_000 = New VB6.VB6OptionButton
        Me.Frame2 = New VB6.VB6Frame
        Me.optAbrang_001 = New VB6.VB6OptionButton
        Me.optAbrang_000 = New VB6.VB6OptionButton
        Me.Frame1 = New VB6.VB6Frame
        Me.optImp_003 = New VB6.VB6OptionButton
        Me.txNmRel = New VB6.VB6TextBox
        Me.cmdPLst_000 = New VB6.VB6CommandButton
        Me.chkConvite = New VB6.VB6CheckBox
        Me.optImp_002 = New VB6.VB6OptionButton
        Me.optImp_001 = New VB6.VB6OptionButton
        Me.optImp_000 = New VB6.VB6OptionButton
        Me.PL1 = New CRPLst80.PL
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frMeio.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VB6.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(349, 49)
        Me.Picture1.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(138, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "Emissão dos Relatórios"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VB6.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(20, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(262, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Emissão de relatórios e documentos dos participantes."
        '
        'frMeio
        '
        Me.frMeio.BackColor = System.Drawing.SystemColors.Control
        Me.frMeio.Controls.Add(Me.optMeio_001)
        Me.frMeio.Controls.Add(Me.optMeio_000)
        Me.frMeio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frMeio.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frMeio.Location = New System.Drawing.Point(188, 232)
        Me.frMeio.Name = "frMeio"
        Me.frMeio.Size = New System.Drawing.Size(153, 61)
        Me.frMeio.TabIndex = 7
        Me.frMeio.TabStop = False
        Me.frMeio.Text = "Meio"
        '
        'optMeio_001
        '
        Me.optMeio_001.BackColor = System.Drawing.SystemColors.Control
        Me.optMeio_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMeio_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMeio_001.Location = New System.Drawing.Point(12, 37)
        Me.optMeio_001.Name = "optMeio_001"
        Me.optMeio_001.Size = New System.Drawing.Size(121, 16)
        Me.optMeio_001.TabIndex = 9
        Me.optMeio_001.TabStop = True
        Me.optMeio_001.Text = "Correio Eletrônico"
        Me.optMeio_001.UseVisualStyleBackColor = False
        '
        'optMeio_000
        '
        Me.optMeio_000.BackColor = System.Drawing.SystemColors.Control
        Me.optMeio_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optMeio_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optMeio_000.Location = New System.Drawing.Point(12, 18)
        Me.optMeio_000.Name = "optMeio_000"
        Me.optMeio_000.Size = New System.Drawing.Size(65, 16)
        Me.optMeio_000.TabIndex = 8
        Me.optMeio_000.TabStop = True
        Me.optMeio_000.Text = "Papel"
        Me.optMeio_000.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.optAbrang_001)
        Me.Frame2.Controls.Add(Me.optAbrang_000)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 232)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(173, 61)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Abrangência"
        '
        'optAbrang_001
        '
        Me.optAbrang_001.BackColor = System.Drawing.SystemColors.Control
        Me.optAbrang_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAbrang_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAbrang_001.Location = New System.Drawing.Point(8, 36)
        Me.optAbrang_001.Name = "optAbrang_001"
        Me.optAbrang_001.Size = New System.Drawing.Size(141, 17)
        Me.optAbrang_001.TabIndex = 6
        Me.optAbrang_001.TabStop = True
        Me.optAbrang_001.Text = "&Colaborador Selecionado"
        Me.optAbrang_001.UseVisualStyleBackColor = False
        '
        'optAbrang_000
        '
        Me.optAbrang_000.BackColor = System.Drawing.SystemColors.Control
        Me.optAbrang_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optAbrang_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optAbrang_000.Location = New System.Drawing.Point(8, 18)
        Me.optAbrang_000.Name = "optAbrang_000"
        Me.optAbrang_000.Size = New System.Drawing.Size(121, 17)
        Me.optAbrang_000.TabIndex = 5
        Me.optAbrang_000.TabStop = True
        Me.optAbrang_000.Text = "&Todos"
        Me.optAbrang_000.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.optImp_003)
        Me.Frame1.Controls.Add(Me.txNmRel)
        Me.Frame1.Controls.Add(Me.cmdPLst_000)
        Me.Frame1.Controls.Add(Me.chkConvite)
        Me.Frame1.Controls.Add(Me.optImp_002)
        Me.Frame1.Controls.Add(Me.optImp_001)
        Me.Frame1.Controls.Add(Me.optImp_000)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(333, 133)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Opções"
        '
        'optImp_003
        '
        Me.optImp_003.BackColor = System.Drawing.SystemColors.Control
        Me.optImp_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optImp_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optImp_003.Location = New System.Drawing.Point(8, 108)
        Me.optImp_003.Name = "optImp_003"
        Me.optImp_003.Size = New System.Drawing.Size(197, 16)
        Me.optImp_003.TabIndex = 13
        Me.optImp_003.TabStop = True
        Me.optImp_003.Text = "Fichas de Avaliação de Reação"
        Me.optImp_003.UseVisualStyleBackColor = False
        '
        'txNmRel
        '
        Me.txNmRel.Enabled = False
        Me.txNmRel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txNmRel.Location = New System.Drawing.Point(28, 84)
        Me.txNmRel.MaxLength = 30
        Me.txNmRel.Name = "txNmRel"
        Me.txNmRel.Size = New System.Drawing.Size(268, 20)
        Me.txNmRel.TabIndex = 12
        Me.txNmRel.TabStop = False
        '
        'cmdPLst_000
        '
        Me.cmdPLst_000.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPLst_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPLst_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPLst_000.Location = New System.Drawing.Point(300, 83)
        Me.cmdPLst_000.Name = "cmdPLst_000"
        Me.cmdPLst_000.Picture = CType(resources.GetObject("cmdPLst_000.Picture"), System.Drawing.Image)
        Me.cmdPLst_000.Size = New System.Drawing.Size(24, 22)
        Me.cmdPLst_000.TabIndex = 11
        Me.cmdPLst_000.Text = "..."
        Me.cmdPLst_000.UseVisualStyleBackColor = False
        '
        'chkConvite
        '
        Me.chkConvite.BackColor = System.Drawing.SystemColors.Control
        Me.chkConvite.Enabled = False
        Me.chkConvite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkConvite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkConvite.Location = New System.Drawing.Point(180, 44)
        Me.chkConvite.Name = "chkConvite"
        Me.chkConvite.Size = New System.Drawing.Size(93, 16)
        Me.chkConvite.TabIndex = 10
        Me.chkConvite.Text = "Convite"
        Me.chkConvite.UseVisualStyleBackColor = False
        '
        'optImp_002
        '
        Me.optImp_002.BackColor = System.Drawing.SystemColors.Control
        Me.optImp_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optImp_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optImp_002.Location = New System.Drawing.Point(8, 66)
        Me.optImp_002.Name = "optImp_002"
        Me.optImp_002.Size = New System.Drawing.Size(313, 17)
        Me.optImp_002.TabIndex = 3
        Me.optImp_002.TabStop = True
        Me.optImp_002.Text = "Outros Relatórios e Documentos (Selecione)"
        Me.optImp_002.UseVisualStyleBackColor = False
        '
        'optImp_001
        '
        Me.optImp_001.BackColor = System.Drawing.SystemColors.Control
        Me.optImp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optImp_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optImp_001.Location = New System.Drawing.Point(8, 44)
        Me.optImp_001.Name = "optImp_001"
        Me.optImp_001.Size = New System.Drawing.Size(157, 17)
        Me.optImp_001.TabIndex = 2
        Me.optImp_001.TabStop = True
        Me.optImp_001.Text = "Carta Convite/Convocação"
        Me.optImp_001.UseVisualStyleBackColor = False
        '
        'optImp_000
        '
        Me.optImp_000.BackColor = System.Drawing.SystemColors.Control
        Me.optImp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optImp_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optImp_000.Location = New System.Drawing.Point(8, 20)
        Me.optImp_000.Name = "optImp_000"
        Me.optImp_000.Size = New System.Drawing.Size(185, 17)
        Me.optImp_000.TabIndex = 1
        Me.optImp_000.TabStop = True
        Me.optImp_000.Text = "Lista de Frequência (Presenças)"
        Me.optImp_000.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(0, 280)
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
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(349, 39)
        Me.CRTBAR1.TabIndex = 17
        '
        'f76ParticipanteImp
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(349, 303)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frMeio)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.PL1)
        Me.HelpContextID = 80203100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76ParticipanteImp"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Participantes"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frMeio.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Picture1 As VB6.VB6PictureBox
    Public WithEvents Label2 As VB6.VB6Label
    Public WithEvents Label1 As VB6.VB6Label
    Public WithEvents frMeio As VB6.VB6Frame
    Public WithEvents optMeio_001 As VB6.VB6OptionButton
    Public WithEvents optMeio_000 As VB6.VB6OptionButton
    Public WithEvents Frame2 As VB6.VB6Frame
    Public WithEvents optAbrang_001 As VB6.VB6OptionButton
    Public WithEvents optAbrang_000 As VB6.VB6OptionButton
    Public WithEvents Frame1 As VB6.VB6Frame
    Public WithEvents optImp_003 As VB6.VB6OptionButton
    Public WithEvents txNmRel As VB6.VB6TextBox
    Public WithEvents cmdPLst_000 As VB6.VB6CommandButton
    Public WithEvents chkConvite As VB6.VB6CheckBox
    Public WithEvents optImp_002 As VB6.VB6OptionButton
    Public WithEvents optImp_001 As VB6.VB6OptionButton
    Public WithEvents optImp_000 As VB6.VB6OptionButton
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

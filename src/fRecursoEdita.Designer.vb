<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fRecursoEdita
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fRecursoEdita))
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.lblRecurso = New VBLibrary.VB6Label()
        Me.lblRecursoDesc = New VBLibrary.VB6Label()
        Me.optTipo_001 = New VBLibrary.VB6OptionButton()
        Me.optTipo_000 = New VBLibrary.VB6OptionButton()
        Me.txVlrUnit = New VBLibrary.VB6TextBox()
        Me.txQtd = New VBLibrary.VB6TextBox()
        Me.txDescRec = New VBLibrary.VB6TextBox()
        Me.txCdRec = New VBLibrary.VB6TextBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoRedraw = True
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.Picture1.Controls.Add(Me.lblRecurso)
        Me.Picture1.Controls.Add(Me.lblRecursoDesc)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(434, 49)
        Me.Picture1.TabIndex = 10
        '
        'lblRecurso
        '
        Me.lblRecurso.AutoSize = True
        Me.lblRecurso.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecurso.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblRecurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecurso.Location = New System.Drawing.Point(8, 4)
        Me.lblRecurso.Name = "lblRecurso"
        Me.lblRecurso.Size = New System.Drawing.Size(60, 13)
        Me.lblRecurso.TabIndex = 12
        Me.lblRecurso.Text = "Recursos"
        '
        'lblRecursoDesc
        '
        Me.lblRecursoDesc.AutoSize = True
        Me.lblRecursoDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblRecursoDesc.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.lblRecursoDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecursoDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRecursoDesc.Location = New System.Drawing.Point(24, 24)
        Me.lblRecursoDesc.Name = "lblRecursoDesc"
        Me.lblRecursoDesc.Size = New System.Drawing.Size(187, 13)
        Me.lblRecursoDesc.TabIndex = 11
        Me.lblRecursoDesc.Text = "Manutenção do cadastro de recursos."
        '
        'optTipo_001
        '
        Me.optTipo_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_001.Location = New System.Drawing.Point(340, 100)
        Me.optTipo_001.Name = "optTipo_001"
        Me.optTipo_001.Size = New System.Drawing.Size(78, 17)
        Me.optTipo_001.TabIndex = 9
        Me.optTipo_001.TabStop = True
        Me.optTipo_001.Text = "Reusável"
        Me.optTipo_001.UseVisualStyleBackColor = False
        '
        'optTipo_000
        '
        Me.optTipo_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipo_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipo_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipo_000.Location = New System.Drawing.Point(255, 100)
        Me.optTipo_000.Name = "optTipo_000"
        Me.optTipo_000.Size = New System.Drawing.Size(82, 17)
        Me.optTipo_000.TabIndex = 8
        Me.optTipo_000.TabStop = True
        Me.optTipo_000.Text = "Consumo"
        Me.optTipo_000.UseVisualStyleBackColor = False
        '
        'txVlrUnit
        '
        Me.txVlrUnit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txVlrUnit.Location = New System.Drawing.Point(116, 180)
        Me.txVlrUnit.Name = "txVlrUnit"
        Me.txVlrUnit.Size = New System.Drawing.Size(77, 20)
        Me.txVlrUnit.TabIndex = 6
        '
        'txQtd
        '
        Me.txQtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txQtd.Location = New System.Drawing.Point(116, 152)
        Me.txQtd.Name = "txQtd"
        Me.txQtd.Size = New System.Drawing.Size(77, 20)
        Me.txQtd.TabIndex = 5
        '
        'txDescRec
        '
        Me.txDescRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txDescRec.Location = New System.Drawing.Point(116, 124)
        Me.txDescRec.MaxLength = 30
        Me.txDescRec.Name = "txDescRec"
        Me.txDescRec.Size = New System.Drawing.Size(297, 20)
        Me.txDescRec.TabIndex = 1
        '
        'txCdRec
        '
        Me.txCdRec.Enabled = False
        Me.txCdRec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txCdRec.Location = New System.Drawing.Point(116, 96)
        Me.txCdRec.MaxLength = 8
        Me.txCdRec.Name = "txCdRec"
        Me.txCdRec.Size = New System.Drawing.Size(77, 20)
        Me.txCdRec.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(434, 39)
        Me.CRTBAR1.TabIndex = 13
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(43, 183)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Valor Unitário"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(51, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Quantidade"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(58, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Descrição"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(15, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Código do Recurso"
        '
        'fRecursoEdita
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(434, 211)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.optTipo_001)
        Me.Controls.Add(Me.optTipo_000)
        Me.Controls.Add(Me.txVlrUnit)
        Me.Controls.Add(Me.txQtd)
        Me.Controls.Add(Me.txDescRec)
        Me.Controls.Add(Me.txCdRec)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 80105100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(44, 256)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fRecursoEdita"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Edita/Inclui Recurso"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblRecurso As VBLibrary.VB6Label
    Public WithEvents lblRecursoDesc As VBLibrary.VB6Label
    Public WithEvents optTipo_001 As VBLibrary.VB6OptionButton
    Public WithEvents optTipo_000 As VBLibrary.VB6OptionButton
    Public WithEvents txVlrUnit As VBLibrary.VB6TextBox
    Public WithEvents txQtd As VBLibrary.VB6TextBox
    Public WithEvents txDescRec As VBLibrary.VB6TextBox
    Public WithEvents txCdRec As VBLibrary.VB6TextBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
End Class

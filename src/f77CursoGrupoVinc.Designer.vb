<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f77CursoGrupoVinc
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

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
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label12 = New VBLibrary.VB6Label
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.Label1 = New VBLibrary.VB6Label
        Me.lblGrupo = New VBLibrary.VB6Label
        Me.Label2 = New VBLibrary.VB6Label
        Me.lstNaoVinc = New VBLibrary.VB6ListBox
        Me.cmdVincula = New VBLibrary.VB6CommandButton
        Me.cmdDesvincula = New VBLibrary.VB6CommandButton
        Me.Label3 = New VBLibrary.VB6Label
        Me.lstVinc = New VBLibrary.VB6ListBox
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.Picture1.Size = New System.Drawing.Size(557, 45)
        Me.Picture1.TabIndex = 12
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
        Me.lblTitulo.Size = New System.Drawing.Size(131, 13)
        Me.lblTitulo.TabIndex = 14
        Me.lblTitulo.Text = "Vinculação de Cursos"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VBLibrary.VB6BackStyleConstants.vbTransparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(232, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Cursos que compõem o grupo de cursos."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(557, 39)
        Me.CRTBAR1.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Grupo de Cursos"
        '
        'lblGrupo
        '
        Me.lblGrupo.BackColor = System.Drawing.SystemColors.Control
        Me.lblGrupo.BorderStyle = VBLibrary.VB6BorderStyleConstants.vbFixedSingle
        Me.lblGrupo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrupo.ForeColor = System.Drawing.Color.Blue
        Me.lblGrupo.Location = New System.Drawing.Point(8, 108)
        Me.lblGrupo.Name = "lblGrupo"
        Me.lblGrupo.Size = New System.Drawing.Size(541, 19)
        Me.lblGrupo.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(5, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Cursos não vinculados"
        '
        'lstNaoVinc
        '
        Me.lstNaoVinc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstNaoVinc.Location = New System.Drawing.Point(8, 150)
        Me.lstNaoVinc.Name = "lstNaoVinc"
        Me.lstNaoVinc.Size = New System.Drawing.Size(225, 212)
        Me.lstNaoVinc.Sorted = True
        Me.lstNaoVinc.TabIndex = 0
        '
        'cmdVincula
        '
        Me.cmdVincula.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVincula.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVincula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVincula.Location = New System.Drawing.Point(240, 210)
        Me.cmdVincula.Name = "cmdVincula"
        Me.cmdVincula.Size = New System.Drawing.Size(77, 23)
        Me.cmdVincula.TabIndex = 1
        Me.cmdVincula.Text = "&Vincula >"
        Me.cmdVincula.UseVisualStyleBackColor = False
        '
        'cmdDesvincula
        '
        Me.cmdDesvincula.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesvincula.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesvincula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesvincula.Location = New System.Drawing.Point(240, 242)
        Me.cmdDesvincula.Name = "cmdDesvincula"
        Me.cmdDesvincula.Size = New System.Drawing.Size(77, 23)
        Me.cmdDesvincula.TabIndex = 2
        Me.cmdDesvincula.Text = "< &Desvincula"
        Me.cmdDesvincula.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(321, 134)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Cursos vinculados ao grupo"
        '
        'lstVinc
        '
        Me.lstVinc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstVinc.Location = New System.Drawing.Point(324, 150)
        Me.lstVinc.Name = "lstVinc"
        Me.lstVinc.Size = New System.Drawing.Size(225, 212)
        Me.lstVinc.Sorted = True
        Me.lstVinc.TabIndex = 3
        '
        'f77CursoGrupoVinc
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(557, 372)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblGrupo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lstNaoVinc)
        Me.Controls.Add(Me.cmdVincula)
        Me.Controls.Add(Me.cmdDesvincula)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lstVinc)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f77CursoGrupoVinc"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Grupos de Cursos"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label12 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents lblGrupo As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents lstNaoVinc As VBLibrary.VB6ListBox
    Public WithEvents cmdVincula As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesvincula As VBLibrary.VB6CommandButton
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lstVinc As VBLibrary.VB6ListBox
End Class

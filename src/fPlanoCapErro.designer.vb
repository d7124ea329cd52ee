<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fPlanoCapErro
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fPlanoCapErro))
        Me.cmdContinua = New VBLibrary.VB6CommandButton()
        Me.cmdInterrompe = New VBLibrary.VB6CommandButton()
        Me.lblMsg = New VBLibrary.VB6Label()
        Me.lblLotacao = New VBLibrary.VB6Label()
        Me.lblMatrIUP = New VBLibrary.VB6Label()
        Me.lblCursoEvento = New VBLibrary.VB6Label()
        Me.lblPlanoVR = New VBLibrary.VB6Label()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.SuspendLayout()
        '
        'cmdContinua
        '
        Me.cmdContinua.BackColor = System.Drawing.SystemColors.Control
        Me.cmdContinua.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdContinua.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdContinua.Location = New System.Drawing.Point(365, 204)
        Me.cmdContinua.Name = "cmdContinua"
        Me.cmdContinua.Size = New System.Drawing.Size(73, 22)
        Me.cmdContinua.TabIndex = 12
        Me.cmdContinua.Text = "&Continua"
        Me.cmdContinua.UseVisualStyleBackColor = False
        '
        'cmdInterrompe
        '
        Me.cmdInterrompe.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInterrompe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInterrompe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInterrompe.Location = New System.Drawing.Point(288, 204)
        Me.cmdInterrompe.Name = "cmdInterrompe"
        Me.cmdInterrompe.Size = New System.Drawing.Size(74, 22)
        Me.cmdInterrompe.TabIndex = 11
        Me.cmdInterrompe.Text = "&Interrompe"
        Me.cmdInterrompe.UseVisualStyleBackColor = False
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsg.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6BorderStyleFixedSingle
        Me.lblMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.Blue
        Me.lblMsg.Location = New System.Drawing.Point(32, 152)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(405, 37)
        Me.lblMsg.TabIndex = 10
        '
        'lblLotacao
        '
        Me.lblLotacao.BackColor = System.Drawing.SystemColors.Control
        Me.lblLotacao.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6BorderStyleFixedSingle
        Me.lblLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLotacao.ForeColor = System.Drawing.Color.Blue
        Me.lblLotacao.Location = New System.Drawing.Point(172, 108)
        Me.lblLotacao.Name = "lblLotacao"
        Me.lblLotacao.Size = New System.Drawing.Size(161, 17)
        Me.lblLotacao.TabIndex = 9
        '
        'lblMatrIUP
        '
        Me.lblMatrIUP.BackColor = System.Drawing.SystemColors.Control
        Me.lblMatrIUP.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6BorderStyleFixedSingle
        Me.lblMatrIUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMatrIUP.ForeColor = System.Drawing.Color.Blue
        Me.lblMatrIUP.Location = New System.Drawing.Point(172, 88)
        Me.lblMatrIUP.Name = "lblMatrIUP"
        Me.lblMatrIUP.Size = New System.Drawing.Size(161, 17)
        Me.lblMatrIUP.TabIndex = 8
        '
        'lblCursoEvento
        '
        Me.lblCursoEvento.BackColor = System.Drawing.SystemColors.Control
        Me.lblCursoEvento.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6BorderStyleFixedSingle
        Me.lblCursoEvento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCursoEvento.ForeColor = System.Drawing.Color.Blue
        Me.lblCursoEvento.Location = New System.Drawing.Point(172, 64)
        Me.lblCursoEvento.Name = "lblCursoEvento"
        Me.lblCursoEvento.Size = New System.Drawing.Size(161, 17)
        Me.lblCursoEvento.TabIndex = 7
        '
        'lblPlanoVR
        '
        Me.lblPlanoVR.BackColor = System.Drawing.SystemColors.Control
        Me.lblPlanoVR.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6BorderStyleFixedSingle
        Me.lblPlanoVR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlanoVR.ForeColor = System.Drawing.Color.Blue
        Me.lblPlanoVR.Location = New System.Drawing.Point(172, 40)
        Me.lblPlanoVR.Name = "lblPlanoVR"
        Me.lblPlanoVR.Size = New System.Drawing.Size(161, 17)
        Me.lblPlanoVR.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(29, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Informações"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(123, 108)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Lotação"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(30, 88)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(139, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Matrícula/Cod. Interno(IUP)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(96, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Curso/Evento"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(53, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Plano/Versão/Revisão"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(197, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ocorreu um erro na atulização do Plano:"
        '
        'fPlanoCapErro
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.FixedSingle
        Me.ClientSize = New System.Drawing.Size(452, 239)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdContinua)
        Me.Controls.Add(Me.cmdInterrompe)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.lblLotacao)
        Me.Controls.Add(Me.lblMatrIUP)
        Me.Controls.Add(Me.lblCursoEvento)
        Me.Controls.Add(Me.lblPlanoVR)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.HelpContextID = 80201110
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fPlanoCapErro"
        Me.Text = "Atualização do Plano - Status de Erro"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmdContinua As VBLibrary.VB6CommandButton
    Public WithEvents cmdInterrompe As VBLibrary.VB6CommandButton
    Public WithEvents lblMsg As VBLibrary.VB6Label
    Public WithEvents lblLotacao As VBLibrary.VB6Label
    Public WithEvents lblMatrIUP As VBLibrary.VB6Label
    Public WithEvents lblCursoEvento As VBLibrary.VB6Label
    Public WithEvents lblPlanoVR As VBLibrary.VB6Label
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76TreinPorCargo
    Inherits VBLibrary.VB6Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Picture2 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitDesc As VBLibrary.VB6Label
    Public WithEvents Label7 As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmdExcHabil As VBLibrary.VB6CommandButton
    Public WithEvents cmdIncHabil As VBLibrary.VB6CommandButton
    Public WithEvents lstHabil As VBLibrary.VB6ListBox
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents cmdInclui As VBLibrary.VB6CommandButton
    Public WithEvents cmdExclui As VBLibrary.VB6CommandButton
    Public WithEvents lstCursos As VBLibrary.VB6ListBox
    Public WithEvents chkOrdem As VBLibrary.VB6CheckBox
    Public WithEvents PL1 As CRPLst80.PL
    Public WithEvents lstCargos As VBLibrary.VB6ListBox
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents lblCargo As VBLibrary.VB6Label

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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76TreinPorCargo))
        Me.Picture2 = New VBLibrary.VB6PictureBox()
        Me.Label7 = New VBLibrary.VB6Label()
        Me.lblTitDesc = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.cmdExcHabil = New VBLibrary.VB6CommandButton()
        Me.cmdIncHabil = New VBLibrary.VB6CommandButton()
        Me.lstHabil = New VBLibrary.VB6ListBox()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdInclui = New VBLibrary.VB6CommandButton()
        Me.cmdExclui = New VBLibrary.VB6CommandButton()
        Me.lstCursos = New VBLibrary.VB6ListBox()
        Me.chkOrdem = New VBLibrary.VB6CheckBox()
        Me.PL1 = New CRPLst80.PL()
        Me.lstCargos = New VBLibrary.VB6ListBox()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.lblCargo = New VBLibrary.VB6Label()
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture2.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.BorderStyle = CType(1, VBLibrary.VB6BorderStyleConstants)
        Me.Picture2.Controls.Add(Me.Label7)
        Me.Picture2.Controls.Add(Me.lblTitDesc)
        Me.Picture2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(0, 0)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.Size = New System.Drawing.Size(562, 45)
        Me.Picture2.TabIndex = 11
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(12, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(142, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Treinamentos por Cargo"
        '
        'lblTitDesc
        '
        Me.lblTitDesc.AutoSize = True
        Me.lblTitDesc.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitDesc.BackStyle = CType(0, VBLibrary.VB6BackStyleConstants)
        Me.lblTitDesc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitDesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitDesc.Location = New System.Drawing.Point(28, 24)
        Me.lblTitDesc.Name = "lblTitDesc"
        Me.lblTitDesc.Size = New System.Drawing.Size(338, 13)
        Me.lblTitDesc.TabIndex = 13
        Me.lblTitDesc.Text = "Competências e Cursos requeridos pelos diversos Cargos da Empresa."
        '
        'SSTab1
        '
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(272, 116)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(277, 273)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = CType(0, Short)
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 4
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdExcHabil)
        Me.SSTab1_TabPage0.Controls.Add(Me.cmdIncHabil)
        Me.SSTab1_TabPage0.Controls.Add(Me.lstHabil)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(269, 245)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Habil./Conhecimentos"
        '
        'cmdExcHabil
        '
        Me.cmdExcHabil.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExcHabil.Enabled = False
        Me.cmdExcHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcHabil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExcHabil.Location = New System.Drawing.Point(147, 215)
        Me.cmdExcHabil.Name = "cmdExcHabil"
        Me.cmdExcHabil.Size = New System.Drawing.Size(100, 22)
        Me.cmdExcHabil.TabIndex = 10
        Me.cmdExcHabil.Text = "&Exclui Habilidade"
        Me.cmdExcHabil.UseVisualStyleBackColor = False
        '
        'cmdIncHabil
        '
        Me.cmdIncHabil.BackColor = System.Drawing.SystemColors.Control
        Me.cmdIncHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIncHabil.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdIncHabil.Location = New System.Drawing.Point(24, 215)
        Me.cmdIncHabil.Name = "cmdIncHabil"
        Me.cmdIncHabil.Size = New System.Drawing.Size(100, 22)
        Me.cmdIncHabil.TabIndex = 9
        Me.cmdIncHabil.Text = "&Inclui Habilidade"
        Me.cmdIncHabil.UseVisualStyleBackColor = False
        '
        'lstHabil
        '
        Me.lstHabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstHabil.Location = New System.Drawing.Point(4, 8)
        Me.lstHabil.Name = "lstHabil"
        Me.lstHabil.Size = New System.Drawing.Size(261, 199)
        Me.lstHabil.TabIndex = 8
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdInclui)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdExclui)
        Me.SSTab1_TabPage1.Controls.Add(Me.lstCursos)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(269, 245)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Cursos Requeridos"
        '
        'cmdInclui
        '
        Me.cmdInclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdInclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdInclui.Location = New System.Drawing.Point(24, 215)
        Me.cmdInclui.Name = "cmdInclui"
        Me.cmdInclui.Size = New System.Drawing.Size(100, 22)
        Me.cmdInclui.TabIndex = 5
        Me.cmdInclui.Text = "&Inclui Curso"
        Me.cmdInclui.UseVisualStyleBackColor = False
        '
        'cmdExclui
        '
        Me.cmdExclui.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExclui.Enabled = False
        Me.cmdExclui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExclui.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExclui.Location = New System.Drawing.Point(147, 215)
        Me.cmdExclui.Name = "cmdExclui"
        Me.cmdExclui.Size = New System.Drawing.Size(100, 22)
        Me.cmdExclui.TabIndex = 6
        Me.cmdExclui.Text = "&Exclui Curso"
        Me.cmdExclui.UseVisualStyleBackColor = False
        '
        'lstCursos
        '
        Me.lstCursos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCursos.Location = New System.Drawing.Point(4, 8)
        Me.lstCursos.Name = "lstCursos"
        Me.lstCursos.Size = New System.Drawing.Size(261, 199)
        Me.lstCursos.TabIndex = 7
        '
        'chkOrdem
        '
        Me.chkOrdem.BackColor = System.Drawing.SystemColors.Control
        Me.chkOrdem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOrdem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOrdem.Location = New System.Drawing.Point(60, 88)
        Me.chkOrdem.Name = "chkOrdem"
        Me.chkOrdem.Size = New System.Drawing.Size(144, 17)
        Me.chkOrdem.TabIndex = 3
        Me.chkOrdem.Text = "Ordem Alfabética"
        Me.chkOrdem.UseVisualStyleBackColor = False
        '
        'PL1
        '
        Me.PL1.BackColor = System.Drawing.SystemColors.Control
        Me.PL1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PL1.InvisibleAtRuntime = True
        Me.PL1.KeyPreview = True
        Me.PL1.Location = New System.Drawing.Point(228, 92)
        Me.PL1.Name = "PL1"
        Me.PL1.Size = New System.Drawing.Size(22, 22)
        Me.PL1.TabIndex = 12
        '
        'lstCargos
        '
        Me.lstCargos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCargos.Location = New System.Drawing.Point(4, 116)
        Me.lstCargos.Name = "lstCargos"
        Me.lstCargos.Size = New System.Drawing.Size(261, 394)
        Me.lstCargos.TabIndex = 0
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(562, 39)
        Me.CRTBAR1.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(17, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Ordem"
        '
        'lblCargo
        '
        Me.lblCargo.BackColor = System.Drawing.SystemColors.Control
        Me.lblCargo.BorderStyle = CType(1, VBLibrary.VB6BorderStyleConstants)
        Me.lblCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCargo.ForeColor = System.Drawing.Color.Blue
        Me.lblCargo.Location = New System.Drawing.Point(272, 88)
        Me.lblCargo.Name = "lblCargo"
        Me.lblCargo.Size = New System.Drawing.Size(277, 17)
        Me.lblCargo.TabIndex = 1
        Me.lblCargo.Text = "Cargo"
        '
        'f76TreinPorCargo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(562, 522)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.chkOrdem)
        Me.Controls.Add(Me.PL1)
        Me.Controls.Add(Me.lstCargos)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCargo)
        Me.HelpContextID = 80206000
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76TreinPorCargo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "8204000"
        Me.Text = "Treinamentos"
        CType(Me.Picture2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture2.ResumeLayout(False)
        Me.Picture2.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        CType(Me.PL1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class

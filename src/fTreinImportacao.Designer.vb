<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class fTreinImportacao
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponents()
	End Sub
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		opTpPessOrigem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opTpPessOrigem_000, opTpPessOrigem_001})
		opEmpOrigem = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opEmpOrigem_000, opEmpOrigem_001})
		MyBase.ObjectIsInitializing = False
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public opTpPessOrigem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opEmpOrigem As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents lblTitulo As VBLibrary.VB6Label
    Public WithEvents Label96 As VBLibrary.VB6Label
    Public WithEvents chkMatricula As VBLibrary.VB6CheckBox
    Public WithEvents cmdVisualiza As VBLibrary.VB6CommandButton
    Public WithEvents frImport As VBLibrary.VB6Frame
    Public WithEvents txArqMov As VBLibrary.VB6TextBox
    Public WithEvents cmdAbre As VBLibrary.VB6CommandButton
    Public WithEvents chkModoImport As VBLibrary.VB6CheckBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents cbTpPess As VBLibrary.VB6ComboBox
    Public WithEvents opTpPessOrigem_001 As VBLibrary.VB6OptionButton
    Public WithEvents opTpPessOrigem_000 As VBLibrary.VB6OptionButton
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents opEmpOrigem_000 As VBLibrary.VB6OptionButton
    Public WithEvents opEmpOrigem_001 As VBLibrary.VB6OptionButton
    Public WithEvents CMDialog1_old As VBLibrary.VB6CommonDialog
    Public WithEvents cmdProcessa As VBLibrary.VB6CommandButton
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(fTreinImportacao))
        Me.Picture1 = New VBLibrary.VB6PictureBox
        Me.lblTitulo = New VBLibrary.VB6Label
        Me.Label96 = New VBLibrary.VB6Label
        Me.chkMatricula = New VBLibrary.VB6CheckBox
        Me.cmdVisualiza = New VBLibrary.VB6CommandButton
        Me.frImport = New VBLibrary.VB6Frame
        Me.txArqMov = New VBLibrary.VB6TextBox
        Me.cmdAbre = New VBLibrary.VB6CommandButton
        Me.chkModoImport = New VBLibrary.VB6CheckBox
        Me.Frame1 = New VBLibrary.VB6Frame
        Me.cbTpPess = New VBLibrary.VB6ComboBox
        Me.opTpPessOrigem_001 = New VBLibrary.VB6OptionButton
        Me.opTpPessOrigem_000 = New VBLibrary.VB6OptionButton
        Me.Label1 = New VBLibrary.VB6Label
        Me.Frame3 = New VBLibrary.VB6Frame
        Me.opEmpOrigem_000 = New VBLibrary.VB6OptionButton
        Me.opEmpOrigem_001 = New VBLibrary.VB6OptionButton
        Me.CMDialog1_old = New VBLibrary.VB6CommonDialog
        Me.cmdProcessa = New VBLibrary.VB6CommandButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.frImport.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.AutoSize = True
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label96)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(459, 49)
        Me.Picture1.TabIndex = 15
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(8, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(150, 13)
        Me.lblTitulo.TabIndex = 17
        Me.lblTitulo.Text = "Importação Treinamentos"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.SystemColors.Control
        Me.Label96.BackStyle = VBLibrary.VB6BackStyleConstants.Transparent
        Me.Label96.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label96.Location = New System.Drawing.Point(28, 24)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(219, 13)
        Me.Label96.TabIndex = 16
        Me.Label96.Text = "Importação de participantes de treinamentos."
        '
        'chkMatricula
        '
        Me.chkMatricula.BackColor = System.Drawing.SystemColors.Control
        Me.chkMatricula.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMatricula.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMatricula.Location = New System.Drawing.Point(203, 92)
        Me.chkMatricula.Name = "chkMatricula"
        Me.chkMatricula.Size = New System.Drawing.Size(194, 16)
        Me.chkMatricula.TabIndex = 14
        Me.chkMatricula.Text = "Matrícula informada no Movimento"
        Me.chkMatricula.UseVisualStyleBackColor = False
        '
        'cmdVisualiza
        '
        Me.cmdVisualiza.BackColor = System.Drawing.SystemColors.Control
        Me.cmdVisualiza.Enabled = False
        Me.cmdVisualiza.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdVisualiza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdVisualiza.Location = New System.Drawing.Point(367, 304)
        Me.cmdVisualiza.Name = "cmdVisualiza"
        Me.cmdVisualiza.Size = New System.Drawing.Size(81, 22)
        Me.cmdVisualiza.TabIndex = 12
        Me.cmdVisualiza.Text = "&Visualiza"
        Me.cmdVisualiza.UseVisualStyleBackColor = False
        '
        'frImport
        '
        Me.frImport.BackColor = System.Drawing.SystemColors.Control
        Me.frImport.Controls.Add(Me.txArqMov)
        Me.frImport.Controls.Add(Me.cmdAbre)
        Me.frImport.Enabled = False
        Me.frImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frImport.Location = New System.Drawing.Point(7, 236)
        Me.frImport.Name = "frImport"
        Me.frImport.Size = New System.Drawing.Size(441, 53)
        Me.frImport.TabIndex = 9
        Me.frImport.TabStop = False
        Me.frImport.Text = "Escolha o arquivo a importar:"
        '
        'txArqMov
        '
        Me.txArqMov.Enabled = False
        Me.txArqMov.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txArqMov.Location = New System.Drawing.Point(8, 22)
        Me.txArqMov.Name = "txArqMov"
        Me.txArqMov.Size = New System.Drawing.Size(337, 20)
        Me.txArqMov.TabIndex = 11
        '
        'cmdAbre
        '
        Me.cmdAbre.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAbre.Enabled = False
        Me.cmdAbre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAbre.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAbre.Location = New System.Drawing.Point(356, 21)
        Me.cmdAbre.Name = "cmdAbre"
        Me.cmdAbre.Size = New System.Drawing.Size(73, 22)
        Me.cmdAbre.TabIndex = 10
        Me.cmdAbre.Text = "&Abre"
        Me.cmdAbre.UseVisualStyleBackColor = False
        '
        'chkModoImport
        '
        Me.chkModoImport.BackColor = System.Drawing.SystemColors.Control
        Me.chkModoImport.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkModoImport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkModoImport.Location = New System.Drawing.Point(11, 212)
        Me.chkModoImport.Name = "chkModoImport"
        Me.chkModoImport.Size = New System.Drawing.Size(227, 18)
        Me.chkModoImport.TabIndex = 8
        Me.chkModoImport.Text = "Importa através de arquivo texto (ASCII)"
        Me.chkModoImport.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cbTpPess)
        Me.Frame1.Controls.Add(Me.opTpPessOrigem_001)
        Me.Frame1.Controls.Add(Me.opTpPessOrigem_000)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(187, 92)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(265, 105)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        '
        'cbTpPess
        '
        Me.cbTpPess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTpPess.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbTpPess.Location = New System.Drawing.Point(36, 78)
        Me.cbTpPess.Name = "cbTpPess"
        Me.cbTpPess.Size = New System.Drawing.Size(221, 21)
        Me.cbTpPess.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
        Me.cbTpPess.TabIndex = 7
        '
        'opTpPessOrigem_001
        '
        Me.opTpPessOrigem_001.BackColor = System.Drawing.SystemColors.Control
        Me.opTpPessOrigem_001.Checked = True
        Me.opTpPessOrigem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpPessOrigem_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpPessOrigem_001.Location = New System.Drawing.Point(16, 60)
        Me.opTpPessOrigem_001.Name = "opTpPessOrigem_001"
        Me.opTpPessOrigem_001.Size = New System.Drawing.Size(133, 17)
        Me.opTpPessOrigem_001.TabIndex = 6
        Me.opTpPessOrigem_001.TabStop = True
        Me.opTpPessOrigem_001.Text = "Tipo Selecionado"
        Me.opTpPessOrigem_001.UseVisualStyleBackColor = False
        '
        'opTpPessOrigem_000
        '
        Me.opTpPessOrigem_000.BackColor = System.Drawing.SystemColors.Control
        Me.opTpPessOrigem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opTpPessOrigem_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opTpPessOrigem_000.Location = New System.Drawing.Point(16, 40)
        Me.opTpPessOrigem_000.Name = "opTpPessOrigem_000"
        Me.opTpPessOrigem_000.Size = New System.Drawing.Size(149, 17)
        Me.opTpPessOrigem_000.TabIndex = 5
        Me.opTpPessOrigem_000.TabStop = True
        Me.opTpPessOrigem_000.Text = "Informado no Movimento"
        Me.opTpPessOrigem_000.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Tipo de Pessoa Origem"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.opEmpOrigem_000)
        Me.Frame3.Controls.Add(Me.opEmpOrigem_001)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(7, 92)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(173, 105)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Empresa Origem"
        '
        'opEmpOrigem_000
        '
        Me.opEmpOrigem_000.BackColor = System.Drawing.SystemColors.Control
        Me.opEmpOrigem_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEmpOrigem_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEmpOrigem_000.Location = New System.Drawing.Point(12, 20)
        Me.opEmpOrigem_000.Name = "opEmpOrigem_000"
        Me.opEmpOrigem_000.Size = New System.Drawing.Size(151, 17)
        Me.opEmpOrigem_000.TabIndex = 3
        Me.opEmpOrigem_000.TabStop = True
        Me.opEmpOrigem_000.Text = "Informada no Movimento"
        Me.opEmpOrigem_000.UseVisualStyleBackColor = False
        '
        'opEmpOrigem_001
        '
        Me.opEmpOrigem_001.BackColor = System.Drawing.SystemColors.Control
        Me.opEmpOrigem_001.Checked = True
        Me.opEmpOrigem_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opEmpOrigem_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opEmpOrigem_001.Location = New System.Drawing.Point(12, 40)
        Me.opEmpOrigem_001.Name = "opEmpOrigem_001"
        Me.opEmpOrigem_001.Size = New System.Drawing.Size(131, 17)
        Me.opEmpOrigem_001.TabIndex = 2
        Me.opEmpOrigem_001.TabStop = True
        Me.opEmpOrigem_001.Text = "Empresa Corrente"
        Me.opEmpOrigem_001.UseVisualStyleBackColor = False
        '
        'CMDialog1_old
        '
        Me.CMDialog1_old.CancelError = True
        Me.CMDialog1_old.ColorDialog = Nothing
        Me.CMDialog1_old.FontDialog = Nothing
        Me.CMDialog1_old.FontSize = 8.0!
        CType(Me.CMDialog1_old, VBLibrary.VB6Component).Name = "CMDialog1"
        CType(Me.CMDialog1_old, VBLibrary.VB6Component).Name6 = "CMDialog1"
        Me.CMDialog1_old.OpenFileDialog = Nothing
        CType(Me.CMDialog1_old, VBLibrary.VB6Component).ParentForm = Me
        Me.CMDialog1_old.PrintDialog = Nothing
        Me.CMDialog1_old.SaveFileDialog = Nothing
        '
        'cmdProcessa
        '
        Me.cmdProcessa.BackColor = System.Drawing.SystemColors.Control
        Me.cmdProcessa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdProcessa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdProcessa.Location = New System.Drawing.Point(291, 304)
        Me.cmdProcessa.Name = "cmdProcessa"
        Me.cmdProcessa.Size = New System.Drawing.Size(73, 22)
        Me.cmdProcessa.TabIndex = 0
        Me.cmdProcessa.Text = "Importa"
        Me.cmdProcessa.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(459, 39)
        Me.CRTBAR1.TabIndex = 18
        '
        'fTreinImportacao
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(459, 339)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.chkMatricula)
        Me.Controls.Add(Me.cmdVisualiza)
        Me.Controls.Add(Me.frImport)
        Me.Controls.Add(Me.chkModoImport)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.cmdProcessa)
        Me.HelpContextID = 80207100
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(117, 73)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "fTreinImportacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Tag = "6202100"
        Me.Text = "Treinamentos"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.frImport.ResumeLayout(False)
        Me.frImport.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class

Imports VB6 = VBLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76LocalImprime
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76LocalImprime))
        Me.fraOpcoesUL = New VB6.VB6Frame
        Me.fraUsoCorrente = New VB6.VB6Frame
        Me.mskdtIniCorrente = New VB6.VB6MaskEdBox
        Me.mskdtFimCorrente = New VB6.VB6MaskEdBox
        Me.Label4 = New VB6.VB6Label
        Me.Label3 = New VB6.VB6Label
        Me.fraUsoTodos = New VB6.VB6Frame
        Me.mskdtIniTodos = New VB6.VB6MaskEdBox
        Me.mskdtFimTodos = New VB6.VB6MaskEdBox
        Me.Label2 = New VB6.VB6Label
        Me.Label1 = New VB6.VB6Label
        Me.optOpc2_001 = New VB6.VB6OptionButton
        Me.optOpc2_000 = New VB6.VB6OptionButton
        Me.optTipoEmissao_001 = New VB6.VB6OptionButton
        Me.optTipoEmissao_000 = New VB6.VB6OptionButton
        Me.Picture1 = New VB6.VB6PictureBox
        Me.lblTitulo = New VB6.VB6Label
        Me.Label12 = New VB6.VB6Label
        Me.fraOpcoesCL = New VB6.VB6Frame
        Me.optOpc_000 = New VB6.VB6OptionButton
        Me.optOpc_001 = New VB6.VB6OptionButton
        Me.CRTBAR1 = New CRToolBar80.CRTBAR
        Me.fraOpcoesUL.SuspendLayout()
        Me.fraUsoCorrente.SuspendLayout()
        Me.fraUsoTodos.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        Me.fraOpcoesCL.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'fraOpcoesUL
        '
        Me.fraOpcoesUL.BackColor = System.Drawing.SystemColors.Control
        Me.fraOpcoesUL.Controls.Add(Me.fraUsoCorrente)
        Me.fraOpcoesUL.Controls.Add(Me.fraUsoTodos)
        Me.fraOpcoesUL.Controls.Add(Me.optOpc2_001)
        Me.fraOpcoesUL.Controls.Add(Me.optOpc2_000)
        Me.fraOpcoesUL.Enabled = False
        Me.fraOpcoesUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOpcoesUL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOpcoesUL.Location = New System.Drawing.Point(24, 224)
        Me.fraOpcoesUL.Name = "fraOpcoesUL"
        Me.fraOpcoesUL.Size = New System.Drawing.Size(225, 233)
        Me.fraOpcoesUL.TabIndex = 9
        Me.fraOpcoesUL.TabStop = False
        Me.fraOpcoesUL.Text = "Opções"
        '
        'fraUsoCorrente
        '
        Me.fraUsoCorrente.BackColor = System.Drawing.SystemColors.Control
        Me.fraUsoCorrente.Controls.Add(Me.mskdtIniCorrente)
        Me.fraUsoCorrente.Controls.Add(Me.mskdtFimCorrente)
        Me.fraUsoCorrente.Controls.Add(Me.Label4)
        Me.fraUsoCorrente.Controls.Add(Me.Label3)
        Me.fraUsoCorrente.Enabled = False
        Me.fraUsoCorrente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUsoCorrente.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUsoCorrente.Location = New System.Drawing.Point(16, 144)
        Me.fraUsoCorrente.Name = "fraUsoCorrente"
        Me.fraUsoCorrente.Size = New System.Drawing.Size(193, 73)
        Me.fraUsoCorrente.TabIndex = 17
        Me.fraUsoCorrente.TabStop = False
        Me.fraUsoCorrente.Text = "Intervalo de Eventos"
        '
        'mskdtIniCorrente
        '
        Me.mskdtIniCorrente.AllowPromptAsInput = False
        Me.mskdtIniCorrente.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskdtIniCorrente.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskdtIniCorrente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskdtIniCorrente.HidePromptOnLeave = True
        Me.mskdtIniCorrente.Location = New System.Drawing.Point(97, 24)
        Me.mskdtIniCorrente.Name = "mskdtIniCorrente"
        Me.mskdtIniCorrente.ResetOnPrompt = False
        Me.mskdtIniCorrente.ResetOnSpace = False
        Me.mskdtIniCorrente.Size = New System.Drawing.Size(81, 20)
        Me.mskdtIniCorrente.TabIndex = 18
        Me.mskdtIniCorrente.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskdtFimCorrente
        '
        Me.mskdtFimCorrente.AllowPromptAsInput = False
        Me.mskdtFimCorrente.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskdtFimCorrente.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskdtFimCorrente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskdtFimCorrente.HidePromptOnLeave = True
        Me.mskdtFimCorrente.Location = New System.Drawing.Point(97, 48)
        Me.mskdtFimCorrente.Name = "mskdtFimCorrente"
        Me.mskdtFimCorrente.ResetOnPrompt = False
        Me.mskdtFimCorrente.ResetOnSpace = False
        Me.mskdtFimCorrente.Size = New System.Drawing.Size(81, 20)
        Me.mskdtFimCorrente.TabIndex = 19
        Me.mskdtFimCorrente.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Data de Início"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Data de Término"
        '
        'fraUsoTodos
        '
        Me.fraUsoTodos.BackColor = System.Drawing.SystemColors.Control
        Me.fraUsoTodos.Controls.Add(Me.mskdtIniTodos)
        Me.fraUsoTodos.Controls.Add(Me.mskdtFimTodos)
        Me.fraUsoTodos.Controls.Add(Me.Label2)
        Me.fraUsoTodos.Controls.Add(Me.Label1)
        Me.fraUsoTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraUsoTodos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraUsoTodos.Location = New System.Drawing.Point(16, 38)
        Me.fraUsoTodos.Name = "fraUsoTodos"
        Me.fraUsoTodos.Size = New System.Drawing.Size(193, 73)
        Me.fraUsoTodos.TabIndex = 12
        Me.fraUsoTodos.TabStop = False
        Me.fraUsoTodos.Text = "Intervalo de Eventos"
        '
        'mskdtIniTodos
        '
        Me.mskdtIniTodos.AllowPromptAsInput = False
        Me.mskdtIniTodos.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskdtIniTodos.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskdtIniTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskdtIniTodos.HidePromptOnLeave = True
        Me.mskdtIniTodos.Location = New System.Drawing.Point(97, 22)
        Me.mskdtIniTodos.Name = "mskdtIniTodos"
        Me.mskdtIniTodos.ResetOnPrompt = False
        Me.mskdtIniTodos.ResetOnSpace = False
        Me.mskdtIniTodos.Size = New System.Drawing.Size(81, 20)
        Me.mskdtIniTodos.TabIndex = 14
        Me.mskdtIniTodos.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'mskdtFimTodos
        '
        Me.mskdtFimTodos.AllowPromptAsInput = False
        Me.mskdtFimTodos.ClipMode = VB6.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskdtFimTodos.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskdtFimTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskdtFimTodos.HidePromptOnLeave = True
        Me.mskdtFimTodos.Location = New System.Drawing.Point(97, 48)
        Me.mskdtFimTodos.Name = "mskdtFimTodos"
        Me.mskdtFimTodos.ResetOnPrompt = False
        Me.mskdtFimTodos.ResetOnSpace = False
        Me.mskdtFimTodos.Size = New System.Drawing.Size(81, 20)
        Me.mskdtFimTodos.TabIndex = 16
        Me.mskdtFimTodos.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 50)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Data de Término"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Data de Início"
        '
        'optOpc2_001
        '
        Me.optOpc2_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc2_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc2_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc2_001.Location = New System.Drawing.Point(16, 124)
        Me.optOpc2_001.Name = "optOpc2_001"
        Me.optOpc2_001.Size = New System.Drawing.Size(113, 17)
        Me.optOpc2_001.TabIndex = 11
        Me.optOpc2_001.TabStop = True
        Me.optOpc2_001.Text = "Seleção Corrente"
        Me.optOpc2_001.UseVisualStyleBackColor = False
        '
        'optOpc2_000
        '
        Me.optOpc2_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc2_000.Checked = True
        Me.optOpc2_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc2_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc2_000.Location = New System.Drawing.Point(16, 20)
        Me.optOpc2_000.Name = "optOpc2_000"
        Me.optOpc2_000.Size = New System.Drawing.Size(117, 17)
        Me.optOpc2_000.TabIndex = 10
        Me.optOpc2_000.TabStop = True
        Me.optOpc2_000.Text = "Todos"
        Me.optOpc2_000.UseVisualStyleBackColor = False
        '
        'optTipoEmissao_001
        '
        Me.optTipoEmissao_001.BackColor = System.Drawing.SystemColors.Control
        Me.optTipoEmissao_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipoEmissao_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoEmissao_001.Location = New System.Drawing.Point(16, 200)
        Me.optTipoEmissao_001.Name = "optTipoEmissao_001"
        Me.optTipoEmissao_001.Size = New System.Drawing.Size(121, 17)
        Me.optTipoEmissao_001.TabIndex = 8
        Me.optTipoEmissao_001.TabStop = True
        Me.optTipoEmissao_001.Text = "Uso de Locais"
        Me.optTipoEmissao_001.UseVisualStyleBackColor = False
        '
        'optTipoEmissao_000
        '
        Me.optTipoEmissao_000.BackColor = System.Drawing.SystemColors.Control
        Me.optTipoEmissao_000.Checked = True
        Me.optTipoEmissao_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optTipoEmissao_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optTipoEmissao_000.Location = New System.Drawing.Point(16, 96)
        Me.optTipoEmissao_000.Name = "optTipoEmissao_000"
        Me.optTipoEmissao_000.Size = New System.Drawing.Size(121, 17)
        Me.optTipoEmissao_000.TabIndex = 7
        Me.optTipoEmissao_000.TabStop = True
        Me.optTipoEmissao_000.Text = "Cadastro de Locais"
        Me.optTipoEmissao_000.UseVisualStyleBackColor = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = VB6.VB6BorderStyleConstants.FixedSingle
        Me.Picture1.Controls.Add(Me.lblTitulo)
        Me.Picture1.Controls.Add(Me.Label12)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(271, 45)
        Me.Picture1.TabIndex = 3
        '
        'lblTitulo
        '
        Me.lblTitulo.AutoSize = True
        Me.lblTitulo.BackColor = System.Drawing.SystemColors.Control
        Me.lblTitulo.BackStyle = VB6.VB6BackStyleConstants.Transparent
        Me.lblTitulo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitulo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitulo.Location = New System.Drawing.Point(12, 4)
        Me.lblTitulo.Name = "lblTitulo"
        Me.lblTitulo.Size = New System.Drawing.Size(64, 13)
        Me.lblTitulo.TabIndex = 4
        Me.lblTitulo.Text = "Impressão"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.BackStyle = VB6.VB6BackStyleConstants.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(16, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(130, 13)
        Me.Label12.TabIndex = 5
        Me.Label12.Text = "Emite relatórios de Locais."
        '
        'fraOpcoesCL
        '
        Me.fraOpcoesCL.BackColor = System.Drawing.SystemColors.Control
        Me.fraOpcoesCL.Controls.Add(Me.optOpc_000)
        Me.fraOpcoesCL.Controls.Add(Me.optOpc_001)
        Me.fraOpcoesCL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fraOpcoesCL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraOpcoesCL.Location = New System.Drawing.Point(24, 116)
        Me.fraOpcoesCL.Name = "fraOpcoesCL"
        Me.fraOpcoesCL.Size = New System.Drawing.Size(225, 65)
        Me.fraOpcoesCL.TabIndex = 0
        Me.fraOpcoesCL.TabStop = False
        Me.fraOpcoesCL.Text = "Opções"
        '
        'optOpc_000
        '
        Me.optOpc_000.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_000.Checked = True
        Me.optOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_000.Location = New System.Drawing.Point(16, 20)
        Me.optOpc_000.Name = "optOpc_000"
        Me.optOpc_000.Size = New System.Drawing.Size(124, 16)
        Me.optOpc_000.TabIndex = 2
        Me.optOpc_000.TabStop = True
        Me.optOpc_000.Text = "Todos"
        Me.optOpc_000.UseVisualStyleBackColor = False
        '
        'optOpc_001
        '
        Me.optOpc_001.BackColor = System.Drawing.SystemColors.Control
        Me.optOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optOpc_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optOpc_001.Location = New System.Drawing.Point(16, 42)
        Me.optOpc_001.Name = "optOpc_001"
        Me.optOpc_001.Size = New System.Drawing.Size(120, 16)
        Me.optOpc_001.TabIndex = 1
        Me.optOpc_001.TabStop = True
        Me.optOpc_001.Text = "Seleção Corrente"
        Me.optOpc_001.UseVisualStyleBackColor = False
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VB6.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 45)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(271, 39)
        Me.CRTBAR1.TabIndex = 6
        '
        'f76LocalImprime
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BorderStyle = VB6.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(271, 469)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.fraOpcoesUL)
        Me.Controls.Add(Me.optTipoEmissao_001)
        Me.Controls.Add(Me.optTipoEmissao_000)
        Me.Controls.Add(Me.fraOpcoesCL)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(156, 125)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76LocalImprime"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Locais"
        Me.fraOpcoesUL.ResumeLayout(False)
        Me.fraUsoCorrente.ResumeLayout(False)
        Me.fraUsoCorrente.PerformLayout()
        Me.fraUsoTodos.ResumeLayout(False)
        Me.fraUsoTodos.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        Me.fraOpcoesCL.ResumeLayout(False)
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents fraOpcoesUL As VB6.VB6Frame
    Public WithEvents fraUsoCorrente As VB6.VB6Frame
    Public WithEvents mskdtIniCorrente As VB6.VB6MaskEdBox
    Public WithEvents mskdtFimCorrente As VB6.VB6MaskEdBox
    Public WithEvents Label4 As VB6.VB6Label
    Public WithEvents Label3 As VB6.VB6Label
    Public WithEvents fraUsoTodos As VB6.VB6Frame
    Public WithEvents mskdtIniTodos As VB6.VB6MaskEdBox
    Public WithEvents mskdtFimTodos As VB6.VB6MaskEdBox
    Public WithEvents Label2 As VB6.VB6Label
    Public WithEvents Label1 As VB6.VB6Label
    Public WithEvents optOpc2_001 As VB6.VB6OptionButton
    Public WithEvents optOpc2_000 As VB6.VB6OptionButton
    Public WithEvents optTipoEmissao_001 As VB6.VB6OptionButton
    Public WithEvents optTipoEmissao_000 As VB6.VB6OptionButton
    Public optOpc2 As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public optTipoEmissao As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public WithEvents Picture1 As VB6.VB6PictureBox
    Public WithEvents Label12 As VB6.VB6Label
    Public WithEvents lblTitulo As VB6.VB6Label
    Public WithEvents fraOpcoesCL As VB6.VB6Frame
    Public WithEvents optOpc_000 As VB6.VB6OptionButton
    Public WithEvents optOpc_001 As VB6.VB6OptionButton
    Public optOpc As VB6.VB6ControlArray(Of VB6.VB6OptionButton)
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
End Class

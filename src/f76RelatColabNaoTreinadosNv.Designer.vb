<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class f76RelatColabNaoTreinadosNv
    Inherits VBLibrary.VB6Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        cmdMarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdMarca_007, cmdMarca_006, cmdMarca_005, cmdMarca_004, cmdMarca_003, cmdMarca_002, cmdMarca_001})
        cmdDesmarca = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdDesmarca_007, cmdDesmarca_006, cmdDesmarca_005, cmdDesmarca_004, cmdDesmarca_003, cmdDesmarca_002, cmdDesmarca_001})
        OptCrit = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {OptCrit_001, OptCrit_002, OptCrit_003})
        opVerif = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opVerif_001, opVerif_000})
        opColNTrein = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {opColNTrein_002, opColNTrein_000, opColNTrein_001, opColNTrein_003})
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

    Public cmdMarca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public cmdDesmarca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public OptCrit As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opVerif As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public opColNTrein As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public WithEvents frDataValidade As VBLibrary.VB6Frame
    Public WithEvents mskDataValidade As VBLibrary.VB6MaskEdBox
    Public WithEvents Label6 As VBLibrary.VB6Label
    Public WithEvents frDataCurso As VBLibrary.VB6Frame
    Public WithEvents mskDtCursoI As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDtCursoF As VBLibrary.VB6MaskEdBox
    Public WithEvents Label5 As VBLibrary.VB6Label
    Public WithEvents Label4 As VBLibrary.VB6Label
    Public WithEvents Frame3 As VBLibrary.VB6Frame
    Public WithEvents mskDtAdmI As VBLibrary.VB6MaskEdBox
    Public WithEvents mskDtAdmF As VBLibrary.VB6MaskEdBox
    Public WithEvents Label2 As VBLibrary.VB6Label
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents SSTab1 As VBLibrary.VB6SSTab
    Public WithEvents SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents chkImpIndiv As VBLibrary.VB6CheckBox
    Public WithEvents chkGeral As VBLibrary.VB6CheckBox
    Public WithEvents Frame1 As VBLibrary.VB6Frame
    Public WithEvents OptCrit_001 As VBLibrary.VB6OptionButton
    Public WithEvents OptCrit_002 As VBLibrary.VB6OptionButton
    Public WithEvents OptCrit_003 As VBLibrary.VB6OptionButton
    Public WithEvents frVerif As VBLibrary.VB6Frame
    Public WithEvents opVerif_001 As VBLibrary.VB6OptionButton
    Public WithEvents opVerif_000 As VBLibrary.VB6OptionButton
    Public WithEvents Frame2 As VBLibrary.VB6Frame
    Public WithEvents opColNTrein_002 As VBLibrary.VB6OptionButton
    Public WithEvents opColNTrein_000 As VBLibrary.VB6OptionButton
    Public WithEvents opColNTrein_001 As VBLibrary.VB6OptionButton
    Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents LstSituacao As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdMarca_005 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarca_005 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents LstFilial As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdMarca_004 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarca_004 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents LstLotacao As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdMarca_003 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarca_003 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage4 As System.Windows.Forms.TabPage
    Public WithEvents LstCargo As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdMarca_002 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarca_002 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage5 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_001 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_001 As VBLibrary.VB6CommandButton
    Public WithEvents LstCurso As VBLibrary.VB6CheckedListBox
    Public WithEvents SSTab1_TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents LstTpPes As VBLibrary.VB6CheckedListBox
    Public WithEvents cmdMarca_006 As VBLibrary.VB6CommandButton
    Public WithEvents cmdDesmarca_006 As VBLibrary.VB6CommandButton
    Public WithEvents SSTab1_TabPage7 As System.Windows.Forms.TabPage
    Public WithEvents cmdDesmarca_007 As VBLibrary.VB6CommandButton
    Public WithEvents cmdMarca_007 As VBLibrary.VB6CommandButton
    Public WithEvents lstSitCurso As VBLibrary.VB6CheckedListBox
    Public WithEvents CRMATR1 As CRSelMat80.CRMATR
    Public WithEvents Picture1 As VBLibrary.VB6PictureBox
    Public WithEvents Label8 As VBLibrary.VB6Label
    Public WithEvents Label3 As VBLibrary.VB6Label
    Public WithEvents CRTBAR1 As CRToolBar80.CRTBAR
    Public WithEvents opColNTrein_003 As VBLibrary.VB6OptionButton
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(f76RelatColabNaoTreinadosNv))
        Me.frDataValidade = New VBLibrary.VB6Frame()
        Me.mskDataValidade = New VBLibrary.VB6MaskEdBox()
        Me.Label6 = New VBLibrary.VB6Label()
        Me.frDataCurso = New VBLibrary.VB6Frame()
        Me.mskDtCursoI = New VBLibrary.VB6MaskEdBox()
        Me.mskDtCursoF = New VBLibrary.VB6MaskEdBox()
        Me.Label5 = New VBLibrary.VB6Label()
        Me.Label4 = New VBLibrary.VB6Label()
        Me.Frame3 = New VBLibrary.VB6Frame()
        Me.mskDtAdmI = New VBLibrary.VB6MaskEdBox()
        Me.mskDtAdmF = New VBLibrary.VB6MaskEdBox()
        Me.Label2 = New VBLibrary.VB6Label()
        Me.Label1 = New VBLibrary.VB6Label()
        Me.SSTab1 = New VBLibrary.VB6SSTab()
        Me.SSTab1_TabPage0 = New System.Windows.Forms.TabPage()
        Me.chkImpIndiv = New VBLibrary.VB6CheckBox()
        Me.chkGeral = New VBLibrary.VB6CheckBox()
        Me.Frame1 = New VBLibrary.VB6Frame()
        Me.OptCrit_001 = New VBLibrary.VB6OptionButton()
        Me.OptCrit_002 = New VBLibrary.VB6OptionButton()
        Me.OptCrit_003 = New VBLibrary.VB6OptionButton()
        Me.frVerif = New VBLibrary.VB6Frame()
        Me.opVerif_001 = New VBLibrary.VB6OptionButton()
        Me.opVerif_000 = New VBLibrary.VB6OptionButton()
        Me.Frame2 = New VBLibrary.VB6Frame()
        Me.opColNTrein_003 = New VBLibrary.VB6OptionButton()
        Me.opColNTrein_002 = New VBLibrary.VB6OptionButton()
        Me.opColNTrein_000 = New VBLibrary.VB6OptionButton()
        Me.opColNTrein_001 = New VBLibrary.VB6OptionButton()
        Me.SSTab1_TabPage1 = New System.Windows.Forms.TabPage()
        Me.LstSituacao = New VBLibrary.VB6CheckedListBox()
        Me.cmdMarca_005 = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarca_005 = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage2 = New System.Windows.Forms.TabPage()
        Me.LstFilial = New VBLibrary.VB6CheckedListBox()
        Me.cmdMarca_004 = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarca_004 = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage3 = New System.Windows.Forms.TabPage()
        Me.LstLotacao = New VBLibrary.VB6CheckedListBox()
        Me.cmdMarca_003 = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarca_003 = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage4 = New System.Windows.Forms.TabPage()
        Me.LstCargo = New VBLibrary.VB6CheckedListBox()
        Me.cmdMarca_002 = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarca_002 = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage5 = New System.Windows.Forms.TabPage()
        Me.cmdDesmarca_001 = New VBLibrary.VB6CommandButton()
        Me.cmdMarca_001 = New VBLibrary.VB6CommandButton()
        Me.LstCurso = New VBLibrary.VB6CheckedListBox()
        Me.SSTab1_TabPage6 = New System.Windows.Forms.TabPage()
        Me.LstTpPes = New VBLibrary.VB6CheckedListBox()
        Me.cmdMarca_006 = New VBLibrary.VB6CommandButton()
        Me.cmdDesmarca_006 = New VBLibrary.VB6CommandButton()
        Me.SSTab1_TabPage7 = New System.Windows.Forms.TabPage()
        Me.cmdDesmarca_007 = New VBLibrary.VB6CommandButton()
        Me.cmdMarca_007 = New VBLibrary.VB6CommandButton()
        Me.lstSitCurso = New VBLibrary.VB6CheckedListBox()
        Me.CRMATR1 = New CRSelMat80.CRMATR()
        Me.Picture1 = New VBLibrary.VB6PictureBox()
        Me.Label8 = New VBLibrary.VB6Label()
        Me.Label3 = New VBLibrary.VB6Label()
        Me.CRTBAR1 = New CRToolBar80.CRTBAR()
        Me.frDataValidade.SuspendLayout()
        Me.frDataCurso.SuspendLayout()
        Me.Frame3.SuspendLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSTab1.SuspendLayout()
        Me.SSTab1_TabPage0.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frVerif.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SSTab1_TabPage1.SuspendLayout()
        Me.SSTab1_TabPage2.SuspendLayout()
        Me.SSTab1_TabPage3.SuspendLayout()
        Me.SSTab1_TabPage4.SuspendLayout()
        Me.SSTab1_TabPage5.SuspendLayout()
        Me.SSTab1_TabPage6.SuspendLayout()
        Me.SSTab1_TabPage7.SuspendLayout()
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frDataValidade
        '
        Me.frDataValidade.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.frDataValidade.BackColor = System.Drawing.SystemColors.Control
        Me.frDataValidade.Controls.Add(Me.mskDataValidade)
        Me.frDataValidade.Controls.Add(Me.Label6)
        Me.frDataValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDataValidade.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDataValidade.Location = New System.Drawing.Point(290, 400)
        Me.frDataValidade.Name = "frDataValidade"
        Me.frDataValidade.Size = New System.Drawing.Size(277, 68)
        Me.frDataValidade.TabIndex = 51
        Me.frDataValidade.TabStop = False
        Me.frDataValidade.Text = "Vencimento do Curso"
        Me.frDataValidade.Visible = False
        '
        'mskDataValidade
        '
        Me.mskDataValidade.AllowPromptAsInput = False
        Me.mskDataValidade.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDataValidade.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDataValidade.Enabled = False
        Me.mskDataValidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDataValidade.HidePromptOnLeave = True
        Me.mskDataValidade.Location = New System.Drawing.Point(16, 36)
        Me.mskDataValidade.Mask = "##/##/####"
        Me.mskDataValidade.Name = "mskDataValidade"
        Me.mskDataValidade.ResetOnPrompt = False
        Me.mskDataValidade.ResetOnSpace = False
        Me.mskDataValidade.Size = New System.Drawing.Size(81, 20)
        Me.mskDataValidade.TabIndex = 8
        Me.mskDataValidade.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(13, 20)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 13)
        Me.Label6.TabIndex = 52
        Me.Label6.Text = "Data Verificação"
        '
        'frDataCurso
        '
        Me.frDataCurso.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.frDataCurso.BackColor = System.Drawing.SystemColors.Control
        Me.frDataCurso.Controls.Add(Me.mskDtCursoI)
        Me.frDataCurso.Controls.Add(Me.mskDtCursoF)
        Me.frDataCurso.Controls.Add(Me.Label5)
        Me.frDataCurso.Controls.Add(Me.Label4)
        Me.frDataCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frDataCurso.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frDataCurso.Location = New System.Drawing.Point(292, 400)
        Me.frDataCurso.Name = "frDataCurso"
        Me.frDataCurso.Size = New System.Drawing.Size(277, 68)
        Me.frDataCurso.TabIndex = 19
        Me.frDataCurso.TabStop = False
        Me.frDataCurso.Text = "Datas do Curso"
        '
        'mskDtCursoI
        '
        Me.mskDtCursoI.AllowPromptAsInput = False
        Me.mskDtCursoI.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtCursoI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtCursoI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtCursoI.HidePromptOnLeave = True
        Me.mskDtCursoI.Location = New System.Drawing.Point(16, 36)
        Me.mskDtCursoI.Mask = "##/##/####"
        Me.mskDtCursoI.Name = "mskDtCursoI"
        Me.mskDtCursoI.ResetOnPrompt = False
        Me.mskDtCursoI.ResetOnSpace = False
        Me.mskDtCursoI.Size = New System.Drawing.Size(81, 20)
        Me.mskDtCursoI.TabIndex = 10
        Me.mskDtCursoI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtCursoF
        '
        Me.mskDtCursoF.AllowPromptAsInput = False
        Me.mskDtCursoF.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtCursoF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtCursoF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtCursoF.HidePromptOnLeave = True
        Me.mskDtCursoF.Location = New System.Drawing.Point(152, 36)
        Me.mskDtCursoF.Mask = "##/##/####"
        Me.mskDtCursoF.Name = "mskDtCursoF"
        Me.mskDtCursoF.ResetOnPrompt = False
        Me.mskDtCursoF.ResetOnSpace = False
        Me.mskDtCursoF.Size = New System.Drawing.Size(81, 20)
        Me.mskDtCursoF.TabIndex = 11
        Me.mskDtCursoF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Inicial"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(152, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Final"
        '
        'Frame3
        '
        Me.Frame3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.mskDtAdmI)
        Me.Frame3.Controls.Add(Me.mskDtAdmF)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 400)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(277, 68)
        Me.Frame3.TabIndex = 16
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Datas de Admissão"
        '
        'mskDtAdmI
        '
        Me.mskDtAdmI.AllowPromptAsInput = False
        Me.mskDtAdmI.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtAdmI.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtAdmI.HidePromptOnLeave = True
        Me.mskDtAdmI.Location = New System.Drawing.Point(16, 36)
        Me.mskDtAdmI.Mask = "##/##/####"
        Me.mskDtAdmI.Name = "mskDtAdmI"
        Me.mskDtAdmI.ResetOnPrompt = False
        Me.mskDtAdmI.ResetOnSpace = False
        Me.mskDtAdmI.Size = New System.Drawing.Size(81, 20)
        Me.mskDtAdmI.TabIndex = 6
        Me.mskDtAdmI.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskDtAdmF
        '
        Me.mskDtAdmF.AllowPromptAsInput = False
        Me.mskDtAdmF.ClipMode = VBLibrary.MSMask.ClipModeConstants.mskExcludeLiterals
        Me.mskDtAdmF.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskDtAdmF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskDtAdmF.HidePromptOnLeave = True
        Me.mskDtAdmF.Location = New System.Drawing.Point(144, 36)
        Me.mskDtAdmF.Mask = "##/##/####"
        Me.mskDtAdmF.Name = "mskDtAdmF"
        Me.mskDtAdmF.ResetOnPrompt = False
        Me.mskDtAdmF.ResetOnSpace = False
        Me.mskDtAdmF.Size = New System.Drawing.Size(81, 20)
        Me.mskDtAdmF.TabIndex = 7
        Me.mskDtAdmF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(141, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Final"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Inicial"
        '
        'SSTab1
        '
        Me.SSTab1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
            Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage0)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage1)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage2)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage3)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage4)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage5)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage6)
        Me.SSTab1.Controls.Add(Me.SSTab1_TabPage7)
        Me.SSTab1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1.ItemSize = New System.Drawing.Size(62, 20)
        Me.SSTab1.Location = New System.Drawing.Point(8, 176)
        Me.SSTab1.Multiline = True
        Me.SSTab1.Name = "SSTab1"
        Me.SSTab1.SelectedIndex = 0
        Me.SSTab1.ShowToolTips = True
        Me.SSTab1.Size = New System.Drawing.Size(565, 218)
        Me.SSTab1.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.SSTab1.Tab = 0
        Me.SSTab1.TabCaptionAlignment = System.Drawing.StringAlignment.Center
        Me.SSTab1.TabIndex = 15
        Me.SSTab1.TabMaxWidth = 0.0!
        '
        'SSTab1_TabPage0
        '
        Me.SSTab1_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage0.Controls.Add(Me.chkImpIndiv)
        Me.SSTab1_TabPage0.Controls.Add(Me.chkGeral)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame1)
        Me.SSTab1_TabPage0.Controls.Add(Me.frVerif)
        Me.SSTab1_TabPage0.Controls.Add(Me.Frame2)
        Me.SSTab1_TabPage0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage0.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage0.Name = "SSTab1_TabPage0"
        Me.SSTab1_TabPage0.Size = New System.Drawing.Size(557, 190)
        Me.SSTab1_TabPage0.TabIndex = 0
        Me.SSTab1_TabPage0.Text = "Opções"
        '
        'chkImpIndiv
        '
        Me.chkImpIndiv.BackColor = System.Drawing.SystemColors.Control
        Me.chkImpIndiv.Enabled = False
        Me.chkImpIndiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkImpIndiv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkImpIndiv.Location = New System.Drawing.Point(364, 41)
        Me.chkImpIndiv.Name = "chkImpIndiv"
        Me.chkImpIndiv.Size = New System.Drawing.Size(145, 16)
        Me.chkImpIndiv.TabIndex = 4
        Me.chkImpIndiv.Text = "Imprime custo individual"
        Me.chkImpIndiv.UseVisualStyleBackColor = False
        '
        'chkGeral
        '
        Me.chkGeral.BackColor = System.Drawing.SystemColors.Control
        Me.chkGeral.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkGeral.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGeral.Location = New System.Drawing.Point(364, 16)
        Me.chkGeral.Name = "chkGeral"
        Me.chkGeral.Size = New System.Drawing.Size(177, 16)
        Me.chkGeral.TabIndex = 3
        Me.chkGeral.Text = "Processa todas as empresas"
        Me.chkGeral.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.OptCrit_001)
        Me.Frame1.Controls.Add(Me.OptCrit_002)
        Me.Frame1.Controls.Add(Me.OptCrit_003)
        Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(364, 68)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(169, 89)
        Me.Frame1.TabIndex = 42
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Critérios de Quebra"
        '
        'OptCrit_001
        '
        Me.OptCrit_001.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_001.Checked = True
        Me.OptCrit_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCrit_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_001.Location = New System.Drawing.Point(16, 24)
        Me.OptCrit_001.Name = "OptCrit_001"
        Me.OptCrit_001.Size = New System.Drawing.Size(107, 17)
        Me.OptCrit_001.TabIndex = 5
        Me.OptCrit_001.TabStop = True
        Me.OptCrit_001.Text = "Empresa"
        Me.OptCrit_001.UseVisualStyleBackColor = False
        '
        'OptCrit_002
        '
        Me.OptCrit_002.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCrit_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_002.Location = New System.Drawing.Point(16, 44)
        Me.OptCrit_002.Name = "OptCrit_002"
        Me.OptCrit_002.Size = New System.Drawing.Size(83, 17)
        Me.OptCrit_002.TabIndex = 44
        Me.OptCrit_002.TabStop = True
        Me.OptCrit_002.Text = "Filial"
        Me.OptCrit_002.UseVisualStyleBackColor = False
        '
        'OptCrit_003
        '
        Me.OptCrit_003.BackColor = System.Drawing.SystemColors.Control
        Me.OptCrit_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OptCrit_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptCrit_003.Location = New System.Drawing.Point(16, 64)
        Me.OptCrit_003.Name = "OptCrit_003"
        Me.OptCrit_003.Size = New System.Drawing.Size(95, 17)
        Me.OptCrit_003.TabIndex = 43
        Me.OptCrit_003.TabStop = True
        Me.OptCrit_003.Text = "Lotação"
        Me.OptCrit_003.UseVisualStyleBackColor = False
        '
        'frVerif
        '
        Me.frVerif.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.frVerif.BackColor = System.Drawing.SystemColors.Control
        Me.frVerif.Controls.Add(Me.opVerif_001)
        Me.frVerif.Controls.Add(Me.opVerif_000)
        Me.frVerif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frVerif.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frVerif.Location = New System.Drawing.Point(16, 119)
        Me.frVerif.Name = "frVerif"
        Me.frVerif.Size = New System.Drawing.Size(321, 62)
        Me.frVerif.TabIndex = 40
        Me.frVerif.TabStop = False
        Me.frVerif.Text = "Opções de Verificação"
        '
        'opVerif_001
        '
        Me.opVerif_001.BackColor = System.Drawing.SystemColors.Control
        Me.opVerif_001.Checked = True
        Me.opVerif_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opVerif_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opVerif_001.Location = New System.Drawing.Point(12, 40)
        Me.opVerif_001.Name = "opVerif_001"
        Me.opVerif_001.Size = New System.Drawing.Size(227, 17)
        Me.opVerif_001.TabIndex = 41
        Me.opVerif_001.TabStop = True
        Me.opVerif_001.Text = "Conforme Vinculação Cargo x Curso"
        Me.opVerif_001.UseVisualStyleBackColor = False
        '
        'opVerif_000
        '
        Me.opVerif_000.BackColor = System.Drawing.SystemColors.Control
        Me.opVerif_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opVerif_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opVerif_000.Location = New System.Drawing.Point(12, 20)
        Me.opVerif_000.Name = "opVerif_000"
        Me.opVerif_000.Size = New System.Drawing.Size(171, 17)
        Me.opVerif_000.TabIndex = 2
        Me.opVerif_000.TabStop = True
        Me.opVerif_000.Text = "Colaboradores em Geral"
        Me.opVerif_000.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Top) _
            Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.opColNTrein_003)
        Me.Frame2.Controls.Add(Me.opColNTrein_002)
        Me.Frame2.Controls.Add(Me.opColNTrein_000)
        Me.Frame2.Controls.Add(Me.opColNTrein_001)
        Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(16, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(321, 105)
        Me.Frame2.TabIndex = 37
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Opções de Relatórios"
        '
        'opColNTrein_003
        '
        Me.opColNTrein_003.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_003.Location = New System.Drawing.Point(16, 81)
        Me.opColNTrein_003.Name = "opColNTrein_003"
        Me.opColNTrein_003.Size = New System.Drawing.Size(241, 17)
        Me.opColNTrein_003.TabIndex = 54
        Me.opColNTrein_003.TabStop = True
        Me.opColNTrein_003.Text = "Treinamentos por Situação Colaborador"
        Me.opColNTrein_003.UseVisualStyleBackColor = False
        '
        'opColNTrein_002
        '
        Me.opColNTrein_002.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_002.Location = New System.Drawing.Point(16, 60)
        Me.opColNTrein_002.Name = "opColNTrein_002"
        Me.opColNTrein_002.Size = New System.Drawing.Size(211, 17)
        Me.opColNTrein_002.TabIndex = 39
        Me.opColNTrein_002.TabStop = True
        Me.opColNTrein_002.Text = "Treinamentos por Colaborador"
        Me.opColNTrein_002.UseVisualStyleBackColor = False
        '
        'opColNTrein_000
        '
        Me.opColNTrein_000.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_000.Checked = True
        Me.opColNTrein_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_000.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_000.Location = New System.Drawing.Point(16, 20)
        Me.opColNTrein_000.Name = "opColNTrein_000"
        Me.opColNTrein_000.Size = New System.Drawing.Size(199, 17)
        Me.opColNTrein_000.TabIndex = 1
        Me.opColNTrein_000.TabStop = True
        Me.opColNTrein_000.Text = "Colaboradores não Treinados"
        Me.opColNTrein_000.UseVisualStyleBackColor = False
        '
        'opColNTrein_001
        '
        Me.opColNTrein_001.BackColor = System.Drawing.SystemColors.Control
        Me.opColNTrein_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opColNTrein_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opColNTrein_001.Location = New System.Drawing.Point(16, 40)
        Me.opColNTrein_001.Name = "opColNTrein_001"
        Me.opColNTrein_001.Size = New System.Drawing.Size(171, 17)
        Me.opColNTrein_001.TabIndex = 38
        Me.opColNTrein_001.TabStop = True
        Me.opColNTrein_001.Text = "Treinamentos por Curso"
        Me.opColNTrein_001.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage1
        '
        Me.SSTab1_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage1.Controls.Add(Me.LstSituacao)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdMarca_005)
        Me.SSTab1_TabPage1.Controls.Add(Me.cmdDesmarca_005)
        Me.SSTab1_TabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage1.Name = "SSTab1_TabPage1"
        Me.SSTab1_TabPage1.Size = New System.Drawing.Size(557, 190)
        Me.SSTab1_TabPage1.TabIndex = 1
        Me.SSTab1_TabPage1.Text = "Situações"
        '
        'LstSituacao
        '
        Me.LstSituacao.CheckOnClick = True
        Me.LstSituacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstSituacao.Location = New System.Drawing.Point(16, 12)
        Me.LstSituacao.Name = "LstSituacao"
        Me.LstSituacao.Size = New System.Drawing.Size(293, 154)
        Me.LstSituacao.TabIndex = 36
        '
        'cmdMarca_005
        '
        Me.cmdMarca_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_005.Location = New System.Drawing.Point(320, 12)
        Me.cmdMarca_005.Name = "cmdMarca_005"
        Me.cmdMarca_005.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_005.TabIndex = 35
        Me.cmdMarca_005.Text = "Marca Todos"
        Me.cmdMarca_005.UseVisualStyleBackColor = False
        '
        'cmdDesmarca_005
        '
        Me.cmdDesmarca_005.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_005.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_005.Location = New System.Drawing.Point(320, 38)
        Me.cmdDesmarca_005.Name = "cmdDesmarca_005"
        Me.cmdDesmarca_005.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_005.TabIndex = 34
        Me.cmdDesmarca_005.Text = "Desmarca Todos"
        Me.cmdDesmarca_005.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage2
        '
        Me.SSTab1_TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage2.Controls.Add(Me.LstFilial)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdMarca_004)
        Me.SSTab1_TabPage2.Controls.Add(Me.cmdDesmarca_004)
        Me.SSTab1_TabPage2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage2.Name = "SSTab1_TabPage2"
        Me.SSTab1_TabPage2.Size = New System.Drawing.Size(557, 190)
        Me.SSTab1_TabPage2.TabIndex = 2
        Me.SSTab1_TabPage2.Text = "Filiais"
        '
        'LstFilial
        '
        Me.LstFilial.CheckOnClick = True
        Me.LstFilial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstFilial.Location = New System.Drawing.Point(16, 12)
        Me.LstFilial.Name = "LstFilial"
        Me.LstFilial.Size = New System.Drawing.Size(413, 154)
        Me.LstFilial.TabIndex = 33
        '
        'cmdMarca_004
        '
        Me.cmdMarca_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_004.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_004.Name = "cmdMarca_004"
        Me.cmdMarca_004.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_004.TabIndex = 32
        Me.cmdMarca_004.Text = "Marca Todos"
        Me.cmdMarca_004.UseVisualStyleBackColor = False
        '
        'cmdDesmarca_004
        '
        Me.cmdDesmarca_004.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_004.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_004.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_004.Name = "cmdDesmarca_004"
        Me.cmdDesmarca_004.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_004.TabIndex = 31
        Me.cmdDesmarca_004.Text = "Desmarca Todos"
        Me.cmdDesmarca_004.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage3
        '
        Me.SSTab1_TabPage3.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage3.Controls.Add(Me.LstLotacao)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdMarca_003)
        Me.SSTab1_TabPage3.Controls.Add(Me.cmdDesmarca_003)
        Me.SSTab1_TabPage3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage3.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage3.Name = "SSTab1_TabPage3"
        Me.SSTab1_TabPage3.Size = New System.Drawing.Size(557, 190)
        Me.SSTab1_TabPage3.TabIndex = 3
        Me.SSTab1_TabPage3.Text = "Lotações"
        '
        'LstLotacao
        '
        Me.LstLotacao.CheckOnClick = True
        Me.LstLotacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstLotacao.Location = New System.Drawing.Point(16, 12)
        Me.LstLotacao.Name = "LstLotacao"
        Me.LstLotacao.Size = New System.Drawing.Size(413, 154)
        Me.LstLotacao.TabIndex = 30
        '
        'cmdMarca_003
        '
        Me.cmdMarca_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_003.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_003.Name = "cmdMarca_003"
        Me.cmdMarca_003.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_003.TabIndex = 29
        Me.cmdMarca_003.Text = "Marca Todos"
        Me.cmdMarca_003.UseVisualStyleBackColor = False
        '
        'cmdDesmarca_003
        '
        Me.cmdDesmarca_003.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_003.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_003.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_003.Name = "cmdDesmarca_003"
        Me.cmdDesmarca_003.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_003.TabIndex = 28
        Me.cmdDesmarca_003.Text = "Desmarca Todos"
        Me.cmdDesmarca_003.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage4
        '
        Me.SSTab1_TabPage4.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage4.Controls.Add(Me.LstCargo)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdMarca_002)
        Me.SSTab1_TabPage4.Controls.Add(Me.cmdDesmarca_002)
        Me.SSTab1_TabPage4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage4.Name = "SSTab1_TabPage4"
        Me.SSTab1_TabPage4.Size = New System.Drawing.Size(557, 190)
        Me.SSTab1_TabPage4.TabIndex = 4
        Me.SSTab1_TabPage4.Text = "Cargos"
        '
        'LstCargo
        '
        Me.LstCargo.CheckOnClick = True
        Me.LstCargo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCargo.ItemDataValues = "LstCargo\r0"
        Me.LstCargo.Location = New System.Drawing.Point(16, 12)
        Me.LstCargo.Name = "LstCargo"
        Me.LstCargo.Size = New System.Drawing.Size(413, 154)
        Me.LstCargo.TabIndex = 27
        '
        'cmdMarca_002
        '
        Me.cmdMarca_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_002.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_002.Name = "cmdMarca_002"
        Me.cmdMarca_002.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_002.TabIndex = 26
        Me.cmdMarca_002.Text = "Marca Todos"
        Me.cmdMarca_002.UseVisualStyleBackColor = False
        '
        'cmdDesmarca_002
        '
        Me.cmdDesmarca_002.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_002.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_002.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_002.Name = "cmdDesmarca_002"
        Me.cmdDesmarca_002.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_002.TabIndex = 25
        Me.cmdDesmarca_002.Text = "Desmarca Todos"
        Me.cmdDesmarca_002.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage5
        '
        Me.SSTab1_TabPage5.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdDesmarca_001)
        Me.SSTab1_TabPage5.Controls.Add(Me.cmdMarca_001)
        Me.SSTab1_TabPage5.Controls.Add(Me.LstCurso)
        Me.SSTab1_TabPage5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage5.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage5.Name = "SSTab1_TabPage5"
        Me.SSTab1_TabPage5.Size = New System.Drawing.Size(557, 190)
        Me.SSTab1_TabPage5.TabIndex = 5
        Me.SSTab1_TabPage5.Text = "Cursos"
        '
        'cmdDesmarca_001
        '
        Me.cmdDesmarca_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_001.Location = New System.Drawing.Point(440, 38)
        Me.cmdDesmarca_001.Name = "cmdDesmarca_001"
        Me.cmdDesmarca_001.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_001.TabIndex = 22
        Me.cmdDesmarca_001.Text = "Desmarca Todos"
        Me.cmdDesmarca_001.UseVisualStyleBackColor = False
        '
        'cmdMarca_001
        '
        Me.cmdMarca_001.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_001.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_001.Location = New System.Drawing.Point(440, 12)
        Me.cmdMarca_001.Name = "cmdMarca_001"
        Me.cmdMarca_001.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_001.TabIndex = 23
        Me.cmdMarca_001.Text = "Marca Todos"
        Me.cmdMarca_001.UseVisualStyleBackColor = False
        '
        'LstCurso
        '
        Me.LstCurso.CheckOnClick = True
        Me.LstCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstCurso.ItemDataValues = "LstCurso\r0"
        Me.LstCurso.Location = New System.Drawing.Point(16, 12)
        Me.LstCurso.Name = "LstCurso"
        Me.LstCurso.Size = New System.Drawing.Size(413, 154)
        Me.LstCurso.TabIndex = 24
        '
        'SSTab1_TabPage6
        '
        Me.SSTab1_TabPage6.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage6.Controls.Add(Me.LstTpPes)
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdMarca_006)
        Me.SSTab1_TabPage6.Controls.Add(Me.cmdDesmarca_006)
        Me.SSTab1_TabPage6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage6.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage6.Name = "SSTab1_TabPage6"
        Me.SSTab1_TabPage6.Size = New System.Drawing.Size(557, 190)
        Me.SSTab1_TabPage6.TabIndex = 6
        Me.SSTab1_TabPage6.Text = "Tipos de Pessoa"
        '
        'LstTpPes
        '
        Me.LstTpPes.CheckOnClick = True
        Me.LstTpPes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LstTpPes.ItemDataValues = "LstTpPes\r0"
        Me.LstTpPes.Location = New System.Drawing.Point(16, 12)
        Me.LstTpPes.Name = "LstTpPes"
        Me.LstTpPes.Size = New System.Drawing.Size(293, 154)
        Me.LstTpPes.TabIndex = 47
        '
        'cmdMarca_006
        '
        Me.cmdMarca_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_006.Location = New System.Drawing.Point(320, 16)
        Me.cmdMarca_006.Name = "cmdMarca_006"
        Me.cmdMarca_006.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_006.TabIndex = 46
        Me.cmdMarca_006.Text = "Marca Todos"
        Me.cmdMarca_006.UseVisualStyleBackColor = False
        '
        'cmdDesmarca_006
        '
        Me.cmdDesmarca_006.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_006.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_006.Location = New System.Drawing.Point(320, 42)
        Me.cmdDesmarca_006.Name = "cmdDesmarca_006"
        Me.cmdDesmarca_006.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_006.TabIndex = 45
        Me.cmdDesmarca_006.Text = "Desmarca Todos"
        Me.cmdDesmarca_006.UseVisualStyleBackColor = False
        '
        'SSTab1_TabPage7
        '
        Me.SSTab1_TabPage7.BackColor = System.Drawing.SystemColors.Control
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdDesmarca_007)
        Me.SSTab1_TabPage7.Controls.Add(Me.cmdMarca_007)
        Me.SSTab1_TabPage7.Controls.Add(Me.lstSitCurso)
        Me.SSTab1_TabPage7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSTab1_TabPage7.Location = New System.Drawing.Point(4, 24)
        Me.SSTab1_TabPage7.Name = "SSTab1_TabPage7"
        Me.SSTab1_TabPage7.Size = New System.Drawing.Size(557, 190)
        Me.SSTab1_TabPage7.TabIndex = 7
        Me.SSTab1_TabPage7.Text = "Situação do Curso"
        '
        'cmdDesmarca_007
        '
        Me.cmdDesmarca_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdDesmarca_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDesmarca_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdDesmarca_007.Location = New System.Drawing.Point(320, 42)
        Me.cmdDesmarca_007.Name = "cmdDesmarca_007"
        Me.cmdDesmarca_007.Size = New System.Drawing.Size(97, 22)
        Me.cmdDesmarca_007.TabIndex = 48
        Me.cmdDesmarca_007.Text = "Desmarca Todos"
        Me.cmdDesmarca_007.UseVisualStyleBackColor = False
        '
        'cmdMarca_007
        '
        Me.cmdMarca_007.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMarca_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMarca_007.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMarca_007.Location = New System.Drawing.Point(320, 16)
        Me.cmdMarca_007.Name = "cmdMarca_007"
        Me.cmdMarca_007.Size = New System.Drawing.Size(97, 22)
        Me.cmdMarca_007.TabIndex = 49
        Me.cmdMarca_007.Text = "Marca Todos"
        Me.cmdMarca_007.UseVisualStyleBackColor = False
        '
        'lstSitCurso
        '
        Me.lstSitCurso.CheckOnClick = True
        Me.lstSitCurso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstSitCurso.ItemDataValues = "LstTpPes\r0"
        Me.lstSitCurso.Location = New System.Drawing.Point(16, 12)
        Me.lstSitCurso.Name = "lstSitCurso"
        Me.lstSitCurso.Size = New System.Drawing.Size(293, 154)
        Me.lstSitCurso.TabIndex = 50
        '
        'CRMATR1
        '
        Me.CRMATR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRMATR1.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_Transparent
        Me.CRMATR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRMATR1.Location = New System.Drawing.Point(4, 92)
        Me.CRMATR1.MaximumSize = New System.Drawing.Size(694, 98)
        Me.CRMATR1.MinimumSize = New System.Drawing.Size(414, 76)
        Me.CRMATR1.Name = "CRMATR1"
        Me.CRMATR1.ScaleMode = VBLibrary.VBRUN.ScaleModeConstants.vbPixels
        Me.CRMATR1.Size = New System.Drawing.Size(566, 76)
        Me.CRMATR1.TabIndex = 0
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Window
        Me.Picture1.BorderStyle = VBLibrary.VB6BorderStyleConstants.VB6_FixedSingle
        Me.Picture1.Controls.Add(Me.Label8)
        Me.Picture1.Controls.Add(Me.Label3)
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Picture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(580, 49)
        Me.Picture1.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(244, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "Colaboradores Treinados e não Treinados"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.BackStyle = VBLibrary.VB6BackStyleConstants.VB6_Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(36, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(297, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Emite o relatório dos colaboradores treinados e não treinados."
        '
        'CRTBAR1
        '
        Me.CRTBAR1.Align = VBLibrary.VBRUN.AlignConstants.vbAlignTop
        Me.CRTBAR1.BackColor = System.Drawing.SystemColors.Control
        Me.CRTBAR1.Dock = System.Windows.Forms.DockStyle.Top
        Me.CRTBAR1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CRTBAR1.Location = New System.Drawing.Point(0, 49)
        Me.CRTBAR1.Name = "CRTBAR1"
        Me.CRTBAR1.Size = New System.Drawing.Size(580, 39)
        Me.CRTBAR1.TabIndex = 14
        '
        'f76RelatColabNaoTreinadosNv
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BorderStyle = VBLibrary.VBRUN.FormBorderStyleConstants.vbFixedSingle
        Me.ClientSize = New System.Drawing.Size(580, 479)
        Me.Controls.Add(Me.CRTBAR1)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.frDataValidade)
        Me.Controls.Add(Me.frDataCurso)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.SSTab1)
        Me.Controls.Add(Me.CRMATR1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, -3)
        Me.MaxButton = False
        Me.MDIChild = True
        Me.MinButton = False
        Me.MinimizeBox = False
        Me.Name = "f76RelatColabNaoTreinadosNv"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Relatórios"
        Me.frDataValidade.ResumeLayout(False)
        Me.frDataValidade.PerformLayout()
        Me.frDataCurso.ResumeLayout(False)
        Me.frDataCurso.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        CType(Me.SSTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSTab1.ResumeLayout(False)
        Me.SSTab1_TabPage0.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.frVerif.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.SSTab1_TabPage1.ResumeLayout(False)
        Me.SSTab1_TabPage2.ResumeLayout(False)
        Me.SSTab1_TabPage3.ResumeLayout(False)
        Me.SSTab1_TabPage4.ResumeLayout(False)
        Me.SSTab1_TabPage5.ResumeLayout(False)
        Me.SSTab1_TabPage6.ResumeLayout(False)
        Me.SSTab1_TabPage7.ResumeLayout(False)
        CType(Me.CRMATR1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        Me.Picture1.PerformLayout()
        CType(Me.CRTBAR1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class

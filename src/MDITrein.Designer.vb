Partial Class MDITrein
   Inherits VBLibrary.VB6MdiForm

   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.components = New System.ComponentModel.Container()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDITrein))
      Me.ImageList1 = New VBLibrary.VB6ImageList()
      Me.ImageList1_Control = New System.Windows.Forms.ImageList(Me.components)
      Me.Timer1 = New VBLibrary.VB6Timer(Me.components)
      Me.Toolbar = New VBLibrary.VB6Toolbar()
      Me.Toolbar_Control = New System.Windows.Forms.ToolStrip()
      Me.Toolbar_Button1 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button2 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button3 = New System.Windows.Forms.ToolStripSeparator()
      Me.Toolbar_Button4 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button5 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button6 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button7 = New System.Windows.Forms.ToolStripSeparator()
      Me.Toolbar_Button8 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button9 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button10 = New System.Windows.Forms.ToolStripSeparator()
      Me.Toolbar_Button11 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button12 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button13 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button14 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button15 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button16 = New System.Windows.Forms.ToolStripSeparator()
      Me.Toolbar_Button17 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button18 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button19 = New System.Windows.Forms.ToolStripSeparator()
      Me.Toolbar_Button20 = New System.Windows.Forms.ToolStripButton()
      Me.Toolbar_Button99 = New System.Windows.Forms.ToolStripButton()
      Me.picSelEmp = New VBLibrary.VB6PictureBox()
      Me.cbEmpresa = New VBLibrary.VB6ComboBox()
      Me.cmdFecha = New VBLibrary.VB6CommandButton()
      Me.Label1 = New VBLibrary.VB6Label()
      Me.stBar = New VBLibrary.VB6StatusBar()
      Me.stBar_Control = New System.Windows.Forms.StatusStrip()
      Me.stBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.stBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.stBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.stBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
      Me.MenuStrip1 = New VBLibrary.VB6MainMenu()
      Me.mnuArquivo = New VBLibrary.VB6Menu()
      Me.mnuArqOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuArqOpc_001 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuArqOpc_002 = New VBLibrary.VB6Menu()
      Me.mnuArqOpc_003 = New VBLibrary.VB6Menu()
      Me.mnuArqOpc_004 = New VBLibrary.VB6Menu()
      Me.mnuArqOpc_005 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuArqOpc_006 = New VBLibrary.VB6Menu()
      Me.mnuCadastros = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_001 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_002 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_003 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuCadOpc_004 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_005 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuCadOpc_006 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_007 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_008 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuCadOpc_009 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_010 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuCadOpc_011 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_012 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuCadOpc_013 = New VBLibrary.VB6Menu()
      Me.mnuCadOpc_014 = New VBLibrary.VB6Menu()
      Me.mnuTreinam = New VBLibrary.VB6Menu()
      Me.mnuTrnOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpc_001 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuTrnOpc_002 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpc_003 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpc_004 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpc_005 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuTrnOpc_006 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpc_007 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuTrnOpc_008 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpc_009 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuTrnOpc_010 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpcImp_000 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpcImp_001 = New VBLibrary.VB6Menu()
      Me.mnuTrnOpc_011 = New VBLibrary.VB6Menu()
      Me.mnuAvalia = New VBLibrary.VB6Menu()
      Me.mnuAvlOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuAvlOpc_001 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuAvlOpc_002 = New VBLibrary.VB6Menu()
      Me.mnuAvlReacOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuAvlReacOpc_001 = New VBLibrary.VB6Menu()
      Me.mnuAvlReacOpc_002 = New VBLibrary.VB6Menu()
      Me.mnuAvlReacOpc_003 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuAvlReacOpc_004 = New VBLibrary.VB6Menu()
      Me.mnuAvlReacOpc_005 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuAvlReacOpc_006 = New VBLibrary.VB6Menu()
      Me.mnuAvlReacOpc_007 = New VBLibrary.VB6Menu()
      Me.mnuAvlOpc_003 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuAvlOpc_004 = New VBLibrary.VB6Menu()
      Me.mnuAvalEficOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuAvalEficOpc_001 = New VBLibrary.VB6Menu()
      Me.mnuAvalEficOpc_002 = New VBLibrary.VB6Menu()
      Me.mnuAvalEficOpc_003 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuAvalEficOpc_004 = New VBLibrary.VB6Menu()
      Me.mnuAvalEficOpc_005 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuAvalEficOpc_006 = New VBLibrary.VB6Menu()
      Me.mnuAvalEficOpc_007 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuAvalEficOpc_008 = New VBLibrary.VB6Menu()
      Me.mnuAvalEficOpc_009 = New VBLibrary.VB6Menu()
      Me.mnuBiblio = New VBLibrary.VB6Menu()
      Me.mnuBibOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuBibOpc_001 = New VBLibrary.VB6Menu()
      Me.mnuOpcoes = New VBLibrary.VB6Menu()
      Me.mnuRelat = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_001 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_002 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_003 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_004 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_005 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_006 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_007 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_008 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_009 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuRelOpc_010 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_011 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuRelOpc_012 = New VBLibrary.VB6Menu()
      Me.mnuRelOpc_013 = New VBLibrary.VB6Menu()
      Me.mnuCustom = New VBLibrary.VB6Menu()
      Me.mnuCustomOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuAjuda = New VBLibrary.VB6Menu()
      Me.mnuAjuOpc_000 = New VBLibrary.VB6Menu()
      Me.mnuAjuOpc_001 = New System.Windows.Forms.ToolStripSeparator()
      Me.mnuAjuOpc_002 = New VBLibrary.VB6Menu()
      CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.Toolbar_Control.SuspendLayout()
      CType(Me.picSelEmp, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.picSelEmp.SuspendLayout()
      CType(Me.stBar, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.stBar_Control.SuspendLayout()
      Me.MenuStrip1.SuspendLayout()
      Me.SuspendLayout()
      '
      'ImageList1
      '
      Me.ImageList1.ImageList = Me.ImageList1_Control
      Me.ImageList1.MaskColor = System.Drawing.Color.Silver
      Me.ImageList1.Name = "ImageList1"
      Me.ImageList1.Name6 = "ImageList1"
      Me.ImageList1.ParentForm = Me
      Me.ImageList1_Control.ImageStream = CType(resources.GetObject("ImageList1_Control.ImageStream"), System.Windows.Forms.ImageListStreamer)
      Me.ImageList1_Control.TransparentColor = System.Drawing.Color.Transparent
      Me.ImageList1_Control.Images.SetKeyName(0, "")
      Me.ImageList1_Control.Images.SetKeyName(1, "")
      Me.ImageList1_Control.Images.SetKeyName(2, "")
      Me.ImageList1_Control.Images.SetKeyName(3, "")
      Me.ImageList1_Control.Images.SetKeyName(4, "")
      Me.ImageList1_Control.Images.SetKeyName(5, "")
      Me.ImageList1_Control.Images.SetKeyName(6, "")
      Me.ImageList1_Control.Images.SetKeyName(7, "")
      Me.ImageList1_Control.Images.SetKeyName(8, "")
      Me.ImageList1_Control.Images.SetKeyName(9, "")
      Me.ImageList1_Control.Images.SetKeyName(10, "")
      Me.ImageList1_Control.Images.SetKeyName(11, "")
      Me.ImageList1_Control.Images.SetKeyName(12, "")
      Me.ImageList1_Control.Images.SetKeyName(13, "")
      Me.ImageList1_Control.Images.SetKeyName(14, "")
      Me.ImageList1_Control.Images.SetKeyName(15, "")
      Me.ImageList1_Control.Images.SetKeyName(16, "")
      Me.ImageList1_Control.Images.SetKeyName(17, "")
      Me.ImageList1_Control.Images.SetKeyName(18, "")
      Me.ImageList1_Control.Images.SetKeyName(19, "")
      Me.ImageList1_Control.Images.SetKeyName(20, "")
      Me.ImageList1_Control.Images.SetKeyName(21, "")
      Me.ImageList1_Control.Images.SetKeyName(22, "")
      Me.ImageList1_Control.Images.SetKeyName(23, "")
      Me.ImageList1_Control.Images.SetKeyName(24, "")
      Me.ImageList1_Control.Images.SetKeyName(25, "")
      Me.ImageList1_Control.Images.SetKeyName(26, "")
      '
      'Timer1
      '
      Me.Timer1.Name6 = "Timer1"
      Me.Timer1.ParentForm = Me
      '
      'Toolbar
      '
      Me.Toolbar.ButtonHeight = 329.7451!
      Me.Toolbar.ButtonWidth = 345.0425!
      Me.Toolbar.ImageList = Me.ImageList1
      Me.Toolbar.Location = New System.Drawing.Point(0, 24)
      Me.Toolbar.Name = "Toolbar"
      Me.Toolbar.Size = New System.Drawing.Size(2, 2)
      Me.Toolbar.ToolStrip = Me.Toolbar_Control
      '
      'Toolbar_Control
      '
      Me.Toolbar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Control.ImageList = Me.ImageList1.ImageList
      Me.Toolbar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Toolbar_Button1, Me.Toolbar_Button2, Me.Toolbar_Button3, Me.Toolbar_Button4, Me.Toolbar_Button5, Me.Toolbar_Button6, Me.Toolbar_Button7, Me.Toolbar_Button8, Me.Toolbar_Button9, Me.Toolbar_Button10, Me.Toolbar_Button11, Me.Toolbar_Button12, Me.Toolbar_Button13, Me.Toolbar_Button14, Me.Toolbar_Button15, Me.Toolbar_Button16, Me.Toolbar_Button17, Me.Toolbar_Button18, Me.Toolbar_Button19, Me.Toolbar_Button20, Me.Toolbar_Button99})
      Me.Toolbar_Control.Location = New System.Drawing.Point(0, 24)
      Me.Toolbar_Control.Name = "Toolbar_Control"
      Me.Toolbar_Control.Size = New System.Drawing.Size(620, 25)
      Me.Toolbar_Control.TabIndex = 4
      '
      'Toolbar_Button1
      '
      Me.Toolbar_Button1.AutoSize = False
      Me.Toolbar_Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button1.ImageIndex = 0
      Me.Toolbar_Button1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button1.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button1.Name = "Toolbar_Button1"
      Me.Toolbar_Button1.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button1.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "SAI" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button1.ToolTipText = "Encerra o Programa"
      '
      'Toolbar_Button2
      '
      Me.Toolbar_Button2.AutoSize = False
      Me.Toolbar_Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button2.ImageIndex = 26
      Me.Toolbar_Button2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button2.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button2.Name = "Toolbar_Button2"
      Me.Toolbar_Button2.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button2.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "EMPRESA" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button2.ToolTipText = "Seleciona Empresa"
      '
      'Toolbar_Button3
      '
      Me.Toolbar_Button3.AutoSize = False
      Me.Toolbar_Button3.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button3.Name = "Toolbar_Button3"
      Me.Toolbar_Button3.Size = New System.Drawing.Size(7, 22)
      Me.Toolbar_Button3.Tag = "Style" & Microsoft.VisualBasic.ChrW(13) & "3" & Microsoft.VisualBasic.ChrW(10)
      '
      'Toolbar_Button4
      '
      Me.Toolbar_Button4.AutoSize = False
      Me.Toolbar_Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button4.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button4.ImageIndex = 2
      Me.Toolbar_Button4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button4.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button4.Name = "Toolbar_Button4"
      Me.Toolbar_Button4.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button4.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "CALENDAR" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button4.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button4.ToolTipText = "Abre o Calendário"
      '
      'Toolbar_Button5
      '
      Me.Toolbar_Button5.AutoSize = False
      Me.Toolbar_Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button5.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button5.ImageIndex = 3
      Me.Toolbar_Button5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button5.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button5.Name = "Toolbar_Button5"
      Me.Toolbar_Button5.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button5.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "CALC" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button5.ToolTipText = "Abre a Calculadora do Windows"
      '
      'Toolbar_Button6
      '
      Me.Toolbar_Button6.AutoSize = False
      Me.Toolbar_Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button6.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button6.ImageIndex = 4
      Me.Toolbar_Button6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button6.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button6.Name = "Toolbar_Button6"
      Me.Toolbar_Button6.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button6.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "AJUDA" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button6.ToolTipText = "Abre a Ajuda on-line"
      '
      'Toolbar_Button7
      '
      Me.Toolbar_Button7.AutoSize = False
      Me.Toolbar_Button7.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button7.Name = "Toolbar_Button7"
      Me.Toolbar_Button7.Size = New System.Drawing.Size(7, 22)
      Me.Toolbar_Button7.Tag = "Style" & Microsoft.VisualBasic.ChrW(13) & "3" & Microsoft.VisualBasic.ChrW(10)
      '
      'Toolbar_Button8
      '
      Me.Toolbar_Button8.AutoSize = False
      Me.Toolbar_Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button8.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button8.ImageIndex = 5
      Me.Toolbar_Button8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button8.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button8.Name = "Toolbar_Button8"
      Me.Toolbar_Button8.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button8.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "INSTRUT" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button8.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button8.ToolTipText = "Cadastro de Instrutores"
      '
      'Toolbar_Button9
      '
      Me.Toolbar_Button9.AutoSize = False
      Me.Toolbar_Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button9.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button9.ImageIndex = 6
      Me.Toolbar_Button9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button9.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button9.Name = "Toolbar_Button9"
      Me.Toolbar_Button9.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button9.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "CURSOS" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button9.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button9.ToolTipText = "Cadastro de Cursos"
      '
      'Toolbar_Button10
      '
      Me.Toolbar_Button10.AutoSize = False
      Me.Toolbar_Button10.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button10.Name = "Toolbar_Button10"
      Me.Toolbar_Button10.Size = New System.Drawing.Size(7, 22)
      Me.Toolbar_Button10.Tag = "Style" & Microsoft.VisualBasic.ChrW(13) & "3" & Microsoft.VisualBasic.ChrW(10)
      '
      'Toolbar_Button11
      '
      Me.Toolbar_Button11.AutoSize = False
      Me.Toolbar_Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button11.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button11.ImageIndex = 9
      Me.Toolbar_Button11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button11.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button11.Name = "Toolbar_Button11"
      Me.Toolbar_Button11.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button11.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "PLANOCAP" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button11.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button11.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button11.ToolTipText = "Plano de Capacitação"
      '
      'Toolbar_Button12
      '
      Me.Toolbar_Button12.AutoSize = False
      Me.Toolbar_Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button12.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button12.ImageIndex = 7
      Me.Toolbar_Button12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button12.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button12.Name = "Toolbar_Button12"
      Me.Toolbar_Button12.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button12.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "AGENDA" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button12.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button12.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button12.ToolTipText = "Agenda de Treinamentos"
      '
      'Toolbar_Button13
      '
      Me.Toolbar_Button13.AutoSize = False
      Me.Toolbar_Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button13.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button13.ImageIndex = 8
      Me.Toolbar_Button13.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button13.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button13.Name = "Toolbar_Button13"
      Me.Toolbar_Button13.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button13.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "PARTICIP" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button13.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button13.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button13.ToolTipText = "Participantes de Treinamento"
      '
      'Toolbar_Button14
      '
      Me.Toolbar_Button14.AutoSize = False
      Me.Toolbar_Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button14.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button14.ImageIndex = 24
      Me.Toolbar_Button14.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button14.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button14.Name = "Toolbar_Button14"
      Me.Toolbar_Button14.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button14.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "HISTORICO" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button14.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button14.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button14.ToolTipText = "Histórico de Treinamentos"
      '
      'Toolbar_Button15
      '
      Me.Toolbar_Button15.AutoSize = False
      Me.Toolbar_Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button15.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button15.ImageIndex = 25
      Me.Toolbar_Button15.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button15.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button15.Name = "Toolbar_Button15"
      Me.Toolbar_Button15.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button15.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "IMPORTA" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button15.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button15.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button15.ToolTipText = "Importa Movim. de Treinamentos"
      '
      'Toolbar_Button16
      '
      Me.Toolbar_Button16.AutoSize = False
      Me.Toolbar_Button16.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button16.Name = "Toolbar_Button16"
      Me.Toolbar_Button16.Size = New System.Drawing.Size(7, 22)
      Me.Toolbar_Button16.Tag = "Style" & Microsoft.VisualBasic.ChrW(13) & "3" & Microsoft.VisualBasic.ChrW(10)
      '
      'Toolbar_Button17
      '
      Me.Toolbar_Button17.AutoSize = False
      Me.Toolbar_Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button17.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button17.ImageIndex = 10
      Me.Toolbar_Button17.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button17.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button17.Name = "Toolbar_Button17"
      Me.Toolbar_Button17.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button17.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "QUESTAO" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button17.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button17.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button17.ToolTipText = "Questões de Avaliação"
      '
      'Toolbar_Button18
      '
      Me.Toolbar_Button18.AutoSize = False
      Me.Toolbar_Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button18.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button18.ImageIndex = 11
      Me.Toolbar_Button18.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button18.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button18.Name = "Toolbar_Button18"
      Me.Toolbar_Button18.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button18.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "FICHAAVAL" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button18.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button18.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button18.ToolTipText = "Fichas de Avaliação de Reação"
      '
      'Toolbar_Button19
      '
      Me.Toolbar_Button19.AutoSize = False
      Me.Toolbar_Button19.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button19.Name = "Toolbar_Button19"
      Me.Toolbar_Button19.Size = New System.Drawing.Size(7, 22)
      Me.Toolbar_Button19.Tag = "Style" & Microsoft.VisualBasic.ChrW(13) & "3" & Microsoft.VisualBasic.ChrW(10)
      '
      'Toolbar_Button20
      '
      Me.Toolbar_Button20.AutoSize = False
      Me.Toolbar_Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button20.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button20.ImageIndex = 12
      Me.Toolbar_Button20.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
      Me.Toolbar_Button20.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button20.Name = "Toolbar_Button20"
      Me.Toolbar_Button20.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button20.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "BIBLIOTECA" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button20.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button20.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button20.ToolTipText = " Biblioteca"
      '
      'Toolbar_Button99
      '
      Me.Toolbar_Button99.AutoSize = False
      Me.Toolbar_Button99.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Toolbar_Button99.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Toolbar_Button99.Image = CType(resources.GetObject("Toolbar_Button99.Image"), System.Drawing.Image)
      Me.Toolbar_Button99.ImageTransparentColor = System.Drawing.Color.Silver
      Me.Toolbar_Button99.Name = "Toolbar_Button99"
      Me.Toolbar_Button99.Size = New System.Drawing.Size(23, 22)
      Me.Toolbar_Button99.Tag = "Key" & Microsoft.VisualBasic.ChrW(13) & "GRAVATELA" & Microsoft.VisualBasic.ChrW(10)
      Me.Toolbar_Button99.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.Toolbar_Button99.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
      Me.Toolbar_Button99.ToolTipText = "Grava a tela"
      '
      'picSelEmp
      '
      Me.picSelEmp.BackColor = System.Drawing.SystemColors.Control
      Me.picSelEmp.BorderStyle = VBLibrary.VB6BorderStyleConstants.vb6FixedSingle
      Me.picSelEmp.Controls.Add(Me.cbEmpresa)
      Me.picSelEmp.Controls.Add(Me.cmdFecha)
      Me.picSelEmp.Controls.Add(Me.Label1)
      Me.picSelEmp.Dock = System.Windows.Forms.DockStyle.Top
      Me.picSelEmp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.picSelEmp.ForeColor = System.Drawing.SystemColors.ControlText
      Me.picSelEmp.Location = New System.Drawing.Point(0, 49)
      Me.picSelEmp.Name = "picSelEmp"
      Me.picSelEmp.Size = New System.Drawing.Size(620, 29)
      Me.picSelEmp.TabIndex = 0
      '
      'cbEmpresa
      '
      Me.cbEmpresa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
      Me.cbEmpresa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cbEmpresa.Location = New System.Drawing.Point(113, 2)
      Me.cbEmpresa.Name = "cbEmpresa"
      Me.cbEmpresa.Size = New System.Drawing.Size(441, 21)
      Me.cbEmpresa.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
      Me.cbEmpresa.TabIndex = 1
      '
      'cmdFecha
      '
      Me.cmdFecha.BackColor = System.Drawing.SystemColors.Control
      Me.cmdFecha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.cmdFecha.ForeColor = System.Drawing.SystemColors.ControlText
      Me.cmdFecha.Location = New System.Drawing.Point(559, 1)
      Me.cmdFecha.Name = "cmdFecha"
      Me.cmdFecha.Size = New System.Drawing.Size(55, 23)
      Me.cmdFecha.TabIndex = 2
      Me.cmdFecha.Text = "&Fecha"
      Me.cmdFecha.UseVisualStyleBackColor = False
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.BackColor = System.Drawing.SystemColors.Control
      Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.Label1.Location = New System.Drawing.Point(8, 5)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(98, 13)
      Me.Label1.TabIndex = 3
      Me.Label1.Text = "Selecione Empresa"
      '
      'stBar
      '
      Me.stBar.Location = New System.Drawing.Point(0, 333)
      Me.stBar.Name = "stBar"
      Me.stBar.Size = New System.Drawing.Size(2, 2)
      Me.stBar.StatusStrip = Me.stBar_Control
      '
      'stBar_Control
      '
      Me.stBar_Control.BackColor = System.Drawing.SystemColors.Control
      Me.stBar_Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.stBar_Control.ImageScalingSize = New System.Drawing.Size(24, 24)
      Me.stBar_Control.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stBar_Panel1, Me.stBar_Panel2, Me.stBar_Panel3, Me.stBar_Panel4})
      Me.stBar_Control.Location = New System.Drawing.Point(0, 333)
      Me.stBar_Control.Name = "stBar_Control"
      Me.stBar_Control.ShowItemToolTips = True
      Me.stBar_Control.Size = New System.Drawing.Size(620, 22)
      Me.stBar_Control.TabIndex = 5
      '
      'stBar_Panel1
      '
      Me.stBar_Panel1.AutoSize = False
      Me.stBar_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
      Me.stBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
      Me.stBar_Panel1.DoubleClickEnabled = True
      Me.stBar_Panel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.stBar_Panel1.ForeColor = System.Drawing.SystemColors.ControlText
      Me.stBar_Panel1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.stBar_Panel1.Name = "stBar_Panel1"
      Me.stBar_Panel1.Size = New System.Drawing.Size(98, 17)
      Me.stBar_Panel1.Tag = "MinWidth" & Microsoft.VisualBasic.ChrW(13) & "2000" & Microsoft.VisualBasic.ChrW(10)
      Me.stBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.stBar_Panel1.ToolTipText = "DSN (BD) em uso"
      '
      'stBar_Panel2
      '
      Me.stBar_Panel2.AutoSize = False
      Me.stBar_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
      Me.stBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
      Me.stBar_Panel2.DoubleClickEnabled = True
      Me.stBar_Panel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.stBar_Panel2.ForeColor = System.Drawing.SystemColors.ControlText
      Me.stBar_Panel2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.stBar_Panel2.Name = "stBar_Panel2"
      Me.stBar_Panel2.Size = New System.Drawing.Size(98, 17)
      Me.stBar_Panel2.Tag = "AutoSize" & Microsoft.VisualBasic.ChrW(13) & "1" & Microsoft.VisualBasic.ChrW(10)
      Me.stBar_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.stBar_Panel2.ToolTipText = "Empresa correntemente selecionada"
      '
      'stBar_Panel3
      '
      Me.stBar_Panel3.AutoSize = False
      Me.stBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
      Me.stBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
      Me.stBar_Panel3.DoubleClickEnabled = True
      Me.stBar_Panel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.stBar_Panel3.ForeColor = System.Drawing.SystemColors.ControlText
      Me.stBar_Panel3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.stBar_Panel3.Name = "stBar_Panel3"
      Me.stBar_Panel3.Size = New System.Drawing.Size(98, 17)
      Me.stBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.stBar_Panel3.ToolTipText = "Status do Módulo"
      '
      'stBar_Panel4
      '
      Me.stBar_Panel4.AutoSize = False
      Me.stBar_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
      Me.stBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
      Me.stBar_Panel4.DoubleClickEnabled = True
      Me.stBar_Panel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.stBar_Panel4.ForeColor = System.Drawing.SystemColors.ControlText
      Me.stBar_Panel4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.stBar_Panel4.Name = "stBar_Panel4"
      Me.stBar_Panel4.Size = New System.Drawing.Size(98, 17)
      Me.stBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      Me.stBar_Panel4.ToolTipText = "Versão do Módulo"
      '
      'MenuStrip1
      '
      Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArquivo, Me.mnuCadastros, Me.mnuTreinam, Me.mnuAvalia, Me.mnuBiblio, Me.mnuOpcoes, Me.mnuRelat, Me.mnuCustom, Me.mnuAjuda})
      Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
      Me.MenuStrip1.Name = "MenuStrip1"
      Me.MenuStrip1.Size = New System.Drawing.Size(620, 24)
      Me.MenuStrip1.TabIndex = 6
      '
      'mnuArquivo
      '
      Me.mnuArquivo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArqOpc_000, Me.mnuArqOpc_001, Me.mnuArqOpc_002, Me.mnuArqOpc_003, Me.mnuArqOpc_004, Me.mnuArqOpc_005, Me.mnuArqOpc_006})
      Me.mnuArquivo.Name = "mnuArquivo"
      Me.mnuArquivo.Size = New System.Drawing.Size(55, 20)
      Me.mnuArquivo.Text = "&Arquivo"
      '
      'mnuArqOpc_000
      '
      Me.mnuArqOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuArqOpc_000.Name = "mnuArqOpc_000"
      Me.mnuArqOpc_000.Size = New System.Drawing.Size(193, 22)
      Me.mnuArqOpc_000.Text = "Seleção de &Empresa..."
      '
      'mnuArqOpc_001
      '
      Me.mnuArqOpc_001.Name = "mnuArqOpc_001"
      Me.mnuArqOpc_001.Size = New System.Drawing.Size(190, 6)
      '
      'mnuArqOpc_002
      '
      Me.mnuArqOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuArqOpc_002.Name = "mnuArqOpc_002"
      Me.mnuArqOpc_002.Size = New System.Drawing.Size(193, 22)
      Me.mnuArqOpc_002.Text = "&Altera a Senha..."
      '
      'mnuArqOpc_003
      '
      Me.mnuArqOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuArqOpc_003.Name = "mnuArqOpc_003"
      Me.mnuArqOpc_003.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
      Me.mnuArqOpc_003.Size = New System.Drawing.Size(193, 22)
      Me.mnuArqOpc_003.Text = "Bloqueia Módulo"
      '
      'mnuArqOpc_004
      '
      Me.mnuArqOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuArqOpc_004.Name = "mnuArqOpc_004"
      Me.mnuArqOpc_004.Size = New System.Drawing.Size(193, 22)
      Me.mnuArqOpc_004.Text = "&Mostra títulos Toolbar"
      Me.mnuArqOpc_004.Visible = False
      '
      'mnuArqOpc_005
      '
      Me.mnuArqOpc_005.Name = "mnuArqOpc_005"
      Me.mnuArqOpc_005.Size = New System.Drawing.Size(190, 6)
      '
      'mnuArqOpc_006
      '
      Me.mnuArqOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuArqOpc_006.Name = "mnuArqOpc_006"
      Me.mnuArqOpc_006.Size = New System.Drawing.Size(193, 22)
      Me.mnuArqOpc_006.Text = "&Sair"
      '
      'mnuCadastros
      '
      Me.mnuCadastros.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCadOpc_000, Me.mnuCadOpc_001, Me.mnuCadOpc_002, Me.mnuCadOpc_003, Me.mnuCadOpc_004, Me.mnuCadOpc_005, Me.mnuCadOpc_006, Me.mnuCadOpc_007, Me.mnuCadOpc_008, Me.mnuCadOpc_009, Me.mnuCadOpc_010, Me.mnuCadOpc_011, Me.mnuCadOpc_012, Me.mnuCadOpc_013, Me.mnuCadOpc_014})
      Me.mnuCadastros.HelpContextID = 80100000
      Me.mnuCadastros.Name = "mnuCadastros"
      Me.mnuCadastros.Size = New System.Drawing.Size(66, 20)
      Me.mnuCadastros.Text = "&Cadastros"
      '
      'mnuCadOpc_000
      '
      Me.mnuCadOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_000.Name = "mnuCadOpc_000"
      Me.mnuCadOpc_000.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_000.Text = "&Cursos"
      '
      'mnuCadOpc_001
      '
      Me.mnuCadOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_001.Name = "mnuCadOpc_001"
      Me.mnuCadOpc_001.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_001.Text = "&Disciplinas"
      '
      'mnuCadOpc_002
      '
      Me.mnuCadOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_002.Name = "mnuCadOpc_002"
      Me.mnuCadOpc_002.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_002.Text = "&Instrutores"
      '
      'mnuCadOpc_003
      '
      Me.mnuCadOpc_003.Name = "mnuCadOpc_003"
      Me.mnuCadOpc_003.Size = New System.Drawing.Size(198, 6)
      '
      'mnuCadOpc_004
      '
      Me.mnuCadOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_004.Name = "mnuCadOpc_004"
      Me.mnuCadOpc_004.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_004.Text = "C&onceitos"
      '
      'mnuCadOpc_005
      '
      Me.mnuCadOpc_005.Name = "mnuCadOpc_005"
      Me.mnuCadOpc_005.Size = New System.Drawing.Size(198, 6)
      '
      'mnuCadOpc_006
      '
      Me.mnuCadOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_006.Name = "mnuCadOpc_006"
      Me.mnuCadOpc_006.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_006.Text = "&Recursos"
      '
      'mnuCadOpc_007
      '
      Me.mnuCadOpc_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_007.Name = "mnuCadOpc_007"
      Me.mnuCadOpc_007.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_007.Text = "&Locais"
      '
      'mnuCadOpc_008
      '
      Me.mnuCadOpc_008.Name = "mnuCadOpc_008"
      Me.mnuCadOpc_008.Size = New System.Drawing.Size(198, 6)
      '
      'mnuCadOpc_009
      '
      Me.mnuCadOpc_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_009.Name = "mnuCadOpc_009"
      Me.mnuCadOpc_009.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_009.Text = "&Fatores e Graus"
      '
      'mnuCadOpc_010
      '
      Me.mnuCadOpc_010.Name = "mnuCadOpc_010"
      Me.mnuCadOpc_010.Size = New System.Drawing.Size(198, 6)
      '
      'mnuCadOpc_011
      '
      Me.mnuCadOpc_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_011.Name = "mnuCadOpc_011"
      Me.mnuCadOpc_011.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_011.Text = "Contas &Treinamento"
      '
      'mnuCadOpc_012
      '
      Me.mnuCadOpc_012.Name = "mnuCadOpc_012"
      Me.mnuCadOpc_012.Size = New System.Drawing.Size(198, 6)
      '
      'mnuCadOpc_013
      '
      Me.mnuCadOpc_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_013.Name = "mnuCadOpc_013"
      Me.mnuCadOpc_013.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_013.Text = "&Competências/Habilidades"
      '
      'mnuCadOpc_014
      '
      Me.mnuCadOpc_014.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCadOpc_014.Name = "mnuCadOpc_014"
      Me.mnuCadOpc_014.Size = New System.Drawing.Size(201, 22)
      Me.mnuCadOpc_014.Text = "For&necedor/Portfólio"
      '
      'mnuTreinam
      '
      Me.mnuTreinam.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTrnOpc_000, Me.mnuTrnOpc_001, Me.mnuTrnOpc_002, Me.mnuTrnOpc_003, Me.mnuTrnOpc_004, Me.mnuTrnOpc_005, Me.mnuTrnOpc_006, Me.mnuTrnOpc_007, Me.mnuTrnOpc_008, Me.mnuTrnOpc_009, Me.mnuTrnOpc_010, Me.mnuTrnOpc_011})
      Me.mnuTreinam.HelpContextID = 80200000
      Me.mnuTreinam.Name = "mnuTreinam"
      Me.mnuTreinam.Size = New System.Drawing.Size(83, 20)
      Me.mnuTreinam.Text = "&Treinamentos"
      '
      'mnuTrnOpc_000
      '
      Me.mnuTrnOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpc_000.Name = "mnuTrnOpc_000"
      Me.mnuTrnOpc_000.Size = New System.Drawing.Size(208, 22)
      Me.mnuTrnOpc_000.Text = "&Plano de Capacitação"
      '
      'mnuTrnOpc_001
      '
      Me.mnuTrnOpc_001.Name = "mnuTrnOpc_001"
      Me.mnuTrnOpc_001.Size = New System.Drawing.Size(205, 6)
      '
      'mnuTrnOpc_002
      '
      Me.mnuTrnOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpc_002.Name = "mnuTrnOpc_002"
      Me.mnuTrnOpc_002.Size = New System.Drawing.Size(208, 22)
      Me.mnuTrnOpc_002.Text = "&Agenda de Treinamentos"
      '
      'mnuTrnOpc_003
      '
      Me.mnuTrnOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpc_003.Name = "mnuTrnOpc_003"
      Me.mnuTrnOpc_003.Size = New System.Drawing.Size(208, 22)
      Me.mnuTrnOpc_003.Text = "&Inscrições/Participantes"
      '
      'mnuTrnOpc_004
      '
      Me.mnuTrnOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpc_004.Name = "mnuTrnOpc_004"
      Me.mnuTrnOpc_004.Size = New System.Drawing.Size(208, 22)
      Me.mnuTrnOpc_004.Text = "&Histórico de Treinamentos"
      '
      'mnuTrnOpc_005
      '
      Me.mnuTrnOpc_005.Name = "mnuTrnOpc_005"
      Me.mnuTrnOpc_005.Size = New System.Drawing.Size(205, 6)
      '
      'mnuTrnOpc_006
      '
      Me.mnuTrnOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpc_006.Name = "mnuTrnOpc_006"
      Me.mnuTrnOpc_006.Size = New System.Drawing.Size(208, 22)
      Me.mnuTrnOpc_006.Text = "&Seleção"
      '
      'mnuTrnOpc_007
      '
      Me.mnuTrnOpc_007.Name = "mnuTrnOpc_007"
      Me.mnuTrnOpc_007.Size = New System.Drawing.Size(205, 6)
      '
      'mnuTrnOpc_008
      '
      Me.mnuTrnOpc_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpc_008.Name = "mnuTrnOpc_008"
      Me.mnuTrnOpc_008.Size = New System.Drawing.Size(208, 22)
      Me.mnuTrnOpc_008.Text = "Treinamentos por  &Cargo"
      '
      'mnuTrnOpc_009
      '
      Me.mnuTrnOpc_009.Name = "mnuTrnOpc_009"
      Me.mnuTrnOpc_009.Size = New System.Drawing.Size(205, 6)
      '
      'mnuTrnOpc_010
      '
      Me.mnuTrnOpc_010.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTrnOpcImp_000, Me.mnuTrnOpcImp_001})
      Me.mnuTrnOpc_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpc_010.HelpContextID = 80207000
      Me.mnuTrnOpc_010.Name = "mnuTrnOpc_010"
      Me.mnuTrnOpc_010.Size = New System.Drawing.Size(208, 22)
      Me.mnuTrnOpc_010.Text = "I&mportação Treinamentos"
      '
      'mnuTrnOpcImp_000
      '
      Me.mnuTrnOpcImp_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpcImp_000.Name = "mnuTrnOpcImp_000"
      Me.mnuTrnOpcImp_000.Size = New System.Drawing.Size(203, 22)
      Me.mnuTrnOpcImp_000.Text = "&Importação Treinamentos..."
      '
      'mnuTrnOpcImp_001
      '
      Me.mnuTrnOpcImp_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpcImp_001.Name = "mnuTrnOpcImp_001"
      Me.mnuTrnOpcImp_001.Size = New System.Drawing.Size(203, 22)
      Me.mnuTrnOpcImp_001.Text = "&Visualização e Efetivação"
      '
      'mnuTrnOpc_011
      '
      Me.mnuTrnOpc_011.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuTrnOpc_011.Name = "mnuTrnOpc_011"
      Me.mnuTrnOpc_011.Size = New System.Drawing.Size(208, 22)
      Me.mnuTrnOpc_011.Text = "Solicitação de Treinamentos"
      '
      'mnuAvalia
      '
      Me.mnuAvalia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAvlOpc_000, Me.mnuAvlOpc_001, Me.mnuAvlOpc_002, Me.mnuAvlOpc_003, Me.mnuAvlOpc_004})
      Me.mnuAvalia.HelpContextID = 80300000
      Me.mnuAvalia.Name = "mnuAvalia"
      Me.mnuAvalia.Size = New System.Drawing.Size(66, 20)
      Me.mnuAvalia.Text = "A&valiação"
      '
      'mnuAvlOpc_000
      '
      Me.mnuAvlOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlOpc_000.Name = "mnuAvlOpc_000"
      Me.mnuAvlOpc_000.Size = New System.Drawing.Size(254, 22)
      Me.mnuAvlOpc_000.Text = "&Avaliação de Desempenho"
      '
      'mnuAvlOpc_001
      '
      Me.mnuAvlOpc_001.Name = "mnuAvlOpc_001"
      Me.mnuAvlOpc_001.Size = New System.Drawing.Size(251, 6)
      '
      'mnuAvlOpc_002
      '
      Me.mnuAvlOpc_002.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAvlReacOpc_000, Me.mnuAvlReacOpc_001, Me.mnuAvlReacOpc_002, Me.mnuAvlReacOpc_003, Me.mnuAvlReacOpc_004, Me.mnuAvlReacOpc_005, Me.mnuAvlReacOpc_006, Me.mnuAvlReacOpc_007})
      Me.mnuAvlOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlOpc_002.HelpContextID = 80302000
      Me.mnuAvlOpc_002.Name = "mnuAvlOpc_002"
      Me.mnuAvlOpc_002.Size = New System.Drawing.Size(254, 22)
      Me.mnuAvlOpc_002.Text = "Avaliação de &Reação"
      '
      'mnuAvlReacOpc_000
      '
      Me.mnuAvlReacOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlReacOpc_000.Name = "mnuAvlReacOpc_000"
      Me.mnuAvlReacOpc_000.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvlReacOpc_000.Text = "&Tipos de Questão"
      '
      'mnuAvlReacOpc_001
      '
      Me.mnuAvlReacOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlReacOpc_001.Name = "mnuAvlReacOpc_001"
      Me.mnuAvlReacOpc_001.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvlReacOpc_001.Text = "&Grupos de Questões"
      '
      'mnuAvlReacOpc_002
      '
      Me.mnuAvlReacOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlReacOpc_002.Name = "mnuAvlReacOpc_002"
      Me.mnuAvlReacOpc_002.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvlReacOpc_002.Text = "Cadastro de Questões"
      '
      'mnuAvlReacOpc_003
      '
      Me.mnuAvlReacOpc_003.Name = "mnuAvlReacOpc_003"
      Me.mnuAvlReacOpc_003.Size = New System.Drawing.Size(230, 6)
      '
      'mnuAvlReacOpc_004
      '
      Me.mnuAvlReacOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlReacOpc_004.Name = "mnuAvlReacOpc_004"
      Me.mnuAvlReacOpc_004.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvlReacOpc_004.Text = "Montagem da Ficha de Avaliação"
      '
      'mnuAvlReacOpc_005
      '
      Me.mnuAvlReacOpc_005.Name = "mnuAvlReacOpc_005"
      Me.mnuAvlReacOpc_005.Size = New System.Drawing.Size(230, 6)
      '
      'mnuAvlReacOpc_006
      '
      Me.mnuAvlReacOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlReacOpc_006.Name = "mnuAvlReacOpc_006"
      Me.mnuAvlReacOpc_006.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvlReacOpc_006.Text = "Tabulação &Individual"
      '
      'mnuAvlReacOpc_007
      '
      Me.mnuAvlReacOpc_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlReacOpc_007.Name = "mnuAvlReacOpc_007"
      Me.mnuAvlReacOpc_007.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvlReacOpc_007.Text = "Tabulação dos Resultados"
      '
      'mnuAvlOpc_003
      '
      Me.mnuAvlOpc_003.Name = "mnuAvlOpc_003"
      Me.mnuAvlOpc_003.Size = New System.Drawing.Size(251, 6)
      '
      'mnuAvlOpc_004
      '
      Me.mnuAvlOpc_004.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAvalEficOpc_000, Me.mnuAvalEficOpc_001, Me.mnuAvalEficOpc_002, Me.mnuAvalEficOpc_003, Me.mnuAvalEficOpc_004, Me.mnuAvalEficOpc_005, Me.mnuAvalEficOpc_006, Me.mnuAvalEficOpc_007, Me.mnuAvalEficOpc_008, Me.mnuAvalEficOpc_009})
      Me.mnuAvlOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvlOpc_004.Name = "mnuAvlOpc_004"
      Me.mnuAvlOpc_004.Size = New System.Drawing.Size(254, 22)
      Me.mnuAvlOpc_004.Text = "Avaliação de Eficácia do Treinamento"
      '
      'mnuAvalEficOpc_000
      '
      Me.mnuAvalEficOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvalEficOpc_000.Name = "mnuAvalEficOpc_000"
      Me.mnuAvalEficOpc_000.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvalEficOpc_000.Text = "Tipos de Questão"
      '
      'mnuAvalEficOpc_001
      '
      Me.mnuAvalEficOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvalEficOpc_001.Name = "mnuAvalEficOpc_001"
      Me.mnuAvalEficOpc_001.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvalEficOpc_001.Text = "Grupos de Questões"
      '
      'mnuAvalEficOpc_002
      '
      Me.mnuAvalEficOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvalEficOpc_002.Name = "mnuAvalEficOpc_002"
      Me.mnuAvalEficOpc_002.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvalEficOpc_002.Text = "Cadastro de Questões"
      '
      'mnuAvalEficOpc_003
      '
      Me.mnuAvalEficOpc_003.Name = "mnuAvalEficOpc_003"
      Me.mnuAvalEficOpc_003.Size = New System.Drawing.Size(230, 6)
      '
      'mnuAvalEficOpc_004
      '
      Me.mnuAvalEficOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvalEficOpc_004.Name = "mnuAvalEficOpc_004"
      Me.mnuAvalEficOpc_004.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvalEficOpc_004.Text = "Montagem da Ficha de Avaliação"
      '
      'mnuAvalEficOpc_005
      '
      Me.mnuAvalEficOpc_005.Name = "mnuAvalEficOpc_005"
      Me.mnuAvalEficOpc_005.Size = New System.Drawing.Size(230, 6)
      '
      'mnuAvalEficOpc_006
      '
      Me.mnuAvalEficOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvalEficOpc_006.Name = "mnuAvalEficOpc_006"
      Me.mnuAvalEficOpc_006.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvalEficOpc_006.Text = "Emissão da Ficha de Avaliação"
      '
      'mnuAvalEficOpc_007
      '
      Me.mnuAvalEficOpc_007.Name = "mnuAvalEficOpc_007"
      Me.mnuAvalEficOpc_007.Size = New System.Drawing.Size(230, 6)
      '
      'mnuAvalEficOpc_008
      '
      Me.mnuAvalEficOpc_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvalEficOpc_008.Name = "mnuAvalEficOpc_008"
      Me.mnuAvalEficOpc_008.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvalEficOpc_008.Text = "Tabulação Individual"
      '
      'mnuAvalEficOpc_009
      '
      Me.mnuAvalEficOpc_009.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAvalEficOpc_009.Name = "mnuAvalEficOpc_009"
      Me.mnuAvalEficOpc_009.Size = New System.Drawing.Size(233, 22)
      Me.mnuAvalEficOpc_009.Text = "Tabulação dos Resultados"
      '
      'mnuBiblio
      '
      Me.mnuBiblio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBibOpc_000, Me.mnuBibOpc_001})
      Me.mnuBiblio.HelpContextID = 80400000
      Me.mnuBiblio.Name = "mnuBiblio"
      Me.mnuBiblio.Size = New System.Drawing.Size(65, 20)
      Me.mnuBiblio.Text = "&Biblioteca"
      '
      'mnuBibOpc_000
      '
      Me.mnuBibOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuBibOpc_000.Name = "mnuBibOpc_000"
      Me.mnuBibOpc_000.Size = New System.Drawing.Size(112, 22)
      Me.mnuBibOpc_000.Text = "&Acervo"
      '
      'mnuBibOpc_001
      '
      Me.mnuBibOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuBibOpc_001.Name = "mnuBibOpc_001"
      Me.mnuBibOpc_001.Size = New System.Drawing.Size(112, 22)
      Me.mnuBibOpc_001.Text = "&Editores"
      '
      'mnuOpcoes
      '
      Me.mnuOpcoes.HelpContextID = 80500000
      Me.mnuOpcoes.Name = "mnuOpcoes"
      Me.mnuOpcoes.Size = New System.Drawing.Size(56, 20)
      Me.mnuOpcoes.Text = "&Opções"
      '
      'mnuRelat
      '
      Me.mnuRelat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRelOpc_000, Me.mnuRelOpc_001, Me.mnuRelOpc_002, Me.mnuRelOpc_003, Me.mnuRelOpc_004, Me.mnuRelOpc_005, Me.mnuRelOpc_006, Me.mnuRelOpc_007, Me.mnuRelOpc_008, Me.mnuRelOpc_009, Me.mnuRelOpc_010, Me.mnuRelOpc_011, Me.mnuRelOpc_012, Me.mnuRelOpc_013})
      Me.mnuRelat.Name = "mnuRelat"
      Me.mnuRelat.Size = New System.Drawing.Size(66, 20)
      Me.mnuRelat.Text = "&Relatórios"
      '
      'mnuRelOpc_000
      '
      Me.mnuRelOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_000.Name = "mnuRelOpc_000"
      Me.mnuRelOpc_000.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_000.Text = "Treinamentos - &Completo..."
      '
      'mnuRelOpc_001
      '
      Me.mnuRelOpc_001.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_001.Name = "mnuRelOpc_001"
      Me.mnuRelOpc_001.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_001.Text = "Treinamentos - &Resumo..."
      '
      'mnuRelOpc_002
      '
      Me.mnuRelOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_002.Name = "mnuRelOpc_002"
      Me.mnuRelOpc_002.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_002.Text = "&Aperfeiçoamento Profissional..."
      '
      'mnuRelOpc_003
      '
      Me.mnuRelOpc_003.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_003.Name = "mnuRelOpc_003"
      Me.mnuRelOpc_003.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_003.Text = "&Formulário Necessidades de Capacitação..."
      '
      'mnuRelOpc_004
      '
      Me.mnuRelOpc_004.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_004.Name = "mnuRelOpc_004"
      Me.mnuRelOpc_004.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_004.Text = "Treinamentos &Extra-Plano..."
      '
      'mnuRelOpc_005
      '
      Me.mnuRelOpc_005.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_005.Name = "mnuRelOpc_005"
      Me.mnuRelOpc_005.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_005.Text = "Receitas/Despesas com &Treinamento"
      '
      'mnuRelOpc_006
      '
      Me.mnuRelOpc_006.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_006.Name = "mnuRelOpc_006"
      Me.mnuRelOpc_006.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_006.Text = "C&olaboradores Treinados e não Treinados"
      '
      'mnuRelOpc_007
      '
      Me.mnuRelOpc_007.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_007.Name = "mnuRelOpc_007"
      Me.mnuRelOpc_007.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_007.Text = "Cur&sos por Área de Conhecimento"
      '
      'mnuRelOpc_008
      '
      Me.mnuRelOpc_008.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_008.Name = "mnuRelOpc_008"
      Me.mnuRelOpc_008.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_008.Text = "&Gerenciamento de Participações"
      '
      'mnuRelOpc_009
      '
      Me.mnuRelOpc_009.Name = "mnuRelOpc_009"
      Me.mnuRelOpc_009.Size = New System.Drawing.Size(276, 6)
      '
      'mnuRelOpc_010
      '
      Me.mnuRelOpc_010.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_010.Name = "mnuRelOpc_010"
      Me.mnuRelOpc_010.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_010.Text = "&Do Usuário..."
      Me.mnuRelOpc_010.Visible = False
      '
      'mnuRelOpc_011
      '
      Me.mnuRelOpc_011.Name = "mnuRelOpc_011"
      Me.mnuRelOpc_011.Size = New System.Drawing.Size(276, 6)
      '
      'mnuRelOpc_012
      '
      Me.mnuRelOpc_012.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_012.Name = "mnuRelOpc_012"
      Me.mnuRelOpc_012.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_012.Text = "&Especiais..."
      '
      'mnuRelOpc_013
      '
      Me.mnuRelOpc_013.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuRelOpc_013.Name = "mnuRelOpc_013"
      Me.mnuRelOpc_013.Size = New System.Drawing.Size(279, 22)
      Me.mnuRelOpc_013.Text = "&Controle de Vencimento do Treinamento"
      '
      'mnuCustom
      '
      Me.mnuCustom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCustomOpc_000})
      Me.mnuCustom.Name = "mnuCustom"
      Me.mnuCustom.Size = New System.Drawing.Size(85, 20)
      Me.mnuCustom.Text = "Customi&zação"
      '
      'mnuCustomOpc_000
      '
      Me.mnuCustomOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuCustomOpc_000.Name = "mnuCustomOpc_000"
      Me.mnuCustomOpc_000.Size = New System.Drawing.Size(132, 22)
      Me.mnuCustomOpc_000.Text = "<lista vazia>"
      '
      'mnuAjuda
      '
      Me.mnuAjuda.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAjuOpc_000, Me.mnuAjuOpc_001, Me.mnuAjuOpc_002})
      Me.mnuAjuda.Name = "mnuAjuda"
      Me.mnuAjuda.Size = New System.Drawing.Size(46, 20)
      Me.mnuAjuda.Text = "Aj&uda"
      '
      'mnuAjuOpc_000
      '
      Me.mnuAjuOpc_000.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAjuOpc_000.Name = "mnuAjuOpc_000"
      Me.mnuAjuOpc_000.Size = New System.Drawing.Size(181, 22)
      Me.mnuAjuOpc_000.Text = "&Procurar ajuda sobre..."
      '
      'mnuAjuOpc_001
      '
      Me.mnuAjuOpc_001.Name = "mnuAjuOpc_001"
      Me.mnuAjuOpc_001.Size = New System.Drawing.Size(178, 6)
      '
      'mnuAjuOpc_002
      '
      Me.mnuAjuOpc_002.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.mnuAjuOpc_002.Name = "mnuAjuOpc_002"
      Me.mnuAjuOpc_002.Size = New System.Drawing.Size(181, 22)
      Me.mnuAjuOpc_002.Text = "&Sobre o Humanus..."
      '
      'MDITrein
      '
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
      Me.BackColor = System.Drawing.Color.White
      Me.ClientSize = New System.Drawing.Size(620, 355)
      Me.Controls.Add(Me.stBar)
      Me.Controls.Add(Me.picSelEmp)
      Me.Controls.Add(Me.Toolbar_Control)
      Me.Controls.Add(Me.Toolbar)
      Me.Controls.Add(Me.stBar_Control)
      Me.Controls.Add(Me.MenuStrip1)
      Me.HelpContextID = 80000000
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.Location = New System.Drawing.Point(97, 149)
      Me.MinimumSize = New System.Drawing.Size(636, 394)
      Me.Name = "MDITrein"
      Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
      Me.Tag = "MOD_NorlaVia"
      Me.Text = "CR Treinamentos V.8.0"
      Me.Controls.SetChildIndex(Me.MenuStrip1, 0)
      Me.Controls.SetChildIndex(Me.stBar_Control, 0)
      Me.Controls.SetChildIndex(Me.Toolbar, 0)
      Me.Controls.SetChildIndex(Me.Toolbar_Control, 0)
      Me.Controls.SetChildIndex(Me.picSelEmp, 0)
      Me.Controls.SetChildIndex(Me.stBar, 0)
      CType(Me.ImageList1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Toolbar, System.ComponentModel.ISupportInitialize).EndInit()
      Me.Toolbar_Control.ResumeLayout(False)
      Me.Toolbar_Control.PerformLayout()
      CType(Me.picSelEmp, System.ComponentModel.ISupportInitialize).EndInit()
      Me.picSelEmp.ResumeLayout(False)
      Me.picSelEmp.PerformLayout()
      CType(Me.stBar, System.ComponentModel.ISupportInitialize).EndInit()
      Me.stBar_Control.ResumeLayout(False)
      Me.stBar_Control.PerformLayout()
      Me.MenuStrip1.ResumeLayout(False)
      Me.MenuStrip1.PerformLayout()
      Me.ResumeLayout(False)
      Me.PerformLayout()

   End Sub
End Class

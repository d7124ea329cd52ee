Partial Friend Class MDITrein
    Inherits VBLibrary.VB6MdiForm

    Public WithEvents ImageList1 As VBLibrary.VB6ImageList
    Public WithEvents Timer1 As VBLibrary.VB6Timer
    Public WithEvents Toolbar As VBLibrary.VB6Toolbar
    Public WithEvents picSelEmp As VBLibrary.VB6PictureBox
    Public WithEvents cmdFecha As VBLibrary.VB6CommandButton
    Public WithEvents cbEmpresa As VBLibrary.VB6ComboBox
    Public WithEvents Label1 As VBLibrary.VB6Label
    Public WithEvents stBar As VBLibrary.VB6StatusBar

    Public WithEvents Toolbar_Control As System.Windows.Forms.ToolStrip
    Public WithEvents Toolbar_Button1 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button2 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button4 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button5 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button6 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button7 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button8 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button9 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button10 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button11 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button12 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button13 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button14 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button15 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button16 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button17 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button18 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button19 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents Toolbar_Button20 As System.Windows.Forms.ToolStripButton
    Public WithEvents Toolbar_Button99 As System.Windows.Forms.ToolStripButton
    Public WithEvents ImageList1_Control As System.Windows.Forms.ImageList

    Public WithEvents stBar_Control As System.Windows.Forms.StatusStrip
    Public WithEvents stBar_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stBar_Panel4 As System.Windows.Forms.ToolStripStatusLabel

    ' Menu Strip 1
	Public WithEvents MenuStrip1 As VBLibrary.VB6MainMenu
    Public WithEvents mnuArquivo As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuArqOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuArqOpc_005 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuArqOpc_006 As VBLibrary.VB6Menu

    Public WithEvents mnuCadastros As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_001 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_003 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_005 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_006 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_007 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_008 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_009 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_010 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_011 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_012 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuCadOpc_013 As VBLibrary.VB6Menu
    Public WithEvents mnuCadOpc_014 As VBLibrary.VB6Menu

    Public WithEvents mnuTreinam As VBLibrary.VB6Menu
    Public WithEvents mnuTrnOpc_000 As VBLibrary.VB6Menu
    Public WithEvents mnuTrnOpc_001 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnuTrnOpc_002 As VBLibrary.VB6Menu
    Public WithEvents mnuTrnOpc_003 As VBLibrary.VB6Menu
    Public WithEvents mnuTrnOpc_004 As VBLibrary.VB6Menu
    Public WithEvents mnuTrnOpc_005 As System.Windows.Forms.ToolStripSeparator

End Class

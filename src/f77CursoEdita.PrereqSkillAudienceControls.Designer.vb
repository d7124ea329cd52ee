Partial Friend Class f77CursoEdita
	Inherits VBLibrary.VB6Form
#Region "Windows Form Designer generated code "
	Public WithEvents Label6 As VBLibrary.VB6Label
	Public WithEvents lblFormaTreinamento As VBLibrary.VB6Label
	Public WithEvents Label3 As VBLibrary.VB6Label
	Public WithEvents Label10 As VBLibrary.VB6Label
	Public WithEvents lblCategoria As VBLibrary.VB6Label
	Public WithEvents lblTitCodCurso As VBLibrary.VB6Label
	Public WithEvents Label2 As VBLibrary.VB6Label
	Public WithEvents lblCateg As VBLibrary.VB6Label
	Public WithEvents lblArea As VBLibrary.VB6Label
	Public WithEvents Label5 As VBLibrary.VB6Label
	Public WithEvents SSTab1_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents TWPreReq As VBLibrary.VB6TreeView
	Public WithEvents cmdExclui As VBLibrary.VB6CommandButton
	Public WithEvents cmdInclui As VBLibrary.VB6CommandButton
	Public WithEvents Frame1 As VBLibrary.VB6Frame
	Public WithEvents optCond_001 As VBLibrary.VB6OptionButton
	Public WithEvents optCond_000 As VBLibrary.VB6OptionButton
	Public WithEvents cmdPlist_000 As VBLibrary.VB6CommandButton
	Public WithEvents txPRCodCurso As VBLibrary.VB6TextBox
	Public WithEvents lblCursoR As VBLibrary.VB6Label
	Public WithEvents Label8 As VBLibrary.VB6Label
	Public WithEvents lblTitPkCurso As VBLibrary.VB6Label
	Public WithEvents SSTab1_TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents TVHabil As VBLibrary.VB6TreeView
	Public WithEvents cmdExcHab As VBLibrary.VB6CommandButton
	Public WithEvents cmdPlist_003 As VBLibrary.VB6CommandButton
	Public WithEvents Label9 As VBLibrary.VB6Label
	Public WithEvents SSTab1_TabPage3 As System.Windows.Forms.TabPage
	Public WithEvents chkOrdem As VBLibrary.VB6CheckBox
	Public WithEvents lstCargos As VBLibrary.VB6ListBox
	Public WithEvents SSTab2 As VBLibrary.VB6SSTab
	Public WithEvents SSTab2_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents lstHabil As VBLibrary.VB6ListBox
	Public WithEvents Command2 As VBLibrary.VB6CommandButton
	Public WithEvents Command1 As VBLibrary.VB6CommandButton
	Public WithEvents SSTab2_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents lstCursos As VBLibrary.VB6ListBox
	Public WithEvents lblCargo As VBLibrary.VB6Label
	Public WithEvents Label1 As VBLibrary.VB6Label
	Public WithEvents Picture1 As VBLibrary.VB6PictureBox
	Public WithEvents lblTitulo As VBLibrary.VB6Label
	Public WithEvents lblTituloDesc As VBLibrary.VB6Label
	Public WithEvents PL1 As CRPLst80.PL
#End Region 
End Class

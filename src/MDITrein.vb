' Partial MDI parent form built on VB6MdiForm that holds two status flags and the indexed menu
' arrays for its menus.
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class MDITrein
    Inherits VBLibrary.VB6MdiForm

#Region "Declarações de Variaveis"
    Dim fModuloBloqueado As Boolean     'False -> Módulo Bloqueado
    'True  -> Módulo Liberado
    Dim fErroCargaMDI As Boolean        'False -> Erro carregar MDI, True -> Ok

#End Region

#Region "Windows Form Designer generated code "
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each of these control arrays holds VB6Menu items addressed by index, so one field stands for
    ''' a group of menu options rather than a single item.
    ''' </summary>
    Public mnuArqOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCadOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuTrnOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuTrnOpcImp As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuAvlOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuAvlReacOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuAvalEficOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuBibOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuRelOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    Public mnuCustomOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
    ''' <summary>
    ''' Public like the other arrays, so code outside the form can reach these menu items.
    ''' </summary>
    Public mnuAjuOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Menu)
#End Region

End Class

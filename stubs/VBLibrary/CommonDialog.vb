' Replaces the CommonDialog control of the VB6 support library (VBLibrary.VB6CommonDialog): the
' open (Action = 1) and save (Action = 2) file dialogs over Windows Forms, with VB6's DialogTitle,
' InitDir, Filter, FileName and CancelError (cancelling then raises error 32755).
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VBLibrary
    Public Class VB6CommonDialog
        Inherits Component
        Implements VB6Component

        Public Property Name As String Implements VB6Component.Name
        Public Property Name6 As String Implements VB6Component.Name6
        ''' <summary>The form the dialogs belong to.</summary>
        Public Property ParentForm As Form Implements VB6Component.ParentForm

        ''' <summary>Dialogs to use; when Nothing, a new one is made for each showing.</summary>
        Public Property OpenFileDialog As OpenFileDialog
        Public Property SaveFileDialog As SaveFileDialog
        Public Property ColorDialog As ColorDialog
        Public Property FontDialog As FontDialog
        Public Property PrintDialog As PrintDialog
        Public Property FontSize As Single

        Public Property CancelError As Boolean
        Public Property DialogTitle As String = ""
        Public Property InitDir As String = ""
        ''' <summary>"Description|pattern|..." as in VB6.</summary>
        Public Property Filter As String = ""
        Public Property FileName As String = ""

        ''' <summary>Shows the open (1) or save (2) dialog; the chosen file goes to FileName.</summary>
        Public WriteOnly Property Action As Short
            Set(ByVal value As Short)
                Dim dialog As FileDialog = If(value = 2, If(SaveFileDialog, New SaveFileDialog), CType(If(OpenFileDialog, New OpenFileDialog), FileDialog))
                dialog.Title = DialogTitle
                dialog.InitialDirectory = InitDir
                dialog.Filter = String.Join("|", Filter.Split("|"c).Select(Function(part) part.Trim()))
                dialog.FileName = FileName
                Dim answer = dialog.ShowDialog(ParentForm)
                If answer = DialogResult.OK Then FileName = dialog.FileName
                If dialog IsNot SaveFileDialog AndAlso dialog IsNot OpenFileDialog Then dialog.Dispose()
                If answer <> DialogResult.OK AndAlso CancelError Then Err.Raise(32755, , "Cancel was selected.")
            End Set
        End Property
    End Class
End Namespace

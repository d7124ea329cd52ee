' Replaces the VBLibrary (VB6 forms, controls and run-time helpers over Windows Forms).
' SKELETON: the members other stub folders rely on; to be replaced by the VBLibrary issues.
Imports System.Windows.Forms
Namespace VBLibrary
    ''' <summary>A toolbar button; Key names it (VB6 MSComctlLib.Button).</summary>
    Public Class VB6Button
        Inherits Button
        Public Property Key As String = ""
    End Class

    Public Module VB6Methods
        ''' <summary>VB6 MsgBox: every message box of the program and the stubs goes through here.</summary>
        Public Function MsgBox6(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
            Return MsgBox(Prompt, Buttons, Title)
        End Function
    End Module
End Namespace

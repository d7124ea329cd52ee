' Replaces VB6ControlArray(Of T) of the VBLibrary (VB6 forms and controls over Windows Forms):
' a VB6 control array. Each element keeps the VB6 index its name ends with (mnuCadOpc_013 is
' mnuCadOpc(13)); indexes may have gaps. VB6Form joins the form's arrayName_Event(Index)
' handlers to the elements when it finishes initializing.
Imports System.Collections
Imports System.Collections.Generic

Namespace VBLibrary
    ''' <summary>What VB6Form needs of any control array: its elements by VB6 index.</summary>
    Friend Interface IControlArray6
        ReadOnly Property Members As IDictionary
    End Interface

    Public Class VB6ControlArray(Of T)
        Implements IControlArray6

        Private ReadOnly byIndex As New Dictionary(Of Integer, T)

        Public Sub New(ByVal ParamArray Controls As T())
            For Each c As T In Controls
                Dim name As String = CObj(c).Name
                byIndex.Add(CInt(name.Substring(name.LastIndexOf("_"c) + 1)), c)
            Next
        End Sub

        Default Public ReadOnly Property Item(ByVal Index As Integer) As T
            Get
                Return byIndex(Index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return byIndex.Count
            End Get
        End Property

        Private ReadOnly Property Members As IDictionary Implements IControlArray6.Members
            Get
                Return byIndex
            End Get
        End Property
    End Class
End Namespace

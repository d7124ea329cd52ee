' Replaces the shared pieces of the VB6 support library's ActiveX controls (VBLibrary): the
' VB6Control and VB6Component types the code casts to, and VB6's indexed properties
' (grid.ColWidth(c) = w, tab.TabEnabled(t) = False, bar.Panels(n).Text).
Imports System.Windows.Forms

Namespace VBLibrary
    ''' <summary>A VB6 control seen through CType(x, VB6Control): its height in twips.</summary>
    Public Interface VB6Control
        ReadOnly Property Height As Integer
    End Interface

    ''' <summary>A VB6 control with no window of its own (common dialog, image list), placed on a form.</summary>
    Public Interface VB6Component
        Property Name As String
        Property Name6 As String
        Property ParentForm As Form
    End Interface

    ''' <summary>A VB6 property with an index, read and written through its owner.</summary>
    Public NotInheritable Class VB6IndexedProperty(Of T)
        Private ReadOnly getter As Func(Of Integer, T)
        Private ReadOnly setter As Action(Of Integer, T)

        Friend Sub New(ByVal getter As Func(Of Integer, T), Optional ByVal setter As Action(Of Integer, T) = Nothing)
            Me.getter = getter
            Me.setter = setter
        End Sub

        Default Public Property Item(ByVal Index As Integer) As T
            Get
                Return getter(Index)
            End Get
            Set(ByVal value As T)
                setter(Index, value)
            End Set
        End Property
    End Class

    ''' <summary>VB6 measures forms and controls in twips: 15 to a pixel on a 96 dpi screen. The VB6
    ''' members (Left, Top, Width, Height, Move, ScaleWidth, ...) convert here; the Windows Forms
    ''' Location and Size stay in pixels.</summary>
    Friend Module BTwips
        Friend Const PerPixel As Integer = 15

        Friend Function Pixels(ByVal twips As Double) As Integer
            Return CInt(twips / PerPixel)
        End Function

        Friend Function Twips(ByVal pixels As Integer) As Integer
            Return pixels * PerPixel
        End Function

        ''' <summary>A control's Left (or, top, its Top) in twips: VB6 counts the children of an SSTab
        ''' from the tab control's top left, tab strip included; the designer puts them on its pages.</summary>
        Friend Function Twips(ByVal pixels As Integer, ByVal control As Control, ByVal top As Boolean) As Integer
            Return Twips(pixels + PageOffset(control, top))
        End Function

        Friend Function Pixels(ByVal twips As Double, ByVal control As Control, ByVal top As Boolean) As Integer
            Return Pixels(twips) - PageOffset(control, top)
        End Function

        Private Function PageOffset(ByVal control As Control, ByVal top As Boolean) As Integer
            Dim page = TryCast(control.Parent, TabPage)
            If page Is Nothing OrElse Not TypeOf page.Parent Is VB6SSTab Then Return 0
            Return If(top, page.Top, page.Left)
        End Function
    End Module
End Namespace

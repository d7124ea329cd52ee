' Replaces the list controls of the VBLibrary (VB6 controls over Windows Forms): combo box, list
' box and checked list box with VB6's AddItem, List, ListIndex, ListCount, ItemData, NewIndex,
' Selected, Clear, and Click raised when the selection changes (by the user or by code).
Imports System.Collections
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms
Imports VBLibrary.VBRUN

Namespace VBLibrary
    ''' <summary>A list entry: its text and its ItemData number, which move together when sorted.</summary>
    Friend NotInheritable Class ListItem6
        Public ReadOnly Text As String
        Public Data As Integer

        Public Sub New(ByVal Text As String, Optional ByVal Data As Integer = 0)
            Me.Text = Text
            Me.Data = Data
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    ''' <summary>The VB6 list members over the Items of a combo or list box.</summary>
    Friend Module List6
        ''' <summary>Adds the item at the end (or at Index); returns where it went, VB6's NewIndex.</summary>
        Friend Function AddItem(ByVal items As IList, ByVal item As Object, ByVal index As Integer) As Integer
            Dim entry As New ListItem6(CStr(item))
            If index < 0 Then items.Add(entry) Else items.Insert(index, entry)
            Return items.IndexOf(entry)
        End Function

        ''' <summary>The item's text; "" outside the list, as VB6's List(-1).</summary>
        Friend Function Text(ByVal items As IList, ByVal index As Integer) As String
            Return If(index >= 0 AndAlso index < items.Count, items(index).ToString(), "")
        End Function

        Friend Function Entry(ByVal items As IList, ByVal index As Integer) As ListItem6
            Return DirectCast(items(index), ListItem6)
        End Function

        ''' <summary>Design-time list: text and ItemData pairs separated by the two characters \r,
        ''' with "\ " for a blank.</summary>
        Friend Sub Fill(ByVal items As IList, ByVal values As String)
            Dim parts = values.Split({"\r"}, StringSplitOptions.None)
            For i = 0 To parts.Length - 2 Step 2
                items.Add(New ListItem6(parts(i).Replace("\ ", " "), CInt(parts(i + 1))))
            Next
        End Sub
    End Module

    Public Class VB6ComboBox
        Inherits ComboBox

        Public Shadows Event Click()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)

        Private clearing As Boolean

        Public ReadOnly Property NewIndex As Integer

        Public Sub AddItem(ByVal Item As Object, Optional ByVal Index As Integer = -1)
            _NewIndex = List6.AddItem(Items, Item, Index)
        End Sub

        ''' <summary>Empties the list without raising Click.</summary>
        Public Sub Clear()
            clearing = True
            Items.Clear()
            clearing = False
        End Sub

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                Return List6.Text(Items, Index)
            End Get
        End Property

        Public Property ItemData(ByVal Index As Integer) As Integer
            Get
                Return Entry(Items, Index).Data
            End Get
            Set(ByVal value As Integer)
                Entry(Items, Index).Data = value
            End Set
        End Property

        Public WriteOnly Property ItemDataValues As String
            Set(ByVal value As String)
                Fill(Items, value)
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property

        ''' <summary>0 drop-down combo, 1 simple combo, 2 drop-down list.</summary>
        Public WriteOnly Property Style As ComboBoxConstants
            Set(ByVal value As ComboBoxConstants)
                DropDownStyle = {ComboBoxStyle.DropDown, ComboBoxStyle.Simple, ComboBoxStyle.DropDownList}(value)
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Live(Me) AndAlso Not clearing Then RaiseEvent Click()
        End Sub

        Private indexAtDropDown As Integer = -1

        Protected Overrides Sub OnDropDown(ByVal e As EventArgs)
            indexAtDropDown = SelectedIndex
            MyBase.OnDropDown(e)
        End Sub

        ''' <summary>VB6 raises Click for every pick from the list, also of the item already
        ''' selected, which Windows Forms reports only here.</summary>
        Protected Overrides Sub OnSelectionChangeCommitted(ByVal e As EventArgs)
            MyBase.OnSelectionChangeCommitted(e)
            If Live(Me) AndAlso SelectedIndex = indexAtDropDown AndAlso SelectedIndex >= 0 Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim KeyAscii = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(KeyAscii)
            ApplyKeyAscii(e, KeyAscii)
        End Sub
    End Class

    Public Class VB6ListBox
        Inherits ListBox

        Public Shadows Event Click()
        Public Event DblClick()

        Private clearing As Boolean

        ''' <summary>Mono scrolls a list too short to show a row past its items when one is selected,
        ''' then fails repainting the focused row as the focus leaves: the list goes back to its top.</summary>
        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            If Items.Count > 0 AndAlso TopIndex >= Items.Count Then TopIndex = 0
            MyBase.OnLostFocus(e)
        End Sub

        Public ReadOnly Property NewIndex As Integer

        ''' <summary>VB6's Left, Width and Height, in twips.</summary>
        Public Shadows Property Left As Integer
            Get
                Return BTwips.Twips(MyBase.Left, Me, False)
            End Get
            Set(ByVal value As Integer)
                MyBase.Left = BTwips.Pixels(value, Me, False)
            End Set
        End Property

        Public Shadows Property Width As Integer
            Get
                Return BTwips.Twips(MyBase.Width)
            End Get
            Set(ByVal value As Integer)
                MyBase.Width = BTwips.Pixels(value)
            End Set
        End Property

        Public Shadows Property Height As Integer
            Get
                Return BTwips.Twips(MyBase.Height)
            End Get
            Set(ByVal value As Integer)
                MyBase.Height = BTwips.Pixels(value)
            End Set
        End Property

        Public Sub AddItem(ByVal Item As Object, Optional ByVal Index As Integer = -1)
            _NewIndex = List6.AddItem(Items, Item, Index)
        End Sub

        ''' <summary>Empties the list without raising Click.</summary>
        Public Sub Clear()
            clearing = True
            Items.Clear()
            clearing = False
        End Sub

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                Return List6.Text(Items, Index)
            End Get
        End Property

        Public Property ItemData(ByVal Index As Integer) As Integer
            Get
                Return Entry(Items, Index).Data
            End Get
            Set(ByVal value As Integer)
                Entry(Items, Index).Data = value
            End Set
        End Property

        Public WriteOnly Property ItemDataValues As String
            Set(ByVal value As String)
                Fill(Items, value)
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Property Selected(ByVal Index As Integer) As Boolean
            Get
                Return GetSelected(Index)
            End Get
            Set(ByVal value As Boolean)
                SetSelected(Index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return SelectedIndices.Count
            End Get
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Live(Me) AndAlso Not clearing Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick()
        End Sub
    End Class

    ''' <summary>The accessor names the migrated code calls on a list box (lst.get_List(i)),
    ''' which Visual Basic does not let a class declare beside its List and Selected.</summary>
    Public Module VB6ListBoxAccessors
        <Extension()>
        Public Function get_List(ByVal ListBox As VB6ListBox, ByVal Index As Integer) As String
            Return ListBox.List(Index)
        End Function

        <Extension()>
        Public Function get_Selected(ByVal ListBox As VB6ListBox, ByVal Index As Integer) As Boolean
            Return ListBox.Selected(Index)
        End Function
    End Module

    ''' <summary>VB6's list box with check boxes: Selected(i) is whether item i is checked.</summary>
    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Public Shadows Event Click()
        Public Shadows Event ItemCheck(ByRef Item As Short)
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

        Private clearing As Boolean

        Public ReadOnly Property NewIndex As Integer

        Public Sub AddItem(ByVal Item As Object, Optional ByVal Index As Integer = -1)
            _NewIndex = List6.AddItem(Items, Item, Index)
        End Sub

        Public Sub RemoveItem(ByVal Index As Integer)
            Items.RemoveAt(Index)
        End Sub

        ''' <summary>Empties the list without raising Click.</summary>
        Public Sub Clear()
            clearing = True
            Items.Clear()
            clearing = False
        End Sub

        Public ReadOnly Property List(ByVal Index As Integer) As String
            Get
                Return List6.Text(Items, Index)
            End Get
        End Property

        Public Property ItemData(ByVal Index As Integer) As Integer
            Get
                Return Entry(Items, Index).Data
            End Get
            Set(ByVal value As Integer)
                Entry(Items, Index).Data = value
            End Set
        End Property

        Public WriteOnly Property ItemDataValues As String
            Set(ByVal value As String)
                Fill(Items, value)
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(ByVal value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Property Selected(ByVal Index As Integer) As Boolean
            Get
                Return GetItemChecked(Index)
            End Get
            Set(ByVal value As Boolean)
                SetItemChecked(Index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return CheckedIndices.Count
            End Get
        End Property

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Live(Me) AndAlso Not clearing Then RaiseEvent Click()
        End Sub

        Protected Overrides Sub OnItemCheck(ByVal ice As ItemCheckEventArgs)
            MyBase.OnItemCheck(ice)
            If Live(Me) Then RaiseEvent ItemCheck(CShort(ice.Index))
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim KeyCode = CShort(e.KeyCode)
            RaiseEvent KeyDown(KeyCode, ShiftOf(e))
            If KeyCode = 0 Then e.Handled = True
        End Sub
    End Class
End Namespace

' Replaces the TreeView control and its Node of the VB6 support library (VBLibrary.VB6TreeView,
' VB6Node) and the MSComctlLib tree enums, over the Windows Forms TreeView: VB6's flat Nodes
' collection (1-based, in the order added, looked up by key), Nodes.Add(relative,
' relationship, key, text, image), image numbers into a VB6ImageList, and the NodeClick event.
Imports System.Windows.Forms

Namespace VBLibrary.MSComctlLib
    Public Enum LabelEditConstants
        tvwAutomatic = 0
        VB6_tvwAutomatic = 0
        vb6AutomaticEdit = 0
        tvwManual = 1
        vb6ManualEdit = 1
    End Enum

    Public Enum TreeRelationshipConstants
        tvwNext = 2
        tvwChild = 4
    End Enum

    Public Enum tvwRelationshipConstants
        tvwNext = 2
        tvwChild = 4
    End Enum

    ''' <summary>Bit 1: pictures, bit 2: plus/minus signs, bit 4: tree lines.</summary>
    Public Enum TreeStyleConstants
        tvwTreelinesPlusMinusText = 6
        tvwTreelinesPlusMinusPictureText = 7
    End Enum
End Namespace

Namespace VBLibrary
    Public Class VB6Node
        Inherits System.Windows.Forms.TreeNode

        Private mImage As Object
        ''' <summary>Set when the code asked for the node open, so that it opens again once children come.</summary>
        Friend WantExpanded As Boolean

        Friend Sub New(ByVal Key As String, ByVal Text As String)
            MyBase.New(Text)
            Me.Key = Key
        End Sub

        Public ReadOnly Property Key As String

        Public Property Expanded As Boolean
            Get
                Return IsExpanded
            End Get
            Set(ByVal value As Boolean)
                WantExpanded = value
                If value Then Expand() Else Collapse()
            End Set
        End Property

        ''' <summary>The node's picture: a 1-based number or a key in the tree's image list.</summary>
        Public Property Image As Object
            Get
                Return mImage
            End Get
            Set(ByVal value As Object)
                mImage = value
                If TypeOf value Is String Then
                    ImageKey = CStr(value)
                    SelectedImageKey = CStr(value)
                Else
                    ImageIndex = CInt(value) - 1
                    SelectedImageIndex = CInt(value) - 1
                End If
            End Set
        End Property
    End Class

    ''' <summary>Every node of a tree, in the order added: Nodes(1) is the first, Nodes("key") finds one.</summary>
    Public Class VB6Nodes
        Private ReadOnly tree As VB6TreeView
        Private ReadOnly list As New List(Of VB6Node)
        Private ReadOnly byKey As New Dictionary(Of String, VB6Node)

        Friend Sub New(ByVal tree As VB6TreeView)
            Me.tree = tree
        End Sub

        ''' <summary>Adds a node as the next sibling (tvwNext) or last child (tvwChild) of relative,
        ''' or at the end of the top level when relative is missing.</summary>
        Public Function Add(Optional ByVal Relative As Object = Nothing, Optional ByVal Relationship As Integer = MSComctlLib.TreeRelationshipConstants.tvwNext,
                            Optional ByVal Key As Object = Nothing, Optional ByVal Text As Object = Nothing,
                            Optional ByVal Image As Object = Nothing, Optional ByVal SelectedImage As Object = Nothing) As VB6Node
            Dim sKey = If(Key Is Nothing, "", CStr(Key))
            If sKey <> "" AndAlso byKey.ContainsKey(sKey) Then Err.Raise(35602, , "Key is not unique in collection")
            Dim rel As VB6Node = If(Relative Is Nothing, Nothing, If(TryCast(Relative, VB6Node), Item(Relative)))
            Dim node As New VB6Node(sKey, If(Text Is Nothing, "", CStr(Text)))
            If rel Is Nothing Then
                tree.TopNodes.Add(node)
            ElseIf Relationship = MSComctlLib.TreeRelationshipConstants.tvwChild Then
                rel.Nodes.Add(node)
                If rel.WantExpanded Then rel.Expand()
            Else
                Dim siblings = If(rel.Parent Is Nothing, tree.TopNodes, rel.Parent.Nodes)
                siblings.Insert(rel.Index + 1, node)
            End If
            ' Image 0 is no picture.
            If Image IsNot Nothing AndAlso CStr(Image) <> "0" Then node.Image = Image
            list.Add(node)
            If sKey <> "" Then byKey.Add(sKey, node)
            Return node
        End Function

        Public Sub Clear()
            tree.TopNodes.Clear()
            list.Clear()
            byKey.Clear()
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        ''' <summary>A node by its 1-based position or by its key.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As VB6Node
            Get
                If TypeOf Index Is String Then
                    Dim node As VB6Node = Nothing
                    If Not byKey.TryGetValue(CStr(Index), node) Then Err.Raise(35601, , "Element not found")
                    Return node
                End If
                If CInt(Index) < 1 OrElse CInt(Index) > list.Count Then Err.Raise(35600, , "Index out of bounds")
                Return list(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class VB6TreeView
        Inherits TreeView

        Private mImageList As VB6ImageList
        Private mStyle As MSComctlLib.TreeStyleConstants = MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText
        Private mIndentation As Single
        Private handlingKey As Boolean

        ''' <summary>Raised when the user picks a node with the mouse or the keyboard (not when code sets SelectedItem).</summary>
        Public Event NodeClick(ByVal Node As VB6Node)
        Public Event DblClick()

        Public Sub New()
            Nodes = New VB6Nodes(Me)
        End Sub

        Public Shadows ReadOnly Property Nodes As VB6Nodes

        Friend ReadOnly Property TopNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        Public Property SelectedItem As VB6Node
            Get
                Return TryCast(SelectedNode, VB6Node)
            End Get
            Set(ByVal value As VB6Node)
                SelectedNode = value
            End Set
        End Property

        Public Shadows Property LabelEdit As MSComctlLib.LabelEditConstants
            Get
                Return If(MyBase.LabelEdit, MSComctlLib.LabelEditConstants.tvwAutomatic, MSComctlLib.LabelEditConstants.tvwManual)
            End Get
            Set(ByVal value As MSComctlLib.LabelEditConstants)
                MyBase.LabelEdit = (value = MSComctlLib.LabelEditConstants.tvwAutomatic)
            End Set
        End Property

        Public Property Style As MSComctlLib.TreeStyleConstants
            Get
                Return mStyle
            End Get
            Set(ByVal value As MSComctlLib.TreeStyleConstants)
                mStyle = value
                ShowPlusMinus = (value And 2) <> 0
                ShowLines = (value And 4) <> 0
                ShowImages()
            End Set
        End Property

        Public Shadows Property ImageList As VB6ImageList
            Get
                Return mImageList
            End Get
            Set(ByVal value As VB6ImageList)
                mImageList = value
                ShowImages()
            End Set
        End Property

        Private Sub ShowImages()
            MyBase.ImageList = If((mStyle And 1) <> 0 AndAlso mImageList IsNot Nothing, mImageList.ImageList, Nothing)
        End Sub

        ''' <summary>Indent of each level, in twips; the tree never indents less than its usual minimum.</summary>
        Public Property Indentation As Single
            Get
                Return mIndentation
            End Get
            Set(ByVal value As Single)
                mIndentation = value
                Indent = Math.Max(BTwips.Pixels(value), 19)
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnNodeMouseClick(ByVal e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            Dim place = HitTest(e.Location).Location
            If e.Button = MouseButtons.Left AndAlso (place = TreeViewHitTestLocations.Label OrElse place = TreeViewHitTestLocations.Image) Then
                RaiseEvent NodeClick(TryCast(e.Node, VB6Node))
            End If
        End Sub

        ''' <summary>Under Mono a node picked with the keys comes with no action: the key being handled tells.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            handlingKey = True
            Try
                MyBase.OnKeyDown(e)
            Finally
                handlingKey = False
            End Try
        End Sub

        Protected Overrides Sub OnAfterSelect(ByVal e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If e.Action = TreeViewAction.ByKeyboard OrElse handlingKey Then RaiseEvent NodeClick(TryCast(e.Node, VB6Node))
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick()
        End Sub
    End Class
End Namespace

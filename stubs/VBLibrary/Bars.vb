' Replaces the StatusBar, Toolbar and ProgressBar controls of the VB6 support library
' (VBLibrary.VB6StatusBar, VB6Toolbar, VB6ProgressBar). The forms draw their status bar and
' toolbar with a Windows Forms StatusStrip and ToolStrip and hand them to these controls, which
' give the code VB6's view of them: Panels(n) and Buttons(n or key) counted from 1, a button's
' key (kept in its Tag as "Key" CR key LF), and ButtonClick(Button).
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VBLibrary
    Public Class VB6StatusBar
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            Visible = False
            Panels = New VB6IndexedProperty(Of VB6Panel)(Function(n) New VB6Panel(StatusStrip.Items(n - 1)))
        End Sub

        ''' <summary>The bar that shows the panels.</summary>
        Public Property StatusStrip As StatusStrip

        ''' <summary>Panels(n): the n-th panel, from 1.</summary>
        Public ReadOnly Property Panels As VB6IndexedProperty(Of VB6Panel)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The designer fills the bar after handing it over, each panel's VB6 settings in its
        ''' Tag: MinWidth (twips) is its width; AutoSize 1 gives it the free width, 2 fits it to its text.
        ''' The bar keeps the StatusStrip's table layout, which a Dock of None turns into a stack that
        ''' ignores Spring and hides a panel that does not wholly fit (VB6 cuts it at the bar's end).</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            StatusStrip.LayoutStyle = ToolStripLayoutStyle.Table
            For Each panel As ToolStripStatusLabel In StatusStrip.Items
                Dim minWidth = VB6Toolbar.KeyOf(panel, "MinWidth")
                If minWidth <> "" Then panel.Width = BTwips.Pixels(CInt(minWidth))
                panel.Spring = VB6Toolbar.KeyOf(panel, "AutoSize") = "1"
                If VB6Toolbar.KeyOf(panel, "AutoSize") = "2" Then panel.AutoSize = True
            Next
        End Sub
    End Class

    ''' <summary>A status bar panel: its text, and its width in twips.</summary>
    Public NotInheritable Class VB6Panel
        Private ReadOnly item As ToolStripItem

        Friend Sub New(ByVal item As ToolStripItem)
            Me.item = item
        End Sub

        Public Property Text As String
            Get
                Return item.Text
            End Get
            Set(ByVal value As String)
                item.Text = value
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return BTwips.Twips(item.Width)
            End Get
            Set(ByVal value As Integer)
                item.Width = BTwips.Pixels(value)
            End Set
        End Property
    End Class

    Public Class VB6Toolbar
        Inherits Control
        Implements ISupportInitialize

        Private mToolStrip As ToolStrip

        ''' <summary>Raised when a button (not a separator) is clicked; Button.Key tells which.</summary>
        Public Event ButtonClick(ByVal Button As VB6Button)

        Public Sub New()
            Visible = False
            Buttons = New VB6ToolbarButtons(Me)
        End Sub

        ''' <summary>The bar that shows the buttons.</summary>
        Public Property ToolStrip As ToolStrip
            Get
                Return mToolStrip
            End Get
            Set(ByVal value As ToolStrip)
                mToolStrip = value
                For Each item As ToolStripItem In value.Items
                    AddHandler item.Click, AddressOf OnButtonClick
                Next
                ' The designer fills the strip after handing it over.
                AddHandler value.ItemAdded, Sub(sender, e) AddHandler e.Item.Click, AddressOf OnButtonClick
            End Set
        End Property

        Public ReadOnly Property Buttons As VB6ToolbarButtons
        Public Property ImageList As VB6ImageList
        ''' <summary>Button size in twips; the ToolStrip's buttons carry their own size.</summary>
        Public Property ButtonHeight As Single
        Public Property ButtonWidth As Single

        Private Sub OnButtonClick(ByVal sender As Object, ByVal e As EventArgs)
            Dim item = DirectCast(sender, ToolStripItem)
            If TypeOf item Is ToolStripSeparator Then Return
            Using button As New VB6Button With {.Key = KeyOf(item), .Text = item.Text}
                RaiseEvent ButtonClick(button)
            End Using
        End Sub

        ''' <summary>A setting kept in an item's Tag as name CR value LF ("Key" unless named); "" when absent.</summary>
        Friend Shared Function KeyOf(ByVal item As ToolStripItem, Optional ByVal name As String = "Key") As String
            For Each pair In CStr(If(item.Tag, "")).Split(ChrW(10))
                Dim nameValue = pair.Split(ChrW(13))
                If nameValue.Length = 2 AndAlso nameValue(0) = name Then Return nameValue(1)
            Next
            Return ""
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A toolbar's buttons, separators included: Buttons(n) from 1, or Buttons("key").</summary>
    Public Class VB6ToolbarButtons
        Private ReadOnly bar As VB6Toolbar

        Friend Sub New(ByVal bar As VB6Toolbar)
            Me.bar = bar
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return bar.ToolStrip.Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As ToolStripItem
            Get
                If TypeOf Index Is String Then
                    For Each button As ToolStripItem In bar.ToolStrip.Items
                        If VB6Toolbar.KeyOf(button) = CStr(Index) Then Return button
                    Next
                    Err.Raise(35601, , "Element not found")
                End If
                Return bar.ToolStrip.Items(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class VB6ProgressBar
        Inherits ProgressBar

        Private mAlign As Integer

        ''' <summary>VB6's Align (VBRUN.AlignConstants: none, top, bottom, left, right) docks the bar.</summary>
        Public Property Align As Integer
            Get
                Return mAlign
            End Get
            Set(ByVal value As Integer)
                mAlign = value
                Dock = {DockStyle.None, DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}(value)
            End Set
        End Property
    End Class
End Namespace

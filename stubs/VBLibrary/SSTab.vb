' Replaces the SSTab control of the VB6 support library (VBLibrary.VB6SSTab) over the Windows
' Forms TabControl: tabs numbered from 0 in the order the designer adds them, hidden ones
' included (Tab, Tabs, TabCaption, TabVisible, TabEnabled), and Click(PreviousTab).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace VBLibrary
    Public Class VB6SSTab
        Inherits TabControl
        Implements ISupportInitialize

        ''' <summary>Every tab in VB6's order, taken when the first one is hidden.</summary>
        Private allTabs As List(Of TabPage)
        Private ReadOnly disabled As New HashSet(Of TabPage)
        Private lastTab As Short
        Private settingTab As Boolean

        ''' <summary>Raised when another tab becomes the current one, by the user or by the code.</summary>
        Public Shadows Event Click(ByRef PreviousTab As Short)

        Public Sub New()
            TabCaption = New VB6IndexedProperty(Of String)(Function(t) Pages(t).Text, Sub(t, v) Pages(t).Text = Regex.Replace(If(v, ""), "&(.)", "$1"))
            TabEnabled = New VB6IndexedProperty(Of Boolean)(Function(t) Not disabled.Contains(Pages(t)), AddressOf SetTabEnabled)
            TabVisible = New VB6IndexedProperty(Of Boolean)(Function(t) TabPages.Contains(Pages(t)), AddressOf SetTabVisible)
        End Sub

        Private Function Pages() As List(Of TabPage)
            Return If(allTabs, TabPages.Cast(Of TabPage)().ToList())
        End Function

        ''' <summary>The current tab, from 0.</summary>
        Public Property Tab As Short
            Get
                Return CShort(Math.Max(0, Pages().IndexOf(SelectedTab)))
            End Get
            Set(ByVal value As Short)
                settingTab = True
                Try
                    SelectedTab = Pages()(value)
                Finally
                    settingTab = False
                End Try
            End Set
        End Property

        Public ReadOnly Property Tabs As Short
            Get
                Return CShort(Pages().Count)
            End Get
        End Property

        ''' <summary>TabCaption(t): a tab's caption; "&amp;&amp;" shows one ampersand.</summary>
        Public ReadOnly Property TabCaption As VB6IndexedProperty(Of String)
        ''' <summary>TabEnabled(t) = False: the user can no longer pick that tab.</summary>
        Public ReadOnly Property TabEnabled As VB6IndexedProperty(Of Boolean)
        Public ReadOnly Property TabVisible As VB6IndexedProperty(Of Boolean)

        Public Sub set_TabEnabled(ByVal Index As Short, ByVal value As Boolean)
            TabEnabled(Index) = value
        End Sub

        Private Sub SetTabEnabled(ByVal t As Integer, ByVal value As Boolean)
            If value Then disabled.Remove(Pages(t)) Else disabled.Add(Pages(t))
        End Sub

        Private Sub SetTabVisible(ByVal t As Integer, ByVal value As Boolean)
            allTabs = Pages()
            Dim page = allTabs(t)
            If Not value Then
                TabPages.Remove(page)
            ElseIf Not TabPages.Contains(page) Then
                TabPages.Insert(allTabs.Take(t).Count(Function(p) TabPages.Contains(p)), page)
            End If
        End Sub

        Public Property TabCaptionAlignment As StringAlignment
        ''' <summary>Widest a tab may be, in twips; 0 lets each tab fit its caption.</summary>
        Public Property TabMaxWidth As Single

        Public Shadows Property Height As Integer
            Get
                Return BTwips.Twips(MyBase.Height)
            End Get
            Set(ByVal value As Integer)
                MyBase.Height = BTwips.Pixels(value)
            End Set
        End Property

        Protected Overrides Sub OnSelecting(ByVal e As TabControlCancelEventArgs)
            If Not settingTab AndAlso e.TabPage IsNot Nothing AndAlso disabled.Contains(e.TabPage) Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim previous = lastTab
            lastTab = Tab
            If previous <> lastTab Then RaiseEvent Click(previous)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

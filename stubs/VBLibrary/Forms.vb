' Replaces VB6Form and VB6MdiForm of the VBLibrary (VB6 forms over Windows Forms): the VB6 form
' properties, Show(modal), the Load/QueryUnload/Unload/Activate events with VB6 signatures, the
' MDI child that opens inside the main window, and the joining of the control-array handlers
' (arrayName_Event(Index)) to the array elements when the form finishes initializing.
Imports System.Collections
Imports System.Drawing
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms
Imports VBLibrary.VBRUN

Namespace VBLibrary
    Public Class VB6Form
        Inherits Form

        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        Public Event Unload(ByRef Cancel As Short)
        Public Shadows Event Activate()

        Private initializingMe As Boolean
        Private loaded As Boolean
        Private unloaded As Boolean
        Private activated As Boolean
        Private closeMode As QueryUnloadConstants = QueryUnloadConstants.vbFormControlMenu
        Private pointer As MousePointerConstants
        Private Const WM_CLOSE As Integer = &H10

        ''' <summary>Builds the form (the designer's InitializeComponent and the control arrays).</summary>
        Protected Overridable Sub InitializeComponents()
        End Sub

        ''' <summary>True while the designer code runs; set back to False, it joins the
        ''' control-array handlers.</summary>
        Public Property ObjectIsInitializing As Boolean
            Get
                Return initializingMe
            End Get
            Set(ByVal value As Boolean)
                If value = initializingMe Then Return
                initializingMe = value
                If Not value Then JoinControlArrays()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>Hourglass or default, shown by the form's cursor.</summary>
        Public Property MousePointer As MousePointerConstants
            Get
                Return pointer
            End Get
            Set(ByVal value As MousePointerConstants)
                pointer = value
                Cursor = If(value = MousePointerConstants.vbHourglass, Cursors.WaitCursor, Cursors.Default)
            End Set
        End Property

        ''' <summary>VB6 BorderStyle: 0 none, 1 fixed single, 2 sizable, 3 fixed dialog, 4 fixed and
        ''' 5 sizable tool window.</summary>
        Public WriteOnly Property BorderStyle As FormBorderStyleConstants
            Set(ByVal value As FormBorderStyleConstants)
                FormBorderStyle = {FormBorderStyle.None, FormBorderStyle.FixedSingle, FormBorderStyle.Sizable,
                    FormBorderStyle.FixedDialog, FormBorderStyle.FixedToolWindow, FormBorderStyle.SizableToolWindow}(value)
            End Set
        End Property

        Public WriteOnly Property MaxButton As Boolean
            Set(ByVal value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public WriteOnly Property MinButton As Boolean
            Set(ByVal value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        Public Property HelpContextID As Integer

        ''' <summary>An MDI child shown modeless opens inside the open VB6MdiForm.</summary>
        Public Property MDIChild As Boolean

        ''' <summary>The form's control (or control-array element) of that name.</summary>
        Public Function Controls6(ByVal Name As String, Optional ByVal Index As Object = Nothing) As Object
            If Index Is Nothing Then Return CallByName(Me, Name, CallType.Get)
            Return CallByName(Me, Name, CallType.Get, Index)
        End Function

        Public ReadOnly Property hWnd As Integer
            Get
                Return Handle.ToInt32()
            End Get
        End Property

        ''' <summary>VB6's Left, Top, Width and Height, in twips (the designers' Location and Size stay
        ''' in pixels).</summary>
        Public Shadows Property Left As Integer
            Get
                Return BTwips.Twips(MyBase.Left)
            End Get
            Set(ByVal value As Integer)
                MyBase.Left = BTwips.Pixels(value)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return BTwips.Twips(MyBase.Top)
            End Get
            Set(ByVal value As Integer)
                MyBase.Top = BTwips.Pixels(value)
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

        Public ReadOnly Property ScaleWidth As Integer
            Get
                Return BTwips.Twips(ClientSize.Width)
            End Get
        End Property

        Public ReadOnly Property ScaleHeight As Integer
            Get
                Return BTwips.Twips(ClientSize.Height)
            End Get
        End Property

        ''' <summary>The width of the text alone (no renderer padding), in twips.</summary>
        Public Function TextWidth(ByVal Text As String) As Integer
            Return BTwips.Twips(TextRenderer.MeasureText(Text, Font, Size.Empty, TextFormatFlags.NoPadding).Width)
        End Function

        ''' <summary>Shows the form modeless (an MDI child inside the main window) and activates it.</summary>
        Public Overloads Sub Show()
            If MDIChild AndAlso MdiParent Is Nothing Then
                MdiParent = Application.OpenForms.OfType(Of VB6MdiForm)().FirstOrDefault()
            End If
            MyBase.Show()
            MyBase.Activate()
        End Sub

        ''' <summary>VB6 Show: 1 (vbModal) waits until the form is hidden or unloaded.</summary>
        Public Overloads Sub Show(ByVal Modal As Short, Optional ByVal OwnerForm As Object = Nothing)
            If Modal = 0 Then
                Show()
                Return
            End If
            ShowDialog(TryCast(OwnerForm, IWin32Window))
            If unloaded Then Dispose()
        End Sub

        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            loaded = True
            MyBase.OnLoad(e)
        End Sub

        Protected Overrides Sub OnActivated(ByVal e As EventArgs)
            activated = True
            MyBase.OnActivated(e)
            RaiseEvent Activate()
        End Sub

        ''' <summary>A modal form that no window manager activates (Mono under Xvfb) still gets VB6's
        ''' Activate once it shows.</summary>
        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            If Modal AndAlso Not activated Then RaiseEvent Activate()
        End Sub

        ''' <summary>Closing by the user or by Unload6 asks QueryUnload first; Cancel keeps the form.</summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            If m.Msg = WM_CLOSE AndAlso Not unloaded AndAlso Not TryUnload(closeMode) Then Return
            MyBase.WndProc(m)
        End Sub

        ''' <summary>VB6 Unload: QueryUnload (vbFormCode), Unload, then the form is closed and gone.
        ''' A form never loaded only goes.</summary>
        Friend Sub DoUnload()
            ' An Unload of the form from its own Unload event: it is already going (VB6 ignores it).
            If inUnloadEvent Then Return
            If Not loaded Then
                Dispose()
                Return
            End If
            closeMode = QueryUnloadConstants.vbFormCode
            Close()
            closeMode = QueryUnloadConstants.vbFormControlMenu
            If unloaded AndAlso Not Modal Then Dispose()
        End Sub

        ''' <summary>QueryUnload on the form, then on its MDI children, then their Unload and its own,
        ''' in VB6's order; False when one of them cancels.</summary>
        Private Function TryUnload(ByVal mode As QueryUnloadConstants) As Boolean
            Dim children = MdiChildren.OfType(Of VB6Form)().Where(Function(c) Not c.unloaded).ToArray()
            If Not AskQueryUnload(mode) OrElse Not children.All(Function(c) c.AskQueryUnload(QueryUnloadConstants.vbFormMDIForm)) Then Return False
            Return children.All(Function(c) c.RunUnload()) AndAlso RunUnload()
        End Function

        Private Function AskQueryUnload(ByVal mode As QueryUnloadConstants) As Boolean
            Dim cancel As Short = 0
            RaiseEvent QueryUnload(cancel, CShort(mode))
            Return cancel = 0
        End Function

        Private inUnloadEvent As Boolean

        Private Function RunUnload() As Boolean
            Dim cancel As Short = 0
            inUnloadEvent = True
            Try
                RaiseEvent Unload(cancel)
            Finally
                inUnloadEvent = False
            End Try
            unloaded = (cancel = 0)
            Return unloaded
        End Function

        ''' <summary>Joins each method arrayName_Event(Index) of the form to that event of every
        ''' element of the control array arrayName, passing the element's index.</summary>
        Private Sub JoinControlArrays()
            Const flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
            Dim methods = Me.GetType().GetMethods(flags).Where(Function(m) m.GetParameters().Length = 1).ToArray()
            For Each field In Me.GetType().GetFields(flags)
                Dim arr = TryCast(field.GetValue(Me), IControlArray6)
                If arr Is Nothing Then Continue For
                For Each handler In methods.Where(Function(m) m.Name.StartsWith(field.Name & "_", StringComparison.OrdinalIgnoreCase))
                    Dim eventName = handler.Name.Substring(field.Name.Length + 1)
                    ' VB6's GotFocus and LostFocus come when the focus moves within the form, as
                    ' Enter and Leave do; not again when another window gives the focus back.
                    If eventName.Equals("GotFocus", StringComparison.OrdinalIgnoreCase) Then eventName = "Enter"
                    If eventName.Equals("LostFocus", StringComparison.OrdinalIgnoreCase) Then eventName = "Leave"
                    For Each element As DictionaryEntry In arr.Members
                        Dim ev = FindEvent(element.Value.GetType(), eventName)
                        If ev IsNot Nothing Then ev.AddEventHandler(element.Value, New IndexedHandler(Me, handler, CShort(element.Key)).ToDelegate(ev.EventHandlerType))
                    Next
                Next
            Next
        End Sub

        ''' <summary>The event of that name nearest the control's own class (a VB6 event shadows
        ''' the Windows Forms one).</summary>
        Private Shared Function FindEvent(ByVal t As Type, ByVal name As String) As EventInfo
            Do While t IsNot Nothing
                Dim ev = t.GetEvent(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.DeclaredOnly Or BindingFlags.IgnoreCase)
                If ev IsNot Nothing Then Return ev
                t = t.BaseType
            Loop
            Return Nothing
        End Function

        ''' <summary>Calls a control-array handler with the index of the element that raised the event.</summary>
        Private NotInheritable Class IndexedHandler
            Private ReadOnly target As Object
            Private ReadOnly method As MethodInfo
            Private ReadOnly index As Short

            Public Sub New(ByVal target As Object, ByVal method As MethodInfo, ByVal index As Short)
                Me.target = target
                Me.method = method
                Me.index = index
            End Sub

            Public Sub Fire()
                Try
                    method.Invoke(target, New Object() {index})
                Catch ex As TargetInvocationException
                    ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
                End Try
            End Sub

            Public Sub Fire(ByVal sender As Object, ByVal e As EventArgs)
                Fire()
            End Sub

            Public Function ToDelegate(ByVal delegateType As Type) As [Delegate]
                Dim withArgs = delegateType.GetMethod("Invoke").GetParameters().Length = 2
                Dim target = GetType(IndexedHandler).GetMethod("Fire", If(withArgs, {GetType(Object), GetType(EventArgs)}, Type.EmptyTypes))
                Return [Delegate].CreateDelegate(delegateType, Me, target)
            End Function
        End Class
    End Class

    ''' <summary>The main window: an MDI container for the forms with MDIChild set.</summary>
    Public Class VB6MdiForm
        Inherits VB6Form

        Public Sub New()
            IsMdiContainer = True
        End Sub

        ''' <summary>VB6 MDIForm.ActiveForm: the active MDI child, Nothing when none is open (the
        ''' Windows Forms ActiveForm is the application's active window, never Nothing here).</summary>
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Return ActiveMdiChild
            End Get
        End Property

        ''' <summary>The picture behind the MDI children.</summary>
        Public Property Picture As Image
            Get
                Return BackgroundImage
            End Get
            Set(ByVal value As Image)
                BackgroundImage = value
            End Set
        End Property
    End Class
End Namespace

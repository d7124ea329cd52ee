' Replaces the plain controls of the VBLibrary (VB6 controls over Windows Forms): label, text box,
' command and toolbar buttons, option button, check box, frame, picture box, timer, menus, line
' and shape, with the VB6 properties the program uses and their events with VB6 signatures.
' VB6 events stay silent while a form's designer code runs (Keys6.Live).
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace VBLibrary
    ''' <summary>VB6 key codes for the Windows Forms key events.</summary>
    Friend Module Keys6
        ''' <summary>VB6 Shift argument: 1 Shift, 2 Ctrl, 4 Alt.</summary>
        Friend Function ShiftOf(ByVal e As KeyEventArgs) As Short
            Return CShort(If(e.Shift, 1, 0) Or If(e.Control, 2, 0) Or If(e.Alt, 4, 0))
        End Function

        ''' <summary>Applies what a KeyPress handler left in KeyAscii: 0 swallows the key.</summary>
        Friend Sub ApplyKeyAscii(ByVal e As KeyPressEventArgs, ByVal KeyAscii As Short)
            If KeyAscii = 0 Then e.Handled = True Else e.KeyChar = ChrW(KeyAscii)
        End Sub

        ''' <summary>VB6 raised no control events while it loaded a form's design-time values: a
        ''' control raises them once it stands on a form that has finished initializing.</summary>
        Friend Function Live(ByVal control As Control) As Boolean
            Dim form = control.FindForm()
            Return form IsNot Nothing AndAlso Not (TypeOf form Is VB6Form AndAlso DirectCast(form, VB6Form).ObjectIsInitializing)
        End Function
    End Module

    Public Class VB6Label
        Inherits Label

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>0 transparent: the container shows through.</summary>
        Public WriteOnly Property BackStyle As VB6BackStyleConstants
            Set(ByVal value As VB6BackStyleConstants)
                If value = VB6BackStyleConstants.vbTransparent Then BackColor = Color.Transparent
            End Set
        End Property

        Public Property Appearance As VB6AppearanceConstants
    End Class

    Public Class VB6TextBox
        Inherits TextBox

        Public Event Change()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)

        Public Sub SetFocus()
            Focus()
        End Sub

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(ByVal value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(ByVal value As Integer)
                SelectionLength = value
            End Set
        End Property

        ''' <summary>VB6's Left, Top, Width and Height, in twips.</summary>
        Public Shadows Property Left As Integer
            Get
                Return BTwips.Twips(MyBase.Left, Me, False)
            End Get
            Set(ByVal value As Integer)
                MyBase.Left = BTwips.Pixels(value, Me, False)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return BTwips.Twips(MyBase.Top, Me, True)
            End Get
            Set(ByVal value As Integer)
                MyBase.Top = BTwips.Pixels(value, Me, True)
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

        ''' <summary>VB6 Move, in twips: Single.MinValue leaves a dimension as it is.</summary>
        Public Shadows Sub Move(ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single)
            Me.Left = CInt(Left)
            Me.Top = CInt(Top)
            If Width <> Single.MinValue Then Me.Width = CInt(Width)
            If Height <> Single.MinValue Then Me.Height = CInt(Height)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Live(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim KeyAscii = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(KeyAscii)
            ApplyKeyAscii(e, KeyAscii)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim KeyCode = CShort(e.KeyCode)
            RaiseEvent KeyDown(KeyCode, ShiftOf(e))
            If KeyCode = 0 Then e.Handled = True
        End Sub
    End Class

    Public Class VB6CommandButton
        Inherits Button

        Private enabledPicture As Image
        Private disabledImage As Image

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public WriteOnly Property Picture As Image
            Set(ByVal value As Image)
                enabledPicture = value
                ShowPicture()
            End Set
        End Property

        ''' <summary>Shown instead of Picture while the button is disabled.</summary>
        Public WriteOnly Property DisabledPicture As Image
            Set(ByVal value As Image)
                disabledImage = value
                ShowPicture()
            End Set
        End Property

        Public Property HelpContextID As Integer

        ''' <summary>VB6's Left, in twips.</summary>
        Public Shadows Property Left As Integer
            Get
                Return BTwips.Twips(MyBase.Left, Me, False)
            End Get
            Set(ByVal value As Integer)
                MyBase.Left = BTwips.Pixels(value, Me, False)
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            MyBase.OnEnabledChanged(e)
            ShowPicture()
        End Sub

        Private Sub ShowPicture()
            Image = If(Not Enabled AndAlso disabledImage IsNot Nothing, disabledImage, enabledPicture)
        End Sub
    End Class

    ''' <summary>A toolbar button; Key names it (VB6 MSComctlLib.Button).</summary>
    Public Class VB6Button
        Inherits Button
        Public Property Key As String = ""
    End Class

    Public Class VB6OptionButton
        Inherits RadioButton

        ''' <summary>Raised when the option becomes selected, by the user or by code.</summary>
        Public Shadows Event Click()

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(ByVal value As Boolean)
                Checked = value
            End Set
        End Property

        Public WriteOnly Property Caption As String
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(ByVal e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Checked AndAlso Live(Me) Then RaiseEvent Click()
        End Sub
    End Class

    Public Class VB6CheckBox
        Inherits CheckBox

        ''' <summary>Raised when Value changes, by the user or by code.</summary>
        Public Shadows Event Click()

        ''' <summary>0 unchecked, 1 checked, 2 grayed.</summary>
        Public Property Value As Short
            Get
                Return CShort(CheckState)
            End Get
            Set(ByVal value As Short)
                CheckState = If(value = 2, CheckState.Indeterminate, If(value <> 0, CheckState.Checked, CheckState.Unchecked))
            End Set
        End Property

        Public WriteOnly Property Caption As String
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Protected Overrides Sub OnCheckStateChanged(ByVal e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            If Live(Me) Then RaiseEvent Click()
        End Sub
    End Class

    Public Class VB6Frame
        Inherits GroupBox

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>VB6's Left and Top, in twips.</summary>
        Public Shadows Property Left As Integer
            Get
                Return BTwips.Twips(MyBase.Left, Me, False)
            End Get
            Set(ByVal value As Integer)
                MyBase.Left = BTwips.Pixels(value, Me, False)
            End Set
        End Property

        Public Shadows Property Top As Integer
            Get
                Return BTwips.Twips(MyBase.Top, Me, True)
            End Get
            Set(ByVal value As Integer)
                MyBase.Top = BTwips.Pixels(value, Me, True)
            End Set
        End Property

        ''' <summary>0 brings the frame to the front, 1 sends it to the back.</summary>
        Public Sub ZOrder(ByVal Position As Short)
            If Position = 0 Then BringToFront() Else SendToBack()
        End Sub
    End Class

    Public Class VB6PictureBox
        Inherits PictureBox

        ' VB6 has one picture: the designers write it as BackgroundImage, the code reads Picture.
        Public Property Picture As Image
            Get
                Return If(Image, BackgroundImage)
            End Get
            Set(ByVal value As Image)
                Image = value
            End Set
        End Property

        ''' <summary>Kept for the program; Windows Forms repaints by itself.</summary>
        Public Property AutoRedraw As Boolean

        Public Property Appearance As VB6AppearanceConstants
    End Class

    Public Class VB6Timer
        Inherits Timer

        Public Event Timer()

        Public Sub New(ByVal Container As IContainer)
            MyBase.New(Container)
        End Sub

        Public Property Name6 As String
        Public Property ParentForm As Form

        Protected Overrides Sub OnTick(ByVal e As EventArgs)
            MyBase.OnTick(e)
            RaiseEvent Timer()
        End Sub
    End Class

    ''' <summary>A menu item; Caption takes VB6's &amp; (the access key) and &amp;&amp; (a plain &amp;).</summary>
    Public Class VB6Menu
        Inherits ToolStripMenuItem

        Public WriteOnly Property Caption As String
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Property HelpContextID As Integer
    End Class

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

    ''' <summary>What VB6 Line and Shape share: twips (15 to a pixel), and a container that
    ''' holds them behind its controls.</summary>
    Public MustInherit Class VB6Graphic
        Inherits Control
        Implements ISupportInitialize

        Public Property Name6 As String
        Public Property ParentForm As Form

        Public Shadows WriteOnly Property Container As Control
            Set(ByVal value As Control)
                value.Controls.Add(Me)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The designer has added the container's controls: the graphic goes behind them.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            SendToBack()
        End Sub
    End Class

    ''' <summary>A line from (X1, Y1) to (X2, Y2), in twips, BorderWidth pixels wide.</summary>
    Public Class VB6Line
        Inherits VB6Graphic

        Private x1Twips, y1Twips, x2Twips, y2Twips As Single
        Private width6 As Short = 1

        Public Property X1 As Single
            Get
                Return x1Twips
            End Get
            Set(ByVal value As Single)
                x1Twips = value
                Place()
            End Set
        End Property

        Public Property Y1 As Single
            Get
                Return y1Twips
            End Get
            Set(ByVal value As Single)
                y1Twips = value
                Place()
            End Set
        End Property

        Public Property X2 As Single
            Get
                Return x2Twips
            End Get
            Set(ByVal value As Single)
                x2Twips = value
                Place()
            End Set
        End Property

        Public Property Y2 As Single
            Get
                Return y2Twips
            End Get
            Set(ByVal value As Single)
                y2Twips = value
                Place()
            End Set
        End Property

        Public Property BorderWidth As Short
            Get
                Return width6
            End Get
            Set(ByVal value As Short)
                width6 = value
                Place()
            End Set
        End Property

        Private Sub Place()
            ' The bounds leave the pen's width around the line.
            SetBounds(BTwips.Pixels(Math.Min(x1Twips, x2Twips)) - width6, BTwips.Pixels(Math.Min(y1Twips, y2Twips)) - width6,
                      BTwips.Pixels(Math.Abs(x2Twips - x1Twips)) + 2 * width6, BTwips.Pixels(Math.Abs(y2Twips - y1Twips)) + 2 * width6)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Using pen As New Pen(ForeColor, width6)
                e.Graphics.DrawLine(pen, BTwips.Pixels(x1Twips) - Left, BTwips.Pixels(y1Twips) - Top, BTwips.Pixels(x2Twips) - Left, BTwips.Pixels(y2Twips) - Top)
            End Using
        End Sub
    End Class

    ''' <summary>A rectangle outline; Left, Top, Width and Height in twips. Only the outline
    ''' covers what lies under it.</summary>
    Public Class VB6Shape
        Inherits VB6Graphic

        Public Shadows Property Left As Single
            Get
                Return BTwips.Twips(MyBase.Left)
            End Get
            Set(ByVal value As Single)
                MyBase.Left = BTwips.Pixels(value)
            End Set
        End Property

        Public Shadows Property Top As Single
            Get
                Return BTwips.Twips(MyBase.Top)
            End Get
            Set(ByVal value As Single)
                MyBase.Top = BTwips.Pixels(value)
            End Set
        End Property

        Public Shadows Property Width As Single
            Get
                Return BTwips.Twips(MyBase.Width)
            End Get
            Set(ByVal value As Single)
                MyBase.Width = BTwips.Pixels(value)
            End Set
        End Property

        Public Shadows Property Height As Single
            Get
                Return BTwips.Twips(MyBase.Height)
            End Get
            Set(ByVal value As Single)
                MyBase.Height = BTwips.Pixels(value)
            End Set
        End Property

        Protected Overrides Sub OnSizeChanged(ByVal e As EventArgs)
            MyBase.OnSizeChanged(e)
            Dim outline As New Region(ClientRectangle)
            outline.Exclude(Rectangle.Inflate(ClientRectangle, -1, -1))
            Region = outline
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawRectangle(SystemPens.WindowText, 0, 0, MyBase.Width - 1, MyBase.Height - 1)
        End Sub
    End Class
End Namespace

' Replaces the MaskEdBox control of the VB6 support library (VBLibrary.VB6MaskEdBox) and the
' MSMask enum, over the Windows Forms MaskedTextBox: FormattedText, ClipMode, SelStart and
' SelLength, and VB6's Change, KeyDown and KeyUp events.
Imports System.Windows.Forms

Namespace VBLibrary.MSMask
    Public Enum ClipModeConstants
        mskExcludeLiterals = 1
        ExcludeLiterals = 1
        VB6_ClipLiterals = 1
    End Enum
End Namespace

Namespace VBLibrary
    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        Private mClipMode As MSMask.ClipModeConstants

        Public Event Change()
        Public Shadows Event KeyDown(ByRef KeyCode As Short, ByRef Shift As Short)
        Public Shadows Event KeyUp(ByRef KeyCode As Short, ByRef Shift As Short)

        ''' <summary>The text as shown: literals in place, prompt characters where nothing was typed.</summary>
        Public ReadOnly Property FormattedText As String
            Get
                Dim provider = MaskedTextProvider
                Return If(provider Is Nothing, MyBase.Text, provider.ToString(True, True))
            End Get
        End Property

        ''' <summary>Whether copying and cutting leave out the mask's literals.</summary>
        Public Property ClipMode As MSMask.ClipModeConstants
            Get
                Return mClipMode
            End Get
            Set(ByVal value As MSMask.ClipModeConstants)
                mClipMode = value
                CutCopyMaskFormat = If(value = MSMask.ClipModeConstants.mskExcludeLiterals, MaskFormat.ExcludePromptAndLiterals, MaskFormat.IncludeLiterals)
            End Set
        End Property

        ''' <summary>Setting the mask keeps the text that fits it, as VB6 does (the screens set it again
        ''' each time the box gets the focus; Mono's box would empty itself).</summary>
        Public Shadows Property Mask As String
            Get
                Return MyBase.Mask
            End Get
            Set(ByVal value As String)
                If value = MyBase.Mask Then Return
                Dim texto As String = Text
                MyBase.Mask = value
                Text = texto
            End Set
        End Property

        ''' <summary>VB6's display format; the mask already shows the text the way it names.</summary>
        Public Property Format As String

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

        ''' <summary>Top in twips, as the code places the box.</summary>
        Public Shadows Property Top As Integer
            Get
                Return BTwips.Twips(MyBase.Top, Me, True)
            End Get
            Set(ByVal value As Integer)
                MyBase.Top = BTwips.Pixels(value, Me, True)
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        ''' <summary>Change follows every change of the text once the box is on its form (the designer's
        ''' settings, made before, raise none).</summary>
        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If FindForm() IsNot Nothing Then RaiseEvent Change()
        End Sub

        ''' <summary>VB6 hands the key code and the Shift (1), Ctrl (2) and Alt (4) keys; a handler that
        ''' sets KeyCode to 0 swallows the key.</summary>
        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim keyCode As Short = CShort(e.KeyCode), shift = ShiftState(e)
            RaiseEvent KeyDown(keyCode, shift)
            If keyCode = 0 Then e.SuppressKeyPress = True
        End Sub

        Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
            MyBase.OnKeyUp(e)
            Dim keyCode As Short = CShort(e.KeyCode), shift = ShiftState(e)
            RaiseEvent KeyUp(keyCode, shift)
        End Sub

        Private Shared Function ShiftState(ByVal e As KeyEventArgs) As Short
            Return CShort(If(e.Shift, 1, 0) Or If(e.Control, 2, 0) Or If(e.Alt, 4, 0))
        End Function
    End Class
End Namespace

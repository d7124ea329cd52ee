' Replaces the run-time helper modules of the VBLibrary (VB6 functions over .NET): VB6Methods
' (Load6, Unload6, MsgBox6, Format6 with VB6 format strings, ...), VB6VariantMethods,
' VB6FileMethods, VB6ArrayMethods, VB6SpecialMethods, VB6Support, and the fixed-length strings
' FixedString and VB6FixedString. Where Visual Basic's own run-time library does the work, they
' hand on to it.
Imports System.Drawing
Imports System.Text
Imports System.Windows.Forms

Namespace VBLibrary
    Public Module VB6Methods
        ''' <summary>VB6 Load of the main window: shows it and, when it is the only form (no message
        ''' loop runs yet: the program's start), runs the loop until it closes. Mono clears
        ''' Application.MessageLoop after any modal dialog, so the open forms tell instead.</summary>
        Public Sub Load6(ByVal Form As VB6Form)
            If Application.OpenForms.Count > 0 Then Form.Show() Else Application.Run(Form)
        End Sub

        ''' <summary>VB6 Unload: QueryUnload (vbFormCode), then Unload; unless one cancels, the form
        ''' closes and goes.</summary>
        Public Sub Unload6(ByVal Form As VB6Form)
            Form.DoUnload()
        End Sub

        ''' <summary>VB6 MsgBox: every message box of the program and the stubs goes through here.</summary>
        Public Function MsgBox6(ByVal Prompt As Object, Optional ByVal Buttons As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal Title As Object = Nothing) As MsgBoxResult
            ' MsgBoxStyle keeps the buttons, icon and default button at the values MessageBox uses.
            Return CType(MessageBox.Show(CStr(Prompt), If(Title Is Nothing, Application.ProductName, CStr(Title)),
                                         CType(Buttons And &H7, MessageBoxButtons), CType(Buttons And &H70, MessageBoxIcon),
                                         CType(Buttons And &H300, MessageBoxDefaultButton)), MsgBoxResult)
        End Function

        ''' <summary>VB6 Format: number formats ("#,##0.00", "0#:0#", "00000-000", sections with ";")
        ''' and date formats ("dd/mm/yyyy", "hh:mm:ss", where m after h is the minutes).</summary>
        Public Function Format6(ByVal Expression As Object, Optional ByVal Style As String = "",
                                Optional ByVal DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday,
                                Optional ByVal WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As String
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return ""
            If String.IsNullOrEmpty(Style) Then Return CStr(Expression)
            If Style.IndexOfAny({"0"c, "#"c}) < 0 Then
                If TypeOf Expression Is Date OrElse IsDate(Expression) Then Return CDate(Expression).ToString(DateFormat(Style))
            ElseIf TypeOf Expression Is String Then
                If IsNumeric(Expression) Then Return CDbl(Expression).ToString(Style)
            ElseIf TypeOf Expression Is IFormattable AndAlso Not TypeOf Expression Is Date Then
                Return DirectCast(Expression, IFormattable).ToString(Style, Nothing)
            End If
            Return CStr(Expression)
        End Function

        ''' <summary>A VB6 date format as a .NET one: d, m (month, or minutes after h or before s),
        ''' y, h (24-hour), n (minutes), s; / and : are the locale's separators.</summary>
        Private Function DateFormat(ByVal style As String) As String
            Dim result As New StringBuilder()
            Dim previous As Char = " "c
            Dim i = 0
            Do While i < style.Length
                Dim c = Char.ToLowerInvariant(style(i))
                Dim run = 1
                Do While i + run < style.Length AndAlso Char.ToLowerInvariant(style(i + run)) = c
                    run += 1
                Loop
                Select Case c
                    Case "d"c, "y"c, "s"c
                        result.Append(c, run)
                    Case "h"c
                        result.Append("H"c, run)
                    Case "n"c
                        result.Append("m"c, run)
                    Case "m"c
                        Dim nextToken = style.Substring(i + run).TrimStart(":"c, " "c)
                        Dim minutes = previous = "h"c OrElse nextToken.StartsWith("s", StringComparison.OrdinalIgnoreCase)
                        result.Append(If(minutes, "m"c, "M"c), run)
                    Case "/"c, ":"c
                        result.Append(c, run)
                    Case Else
                        For k = 1 To run
                            result.Append("\"c).Append(style(i))
                        Next
                End Select
                If Char.IsLetter(c) Then previous = c
                i += run
            Loop
            Return result.ToString()
        End Function

        Public Function IsDate6(ByVal Expression As Object) As Boolean
            Return IsDate(Expression)
        End Function

        Public Function IsNumeric6(ByVal Expression As Object) As Boolean
            Return IsNumeric(Expression)
        End Function

        ''' <summary>Length of the value as text; 0 for an empty or null value; a structure's size in
        ''' bytes, as VB6's Len of a user-defined type.</summary>
        Public Function Len6(ByVal Expression As Object) As Integer
            If Expression Is Nothing OrElse IsDBNull(Expression) Then Return 0
            If Expression.GetType().IsValueType AndAlso Not Expression.GetType().IsPrimitive AndAlso TypeOf Expression IsNot Date AndAlso TypeOf Expression IsNot Decimal Then
                Return Runtime.InteropServices.Marshal.SizeOf(Expression)
            End If
            Return CStr(Expression).Length
        End Function

        ''' <summary>VB6 String(Number, Character): Character is a character code or a text whose
        ''' first character repeats.</summary>
        Public Function String6(ByVal Number As Integer, ByVal Character As Object) As String
            If TypeOf Character Is String Then Return New String(CStr(Character)(0), Number)
            Return New String(ChrW(CInt(Character)), Number)
        End Function

        Public Sub DoEvents6()
            Application.DoEvents()
        End Sub

        ''' <summary>VB6 Dir: the first file that matches, then (without arguments) the next one;
        ''' "" when there are no more.</summary>
        Public Function Dir6(Optional ByVal PathName As String = Nothing, Optional ByVal Attributes As FileAttribute = FileAttribute.Normal) As String
            If PathName Is Nothing Then Return Dir()
            Return Dir(PathName, Attributes)
        End Function

        ''' <summary>VB6 LoadPicture: the picture in that file; without a file name, no picture.</summary>
        Public Function LoadPicture6(Optional ByVal FileName As Object = Nothing, Optional ByVal Size As Object = Nothing,
                                     Optional ByVal ColorDepth As Object = Nothing, Optional ByVal X As Object = Nothing,
                                     Optional ByVal Y As Object = Nothing) As Image
            If FileName Is Nothing OrElse CStr(FileName) = "" Then Return Nothing
            Return Image.FromFile(CStr(FileName))
        End Function

        ''' <summary>VB6 Split: an empty text gives an empty array (UBound -1).</summary>
        Public Function Split6(ByVal Expression As String, Optional ByVal Delimiter As String = " ", Optional ByVal Limit As Integer = -1,
                               Optional ByVal Compare As CompareMethod = CompareMethod.Binary) As String()
            If String.IsNullOrEmpty(Expression) Then Return New String() {}
            Return Split(Expression, Delimiter, Limit, Compare)
        End Function

        Public Function StrConv6(ByVal Str As String, ByVal Conversion As VBA.VbStrConv, Optional ByVal LocaleID As Integer = 0) As String
            Return StrConv(Str, CType(Conversion, VbStrConv), LocaleID)
        End Function
    End Module

    Public Module VB6VariantMethods
        ''' <summary>VB6 DateAdd with its interval strings ("d", "m", "yyyy", ...).</summary>
        Public Function DateAdd6(ByVal Interval As String, ByVal Number As Double, ByVal DateValue As Object) As Date
            Return DateAdd(Interval, Number, DateValue)
        End Function

        ''' <summary>VB6 DateDiff with its interval strings; dates may be given as text.</summary>
        Public Function DateDiff6(ByVal Interval As String, ByVal Date1 As Object, ByVal Date2 As Object,
                                  Optional ByVal DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday,
                                  Optional ByVal WeekOfYear As FirstWeekOfYear = FirstWeekOfYear.Jan1) As Long
            Return DateDiff(Interval, Date1, Date2, DayOfWeek, WeekOfYear)
        End Function

        Public Function Left6(ByVal Str As Object, ByVal Length As Integer) As String
            Return Left(CStr(Str), Length)
        End Function

        ''' <summary>VB6 IsMissing: only an omitted Variant argument is missing.</summary>
        Public Function IsMissing6(ByVal Argument As Object) As Boolean
            Return TypeOf Argument Is Reflection.Missing
        End Function

        Public Function IsNull6(ByVal Expression As Object) As Boolean
            Return IsDBNull(Expression)
        End Function
    End Module

    ''' <summary>VB6 file statements over Visual Basic's file numbers.</summary>
    Public Module VB6FileMethods
        Public Function FreeFile6(Optional ByVal RangeNumber As Integer = 0) As Integer
            Return FreeFile()
        End Function

        Public Sub FileOpen6(ByVal FileNumber As Integer, ByVal FileName As String, ByVal Mode As OpenMode,
                             Optional ByVal Access As OpenAccess = OpenAccess.Default, Optional ByVal Share As OpenShare = OpenShare.Default,
                             Optional ByVal RecordLength As Integer = -1)
            FileOpen(FileNumber, FileName, Mode, Access, Share, RecordLength)
        End Sub

        Public Sub FilePrintLine6(ByVal FileNumber As Integer, ByVal Output As Object)
            PrintLine(FileNumber, Output)
        End Sub

        Public Function FileLineInput6(ByVal FileNumber As Integer) As String
            Return LineInput(FileNumber)
        End Function

        Public Function EOF6(ByVal FileNumber As Integer) As Boolean
            Return EOF(FileNumber)
        End Function

        Public Function LOF6(ByVal FileNumber As Integer) As Long
            Return LOF(FileNumber)
        End Function

        Public Sub FileClose6(ByVal FileNumber As Integer)
            FileClose(FileNumber)
        End Sub
    End Module

    Public Module VB6ArrayMethods
        Public Function UBound6(ByVal Array As Array, Optional ByVal Rank As Integer = 1) As Integer
            Return UBound(Array, Rank)
        End Function

        ''' <summary>VB6 Erase of a dynamic array: the array is released.</summary>
        Public Sub Erase6(ByRef Array As Array)
            Array = Nothing
        End Sub
    End Module

    Public Module VB6SpecialMethods
        ''' <summary>Passes a value where a ByRef argument would otherwise write back into it.</summary>
        Public Function ByVal6(Of T)(ByVal Value As T) As T
            Return Value
        End Function
    End Module

    Public Module VB6Support
        Public Function FromOleColor6(ByVal OleColor As Integer) As Color
            Return ColorTranslator.FromOle(OleColor)
        End Function

        ''' <summary>VB6 Font.Name = Name: the font in the same size and style under another name.</summary>
        Public Sub FontChangeName6(ByRef Font As Font, ByVal Name As String)
            Font = New Font(Name, Font.Size, Font.Style)
        End Sub

        Public Function Weekday6(ByVal DateValue As Date, Optional ByVal DayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday) As Integer
            Return Weekday(DateValue, DayOfWeek)
        End Function
    End Module

    ''' <summary>VB6 fixed-length string: Value is always Length characters, cut or padded with blanks.</summary>
    Public Class VB6FixedString
        Private ReadOnly length As Integer
        Private text As String

        Public Sub New(ByVal Length As Integer)
            Me.length = Length
            text = New String(" "c, Length)
        End Sub

        Public Property Value As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                text = Left(value & New String(" "c, length), length)
            End Set
        End Property

        Public Function Clone() As VB6FixedString
            Return DirectCast(MemberwiseClone(), VB6FixedString)
        End Function
    End Class

    Public Class FixedString
        Inherits VB6FixedString

        Public Sub New(ByVal Length As Integer)
            MyBase.New(Length)
        End Sub
    End Class
End Namespace

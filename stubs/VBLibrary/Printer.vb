' Replaces VB6's Printer object (VBLibrary.VB6Printer, handed out by VisualBasic6_Support.Printer6).
' A printer is a device, so this is a plain stand-in: each document (what is printed up to
' EndDoc) goes to a text file "Printer-<date>-<time>.txt" in the folder it is given (the
' program's reports folder), one line per PrintLine and a form feed where a page would end.
Imports System.Drawing
Imports System.Drawing.Text
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace VBLibrary
    Public Class VB6Printer
        ' An A4 sheet, in twips.
        Private Const SheetWidth As Integer = 11906, SheetHeight As Integer = 16838
        ' Twips in one unit of each ScaleMode (0 user = twips, 1 twips, 2 points, 3 pixels,
        ' 4 characters, 5 inches, 6 millimetres, 7 centimetres).
        Private Shared ReadOnly UnitTwips As Single() = {1, 1, 20, 15, 120, 1440, 56.7, 567}

        Private ReadOnly folder As String
        Private ReadOnly document As New StringBuilder
        Private linesOnPage As Integer
        Private mFonts As String()

        Public Sub New(ByVal Folder As String)
            Me.folder = Folder
        End Sub

        Public Property Font As Font = New Font("Courier New", 10)

        Public Property FontSize As Single
            Get
                Return Font.SizeInPoints
            End Get
            Set(ByVal value As Single)
                Font = New Font(Font.Name, value, Font.Style)
            End Set
        End Property

        ''' <summary>Names of the fonts the printer can use: the machine's, and the fixed-pitch one this
        ''' text printer prints in (its Font at the start).</summary>
        Public ReadOnly Property Fonts As String()
            Get
                If mFonts Is Nothing Then
                    Using installed As New InstalledFontCollection
                        mFonts = installed.Families.Select(Function(f) f.Name).Union({Font.OriginalFontName}).ToArray()
                    End Using
                End If
                Return mFonts
            End Get
        End Property

        Public ReadOnly Property FontCount As Integer
            Get
                Return Fonts.Length
            End Get
        End Property

        ''' <summary>1 portrait, 2 landscape.</summary>
        Public Property Orientation As Integer = 1
        Public Property ScaleMode As Integer = 1

        ''' <summary>Width of the page in ScaleMode units.</summary>
        Public ReadOnly Property Width As Single
            Get
                Return If(Orientation = 2, SheetHeight, SheetWidth) / UnitTwips(ScaleMode)
            End Get
        End Property

        ''' <summary>Prints one line: a value, or the text of a control such as a text box.</summary>
        Public Sub PrintLine(ByVal Text As Object)
            If TypeOf Text Is Control Then Text = DirectCast(Text, Control).Text
            Dim pageLines = CInt(Math.Floor(If(Orientation = 2, SheetWidth, SheetHeight) / Font.GetHeight(1440)))
            If linesOnPage >= pageLines Then
                document.Append(ChrW(12))
                linesOnPage = 0
            End If
            document.AppendLine(If(Text Is Nothing, "", CStr(Text)))
            linesOnPage += 1
        End Sub

        ''' <summary>Ends the document: writes it to its file. Nothing printed, nothing written.</summary>
        Public Sub EndDoc()
            If document.Length = 0 Then Return
            Directory.CreateDirectory(folder)
            File.WriteAllText(Path.Combine(folder, "Printer-" & DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & ".txt"), document.ToString())
            document.Clear()
            linesOnPage = 0
        End Sub
    End Class
End Namespace

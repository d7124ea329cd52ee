' Replaces VB6's App and Screen objects (VBLibrary.VB6App, VB6Screen, handed out by
' VisualBasic6_Support.App6 and Screen6): the program's version and help file, whether another
' copy of it is running, the application's wait cursor and the screen's size.
Imports System.Diagnostics
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Namespace VBLibrary
    Public Class VB6App
        Private ReadOnly program As Assembly

        ''' <summary>The App of the program built as the given assembly.</summary>
        Public Sub New(ByVal Program As Assembly)
            Me.program = Program
        End Sub

        Public ReadOnly Property Major As Integer
            Get
                Return program.GetName().Version.Major
            End Get
        End Property

        Public ReadOnly Property Minor As Integer
            Get
                Return program.GetName().Version.Minor
            End Get
        End Property

        Public Property HelpFile As String = ""

        ''' <summary>True while another process runs the same program.</summary>
        Public ReadOnly Property PrevInstance As Boolean
            Get
                Dim mine = Process.GetCurrentProcess()
                If Process.GetProcessesByName(mine.ProcessName).Any(Function(p) p.Id <> mine.Id) Then Return True
                ' Under Mono other processes go by the runtime's name: their command line tells
                ' which program they run.
                If Not Directory.Exists("/proc") Then Return False
                Dim exe = Path.GetFileName(program.Location)
                Return Process.GetProcesses().Any(Function(p) p.Id <> mine.Id AndAlso Runs(p, exe))
            End Get
        End Property

        Private Shared Function Runs(ByVal process As Process, ByVal exe As String) As Boolean
            Try
                Return process.ProcessName.StartsWith("mono") AndAlso
                    File.ReadAllText("/proc/" & process.Id & "/cmdline").Split(ChrW(0)).Any(Function(arg) String.Equals(Path.GetFileName(arg), exe, StringComparison.OrdinalIgnoreCase))
            Catch ex As InvalidOperationException
                Return False ' it ended meanwhile
            Catch ex As IOException
                Return False
            Catch ex As UnauthorizedAccessException
                Return False
            End Try
        End Function
    End Class

    Public Class VB6Screen
        Private Const Hourglass As Integer = 11
        Private mMousePointer As Integer

        ''' <summary>VB6's MousePointer for the whole application: 11 (hourglass) shows the wait cursor
        ''' on every form, 0 gives each form its own again.</summary>
        Public Property MousePointer As Integer
            Get
                Return mMousePointer
            End Get
            Set(ByVal value As Integer)
                mMousePointer = value
                Application.UseWaitCursor = (value = Hourglass)
                Cursor.Current = If(value = Hourglass, Cursors.WaitCursor, Cursors.Default)
            End Set
        End Property

        ''' <summary>Width of the screen in twips, the unit of the forms' Left, Top, Width and Height
        ''' that the code centres against it.</summary>
        Public ReadOnly Property Width As Integer
            Get
                Return BTwips.Twips(Screen.PrimaryScreen.Bounds.Width)
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return BTwips.Twips(Screen.PrimaryScreen.Bounds.Height)
            End Get
        End Property
    End Class
End Namespace

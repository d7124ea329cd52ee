Option Strict Off
Option Explicit On
Namespace Global.VisualBasic6_Support
    ''' <summary>
    ''' The VB6 global objects the program reaches as VisualBasic6_Support.X (App, Screen, Printer
    ''' and the Forms collection), handed on to the VBLibrary classes.
    ''' </summary>
    Friend Module VisualBasic6_SupportModule
        Private mApp6 As VBLibrary.VB6App
        Private mScreen6 As VBLibrary.VB6Screen
        Private mPrinter6 As VBLibrary.VB6Printer

        ''' <summary>
        ''' Builds App6 and Screen6, as VB6 did before Sub Main; later calls find them built.
        ''' </summary>
        Public Sub EnsureVB6LibraryInitialization()
            If mApp6 Is Nothing Then mApp6 = New VBLibrary.VB6App(Reflection.Assembly.GetExecutingAssembly())
            If mScreen6 Is Nothing Then mScreen6 = New VBLibrary.VB6Screen()
        End Sub

        Public ReadOnly Property App6() As VBLibrary.VB6App
            Get
                EnsureVB6LibraryInitialization()
                App6 = mApp6
            End Get
        End Property

        Public ReadOnly Property Screen6() As VBLibrary.VB6Screen
            Get
                EnsureVB6LibraryInitialization()
                Screen6 = mScreen6
            End Get
        End Property

        ''' <summary>
        ''' Made on first use, once the settings are read: it prints into the reports folder.
        ''' </summary>
        Public ReadOnly Property Printer6() As VBLibrary.VB6Printer
            Get
                If mPrinter6 Is Nothing Then
                    mPrinter6 = New VBLibrary.VB6Printer(IO.Path.GetDirectoryName(CR77Lib.CR_f76MontaNomeExterno("x")))
                End If
                Printer6 = mPrinter6
            End Get
        End Property

        ''' <summary>
        ''' The program's open forms (VB6's Forms: its own screens, not the libraries' dialogs).
        ''' </summary>
        Public ReadOnly Property Forms6() As System.Collections.Generic.List(Of VBLibrary.VB6Form)
            Get
                Forms6 = System.Windows.Forms.Application.OpenForms.OfType(Of VBLibrary.VB6Form)().ToList()
            End Get
        End Property
    End Module
End Namespace

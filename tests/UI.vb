Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Runs test code on one Windows Forms thread inside its message loop, as the program runs (Mono's
''' X11 driver keeps one message queue per thread), and answers the modal screens and message boxes
''' that the code under test opens, from a timer that ticks inside their message loops.
''' </summary>
Public Module UI
    ' A hidden form, so that the program's main window is never the only open form here (the
    ' program's own start runs the message loop when it is).
    Private Marshal As Form

    ''' <summary>
    ''' Runs body on the UI thread, inside its message loop (Application.MessageLoop is True, as in
    ''' the running program), and waits; an exception in body is thrown here.
    ''' </summary>
    Public Sub Run(ByVal body As Action)
        If Marshal Is Nothing Then
            Using ready As New ManualResetEventSlim(False)
                Dim t As New Thread(Sub()
                                        Marshal = New Form With {.ShowInTaskbar = False, .Text = "UI", .FormBorderStyle = FormBorderStyle.None,
                                            .StartPosition = FormStartPosition.Manual, .Location = New Drawing.Point(-2000, -2000), .Size = New Drawing.Size(1, 1)}
                                        Marshal.Show()
                                        ready.Set()
                                        Application.Run(New ApplicationContext())
                                    End Sub)
                t.IsBackground = True
                t.SetApartmentState(ApartmentState.STA)
                t.Start()
                ready.Wait()
            End Using
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim(False)
            Marshal.BeginInvoke(New MethodInvoker(Sub()
                                                       Try
                                                           body()
                                                           Pump()
                                                       Catch ex As Exception
                                                           failure = ex
                                                       Finally
                                                           Handlers.Clear()
                                                           Ticker.Stop()
                                                           done.Set()
                                                       End Try
                                                   End Sub))
            If Not done.Wait(TimeSpan.FromMinutes(3)) Then
                ' A screen or message left waiting for an answer is closed, so that the UI thread
                ' leaves its modal loop and the next test does not run inside it.
                For i = 1 To 20
                    Marshal.BeginInvoke(New MethodInvoker(Sub()
                                                               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                                                   f.Close()
                                                               Next
                                                           End Sub))
                    If done.Wait(TimeSpan.FromSeconds(3)) Then Exit For
                Next
                Throw New TimeoutException("UI work did not end")
            End If
        End Using
        If Falha IsNot Nothing Then failure = Falha : Falha = Nothing
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Lets the UI thread handle what is waiting (paint, focus, timers).</summary>
    Public Sub Pump()
        For i = 1 To 3
            Application.DoEvents()
        Next
    End Sub

    ' --- answering modal screens and message boxes ---
    ' Each answer: which open form it is for, and what to do with it.
    Private ReadOnly Handlers As New List(Of KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form)))
    Private Falha As Exception
    Private WithEvents Ticker As New Windows.Forms.Timer With {.Interval = 50}
    ''' <summary>The texts of the message boxes answered so far (caption | text).</summary>
    Public ReadOnly Messages As New List(Of String)

    Private Sub Add(ByVal match As Func(Of Form, Boolean), ByVal act As Action(Of Form))
        Handlers.Add(New KeyValuePair(Of Func(Of Form, Boolean), Action(Of Form))(match, act))
        Ticker.Start()
    End Sub

    ''' <summary>When a form of type T is shown (modal or not), runs act on it once.</summary>
    Public Sub OnShown(Of T As Form)(ByVal act As Action(Of T))
        Add(Function(f) TypeOf f Is T, Sub(f) act(DirectCast(f, T)))
    End Sub

    ''' <summary>When a form whose caption starts with titulo is shown, runs act on it once (for the
    ''' plain dialogs of the stand-ins, which have no type of their own).</summary>
    Public Sub OnShownTitle(ByVal titulo As String, ByVal act As Action(Of Form))
        Add(Function(f) f.Text.StartsWith(titulo), act)
    End Sub

    ''' <summary>Answers the next message box with the given result and records its text.</summary>
    Public Sub AnswerMsgBox(ByVal result As DialogResult)
        Add(Function(f) f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm",
            Sub(f)
                Messages.Add(f.Text & " | " & MessageText(f))
                f.DialogResult = result
            End Sub)
    End Sub

    ''' <summary>Drops the answers queued that nothing asked for.</summary>
    Public Sub DescartaRespostas()
        Handlers.Clear()
    End Sub

    ''' <summary>The text shown by a Mono message box form.</summary>
    Public Function MessageText(ByVal f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Return If(fi Is Nothing, "", CStr(fi.GetValue(f)))
    End Function

    ''' <summary>Runs the first queued answer once its form is shown. The answer runs after the tick
    ''' returns, so that a dialog it opens in turn is answered by later ticks.</summary>
    Private Sub Ticker_Tick(sender As Object, e As EventArgs) Handles Ticker.Tick
        If Handlers.Count = 0 Then Ticker.Stop() : Return
        Dim h = Handlers(0)
        Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x IsNot Marshal AndAlso x.Visible AndAlso h.Key(x))
        If f Is Nothing Then Return
        Handlers.RemoveAt(0)
        Dim act = h.Value
        Marshal.BeginInvoke(New MethodInvoker(Sub()
                                                   Try
                                                       act(f)
                                                   Catch ex As Exception
                                                       ' The failure is thrown by Run; the screen it was in is closed.
                                                       If Falha Is Nothing Then Falha = ex
                                                       f.Dispose()
                                                   End Try
                                               End Sub))
    End Sub
End Module

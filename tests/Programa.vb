Imports System.Windows.Forms
Imports NorlaVia

''' <summary>
''' Starts the program as T_Main.Main does, but from behind the licence check, which refuses here:
''' settings, connection and sign-in (the steps before the check), then the steps after it, boot-up
''' and MDITrein through VB6Methods.Load6, and the company choice a user makes first. Call inside
''' UI.Run.
''' </summary>
Friend Module Programa
    ''' <summary>The program's default form instances (its My.Forms).</summary>
    Public ReadOnly Property Telas As Global.NorlaVia.My.MyProject.MyForms
        Get
            Return Global.NorlaVia.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>The main window with the seed company chosen, started once and reused (what an
    ''' earlier test left open is closed first).</summary>
    Public Function Principal() As MDITrein
        If Telas.MDITrein.Visible AndAlso CR77LibLogin.HSIS.CodEmpresa <> "" Then
            FechaTelas()
            Return Telas.MDITrein
        End If
        ' Sub Main's first steps.
        CR77LibLogin.HSIS.NroModulo = 8
        CR77LibLogin.HSIS.NroChaveModKey = 120100008
        CR77LibLogin.HSIS.VERSAO = VisualBasic6_Support.App6.Major & "." & VisualBasic6_Support.App6.Minor
        VisualBasic6_Support.EnsureVB6LibraryInitialization()
        ' MDITrein's Unload releases the options manager as the program ends; a start after that in
        ' this same process gets the one a new process would have.
        If T_TRN.oOpcMgr Is Nothing Then T_TRN.oOpcMgr = New CROpcMgr80.CRGerenciadorOpcoes
        Assert(CR77LibConfig.CR_f77BuscaConfiguracao(), "settings")
        Assert(CR77Lib.CR_f77AbreConexao(CR77Lib.RTuser_nivel.RTP_USUARIO_ANONIMO, False, 0, False, "", ""), "connection")
        Assert(CR77LibLogin.CR_f77Login(False, False, ""), "sign-in")
        ' (CR_f77VerificaLicenca refuses here: the test begins behind it.)
        Assert(CR77Lib.CR_f77BootUp(), "boot-up")
        ' MDIForm_Load asks for the client key, which is refused with the licence message.
        UI.AnswerMsgBox(DialogResult.OK)
        VBLibrary.VB6Methods.Load6(Telas.MDITrein)
        UI.Pump()
        EscolheEmpresa("001")
        Return Telas.MDITrein
    End Function

    ''' <summary>Picks the company in MDITrein's company list (its Click runs the company start);
    ''' the licence message of that start is answered.</summary>
    Public Sub EscolheEmpresa(ByVal codigo As String)
        Dim mdi = Telas.MDITrein
        UI.AnswerMsgBox(DialogResult.OK)
        For i = 0 To mdi.cbEmpresa.ListCount - 1
            If Not mdi.cbEmpresa.List(i).StartsWith(codigo) Then Continue For
            ' The user opens the list and picks the company (also when it is the one shown).
            Dim combo = GetType(ComboBox)
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            combo.GetMethod("OnDropDown", flags).Invoke(mdi.cbEmpresa, {EventArgs.Empty})
            mdi.cbEmpresa.ListIndex = i
            combo.GetMethod("OnSelectionChangeCommitted", flags).Invoke(mdi.cbEmpresa, {EventArgs.Empty})
        Next
        UI.Pump()
        Assert(CR77LibLogin.HSIS.CodEmpresa = codigo, "company " & codigo)
    End Sub

    ''' <summary>Closes what an earlier test left open (screens and the report previews), so that
    ''' each test starts from the main window alone.</summary>
    Public Sub FechaTelas()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f Is Telas.MDITrein OrElse f.Text = "UI" OrElse f.IsDisposed Then Continue For
            ' A screen goes through its own Unload (which undoes what its Load set up); a question
            ' it asks on the way is answered No, and what still stays is closed.
            Dim tela = TryCast(f, VBLibrary.VB6Form)
            If tela IsNot Nothing Then
                UI.AnswerMsgBox(DialogResult.No)
                UI.AnswerMsgBox(DialogResult.No)
                VBLibrary.VB6Methods.Unload6(tela)
                UI.DescartaRespostas()
            End If
            If Not f.IsDisposed Then f.Dispose()
        Next
        UI.Pump()
    End Sub

    ''' <summary>Clicks item indice of one of MDITrein's menu arrays (mnuCadOpc, mnuTrnOpc, ...), as a
    ''' user does, and returns the form it made active (Nothing when none).</summary>
    Public Function Menu(ByVal arranjo As String, ByVal indice As Short) As Form
        Dim mdi = If(Telas.MDITrein.Visible, Telas.MDITrein, Principal())
        CallByName(mdi, arranjo, CallType.Get)(indice).PerformClick()
        UI.Pump()
        Return mdi.ActiveMdiChild
    End Function

    ''' <summary>The button of a screen's CRTBAR toolbar (or any toolbar) with the given key.</summary>
    Public Function Botao(ByVal tela As Control, ByVal chave As String) As Button
        Return CType(tela.Controls.Find("btn" & chave, True).First(), Button)
    End Function

    ''' <summary>Clicks the toolbar button with the given key, as a user does (a disabled button does
    ''' nothing).</summary>
    Public Sub Clica(ByVal tela As Control, ByVal chave As String)
        Botao(tela, chave).PerformClick()
        UI.Pump()
    End Sub

    ''' <summary>What the report stand-in wrote for report nome (its .txt in the reports folder).</summary>
    Public Function Relatorio(ByVal nome As String) As String
        Return IO.File.ReadAllText(IO.Path.ChangeExtension(CR77Lib.CR_f76MontaNomeExterno(nome), ".txt"))
    End Function

    ''' <summary>Answers the next pick list with the row whose column coluna holds valor.</summary>
    Public Sub Escolhe(ByVal valor As String, Optional ByVal coluna As Integer = 0)
        UI.OnShown(Of CRPLst80.PLLista)(Sub(d)
                                             For Each it As ListViewItem In d.Lista.Items
                                                 it.Selected = (it.SubItems(coluna).Text = valor)
                                             Next
                                             d.Seleciona.PerformClick()
                                         End Sub)
    End Sub

    ''' <summary>When a screen of type T shows, runs act on it once its Load has ended (Mono shows a
    ''' form before its Load ends), so that act may open further modal screens.</summary>
    Public Sub Na(Of T As Form)(ByVal act As Action(Of T))
        Dim feito = False
        UI.OnShown(Of T)(Sub(f)
                             Dim tm As New Timer With {.Interval = 20}
                             AddHandler tm.Tick, Sub()
                                                     ' (A tick may come again inside a modal loop act opens.)
                                                     If feito OrElse New Diagnostics.StackTrace().GetFrames().Any(Function(fr) fr.GetMethod().Name = "OnLoad") Then Return
                                                     feito = True
                                                     tm.Dispose()
                                                     act(f)
                                                 End Sub
                             tm.Start()
                         End Sub)
    End Sub

    ''' <summary>The text of a grid cell.</summary>
    Public Function Celula(ByVal grade As VBLibrary.VB6MSFlexGrid, ByVal linha As Integer, Optional ByVal coluna As Integer = 0) As String
        grade.Row = linha : grade.Col = coluna
        Return grade.Text
    End Function

    ''' <summary>Runs corpo in the program started again for the customer customId (named by its
    ''' settings file), then starts it again with the settings it had.</summary>
    Public Sub ComoCliente(ByVal customId As String, ByVal corpo As Action)
        Dim ini = Environment.GetEnvironmentVariable("NORLAVIA_INI")
        Dim cliente = IO.Path.GetTempFileName()
        IO.File.WriteAllText(cliente, IO.File.ReadAllText(If(ini, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorlaVia.ini"))) & vbLf & "[Sistema]" & vbLf & "CustomID=" & customId & vbLf)
        Try
            Reinicia(cliente)
            corpo()
        Finally
            Reinicia(ini)
        End Try
    End Sub

    ''' <summary>Leaves the program through its main window and starts it again with the settings file ini.</summary>
    Private Sub Reinicia(ByVal ini As String)
        FechaTelas()
        UI.AnswerMsgBox(DialogResult.Yes)
        Telas.MDITrein.Close()
        UI.Pump()
        ' What the closing main window released, a new process holds again.
        T_TRN.oOpcMgr = New CROpcMgr80.CRGerenciadorOpcoes
        Environment.SetEnvironmentVariable("NORLAVIA_INI", ini)
        Principal()
    End Sub

    Private Sub Assert(ByVal ok As Boolean, ByVal passo As String)
        If Not ok Then Throw New Exception("start failed at: " & passo & " " & String.Join(" / ", UI.Messages))
    End Sub
End Module

' Replaces the maker's screen libraries (CR77LibView, CR77LibRelats, CR77LibHHelp, CR77LibWAPI and
' the date dialog CR77Lib.oCalend): the main window and its company list, form placement, the
' progress window, customization menus, report preview settings, help and idle time. There is no
' help viewer here: help is a plain stand-in that names the topic asked.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports CR77LibLogin
Imports VBLibrary.VB6Methods

Namespace CR77LibView
    Public Module CR77LibViewGlobals
        ''' <summary>The main window (late bound: callers reach its own menus and controls).</summary>
        Public FMDI As Object
        ''' <summary>The monitor the main window is on (0 first, 1 second); forms are centred there.</summary>
        Public FMDINroTela As Short

        Private Progresso As Form
        Private FundoAtual As String = ""

        Public Sub CR_s76SetMDI(ByVal Janela As Form)
            FMDI = Janela
            ' Its Timer1 watches the session's inactivity limit and restricted hours, every second.
            FMDI.Timer1.Interval = 1000
            FMDI.Timer1.Enabled = True
        End Sub

        ''' <summary>Centres a form in the main window's client area when it is a child of it, else on
        ''' the main window's monitor.</summary>
        Public Sub CR_s76CenterForm(ByVal Formulario As Form)
            Dim area = If(Formulario.IsMdiChild, Formulario.MdiParent.ClientRectangle, Screen.AllScreens(Math.Min(CInt(FMDINroTela), Screen.AllScreens.Length - 1)).WorkingArea)
            Formulario.Location = New Point(area.Left + Math.Max(0, (area.Width - Formulario.Width) \ 2), area.Top + Math.Max(0, (area.Height - Formulario.Height) \ 2))
        End Sub

        ''' <summary>Shows FUNDO&lt;customization&gt;.JPG, else FUNDO.JPG, of the root folder behind the main window.</summary>
        Public Sub CR_s76SetaImgFundo(ByVal CustomID As String)
            Dim arquivo = HSIS.DiretorioRoot & "FUNDO" & CustomID & ".JPG"
            If Not File.Exists(arquivo) Then arquivo = HSIS.DiretorioRoot & "FUNDO.JPG"
            If arquivo = FundoAtual OrElse Not File.Exists(arquivo) OrElse FMDI Is Nothing Then Return
            FMDI.BackgroundImage = Image.FromFile(arquivo)
            FMDI.BackgroundImageLayout = ImageLayout.Stretch
            FundoAtual = arquivo
        End Sub

        ''' <summary>A progress window: modes 0 and 2 open it (title, message), mode 1 moves the bar to
        ''' Valor percent. True: the caller goes on.</summary>
        Public Function CR_fSetProgresso(ByVal Titulo As String, ByVal Modo As Short, ByVal Mensagem As String, ByVal Detalhe As String, ByVal Valor As Integer) As Boolean
            If Progresso Is Nothing OrElse Progresso.IsDisposed Then
                Progresso = New Form With {.Text = Titulo, .FormBorderStyle = FormBorderStyle.FixedToolWindow, .StartPosition = FormStartPosition.CenterScreen,
                                           .ClientSize = New Size(360, 80), .ControlBox = False, .ShowInTaskbar = False}
                Progresso.Controls.Add(New Label With {.Name = "lblMensagem", .Left = 10, .Top = 8, .Width = 340})
                Progresso.Controls.Add(New ProgressBar With {.Name = "Barra", .Left = 10, .Top = 40, .Width = 340, .Height = 20})
                Progresso.Show()
            End If
            Progresso.Text = Titulo
            If Mensagem <> "" Or Modo <> 1 Then Progresso.Controls("lblMensagem").Text = Mensagem & If(Detalhe = "", "", " " & Detalhe)
            CType(Progresso.Controls("Barra"), ProgressBar).Value = If(Modo = 1, Math.Max(0, Math.Min(100, Valor)), 0)
            Progresso.Refresh()
            Return True
        End Function

        Friend Sub FechaProgresso()
            If Progresso IsNot Nothing Then Progresso.Dispose()
            Progresso = Nothing
        End Sub

        ''' <summary>Puts the module's customizations (SIS_CUSTOMIZACAO) in the main window's
        ''' customization menu: the first in its item, the others after it. Returns how many.</summary>
        Public Function CR_f77CarregaCustomizacoes() As Integer
            Dim rs = CR77Lib.BD.Consulta("SELECT Chave, Titulo FROM SIS_CUSTOMIZACAO WHERE NroModulo = ? ORDER BY Chave", HSIS.NroModulo)
            Dim n = 0
            Do While Not rs.EOF
                Dim chave = CStr(rs.Fields("Chave").Value & ""), titulo = CStr(rs.Fields("Titulo").Value & "")
                If n = 0 Then
                    FMDI.mnuCustomOpc(0).Text = titulo
                    FMDI.mnuCustomOpc(0).Tag = chave
                Else
                    Dim item As New ToolStripMenuItem(titulo) With {.Tag = chave}
                    AddHandler item.Click, Sub() CR77Lib.CR_s77ExecutaCustomizacao(HSIS.NroModulo, chave)
                    FMDI.mnuCustom.DropDownItems.Add(item)
                End If
                n += 1
                rs.MoveNext()
            Loop
            FMDI.mnuCustom.Visible = n > 0
            Return n
        End Function

        ''' <summary>Fills the main window's company list (cbEmpresa) with "code - name" of the companies
        ''' the user may use: every company for level 0, else those of SIS_USUARIO_EMPRESA. False,
        ''' after a message, when there is none.</summary>
        Public Function CR_f76CarregaEmpresasUsuario() As Boolean
            Dim lista = FMDI.cbEmpresa
            CRObsoletas.CR_sCarregaEmpresas(lista, HSIS.UsrNome, HSIS.UsrNivel, "")
            If lista.ListCount > 0 Then Return True
            MsgBox6("Nenhuma empresa liberada para o usuário " & HSIS.UsrNome & ".", MsgBoxStyle.Critical, "Empresas")
            Return False
        End Function

        ''' <summary>Shows lines in a modal list.</summary>
        Friend Sub MostraLista(ByVal titulo As String, ByVal linhas As IEnumerable(Of String))
            Using f As New Form With {.Text = titulo, .StartPosition = FormStartPosition.CenterScreen, .ClientSize = New Size(560, 320), .MinimizeBox = False}
                Dim lst As New ListBox With {.Name = "lstItens", .Dock = DockStyle.Fill}
                lst.Items.AddRange(linhas.ToArray())
                Dim ok As New Button With {.Name = "cmdOK", .Text = "OK", .Dock = DockStyle.Bottom, .DialogResult = DialogResult.OK}
                f.Controls.AddRange(New Control() {lst, ok})
                f.AcceptButton = ok
                f.ShowDialog()
            End Using
        End Sub
    End Module
End Namespace

Namespace CR77Lib
    ''' <summary>The date dialog.</summary>
    Public Module oCalend
        ''' <summary>Lets the user pick a date (starting at DataInicial when it is one); the date as
        ''' dd/MM/yyyy, or "" when cancelled.</summary>
        Public Function CR_GetData(ByVal DataInicial As Object) As Object
            Using f As New Form With {.Text = "Calendário", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                      .MinimizeBox = False, .MaximizeBox = False, .AutoSize = True}
                Dim cal As New MonthCalendar With {.Name = "Calendario", .MaxSelectionCount = 1, .Left = 5, .Top = 5}
                Dim d As Date
                If oLib.LeData(DataInicial, d) Then cal.SetDate(d)
                Dim ok As New Button With {.Name = "cmdOK", .Text = "OK", .Left = 5, .Top = cal.Bottom + 8, .DialogResult = DialogResult.OK}
                Dim cancela As New Button With {.Name = "cmdCancela", .Text = "Cancela", .Left = ok.Right + 8, .Top = ok.Top, .DialogResult = DialogResult.Cancel}
                f.Controls.AddRange(New Control() {cal, ok, cancela})
                f.AcceptButton = ok
                f.CancelButton = cancela
                If f.ShowDialog() <> DialogResult.OK Then Return ""
                Return cal.SelectionStart.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture)
            End Using
        End Function
    End Module
End Namespace

Namespace CR77LibRelats
    Public Module CR77LibRelatsGlobals
        ''' <summary>Sets the title of a report's preview window.</summary>
        Public Sub CR_s77SetRPreviewDim(ByVal Relatorio As Object, ByVal Titulo As String)
            Relatorio.WindowTitle = Titulo
        End Sub

        ''' <summary>Releases what a report manager keeps (its subreports).</summary>
        Public Sub CR_s77UnLoadRpt(ByVal Relatorio As Object)
            If Relatorio IsNot Nothing Then Relatorio.ClearSubRelatorios()
        End Sub
    End Module
End Namespace

Namespace CR77LibHHelp
    Public Module CR77LibHHelpGlobals
        ''' <summary>No help viewer here: a plain stand-in that says which help was asked.</summary>
        Public Sub CR_s77ObtemAjuda(ByVal Topico As String)
            MsgBox6("Ajuda solicitada: " & Topico & vbCrLf & "Não há visualizador de ajuda neste ambiente.", MsgBoxStyle.Information, "Ajuda")
        End Sub
    End Module
End Namespace

Namespace CR77LibWAPI
    Public Structure LASTINPUTINFO
        Public cbSize As Integer
        ''' <summary>GetTickCount at the last keyboard or mouse input.</summary>
        Public dwTime As Integer
    End Structure

    ''' <summary>Managed equivalents of the Windows calls for idle time: the program's own message
    ''' loop notes each keyboard and mouse input.</summary>
    Public Module CR77LibWAPIGlobals
        Private UltimaEntrada As Integer = Environment.TickCount
        Private Observando As Boolean

        Public Function GetTickCount() As Integer
            Return Environment.TickCount
        End Function

        Public Function GetLastInputInfo(ByRef Info As LASTINPUTINFO) As Boolean
            If Not Observando Then
                Application.AddMessageFilter(New FiltroEntrada)
                Observando = True
            End If
            Info.dwTime = UltimaEntrada
            Return True
        End Function

        Private Class FiltroEntrada
            Implements IMessageFilter
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                ' WM_KEYDOWN..WM_KEYUP (&H100-&H101), WM_MOUSEMOVE..WM_MOUSEWHEEL (&H200-&H20A).
                If (m.Msg >= &H100 And m.Msg <= &H101) Or (m.Msg >= &H200 And m.Msg <= &H20A) Then UltimaEntrada = Environment.TickCount
                Return False
            End Function
        End Class
    End Module
End Namespace

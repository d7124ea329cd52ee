' Replaces the maker's report manager CRRelMgr80 (CRGerenciadorRelatorios, CRSubRelatorio,
' CRObjeto). A plain stand-in: the report renderer is not rebuilt. Action writes what the report
' was asked — file, window title, destination, selection formula, formulas, subreports — to a text
' file beside the report file and shows that text in a plain preview window.
Imports System.IO
Imports System.Text
Imports System.Windows.Forms

Namespace CRRelMgr80

    ''' <summary>A named value for a subreport's formula.</summary>
    Public Class CRObjeto
        Public Property Nome As String = ""
        Public Property Valor As Object = ""
    End Class

    ''' <summary>A subreport: its name, selection formula and formulas (a Collection of CRObjeto).</summary>
    Public Class CRSubRelatorio
        Public Property Nome As String = ""
        Public Property SeletionFormula As String = ""
        Public Property Formulas As Collection
    End Class

    ''' <summary>The plain preview window: the text written for the report.</summary>
    Public Class Visualizacao
        Inherits Form

        Public ReadOnly Texto As New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                                   .WordWrap = False, .Dock = DockStyle.Fill}

        Public Sub New()
            Width = 700 : Height = 500
            Controls.Add(Texto)
        End Sub
    End Class

    Public Class CRGerenciadorRelatorios
        ''' <summary>Selection formula and formulas (by index) of the main report or of one subreport.</summary>
        Private Class Parte
            Public Selecao As String = ""
            Public ReadOnly Formulas As New SortedDictionary(Of Integer, String)
            Public Objetos As Collection
        End Class

        Private ReadOnly principal As New Parte
        Private ReadOnly subrelatorios As New List(Of KeyValuePair(Of String, Parte))

        Public Property ReportFileName As String = ""
        Public Property WindowTitle As String = ""
        ''' <summary>The subreport that SelectionFormula and SetFormula act on; "" is the main report.</summary>
        Public Property SubreportToChange As String = ""
        Public Property CodErro As Integer
        Public Property MsgErro As String = ""

        Public Property SelectionFormula As String
            Get
                Return Atual().Selecao
            End Get
            Set(ByVal value As String)
                Atual().Selecao = value
            End Set
        End Property

        ''' <summary>Sets formula number indice ("Nome= valor") of the report being changed.</summary>
        Public Sub SetFormula(ByVal formula As String, ByVal indice As Integer)
            Atual().Formulas(indice) = formula
        End Sub

        ''' <summary>The database logon the renderer would use; there is no renderer to log on.</summary>
        Public Sub LogOnServer(ByVal fonteDados As String, ByVal usuario As String, ByVal senha As String)
        End Sub

        Public Sub AddSubRelatorio(ByVal subRelatorio As CRSubRelatorio)
            Dim p As Parte = ParteDe(subRelatorio.Nome)
            p.Selecao = subRelatorio.SeletionFormula
            p.Objetos = subRelatorio.Formulas
        End Sub

        Public Sub ClearSubRelatorios()
            subrelatorios.Clear()
        End Sub

        ''' <summary>
        ''' The subreports known to the manager: those added or changed. Without a renderer the
        ''' report file is not read, so subreports only it holds are not listed.
        ''' </summary>
        Public Function GetNSubreports() As Integer
            Return subrelatorios.Count
        End Function

        Public Function GetNthSubreportName(ByVal n As Integer) As String
            Return subrelatorios(n).Key
        End Function

        ''' <summary>
        ''' Writes the report's request to ReportFileName with the extension .txt (creating its
        ''' folder) and shows it. False, with CodErro and MsgErro, when there is no file name or
        ''' the file cannot be written.
        ''' </summary>
        Public Function Action(ByVal destino As Integer) As Boolean
            CodErro = 0 : MsgErro = ""
            If Trim(ReportFileName) = "" Then
                CodErro = 52 : MsgErro = "Relatório sem nome de arquivo (ReportFileName vazio)."
                Return False
            End If
            Dim texto As New StringBuilder
            texto.AppendLine("Relatório: " & ReportFileName)
            texto.AppendLine("Título: " & WindowTitle)
            texto.AppendLine("Destino: " & destino)
            Escreve(texto, principal, "")
            For Each s As KeyValuePair(Of String, Parte) In subrelatorios
                texto.AppendLine("Sub-relatório: " & s.Key)
                Escreve(texto, s.Value, "  ")
            Next
            Dim arquivo As String = Path.ChangeExtension(ReportFileName, ".txt")
            Try
                Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(arquivo)))
                File.WriteAllText(arquivo, texto.ToString(), Encoding.UTF8)
            Catch ex As Exception
                CodErro = 75 : MsgErro = ex.Message
                Return False
            End Try
            Dim janela As New Visualizacao With {.Text = If(WindowTitle = "", Path.GetFileName(ReportFileName), WindowTitle)}
            janela.Texto.Text = texto.ToString()
            janela.Show()
            Return True
        End Function

        Private Shared Sub Escreve(ByVal texto As StringBuilder, ByVal p As Parte, ByVal margem As String)
            texto.AppendLine(margem & "Seleção: " & p.Selecao)
            For Each f As KeyValuePair(Of Integer, String) In p.Formulas
                texto.AppendLine(margem & "Fórmula " & f.Key & ": " & f.Value)
            Next
            If p.Objetos Is Nothing Then Exit Sub
            For Each o As CRObjeto In p.Objetos
                texto.AppendLine(margem & "Fórmula " & o.Nome & ": " & CStr(o.Valor))
            Next
        End Sub

        Private Function Atual() As Parte
            Return If(SubreportToChange = "", principal, ParteDe(SubreportToChange))
        End Function

        Private Function ParteDe(ByVal nome As String) As Parte
            For Each s As KeyValuePair(Of String, Parte) In subrelatorios
                If s.Key = nome Then Return s.Value
            Next
            Dim p As New Parte
            subrelatorios.Add(New KeyValuePair(Of String, Parte)(nome, p))
            Return p
        End Function
    End Class
End Namespace

' Replaces the maker's pick-list control CRPLst80 (PL and its kinds): runs the screen's query on
' its connection, shows the rows in a list dialog and hands the chosen row back to the screen.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace CRPLst80

    ''' <summary>
    ''' What Sql holds. 0: a table with an optional WHERE, whose columns are Campo1..Campo4.
    ''' 1: a table of characteristics (NIVELCUR, AREA, ESTADO...), read as cadCodDetAssunto and
    ''' cadDenominacao. 3: the lotações of CodEmpresa seen in branch NroFilial. 12: registrations,
    ''' Sql being MATRICULA_EXTERNA (with its joins) and a WHERE. Each screen names the kind its own
    ''' way; the name is the kind its settings are written for.
    ''' </summary>
    Public Enum crEnumTipoPickList
        crPickLista = 0 : lcPlTabela = 0 : crPLComposta = 0 : crPLstEstatica = 0 : crCompleto = 0
        crPLTabela = 0 : PL_Simples = 0 : PLCodigoDenominacao = 0 : PLTIPO_PadraoDuplo = 0 : COD = 0
        CR_PL_DEFAULT = 0 : crEnum_PickToBDDir = 0 : crEPL_TABELA = 0 : crpCaracteristica = 0
        crPickList_Padrao = 0 : crPickListSQL = 0 : crPickOK = 0 : crPickTabela = 0 : crPL = 0
        crPL_EMOLDURADO = 0 : crPL_Normal = 0 : crPL_TabelaSimples = 0 : crPLSeleciona = 0
        crPLstNormal = 0 : crPLstSimples = 0 : crPLstTabela = 0 : crPLTbl = 0 : crPLTPadrao = 0
        crTipoLotacao = 0 : crTipoUmCampo = 0 : crTypePLPlanoCap = 0 : ePLTABLE = 0
        PCKCARACTERISTICA = 0 : Pk1TpTabela = 0 : PL_TABELA = 0 : plCadastro = 0 : plCHAVE2 = 0
        plPickTable = 0 : PL_SELECIONA_1_COLUNA = 0 : CRP_GERAL = 0

        crPLSimples = 1 : crpValorGeneric = 1 : crPickListBD = 1 : PCKSTRING = 1 : lcPlSql = 1
        plPickForm = 1 : crPickPadrao = 1 : tpPL_TABELA = 1 : crPickNORMAL = 1

        crTipoMatricula = 12 : plPickMatricula = 12 : CR_PL_DE_MATRICULA_EXTERNA = 12
    End Enum

    ''' <summary>
    ''' The pick list. Ativa runs the query, shows its rows ordered by code (or by name) and, on a
    ''' choice, sets Retorno1..Retorno4 to the row's columns and raises Change(Indice, True); on
    ''' cancel Change(Indice, False); a database error raises TrapError instead.
    ''' </summary>
    Public Class PL
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Change(ByVal Indice As Short, ByVal Status As Boolean)
        Public Event TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String)

        Public Property DBConexao As ADODB.Connection
        Public Property DBClasse As Short
        Public Property Tipo As crEnumTipoPickList
        Public Property Indice As Short
        Public Property Titulo As String = ""
        Public Property Sql As String = ""
        Public Property SqlOrdCod As String = ""
        Public Property SqlOrdAlfa As String = ""
        Public Property Campo1 As String = ""
        Public Property Campo2 As String = ""
        Public Property Campo3 As String = ""
        Public Property Campo4 As String = ""
        Public Property TituloCol1 As String = ""
        Public Property TituloCol2 As String = ""
        Public Property TituloCol3 As String = ""
        Public Property Retorno1 As Object = ""
        Public Property Retorno2 As Object = ""
        Public Property Retorno3 As Object = ""
        Public Property Retorno4 As Object = ""
        ''' <summary>Registration to stand on when the list opens (kind 12).</summary>
        Public Property MatrInicial As Object
        Public Property CodEmpresa As String = ""
        Public Property NroFilial As Short
        Public Property Restricao As Short
        Public Property UserGrupo As Short
        Public Property UserID As String = ""
        Public Property KeyPreview As Boolean
        Public Property AutoRedraw As Boolean

        ''' <summary>The control is only a handle for the screen: it shows nothing itself.</summary>
        Public Property InvisibleAtRuntime As Boolean
            Get
                Return Not Visible
            End Get
            Set(ByVal value As Boolean)
                Visible = Not value
            End Set
        End Property

        Public Sub Ativa()
            Dim colunas() As String = ColunasDaLista()
            Dim linhas As List(Of Object())
            Try
                linhas = Le(colunas, False)
            Catch ex As Exception
                RaiseEvent TrapError(0, Err.Number, ex.Message, "PL.Ativa")
                Exit Sub
            End Try

            Dim cabecalhos() As String = {If(TituloCol1 = "", "Código", TituloCol1), If(TituloCol2 = "", "Descrição", TituloCol2), If(TituloCol3 = "", Campo3, TituloCol3), Campo4}
            ReDim Preserve cabecalhos(colunas.Length - 1)
            Dim porNome As Boolean = (Tipo = 1 OrElse Tipo = 3 OrElse SqlOrdAlfa.Trim() <> "")
            Dim dlg As New PLLista(Titulo, cabecalhos, porNome, Function(nome) Reordena(colunas, nome))
            dlg.Mostra(linhas, If(Tipo = 12, MatrInicial, Nothing))
            Dim escolha() As Object = If(dlg.ShowDialog() = DialogResult.OK, dlg.Escolhida, Nothing)
            dlg.Dispose()
            ' Campo3, Campo4 and the column titles belong to this one list: the screens set them
            ' for some lists only and open others on the same control afterwards.
            Campo3 = "" : Campo4 = "" : TituloCol1 = "" : TituloCol2 = "" : TituloCol3 = ""

            If escolha Is Nothing Then
                RaiseEvent Change(Indice, False)
                Exit Sub
            End If
            Dim valores(3) As Object
            For i As Integer = 0 To 3
                valores(i) = If(i < escolha.Length AndAlso Not IsDBNull(escolha(i)), escolha(i), "")
            Next
            Retorno1 = valores(0) : Retorno2 = valores(1) : Retorno3 = valores(2) : Retorno4 = valores(3)
            RaiseEvent Change(Indice, True)
        End Sub

        Private Function ColunasDaLista() As String()
            Select Case Tipo
                Case 1 : Return {"cadCodDetAssunto", "cadDenominacao"}
                Case 3 : Return {"lotCodLotacao", "lotDenominacao"}
                Case 12 : Return {"mteNroMatrExterno", "mteNomeExtenso"}
            End Select
            Dim c As New List(Of String)({Campo1, Campo2})
            If Campo3 <> "" Then c.Add(Campo3)
            If Campo4 <> "" Then c.Add(Campo4)
            Return c.ToArray()
        End Function

        Private Function Reordena(ByVal colunas() As String, ByVal porNome As Boolean) As List(Of Object())
            Try
                Return Le(colunas, porNome)
            Catch ex As Exception
                RaiseEvent TrapError(0, Err.Number, ex.Message, "PL.Ativa")
                Return Nothing
            End Try
        End Function

        ''' <summary>Runs the list's query, ordered by code or by name.</summary>
        Private Function Le(ByVal colunas() As String, ByVal porNome As Boolean) As List(Of Object())
            Dim selecao As String = "SELECT " & String.Join(", ", colunas) & " FROM "
            Dim rs As ADODB.Recordset
            Select Case Tipo
                Case 1
                    rs = DBConexao.Execute(selecao & Sql.Trim() & " ORDER BY " & colunas(If(porNome, 1, 0)))
                Case 3
                    Dim texto As String = selecao & "LOTACAO WHERE lotCodEmpresa = ? AND lotHabilitado = 0"
                    Dim valores As New List(Of Object)({CodEmpresa})
                    If NroFilial <> 0 Then
                        ' A lotação belongs to the branch where people of that branch work.
                        texto &= " AND EXISTS (SELECT 1 FROM MATRICULA_EXTERNA, PESSOA_FUNC" &
                                 " WHERE mteCodPessoa = pfuCodPessoa AND pfuCodLotacao = lotCodLotacao" &
                                 " AND mteCodEmpresa = ? AND mteNroFilial = ?)"
                        valores.Add(CodEmpresa) : valores.Add(NroFilial)
                    End If
                    rs = CRControls.Executa(DBConexao, texto & " ORDER BY " & colunas(If(porNome, 1, 0)), valores.ToArray())
                Case Else
                    rs = DBConexao.Execute(selecao & Sql & " " & Ordem(If(porNome, SqlOrdAlfa, SqlOrdCod)))
            End Select
            Dim linhas As New List(Of Object())
            Do While Not rs.EOF
                Dim linha(colunas.Length - 1) As Object
                For i As Integer = 0 To colunas.Length - 1
                    linha(i) = rs.Fields(i).Value
                Next
                linhas.Add(linha)
                rs.MoveNext()
            Loop
            rs.Close()
            Return linhas
        End Function

        ''' <summary>The screens write the order with or without its ORDER BY.</summary>
        Private Shared Function Ordem(ByVal texto As String) As String
            texto = texto.Trim()
            If texto = "" OrElse texto.StartsWith("ORDER BY", StringComparison.OrdinalIgnoreCase) Then Return texto
            Return "ORDER BY " & texto
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The pick list's dialog: the rows, Seleciona / Cancela, order by code or by name.</summary>
    Public Class PLLista
        Inherits Form

        Public ReadOnly Lista As New ListView
        Public ReadOnly Seleciona As New Button
        Public ReadOnly Cancela As New Button
        Public ReadOnly OrdCodigo As New Button
        Public ReadOnly OrdNome As New Button
        ''' <summary>The chosen row's values.</summary>
        Public Escolhida() As Object

        Public Sub New(ByVal titulo As String, ByVal cabecalhos() As String, ByVal porNome As Boolean, ByVal recarrega As Func(Of Boolean, List(Of Object())))
            Text = titulo
            Width = 520 : Height = 420
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
            Lista.View = View.Details
            Lista.FullRowSelect = True
            Lista.MultiSelect = False
            Lista.HideSelection = False
            Lista.SetBounds(8, 8, 496, 330)
            Lista.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            For Each c As String In cabecalhos
                Lista.Columns.Add(c, If(Lista.Columns.Count = 1, 260, 100))
            Next
            Botao(OrdCodigo, "Ord. Código", 8)
            Botao(OrdNome, "Ord. Nome", 100)
            Botao(Seleciona, "Seleciona", 332)
            Botao(Cancela, "Cancela", 424)
            OrdNome.Enabled = porNome
            Controls.Add(Lista)
            AcceptButton = Seleciona
            CancelButton = Cancela
            AddHandler Seleciona.Click, Sub() Escolhe()
            AddHandler Lista.DoubleClick, Sub() Escolhe()
            AddHandler Cancela.Click, Sub() DialogResult = DialogResult.Cancel
            AddHandler OrdCodigo.Click, Sub() Mostra(recarrega(False), Nothing)
            AddHandler OrdNome.Click, Sub() Mostra(recarrega(True), Nothing)
        End Sub

        ''' <summary>
        ''' Centred over the screen that opens it, yet kept inside the desktop, title bar included
        ''' (Mono would centre it only after Load, wherever that falls).
        ''' </summary>
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            MyBase.OnLoad(e)
            StartPosition = FormStartPosition.Manual
            CenterToParent()
            Dim area As Drawing.Rectangle = Screen.FromControl(Me).WorkingArea
            Location = New Drawing.Point(Math.Max(area.Left, Math.Min(Left, area.Right - Width)), Math.Max(area.Top, Math.Min(Top, area.Bottom - Height)))
        End Sub

        Private Sub Botao(ByVal b As Button, ByVal texto As String, ByVal x As Integer)
            b.Text = texto
            b.SetBounds(x, 348, 84, 26)
            b.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            Controls.Add(b)
        End Sub

        ''' <summary>Fills the list and stands on the row whose code is inicial (else the first).</summary>
        Public Sub Mostra(ByVal linhas As List(Of Object()), ByVal inicial As Object)
            If linhas Is Nothing Then Exit Sub
            Lista.BeginUpdate()
            Lista.Items.Clear()
            For Each linha As Object() In linhas
                Dim item As New ListViewItem(CRControls.Texto(linha(0)))
                For i As Integer = 1 To linha.Length - 1
                    item.SubItems.Add(CRControls.Texto(linha(i)))
                Next
                item.Tag = linha
                Lista.Items.Add(item)
            Next
            Lista.EndUpdate()
            If Lista.Items.Count = 0 Then Exit Sub
            Dim atual As ListViewItem = Lista.Items(0)
            For Each item As ListViewItem In Lista.Items
                If inicial IsNot Nothing AndAlso item.Text = CRControls.Texto(inicial) Then atual = item
            Next
            atual.Selected = True
            atual.Focused = True
            atual.EnsureVisible()
        End Sub

        Private Sub Escolhe()
            If Lista.SelectedItems.Count = 0 Then Exit Sub
            Escolhida = CType(Lista.SelectedItems(0).Tag, Object())
            DialogResult = DialogResult.OK
        End Sub
    End Class
End Namespace

Namespace CRPLst80
    ''' <summary>The pick-list kinds as globals, for the screens that write them bare (see CRToolBar80Globals).</summary>
    Public Module CRPLst80Globals
        Public Const crPLTabela As crEnumTipoPickList = crEnumTipoPickList.crPLTabela
        Public Const PL_SELECIONA_1_COLUNA As crEnumTipoPickList = crEnumTipoPickList.PL_SELECIONA_1_COLUNA
        Public Const CRP_GERAL As crEnumTipoPickList = crEnumTipoPickList.CRP_GERAL
    End Module
End Namespace

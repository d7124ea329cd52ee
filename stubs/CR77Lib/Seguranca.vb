' Replaces the maker's security and audit libraries (CR77Lib.oSegMgr, CR77Lib.oAudit, CRSegMgr80):
' the user's privileges per item of a module and restrictions per company, read from the
' database, and the audit rows written to it; plus the helper that runs this replacement's SQL.
Imports CR77LibLogin

Namespace CR77Lib
    ''' <summary>Runs the SQL this replacement writes on the session connection, values as ? parameters.</summary>
    Friend Module BD
        Friend Function Consulta(ByVal sql As String, ByVal ParamArray valores() As Object) As ADODB.Recordset
            Return CRControls.Executa(HSIS.BDConexao, sql, valores)
        End Function

        Friend Sub Executa(ByVal sql As String, ByVal ParamArray valores() As Object)
            CRControls.Executa(HSIS.BDConexao, sql, valores)
        End Sub
    End Module

    Public Class CR_SegMgr
        ''' <summary>The user's restriction in a company (SIS_USUARIO_EMPRESA): 0 none; above 1 the user
        ''' sees only the branches of his profiles. Level-0 users have none.</summary>
        Public Function CR_TipoRestricao(ByVal CodEmpresa As String) As Short
            If HSIS.UsrNivel = 0 Then Return 0
            Dim rs = BD.Consulta("SELECT TipoRestricao FROM SIS_USUARIO_EMPRESA WHERE CodUsuario = ? AND CodEmpresa = ?", UCase(HSIS.UsrNome), CodEmpresa)
            Return If(rs.EOF, 0S, CShort(Val(rs.Fields(0).Value & "")))
        End Function

        ''' <summary>The user's restriction in the selected company.</summary>
        Public ReadOnly Property CR_Restricao As Short
            Get
                Return CR_TipoRestricao(HSIS.CodEmpresa)
            End Get
        End Property
    End Class

    ''' <summary>Writes audit rows (SIS_AUDITORIA) while HSIS.GeraTrilha is on.</summary>
    Public Class CR_Audit
        Public CR_aCodEmpresa As String = ""
        Public CR_aNroModulo As Short
        Public CR_aUserID As String = ""

        Public Sub CR_Registra(ByVal Descricao As String)
            If Not HSIS.GeraTrilha Then Return
            BD.Executa("INSERT INTO SIS_AUDITORIA (DataHora, CodUsuario, CodEmpresa, NroModulo, NroEstacao, Descricao) VALUES (?, ?, ?, ?, ?, ?)",
                       Now, CR_aUserID, CR_aCodEmpresa, CR_aNroModulo, HSIS.NroEstacao, Left(Descricao, 255))
        End Sub
    End Class
End Namespace

Namespace CRSegMgr80
    ''' <summary>Privilege kinds, under every name the screens use. Each is the position of its
    ''' character in a privilege string (1 access, 2 inclusion and alteration, 3 exclusion,
    ''' 4 printing); crPrivTdDireitos (0) asks for all four.</summary>
    Public Enum crEnumPrivilegios
        crPrivTdDireitos = 0
        crPrivVisuImple = 1 : crAcesso = 1 : crPrvACESSO = 1 : Consulta_ = 1
        crInclui = 2 : crIncluir = 2 : crPrivInclui = 2 : crPrivInclusao = 2 : crPrivAlterar = 2 : crPrivINCLUIR = 2
        daAlterar = 2 : ACESSO_ALTERACAO = 2 : crEP_Alteracao = 2 : PrivEdita = 2 : crInclusao = 2 : crpPriv_Incluir = 2
        crPrivAdicao = 2 : crPrivPosInclui = 2 : crUsrPrivGeracao = 2 : INCLUI = 2 : Inclui_ = 2 : pINCLUI = 2
        priv_Incluir = 2 : pvInclusao = 2 : VERMODIFICAR = 2 : crPrivAltera = 2 : crPrivEdita = 2 : crPrivGravacao = 2
        crPrivInserir = 2 : escrita = 2 : face_Inclui = 2 : PrivInc = 2 : tpPriv_ALTERA = 2 : TR_MODIFICA = 2
        crExclui = 3 : crPrivExclui = 3 : crPrivEXCLUIR = 3 : crPrivExclusao = 3 : crExcluir = 3 : ACESSO_EXCLUSAO = 3
        crEP_Exclusao = 3 : crExclusao = 3 : crpPriv_Excluir = 3 : crPrvEXCLUSAO = 3 : crUsrPrivExclusão = 3 : daExcluir = 3
        Exclui_ = 3 : face_Exclui = 3 : pEXCLUI = 3 : priv_Excluir = 3 : PrivExc = 3 : PrivExclui = 3 : pvExclusao = 3
        daImprimir = 4 : ACESSO_IMPRESSAO = 4 : crEP_Impressao = 4 : crImpressao = 4 : crImprimir = 4 : crpPriv_Imprimir = 4
        crPrivImpressao = 4 : crUsrPrivAcessoRelatorio = 4 : face_Imprime = 4 : PrivImprime = 4 : pvImpressao = 4
    End Enum

    Public Enum crEnumModoBusca
        ''' <summary>Item by item of the module.</summary>
        crbkTpItem = 6
    End Enum

    ''' <summary>Reads the privileges a user holds on the items of a module (SIS_PRIVILEGIO), one item
    ''' at a time. Retorno: 0 an item is read, 1 no more items, 2 the user is not registered
    ''' (no access to the module).</summary>
    Public Class RecursoSistema
        Public NroModulo As Short
        Public CodUsuario As String = ""
        Private ReadOnly Itens As New List(Of String())
        Private Posicao As Integer

        Public ReadOnly Property Retorno As Short
            Get
                If Posicao < 0 Then Return 2
                Return If(Posicao < Itens.Count, 0S, 1S)
            End Get
        End Property

        Public ReadOnly Property ItemID As String
            Get
                Return Itens(Posicao)(0)
            End Get
        End Property

        Public ReadOnly Property PrivilegioIndividual As String
            Get
                Return Itens(Posicao)(1)
            End Get
        End Property

        Public Sub BuscaRecurso(ByVal Modo As crEnumModoBusca)
            Itens.Clear()
            Posicao = -1
            Dim usuario = UCase(CodUsuario)
            If CR77Lib.BD.Consulta("SELECT CodUsuario FROM SIS_USUARIO WHERE CodUsuario = ?", usuario).EOF Then Return
            Dim rs = CR77Lib.BD.Consulta("SELECT ItemID, Privilegio FROM SIS_PRIVILEGIO WHERE CodUsuario = ? AND NroModulo = ? ORDER BY ItemID", usuario, NroModulo)
            Do While Not rs.EOF
                Itens.Add({rs.Fields("ItemID").Value & "", rs.Fields("Privilegio").Value & ""})
                rs.MoveNext()
            Loop
            Posicao = 0
        End Sub

        Public Sub BuscaProximo(ByVal Modo As crEnumModoBusca)
            If Posicao >= 0 And Posicao < Itens.Count Then Posicao += 1
        End Sub
    End Class
End Namespace

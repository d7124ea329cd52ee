' Maintains the prerequisites of a course in TRN_CURSO_PREREQ, where each row ties a company's
' course to a required course and an alternative course under an order number. Reading joins
' TRN_CURSO for the required course's title, and the alternative's title comes from a separate
' lookup for each row through T_Main.oTRNObj. Calls follow the same order as in the skill class:
' set BD, TipoBanco and the keys, then call MontaSet and LeProximo while Retorno is 0, or
' BuscaChave before Salva. JaExiteCurso tells whether a course already appears as required or
' alternative for the current course.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports VBLibrary

Friend Class oCursoPreReq
    Implements System.IDisposable
    '---------------------------------------------------------------
    'DADOS DA CLASSE
    '---------------------------------------------------------------
    '--- variaveis internas
    Private mvarChaveExiste As Boolean = False
	''' <summary>
	''' True only after BuscaChave ran its query, and Salva refuses to run without it. Later key
	''' changes do not clear it.
	''' </summary>
	Private mvarBuscaChave As Boolean = False
	Private mvarCn As ADODB.Connection = Nothing
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' 0 is success, 1 is no row or end of set, 2 is an error or missing setup, 15 is inserting an
	''' existing key and 45 is updating a missing key.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' True lists every prerequisite of the course. False keeps only the rows whose required course
	''' equals CodCursoRequerido.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarOrdemSet As Short
	Private mvarTipoBanco As Short = -1
	Private mcprCodEmpresa As String = ""
	Private mcprCodCurso As String = ""
	''' <summary>
	''' Held as Short but exposed as a String through Ordem.
	''' </summary>
	Private mcprOrdem As Short
	Private mcprCodCursoRequerido As String = ""
	Private mcprCodCursoAlternativo As String = ""
	''' <summary>
	''' Title of the required course, taken from the TRN_CURSO join.
	''' </summary>
	Private mcrsTituloCurso1 As String = ""
	''' <summary>
	''' Title of the alternative course, looked up separately in sMoveDados.
	''' </summary>
	Private mcrsTituloCurso2 As String = ""

    '---------------------------------------------------------------
    'PROPRIEDADES DA CLASSE
    '---------------------------------------------------------------
    '--- propriedades retornadas
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcprCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcprCodEmpresa = Value
        End Set
    End Property
    Public Property CodCurso() As String
        Get
            CodCurso = mcprCodCurso
        End Get
        Set(ByVal Value As String)
            mcprCodCurso = Value
        End Set
    End Property
    Public Property Ordem() As String
        Get
            Ordem = mcprOrdem
        End Get
        Set(ByVal Value As String)
            ' Converts implicitly under Option Strict Off, so "2" stores 2 and the getter returns
            ' "2". A non-numeric string raises an error in the caller.
            mcprOrdem = Value
        End Set
    End Property
    Public Property CodCursoRequerido() As String
        Get
            CodCursoRequerido = mcprCodCursoRequerido
        End Get
        Set(ByVal Value As String)
            mcprCodCursoRequerido = Value
        End Set
    End Property
    Public Property CodCursoAlternativo() As String
        Get
            CodCursoAlternativo = mcprCodCursoAlternativo
        End Get
        Set(ByVal Value As String)
            mcprCodCursoAlternativo = Value
        End Set
    End Property
    Public ReadOnly Property TituloCursoR() As String
        Get
            TituloCursoR = mcrsTituloCurso1
        End Get
    End Property

    Public ReadOnly Property TituloCursoA() As String
        Get
            TituloCursoA = mcrsTituloCurso2
        End Get
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection resets to the full listing, so TotalSet must be set to False
            ' after BD when a single required course is wanted.
            mvarTotalSet = True
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    '---------------------------------------------------------------
    'LEITURA DE DADOS DA CLASSE
    '---------------------------------------------------------------
    '--- monta set de leitura

    Public Sub MontaSet()
        ' Opens the listing and loads its first row. An empty result gives Retorno 1 and leaves
        ' the fields as they were.
        Dim wSQL As String = ""
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oCursoPreReq:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oCursoPreReq:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_Leitura

        '--- se o set foi montado, fecho o set antes.
        If Not mvarDset Is Nothing Then
            ' Closing the previous set first makes a repeated MontaSet start again from the first
            ' row of the new query.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        wSQL = "SELECT TRN_CURSO_PREREQ.*, crsTituloCurso  "
        wSQL = wSQL & " FROM TRN_CURSO_PREREQ,TRN_CURSO  "
        wSQL = wSQL & " WHERE "
        ' This is an inner join on company and required course, so a prerequisite whose required
        ' course has no TRN_CURSO row is not returned.
        wSQL = wSQL & " cprCodEmpresa=crsCodEmpresa"
        wSQL = wSQL & " AND cprCodCursoRequerido=crsCodCurso"
        wSQL = wSQL & " AND cprCodEmpresa ='" & Replace(mcprCodEmpresa, "'", "''") & "'"
        wSQL = wSQL & " AND cprCodCurso ='" & Replace(mcprCodCurso, "'", "''") & "'"

        If Not mvarTotalSet Then
            ' Filtering on the required course alone can match several rows that differ in order
            ' or alternative. Only the first is loaded, and LeProximo reaches the rest.
            wSQL = wSQL & " AND cprCodCursoRequerido ='" & Replace(mcprCodCursoRequerido, "'", "''") & "'"
        Else
            ' The listing is grouped by order number, and within one order by the required and
            ' then the alternative code.
            wSQL = wSQL & " ORDER BY cprOrdem ASC,cprCodCursoRequerido ASC,cprCodCursoAlternativo ASC"
        End If

        mvarDset = mvarCn.Execute(wSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            Call sMoveDados()
        End If
        Exit Sub

Erro_Leitura:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns 1 when pCdCurso is already listed as required or alternative for the current company
    ''' and course, 0 when it is not, and -1 when the query fails. With TipoBanco unset it exits
    ''' early and returns 0, the Short default, which is the same value as not found.
    ''' </summary>
    Public Function JaExiteCurso(ByVal pCdCurso As String) As Short
        Dim wSQL As String = ""
        Dim wDset As ADODB.Recordset

        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Erro_Leitura

        '--- verifica se existe a chave
        wSQL = "SELECT cprCodCurso "
        wSQL = wSQL & " FROM TRN_CURSO_PREREQ"
        wSQL = wSQL & " WHERE cprCodEmpresa ='" & Replace(mcprCodEmpresa, "'", "''") & "'"
        wSQL = wSQL & " AND cprCodCurso ='" & Replace(mcprCodCurso, "'", "''") & "'"
        ' The parentheses keep the OR inside the company and course filter. Without them, a match
        ' on the alternative column in any other course's rows would count.
        wSQL = wSQL & " AND (cprCodCursoRequerido ='" & Replace(pCdCurso, "'", "''") & "'"
        wSQL = wSQL & " OR cprCodCursoAlternativo ='" & Replace(pCdCurso, "'", "''") & "')"

        wDset = mvarCn.Execute(wSQL, , 0)
        If wDset.EOF Then
            JaExiteCurso = 0
        Else
            JaExiteCurso = 1
        End If
Sai:
        ' Shared exit for success and error, so the recordset is closed either way.
        If Not wDset Is Nothing Then
            wDset.Close()
        End If
        wDset = Nothing
        Exit Function

Erro_Leitura:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: JaExiteCurso")
        JaExiteCurso = -1
        Resume Sai
    End Function


    '--- verifica se a chave informada existe
    Public Function BuscaChave() As Boolean

        ' Matches all five key columns, so the same required course under a different order or
        ' alternative counts as a separate key.
        Dim wSQL As String = ""
        Dim wDset As ADODB.Recordset

        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oCursoPreReq:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            ' Leaves mvarBuscaChave unchanged, so after a first call a following Salva stops with
            ' Retorno 2.
            Exit Function
        End If

        On Error GoTo Erro_BuscaChave

        '--- verifica se existe a chave
        wSQL = "SELECT * FROM TRN_CURSO_PREREQ"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " cprCodEmpresa ='" & Replace(mcprCodEmpresa, "'", "''") & "'"
        wSQL = wSQL & " AND cprCodCurso ='" & Replace(mcprCodCurso, "'", "''") & "'"
        wSQL = wSQL & " AND cprOrdem=" & mcprOrdem
        wSQL = wSQL & " AND cprCodCursoRequerido ='" & Replace(mcprCodCursoRequerido, "'", "''") & "'"
        wSQL = wSQL & " AND cprCodCursoAlternativo ='" & Replace(mcprCodCursoAlternativo, "'", "''") & "'"

        wDset = mvarCn.Execute(wSQL, , 0)
        If wDset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
Sai:
        If Not wDset Is Nothing Then
            wDset.Close()
        End If
        wDset = Nothing
        Exit Function

Erro_BuscaChave:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume Sai
    End Function

    '---------------------------------------------------------------
    'PERSISTÊNCIA DE DADOS DA CLASSE
    '---------------------------------------------------------------
    '--- faz a validação e a gravação dos dados
    Public Sub Salva(ByVal pModo As Short)
        ' pModo 1 requests an insert, and any other value is treated as an update request.
        Dim wSQL As String = ""

        '--- deve-se executar o método de busca da chave, para ver se a chave já existe
        If mvarBuscaChave = False Then
            VB6Methods.MsgBox6("oCursoPreReq:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_Salva

        '--- defino se o comando será uma inclusao ou alteração
        Dim wModo As Short
        ' For example, after BuscaChave returned False, Salva(1) inserts and Salva(0) ends with
        ' 45. After True, Salva(1) ends with 15.
        If mvarChaveExiste = False Then
            '--- se a chave não existir, apenas inclusão é possível
            If pModo = 1 Then
                '--- inclusão
                wModo = 1
            Else
                '--- alteração
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                '--- inclusão
                '--- não pode haver inclusão de chave existente
                mvarRetorno = 15
                Exit Sub
            Else
                '--- alteração
                wModo = 0
            End If
        End If

        If wModo = 1 Then
            '--- inclusao
            '--- monto o comando de SQL
            wSQL = "INSERT INTO TRN_CURSO_PREREQ("
            wSQL = wSQL & "cprCodEmpresa,"
            wSQL = wSQL & "cprCodCurso,"
            wSQL = wSQL & "cprOrdem,"
            wSQL = wSQL & "cprCodCursoRequerido,"
            wSQL = wSQL & "cprCodCursoAlternativo)"
            wSQL = wSQL & " VALUES ("
            wSQL = wSQL & "'" & Replace(mcprCodEmpresa, "'", "''") & "',"
            wSQL = wSQL & "'" & Replace(mcprCodCurso, "'", "''") & "',"
            ' The order is written as a bare number, so order 2 with codes A, B and C ends the
            ' statement with ,2,'B','C').
            wSQL = wSQL & mcprOrdem & ","
            wSQL = wSQL & "'" & Replace(mcprCodCursoRequerido, "'", "''") & "',"
            wSQL = wSQL & "'" & Replace(mcprCodCursoAlternativo, "'", "''") & "')"
        End If

        '--- executo o SQL
        If wSQL <> "" Then mvarCn.Execute(wSQL, )

        mvarRetorno = 0
Sai:
        Exit Sub

Erro_Salva:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Sai
    End Sub

    '--- move dados para as propriedades da classe
    Private Sub sMoveDados()

        On Error GoTo Erro_MoveDados

        ' Copies the current row into the fields, maps DBNull to empty strings, and then fetches
        ' the alternative course's title.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        '--- passo os dados das colunas para as propriedades
        If IsDBNull(mvarDset.Fields("cprCodEmpresa").Value) Then
            mcprCodEmpresa = ""
        Else
            mcprCodEmpresa = mvarDset.Fields("cprCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("cprCodCurso").Value) Then
            mcprCodCurso = ""
        Else
            mcprCodCurso = mvarDset.Fields("cprCodCurso").Value
        End If
        ' Concatenating with 0 makes the value text before the conversion to Short. A stored 3
        ' becomes "03" and then 3, and a DBNull concatenates as empty, giving "0" and then 0.
        mcprOrdem = 0 & mvarDset.Fields("cprOrdem").Value
        If IsDBNull(mvarDset.Fields("cprCodCursoRequerido").Value) Then
            mcprCodCursoRequerido = ""
        Else
            mcprCodCursoRequerido = mvarDset.Fields("cprCodCursoRequerido").Value
        End If
        If IsDBNull(mvarDset.Fields("cprCodCursoAlternativo").Value) Then
            mcprCodCursoAlternativo = ""
        Else
            mcprCodCursoAlternativo = mvarDset.Fields("cprCodCursoAlternativo").Value
        End If
        If IsDBNull(mvarDset.Fields("crsTituloCurso").Value) Then
            mcrsTituloCurso1 = ""
        Else
            mcrsTituloCurso1 = mvarDset.Fields("crsTituloCurso").Value
        End If

        ' The alternative title is not in the join, so it is fetched through the helper object
        ' held by T_Main.
        Dim wTRN As oTRNLib = T_Main.oTRNObj

        ' The lookup is keyed by CR77Lib.P_EmpCurso, not by the row's cprCodEmpresa.
        wTRN.TRN_CodEmpresa = CR77Lib.P_EmpCurso

        ' An empty alternative code is passed to the lookup as it is.
        mcrsTituloCurso2 = wTRN.TRN_fGetNomeCurso(mcprCodCursoAlternativo)

        wTRN = Nothing

        mvarRetorno = 0

Sai:
        Exit Sub

Erro_MoveDados:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Resume Sai
    End Sub

    '---------------------------------------------------------------
    'EXCLUSAO DE DADOS DA CLASSE
    '---------------------------------------------------------------
    '--- exclui o registro
    Public Sub Exclui()
        ' Deletes by all five key columns, the same ones BuscaChave checks. There is no setup
        ' check, and a key with no row still ends with Retorno 0.
        Dim wSQL As String = ""

        On Error GoTo Erro_Exclui

        wSQL = "DELETE FROM TRN_CURSO_PREREQ"
        wSQL = wSQL & " WHERE "
        wSQL = wSQL & " cprCodEmpresa ='" & Replace(mcprCodEmpresa, "'", "''") & "'"
        wSQL = wSQL & " AND cprCodCurso ='" & Replace(mcprCodCurso, "'", "''") & "'"
        ' The order is compared as a bare number, which is the same form the insert writes.
        wSQL = wSQL & " AND cprOrdem=" & mcprOrdem
        wSQL = wSQL & " AND cprCodCursoRequerido ='" & Replace(mcprCodCursoRequerido, "'", "''") & "'"
        wSQL = wSQL & " AND cprCodCursoAlternativo ='" & Replace(mcprCodCursoAlternativo, "'", "''") & "'"
        mvarCn.Execute(wSQL, )

        mvarRetorno = 0

Sai:
        Exit Sub

Erro_Exclui:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Resume Sai
    End Sub

    '--- lê o próximo dado do set
    Public Sub LeProximo()

        ' Errors from MoveNext are skipped, while sMoveDados keeps its own handler. Callers loop
        ' while Retorno is 0, and 1 marks the end.
        On Error Resume Next


        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
    End Sub

    '---------------------------------------------------------------
    'FUNCOES DE INICIALIZACAO DA CLASSE
    '---------------------------------------------------------------
    '--- inicializa a classe

    Private Sub Class_Initialize_VB6()

    End Sub


    '--- finaliza a classe
    Private Sub Class_Terminate_VB6()
        ' Close errors are ignored so that the reference is still cleared. The connection is left
        ' open for its owner.
        On Error Resume Next

        '--- encerro o set de dados
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposing flag is not consulted, and the same cleanup runs in every case.
        Class_Terminate_VB6()
    End Sub

End Class

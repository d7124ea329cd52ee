' Reads and writes rows of TRN_PLANOCAP_ACOMP_LOG through a caller-supplied ADO connection. Each
' row holds a participant count for one company, course, event, plan, version and revision. The
' six key properties select the row for every operation. MontaSet opens a recordset and loads the
' first match, LeProximo walks the rest, and sMoveDados does the copying with DBNull mapped to
' empty or zero. Writing needs a set order of calls: BuscaChave runs first to record whether the
' key exists, and Salva then inserts or updates from that cached answer without querying. Exclui
' deletes by the same key.
Option Strict Off
Option Explicit On

Imports VBLibrary

''' <summary>
'''Classe que mapeia a tabela de Log do Plano de Capacitação 
''' de Acompanhamento
''' </summary>
Friend Class oPlnCapAcompLog
    Implements IDisposable

    ''' <summary>
    ''' These hold whether the key exists, as of the last BuscaChave or Salva, and whether a lookup
    ''' succeeded. Salva relies on both instead of querying.
    ''' </summary>
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' This becomes True after a BuscaChave query succeeds and becomes False only when a later
    ''' BuscaChave hits an error. The key setters do not reset it.
    ''' </summary>
    Private mvarBuscaChave As Boolean

    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Holds the result opened by MontaSet so that LeProximo can advance it after MontaSet returns.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Salva also uses 45 for an update-only call whose key is missing and 15 for an insert-only
    ''' call whose key already exists.
    ''' </summary>
    Private mvarRetorno As Short ' 0-Ok; 1-Falta; 2-Erro

    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short

    ''' <summary>
    ''' -1 means not informed. MontaSet and BuscaChave check this value, while Salva and Exclui do
    ''' not.
    ''' </summary>
    Private mvarTipoBanco As Short

    'Propriedades fisicas da tabela

    Private mpclCodEmpresa As String
    Private mpclCodCurso As String
    Private mpclCodEvento As String
    Private mpclCodPlanoCapacitacao As String
    Private mpclVersao As Short
    Private mpclRevisao As Short
    ''' <summary>
    ''' This is the only non-key column and the only value an update rewrites.
    ''' </summary>
    Private mpclNroParticipantes As Short


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mpclCodEmpresa
        End Get
        Set(ByVal Value As String)
            mpclCodEmpresa = CStr(Value)
        End Set
    End Property

    Public Property CodCurso() As String
        Get
            CodCurso = mpclCodCurso
        End Get
        Set(ByVal Value As String)
            mpclCodCurso = CStr(Value)
        End Set
    End Property

    Public Property CodEvento() As String
        Get
            CodEvento = mpclCodEvento
        End Get
        Set(ByVal Value As String)
            mpclCodEvento = CStr(Value)
        End Set
    End Property

    Public Property CodPlanoCapacitacao() As String
        Get
            CodPlanoCapacitacao = mpclCodPlanoCapacitacao
        End Get
        Set(ByVal Value As String)
            mpclCodPlanoCapacitacao = CStr(Value)
        End Set
    End Property

    Public Property Versao() As Short
        Get
            Versao = mpclVersao
        End Get
        Set(ByVal Value As Short)
            mpclVersao = CShort(Value)
        End Set
    End Property

    Public Property Revisao() As Short
        Get
            Revisao = mpclRevisao
        End Get
        Set(ByVal Value As Short)
            mpclRevisao = CShort(Value)
        End Set
    End Property

    Public Property NroParticipantes() As Short
        Get
            NroParticipantes = mpclNroParticipantes
        End Get
        Set(ByVal Value As Short)
            mpclNroParticipantes = CShort(Value)
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True. The connection stays owned by the
    ''' caller, and Dispose does not close it.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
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

    ''' <summary>
    ''' Queries with all six key properties as filters, copies the first match into the fields and
    ''' leaves the recordset open for LeProximo. Retorno is 1 when nothing matches, and 2 for a
    ''' missing connection, a missing TipoBanco or a database error. It does not set the flags Salva
    ''' checks, so BuscaChave is still needed before saving.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSql As String = ""
        'Verifica se o banco de dados foi informado
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oPCAcompLog:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2 : Exit Sub
        End If
        'Verifica se o tipo do banco de dados foi informado
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oPCAcompLog:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2 : Exit Sub
        End If

        On Error GoTo NaoComportamento
        ' Closing the previous result first means a repeated MontaSet starts again from the first
        ' matching row.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        vSql = "SELECT * FROM TRN_PLANOCAP_ACOMP_LOG"
        vSql = vSql & " WHERE "
        ' Text keys have their single quotes doubled, and Versao and Revisao are appended as
        ' numbers. For example, Versao 2 and Revisao 0 give pclVersao = 2 AND pclRevisao = 0.
        vSql = vSql & " pclCodEmpresa ='" & Replace(mpclCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND pclCodCurso ='" & Replace(mpclCodCurso, "'", "''") & "'"
        vSql = vSql & " AND pclCodEvento ='" & Replace(mpclCodEvento, "'", "''") & "'"
        vSql = vSql & " AND pclCodPlanoCapacitacao ='" & Replace(mpclCodPlanoCapacitacao, "'", "''") & "'"
        vSql = vSql & " AND pclVersao = " & mpclVersao
        vSql = vSql & " AND pclRevisao = " & mpclRevisao
        mvarDset = mvarCn.Execute(vSql, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1 : Exit Sub
        End If
        ' sMoveDados sets Retorno to 0 and also overwrites the key fields with the values read
        ' back from the row.
        Call sMoveDados()
        Exit Sub
NaoComportamento:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub


    '---------------------------------------------
    'Verifica se um determinado registro existe
    '---------------------------------------------
    Public Function BuscaChave() As Boolean
        '-----------------------------------------
        'Verifica se a chave primária já existe
        'Baseada nas propriedades fisicas mp_cam
        '-----------------------------------------
        Dim vSql As String = ""         'Guarda comando SQL

        ' Without TipoBanco the function returns False and leaves both flags as they were, because
        ' the jump skips every assignment to them.
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oPCAcompLog:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            GoTo ExitProc
        End If

        ' Errors from here on, including a call on a connection that was never assigned, go to
        ' TrataErro. TrataErro returns False and clears mvarBuscaChave, so Salva then refuses to
        ' run.
        On Error GoTo TrataErro
        '-----------------------------------------------
        'Monta comando SQL de verificação e execução
        'Da Chave primária
        '-----------------------------------------------
        vSql = "SELECT * FROM TRN_PLANOCAP_ACOMP_LOG"
        vSql = vSql & " WHERE "
        vSql = vSql & " pclCodEmpresa ='" & Replace(mpclCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND pclCodCurso ='" & Replace(mpclCodCurso, "'", "''") & "'"
        vSql = vSql & " AND pclCodEvento ='" & Replace(mpclCodEvento, "'", "''") & "'"
        vSql = vSql & " AND pclCodPlanoCapacitacao ='" & Replace(mpclCodPlanoCapacitacao, "'", "''") & "'"
        vSql = vSql & " AND pclVersao = " & mpclVersao
        vSql = vSql & " AND pclRevisao = " & mpclRevisao

        Dim vRst As ADODB.Recordset = Nothing
        vRst = mvarCn.Execute(vSql, , 0)
        If vRst.EOF Then
            mvarChaveExiste = False : BuscaChave = False
        Else
            mvarChaveExiste = True : BuscaChave = True
        End If

        ' This is set only after the query ran, whether or not a row was found. It is the
        ' precondition Salva checks.
        mvarBuscaChave = True
ExitProc:
        ' This cleanup is shared by the success path, the missing TipoBanco path and the error
        ' path, so the temporary recordset is closed on every exit.
        If Not vRst Is Nothing Then
            vRst.Close()
        End If
        vRst = Nothing
        Exit Function
TrataErro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' Resume ExitProc clears the error and still runs the recordset cleanup before the
        ' function returns.
        mvarBuscaChave = False : BuscaChave = False : Resume ExitProc
    End Function

    ''' <summary>
    ''' pModo works as in the accompaniment class: 1 only inserts, -1 inserts or updates, and other
    ''' values only update. The decision uses mvarChaveExiste from the last BuscaChave, not a new
    ''' query. For example, after BuscaChave returns False, pModo -1 inserts and pModo 0 sets
    ''' Retorno to 45.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSql As String = ""   'Guarda o comando sql a ser executado
        Dim vInserir As Short  'Pode ser 1-True ou 0-False
        ' Without a successful BuscaChave there is no cached answer, so the method stops with a
        ' message and Retorno 2. Changing key properties afterwards requires another BuscaChave,
        ' because the cached answer describes the old key.
        If Not mvarBuscaChave Then
            VB6Methods.MsgBox6("oPCAcompLog:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2 : Exit Sub
        End If
        On Error GoTo NaoComportamento
        If Not mvarChaveExiste Then
            If pModo = 1 Or pModo = -1 Then
                vInserir = 1
            Else
                mvarRetorno = 45 : Exit Sub 'Não encontrou a chave
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15 : Exit Sub 'Chave duplicada
            Else
                vInserir = 0
            End If
        End If
        If vInserir = 1 Then
            vSql = "INSERT INTO TRN_PLANOCAP_ACOMP_LOG("
            vSql = vSql & "pclCodEmpresa,"
            vSql = vSql & "pclCodCurso,"
            vSql = vSql & "pclCodEvento,"
            vSql = vSql & "pclCodPlanoCapacitacao,"
            vSql = vSql & "pclVersao,"
            vSql = vSql & "pclRevisao,"
            vSql = vSql & "pclNroParticipantes)"
            vSql = vSql & " VALUES ("
            vSql = vSql & "'" & Replace(mpclCodEmpresa, "'", "''") & "',"
            vSql = vSql & "'" & Replace(mpclCodCurso, "'", "''") & "',"
            vSql = vSql & "'" & Replace(mpclCodEvento, "'", "''") & "',"
            vSql = vSql & "'" & Replace(mpclCodPlanoCapacitacao, "'", "''") & "',"
            vSql = vSql & mpclVersao & ","
            vSql = vSql & mpclRevisao & ","
            vSql = vSql & mpclNroParticipantes & ")"
        Else
            vSql = "UPDATE TRN_PLANOCAP_ACOMP_LOG SET "
            ' Only the participant count changes. The six key columns serve as the filter and are
            ' never rewritten.
            vSql = vSql & "pclNroParticipantes = " & mpclNroParticipantes
            vSql = vSql & " WHERE "
            vSql = vSql & " pclCodEmpresa ='" & Replace(mpclCodEmpresa, "'", "''") & "'"
            vSql = vSql & " AND pclCodCurso ='" & Replace(mpclCodCurso, "'", "''") & "'"
            vSql = vSql & " AND pclCodEvento ='" & Replace(mpclCodEvento, "'", "''") & "'"
            vSql = vSql & " AND pclCodPlanoCapacitacao ='" & Replace(mpclCodPlanoCapacitacao, "'", "''") & "'"
            vSql = vSql & " AND pclVersao = " & mpclVersao
            vSql = vSql & " AND pclRevisao = " & mpclRevisao
        End If
        Call mvarCn.Execute(vSql)
        ' Marking the key as present means a following Salva with pModo 1 returns 15 and one with
        ' -1 updates, without another BuscaChave.
        mvarChaveExiste = True
        mvarRetorno = 0
ExitSub:
        Exit Sub
NaoComportamento:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        ' Resume ExitSub clears the error before leaving, and mvarChaveExiste keeps its earlier
        ' value when the statement failed.
        mvarRetorno = 2 : Resume ExitSub
    End Sub

    '----------------------------------------------------
    'Mover os dados dos campos para as variaveis internas
    '----------------------------------------------------
    Private Sub sMoveDados()
        ' Every column, including the key columns, is copied back. DBNull gives "" for text and 0
        ' for numbers. A value that CShort cannot hold, such as a stored count of 40000, raises an
        ' overflow that the handler turns into Retorno 2.
        On Error GoTo NaoComportamento
        If mvarDset Is Nothing Then
            mvarRetorno = 1 : Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1 : Exit Sub
        End If
        If IsDBNull(mvarDset.Fields("pclCodEmpresa").Value) Then
            mpclCodEmpresa = ""
        Else
            mpclCodEmpresa = CStr(mvarDset.Fields("pclCodEmpresa").Value)
        End If
        If IsDBNull(mvarDset.Fields("pclCodCurso").Value) Then
            mpclCodCurso = ""
        Else
            mpclCodCurso = CStr(mvarDset.Fields("pclCodCurso").Value)
        End If
        If IsDBNull(mvarDset.Fields("pclCodEvento").Value) Then
            mpclCodEvento = ""
        Else
            mpclCodEvento = CStr(mvarDset.Fields("pclCodEvento").Value)
        End If
        If IsDBNull(mvarDset.Fields("pclCodPlanoCapacitacao").Value) Then
            mpclCodPlanoCapacitacao = ""
        Else
            mpclCodPlanoCapacitacao = CStr(mvarDset.Fields("pclCodPlanoCapacitacao").Value)
        End If
        If IsDBNull(mvarDset.Fields("pclVersao").Value) Then
            mpclVersao = 0
        Else
            mpclVersao = CShort(mvarDset.Fields("pclVersao").Value)
        End If
        If IsDBNull(mvarDset.Fields("pclRevisao").Value) Then
            mpclRevisao = 0
        Else
            mpclRevisao = CShort(mvarDset.Fields("pclRevisao").Value)
        End If
        If IsDBNull(mvarDset.Fields("pclNroParticipantes").Value) Then
            mpclNroParticipantes = 0
        Else
            mpclNroParticipantes = CShort(mvarDset.Fields("pclNroParticipantes").Value)
        End If
        mvarRetorno = 0
        Exit Sub
NaoComportamento:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes by the full six-column key, and a key with no matching row still gives Retorno 0.
    ''' mvarChaveExiste is left unchanged, so until BuscaChave runs again, Salva still treats the
    ''' deleted key as present.
    ''' </summary>
    Public Sub Exclui()
        Dim vSql As String = ""   'Guarda o comando sql a ser executado
        On Error GoTo NaoComportamento
        vSql = "DELETE FROM TRN_PLANOCAP_ACOMP_LOG"
        vSql = vSql & " WHERE "
        vSql = vSql & " pclCodEmpresa ='" & Replace(mpclCodEmpresa, "'", "''") & "'"
        vSql = vSql & " AND pclCodCurso ='" & Replace(mpclCodCurso, "'", "''") & "'"
        vSql = vSql & " AND pclCodEvento ='" & Replace(mpclCodEvento, "'", "''") & "'"
        vSql = vSql & " AND pclCodPlanoCapacitacao ='" & Replace(mpclCodPlanoCapacitacao, "'", "''") & "'"
        vSql = vSql & " AND pclVersao = " & mpclVersao
        vSql = vSql & " AND pclRevisao = " & mpclRevisao
        Call mvarCn.Execute(vSql)
        mvarRetorno = 0
        Exit Sub
NaoComportamento:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Advances the recordset from MontaSet and reloads every field, the keys included. Retorno 1
    ''' means there was no MontaSet or there are no more rows, and the fields then keep the last
    ''' row. On Error Resume Next lets a failing MoveNext or EOF test fall through to the next
    ''' statement.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1 : Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Only the recordset is closed; the caller's connection stays open. On Error Resume Next lets
    ''' cleanup finish when the recordset is already closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' Both flags start False, so Salva refuses until BuscaChave has run. TipoBanco starts at -1,
    ''' which MontaSet and BuscaChave reject, and the numeric key fields and the count start at 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mpclCodEmpresa = ""
        mpclCodCurso = ""
        mpclCodEvento = ""
        mpclCodPlanoCapacitacao = ""
        Class_Initialize_VB6()
    End Sub

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The same cleanup runs whatever the value of disposing. A repeated call finds mvarDset
    ''' already Nothing and does nothing further.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class

Option Strict Off
Option Explicit On

Friend Class o76CVPerfilTrein
    Implements IDisposable
    Const ctObj As String = "o76CVPerfilTrein"

    ''' <summary>
    ''' Set by BuscaChave to True when the key query returned a row. Salva uses it with pModo to
    ''' decide between INSERT and UPDATE.
    ''' </summary>
    Private mChaveExiste As Boolean = False
    ''' <summary>
    ''' True only after a BuscaChave call ran its query to the end, whether or not a row was found.
    ''' Salva refuses to write (error 1024, Retorno 2) while it is False.
    ''' </summary>
    Private mBuscaChave As Boolean = False
    ''' <summary>
    ''' Connection used by every statement. MontaSet and BuscaChave stop with error 1002 while it is
    ''' Nothing.
    ''' </summary>
    Private mCnx As ADODB.Connection = Nothing
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo. sMoveDados copies its current row
    ''' into the fields, and Class_Terminate_VB6 closes it.
    ''' </summary>
    Private mDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status read through Retorno: 0 means success, 1 means no row or end of the recordset, and 2
    ''' means an error was shown through oErr.
    ''' </summary>
    Private mRetorno As Short
    Private mTotalSet As Boolean
    Private mOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never set. MontaSet and BuscaChave reject that value with error 1020
    ''' before building any SQL.
    ''' </summary>
    Private mTipoBanco As Short = -1


    ''' <summary>
    ''' Codpessoa, CodGrupoFator, CodFator and OrdemGrau together form the WHERE clause of every
    ''' select, update and delete in this class.
    ''' </summary>
    Private mCodpessoa As Integer


    Private mCodGrupoFator As String = ""
    Private mCodFator As String = ""
    Private mOrdemGrau As Short

    ''' <summary>
    ''' Non-key columns. Salva writes them on both insert and update, and sMoveDados fills them from
    ''' the recordset.
    ''' </summary>
    Private mCodEmpresaCurso As String = ""
    Private mCodEvento As String = ""
    Private mCodCurso As String = ""


    Public Property Codpessoa() As Integer
        Get
            Codpessoa = mCodpessoa
        End Get
        Set(ByVal Value As Integer)
            mCodpessoa = Value
        End Set
    End Property

    Public Property CodGrupoFator() As String
        Get
            CodGrupoFator = mCodGrupoFator
        End Get
        Set(ByVal Value As String)
            mCodGrupoFator = Value
        End Set
    End Property

    Public Property CodFator() As String
        Get
            CodFator = mCodFator
        End Get
        Set(ByVal Value As String)
            mCodFator = Value
        End Set
    End Property

    Public Property OrdemGrau() As Short
        Get
            OrdemGrau = mOrdemGrau
        End Get
        Set(ByVal Value As Short)
            mOrdemGrau = Value
        End Set
    End Property

    Public Property CodEmpresaCurso() As String
        Get
            CodEmpresaCurso = mCodEmpresaCurso
        End Get
        Set(ByVal Value As String)
            mCodEmpresaCurso = Value
        End Set
    End Property

    Public Property CodEvento() As String
        Get
            CodEvento = mCodEvento
        End Get
        Set(ByVal Value As String)
            mCodEvento = Value
        End Set
    End Property

    Public Property CodCurso() As String
        Get
            CodCurso = mCodCurso
        End Get
        Set(ByVal Value As String)
            mCodCurso = Value
        End Set
    End Property

    '----------------------------------------------------------------------------
    'objetivo   : Indica qual a conexão será utilizada para acesso a tabela
    '----------------------------------------------------------------------------
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mCnx
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also sets mTotalSet to True.
            mCnx = New ADODB.Connection
            mCnx = Value
            mTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' Read after MontaSet, Salva, Exclui or LeProximo to learn the outcome, since these are Subs
    ''' and return nothing themselves.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mTotalSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Must be given a value other than -1 before MontaSet or BuscaChave will run.
    ''' </summary>
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mOrdemSet = Value
        End Set
    End Property

    '----------------------------------------------------------------------------
    'objetivo   : Faz a montagem da consulta
    'parametros :
    'retorno    : Nenhum
    'OBS        :
    '----------------------------------------------------------------------------
    Public Sub MontaSet()

        ' Queries the row with the current key into mDset and, when one is found, loads all seven
        ' columns into the properties through sMoveDados. Retorno ends at 0, 1 (no row) or 2
        ' (error).
        On Error GoTo TrataErro

        Dim vSQL As String = ""
        Dim xRet As Short

        'Valida conexão com o banco de dados
        If mCnx Is Nothing Then

            xRet = oErr.CR_ExibeErros(1002, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub

        End If

        'Verifica conteúdo de mTipoBanco
        If mTipoBanco = -1 Then

            xRet = oErr.CR_ExibeErros(1020, "", vbCritical, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub

        End If

        ' Closes any recordset left by an earlier call before replacing it, so repeated calls do
        ' not leave the old cursor open.
        If Not mDset Is Nothing AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
        mDset = Nothing
        mDset = New ADODB.Recordset

        ' Numeric values are prefixed with % and text values wrapped in $[...]. The string is not
        ' run as written: oSQL.CR_Traduz converts it, and its CR_SQLGerado result is what gets
        ' executed.
        vSQL = "SELECT * FROM CRL_PESSOA_PERFIL_HIST"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " Codpessoa = %" & CStr(mCodpessoa)
        vSQL = vSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
        vSQL = vSQL & " AND CodFator =$[" & mCodFator & "]"
        vSQL = vSQL & " AND OrdemGrau = %" & CStr(mOrdemGrau)

        With oSQL

            If .CR_Traduz(vSQL, False) Then
                ' Execute returns a recordset positioned on the first row, or with EOF already
                ' true when nothing matched.
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else

                ' When the conversion fails, the converter's message and the generated text are
                ' shown together under error 1019.
                xRet = oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), vbCritical, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub

            End If

        End With

        ' Example: a key with no stored row gives EOF at once, so Retorno becomes 1 and the
        ' properties keep the values the caller set.
        If mDset.EOF Then

            mRetorno = 1

        Else

            sMoveDados()

        End If

        Exit Sub

TrataErro:

        ' Any runtime error in the steps above lands here, is shown through oErr and leaves
        ' Retorno at 2.
        xRet = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MontaSet", 0)
        mRetorno = 2

    End Sub

    '----------------------------------------------------------------------------
    'objetivo   : Busca um registro a partir da chave primária
    'parametros : Chave primária
    'retorno    : True -> Encontrou / False -> Não econtrou
    'OBS        :
    '----------------------------------------------------------------------------
    Public Function BuscaChave() As Boolean

        ' Runs the same key query as MontaSet but into a local recordset, only to learn whether
        ' the row exists. It neither loads the properties nor touches mDset, and must precede
        ' Salva.
        On Error GoTo TrataErro

        Dim vSQL As String = ""
        Dim vDset As ADODB.Recordset
        Dim xRet As Short

        ' Both flags start False, so any failure before the query completes leaves Salva blocked.
        mBuscaChave = False
        BuscaChave = False

        'Valida conexão com o banco de dados
        If mCnx Is Nothing Then

            xRet = oErr.CR_ExibeErros(1002, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        'Verifica conteúdo de mTipoBanco
        If mTipoBanco = -1 Then
            xRet = oErr.CR_ExibeErros(1020, "", vbCritical, "Método: BuscaChave", 1)
            Exit Function
        End If

        vSQL = "SELECT * FROM CRL_PESSOA_PERFIL_HIST"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " Codpessoa = %" & CStr(mCodpessoa)
        vSQL = vSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
        vSQL = vSQL & " AND CodFator =$[" & mCodFator & "]"
        vSQL = vSQL & " AND OrdemGrau = %" & CStr(mOrdemGrau)

        With oSQL

            If .CR_Traduz(vSQL, False) Then
                vDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else

                xRet = oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), vbCritical, "Método: BuscaChave", 0)
                ' Goes straight to cleanup with mBuscaChave still False. vDset is still Nothing on
                ' this path.
                GoTo L1

            End If

        End With
        With vDset

            If .EOF Then

                mChaveExiste = False
                BuscaChave = False

            Else

                mChaveExiste = True
                BuscaChave = True

            End If

        End With

        ' Reached whether or not a row was found. From here Salva may proceed, with mChaveExiste
        ' choosing the allowed mode.
        mBuscaChave = True

L1:
        ' Shared cleanup for the normal, conversion-failure and runtime-error paths. The recordset
        ' is only closed if it exists and is open.
        If Not vDset Is Nothing AndAlso vDset.State = ADODB.ObjectStateEnum.adStateOpen Then vDset.Close()
        vDset = Nothing

        Exit Function

TrataErro:

        xRet = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        ' Resume L1 clears the error state and still runs the cleanup, so the function returns
        ' False.
        Resume L1

    End Function

    '----------------------------------------------------------------------------
    'objetivo   : Grava uma instância nova / um registro ja existente
    'parametros : Modo : 1 -> Inclusão / 2 -> Alteração
    'retorno    : Nenhum
    'OBS        :
    '----------------------------------------------------------------------------
    Public Sub Salva(ByVal pModo As Short)

        ' pModo 1 requests an insert and any other value an update. The request must agree with
        ' what the last BuscaChave found, otherwise nothing is written and Retorno is 2.
        On Error GoTo TrataErro

        Dim vSQL As String = ""
        Dim vOperacaoPermitida As Short
        ' Precondition: BuscaChave must have completed. Its result is not refreshed here, so a row
        ' added or removed since then is not seen.
        If mBuscaChave = False Then

            Dim xRet As Short

            xRet = oErr.CR_ExibeErros(1024, "", vbCritical, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub

        End If

        ' Worked cases: row found with pModo 2 gives UPDATE; row found with pModo 1 gives error
        ' 15; no row with pModo 1 gives INSERT; no row with pModo 2 gives error 45.
        If mChaveExiste Then

            If pModo <> 1 Then

                vOperacaoPermitida = 0

            Else

                Dim xRet As Short

                xRet = oErr.CR_ExibeErros(15, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub

            End If

        Else

            If pModo = 1 Then

                vOperacaoPermitida = 1

            Else

                Dim xRet As Short

                xRet = oErr.CR_ExibeErros(45, "", vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub

            End If

        End If

' Retry point used by the error handler: the statement is rebuilt from the current fields and
' executed again.
L1:
        ' A value of 1 inserts all seven columns; 0 updates the row selected by the four key
        ' columns.
        If vOperacaoPermitida = 1 Then
            vSQL = "INSERT INTO CRL_PESSOA_PERFIL_HIST("
            vSQL = vSQL & "Codpessoa,"
            vSQL = vSQL & "CodGrupoFator,"
            vSQL = vSQL & "CodFator,"
            vSQL = vSQL & "OrdemGrau,"
            vSQL = vSQL & "CodEmpresaCurso,"
            vSQL = vSQL & "CodEvento,"
            vSQL = vSQL & "CodCurso)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "%" & CStr(mCodpessoa) & ","
            vSQL = vSQL & "$[" & CStr(mCodGrupoFator) & "],"
            vSQL = vSQL & "$[" & CStr(mCodFator) & "],"
            vSQL = vSQL & "%" & CStr(mOrdemGrau) & ","
            vSQL = vSQL & "$[" & CStr(mCodEmpresaCurso) & "],"
            vSQL = vSQL & "$[" & CStr(mCodEvento) & "],"
            vSQL = vSQL & "$[" & CStr(mCodCurso) & "])"

        Else
            ' Only the three non-key columns change. The key values select the row and are not
            ' rewritten.
            vSQL = "UPDATE CRL_PESSOA_PERFIL_HIST SET "
            vSQL = vSQL & "CodEmpresaCurso =$[" & CStr(mCodEmpresaCurso) & "],"
            vSQL = vSQL & "CodEvento =$[" & CStr(mCodEvento) & "],"
            vSQL = vSQL & "CodCurso =$[" & CStr(mCodCurso) & "]"
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " Codpessoa = %" & CStr(mCodpessoa)
            vSQL = vSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
            vSQL = vSQL & " AND CodFator =$[" & mCodFator & "]"
            vSQL = vSQL & " AND OrdemGrau = %" & CStr(mOrdemGrau)

        End If

        With oSQL

            If .CR_Traduz(vSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else

                Dim xRet As Short
                xRet = oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), vbCritical, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub

            End If

        End With

        ' Retorno becomes 0 only after the statement executed without raising an error.
        mRetorno = 0

L2:
        Exit Sub
TrataErro:

        ' When CR_ExibeErros returns 4, execution resumes at L1 and the write is attempted again.
        ' Any other answer sets Retorno 2 and exits through L2.
        If oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Salva", 0) = 4 Then
            Resume L1
        End If

        mRetorno = 2
        Resume L2

    End Sub

    '----------------------------------------------------------------------------
    'objetivo   : Move campos convertendo os mesmos quando necessário
    'parametros : Nenhum
    'retorno    : Nenhum
    'OBS        :
    '----------------------------------------------------------------------------
    Private Sub sMoveDados()

        ' Copies the current row of mDset into the fields, turning DBNull into 0 for numbers and
        ' "" for text. It is called by MontaSet after a hit and by LeProximo after each move.
        On Error GoTo TrataErro

        'Valida se existe um registro corrente
        If mDset Is Nothing Then

            ' No recordset or no current row is reported as 1, the same code used for end of data.
            mRetorno = 1
            Exit Sub

        End If

        If mDset.EOF Then

            mRetorno = 1
            Exit Sub

        End If

        If IsDBNull(mDset.Fields("Codpessoa").Value) Then
            mCodpessoa = 0
        Else
            ' With Option Strict Off, the field value is converted implicitly. A value the target
            ' type cannot hold raises an error, which is handled at TrataErro with Retorno 2.
            mCodpessoa = mDset.Fields("Codpessoa").Value

        End If

        If IsDBNull(mDset.Fields("CodGrupoFator").Value) Then
            mCodGrupoFator = ""
        Else
            mCodGrupoFator = mDset.Fields("CodGrupoFator").Value

        End If

        If IsDBNull(mDset.Fields("CodFator").Value) Then
            mCodFator = ""
        Else
            mCodFator = mDset.Fields("CodFator").Value

        End If


        ' Example: a stored OrdemGrau of NULL becomes 0, which then no longer matches the original
        ' row in later key-based statements.
        If IsDBNull(mDset.Fields("OrdemGrau").Value) Then
            mOrdemGrau = 0
        Else
            mOrdemGrau = mDset.Fields("OrdemGrau").Value

        End If

        If IsDBNull(mDset.Fields("CodEmpresaCurso").Value) Then
            mCodEmpresaCurso = ""
        Else
            mCodEmpresaCurso = mDset.Fields("CodEmpresaCurso").Value

        End If

        If IsDBNull(mDset.Fields("CodEvento").Value) Then
            mCodEvento = ""
        Else
            mCodEvento = mDset.Fields("CodEvento").Value

        End If

        If IsDBNull(mDset.Fields("CodCurso").Value) Then
            mCodCurso = ""
        Else
            mCodCurso = mDset.Fields("CodCurso").Value

        End If

        ' Reached only when all seven columns were copied without error.
        mRetorno = 0

        Exit Sub

TrataErro:

        Dim xRet As Short
        xRet = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    '----------------------------------------------------------------------------
    'objetivo   : Exclui um registro
    'parametros : Nenhum
    'retorno    : Nenhum
    'OBS        :
    '----------------------------------------------------------------------------
    Public Sub Exclui()

        ' Deletes the row with the current key. It does not require BuscaChave, and a key with no
        ' matching row deletes nothing yet still ends with Retorno 0.
        On Error GoTo TrataErro

        Dim vSQL As String
        Dim xRet As Short

        vSQL = "DELETE FROM CRL_PESSOA_PERFIL_HIST"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " Codpessoa = %" & CStr(mCodpessoa)
        vSQL = vSQL & " AND CodGrupoFator =$[" & mCodGrupoFator & "]"
        vSQL = vSQL & " AND CodFator =$[" & mCodFator & "]"
        vSQL = vSQL & " AND OrdemGrau = %" & CStr(mOrdemGrau)

        With oSQL

            ' Uses the same conversion step as the other statements; a conversion failure is
            ' reported under error 1019 and leaves Retorno at 2.
            If .CR_Traduz(vSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else

                xRet = oErr.CR_ExibeErros(1019, (.CR_MsgErro & vbCrLf & .CR_SQLGerado), vbCritical, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub

            End If

        End With
        mRetorno = 0

        Exit Sub

TrataErro:

        xRet = oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    '----------------------------------------------------------------------------
    'objetivo   : Faz o posicionamento no próximo registro
    'parametros : Nenhum
    'retorno    : Nenhum
    'OBS        :
    '----------------------------------------------------------------------------
    Public Sub LeProximo()

        'Trata erro fatal
        On Error Resume Next

        'Verifica se existe um recordset
        If mDset Is Nothing Then
            ' Without an earlier MontaSet there is no recordset, which is reported as 1 just like
            ' end of data.
            mRetorno = 1
            Exit Sub
        End If

        ' Clearing first ensures the check below sees only an error raised by MoveNext, because On
        ' Error Resume Next would otherwise keep an older one.
        Err.Clear()
        mDset.MoveNext()
        If Err.Number <> 0 Then
            mRetorno = 2
            Exit Sub
        End If

        'Verifica o fim do arquivo
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        'Atribui valores às propriedades públicas
        sMoveDados()
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Cleanup run by Dispose. It closes the recordset and drops the connection reference without
    ''' closing the connection itself.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        'Destroi objetos não destruidos
        On Error Resume Next
        ' Close can raise when the recordset is already closed; On Error Resume Next ignores that
        ' and continues.
        If Not mDset Is Nothing Then mDset.Close()
        mDset = Nothing
        mCnx = Nothing
    End Sub

    ''' <summary>
    ''' Calls the empty initializer, so a new instance starts with mTipoBanco at -1 and no
    ''' connection.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the cleanup once and tells the garbage collector no finalization is needed for this
    ''' instance.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Both values of disposing lead to the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class

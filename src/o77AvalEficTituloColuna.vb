' Reads and writes rows of table TRN_TPQUESTAOAVAL_TITCOL, keyed by etcTipoQuestao and
' etcNroOrdem, through an ADODB connection the caller supplies in BD. The key and title properties
' serve both as the query filter and as the values written. MontaSet and LeProximo overwrite them
' with the current row through sMoveDados. Salva relies on state left by BuscaChave, so the
' expected order is: set BD, TipoBanco and the key, call BuscaChave, then call Salva. Outcomes go
' to Retorno rather than to exceptions: 0 for success, 1 for no row, 2 for an error or missing
' setup, and Salva adds 15 and 45.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports CR77Lib
Imports VBLibrary
Friend Class o77AvalEficTituloColuna
    Implements IDisposable

    '-------------------------------------------------------
    'Propriedades Privadas
    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Set True only when BuscaChave completes its query. Salva refuses to run while it is False,
    ''' and nothing resets it afterwards, so Salva uses the most recent lookup result; call
    ''' BuscaChave again after changing the key.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet and walked by LeProximo; it is closed before each new MontaSet
    ''' query and on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    '-------------------------------------------------------
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means unset; MontaSet, ProximoRegistro and BuscaChave stop early while it is -1.
    ''' </summary>
    Private mvarTipoBanco As Short

    Private metcTipoQuestao As Short
    Private metcNroOrdem As Short
    Private metcTituloColuna As String

    '-------------------------------------------------------
    'Propriedades Públicas
    Public Property TipoQuestao() As Short
        Get
            TipoQuestao = metcTipoQuestao
        End Get
        Set(ByVal Value As Short)
            metcTipoQuestao = Value
        End Set
    End Property

    Public Property NroOrdem() As Short
        Get
            NroOrdem = metcNroOrdem
        End Get
        Set(ByVal Value As Short)
            metcNroOrdem = Value
        End Set
    End Property

    Public Property TituloColuna() As String
        Get
            TituloColuna = metcTituloColuna
        End Get
        Set(ByVal Value As String)
            metcTituloColuna = Value
        End Set
    End Property

    '-Atributos Públicos--------------------------------------

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            ' The connection is only referenced and never closed by this class, so the caller
            ' keeps ownership of it.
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

    '-Métodos Públicos----------------------------------------

    Public Sub MontaSet()

        Dim sSQL As String

        sSQL = ""
        ' Both setup checks store 2 in Retorno and return before the old recordset is closed or
        ' any query runs.
        If mvarCn Is Nothing = True Then
            VB6Methods.MsgBox6("oEDTituloColuna:Banco de Dados não informado!", 16, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oEDTituloColuna:Tipo do Banco de Dados não informado!", 16, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        'Se o recordset está aberto, fecha
        If Not mvarDset Is Nothing Then
            ' Closing the previous recordset first lets MontaSet be called again for another key
            ' without leaving the old one open.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSQL = "SELECT * FROM TRN_TPQUESTAOAVAL_TITCOL"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " etcTipoQuestao = " & CStr(metcTipoQuestao)

        ' Example: with TipoQuestao 3 and NroOrdem 2, TotalSet False gives WHERE etcTipoQuestao =
        ' 3 AND etcNroOrdem = 2, while TotalSet True drops the order filter.
        If mvarTotalSet = False Then
            sSQL = sSQL & " AND etcNroOrdem = " & CStr(metcNroOrdem)
        End If

        mvarDset = mvarCn.Execute(sSQL, , 0)

        ' When rows are found, the first row is copied into the properties, replacing the key
        ' values that were used in the filter.
        If mvarDset.EOF = True Then
            mvarRetorno = 1
        Else
            'Move os dados para as propriedades
            sMoveDados()
        End If

        Exit Sub

ErrorHandler:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the next free order number for the current TipoQuestao, or -1 on a query error. It
    ''' returns 0 when TipoBanco is unset, because the function exits before assigning a result.
    ''' </summary>
    Public Function ProximoRegistro() As Short

        ' Traz o próximo número de registro

        Dim ssql As String
        Dim rdsAux As ADODB.Recordset

        ssql = ""
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", 16, "Método: ProximoRegistro")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        ssql = "SELECT Max(etcNroOrdem) as M "

        ssql = ssql & " FROM TRN_TPQUESTAOAVAL_TITCOL"

        ssql = ssql & " WHERE "

        ssql = ssql & " etcTipoQuestao = " & CStr(metcTipoQuestao)

        rdsAux = mvarCn.Execute(ssql, , 0)

        If rdsAux.EOF Then
            ProximoRegistro = 1
        Else
            ' MAX over no matching rows yields one row holding NULL, so a new TipoQuestao gets 1
            ' through this branch; with orders 1, 2 and 5 stored, the result is 6.
            If IsDBNull(rdsAux.Fields("M").Value) Then
                ProximoRegistro = 1
            Else
                ProximoRegistro = rdsAux.Fields("M").Value + 1
            End If
        End If

        'Libera os objetos
ErrorResume:
        ' This label is reached both after success and through Resume from the handler, so the
        ' auxiliary recordset is closed on every path past the TipoBanco check.
        If Not rdsAux Is Nothing Then rdsAux.Close()
        rdsAux = Nothing

        Exit Function

ErrorHandler:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
        ProximoRegistro = -1
        Resume ErrorResume

    End Function

    ''' <summary>
    ''' Stores whether a row with both key values exists in mvarChaveExiste for Salva. On error it
    ''' returns False and clears mvarBuscaChave, so Salva will not run.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        'Verifica se a chave primária existe

        Dim ssql As String
        Dim rdsAux As ADODB.Recordset

        ssql = ""
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oEDTituloColuna:Tipo do Banco de Dados não informado!", 16, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        ssql = "SELECT * FROM TRN_TPQUESTAOAVAL_TITCOL"

        ssql = ssql & " WHERE "

        ssql = ssql & " etcTipoQuestao = " & CStr(metcTipoQuestao)

        ssql = ssql & " AND etcNroOrdem = " & CStr(metcNroOrdem)

        rdsAux = mvarCn.Execute(ssql, , 0)

        If rdsAux.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True

        'Libera os objetos
ErrorResume:
        If Not rdsAux Is Nothing Then rdsAux.Close()
        rdsAux = Nothing

        Exit Function

ErrorHandler:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume ErrorResume

    End Function

    ''' <summary>
    ''' pModo 1 inserts a row; any other value updates the title of an existing row. Inserting over
    ''' an existing key sets Retorno to 15, and updating a missing key sets 45; neither case touches
    ''' the database.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim sSQL As String
        Dim iInsere As Short
        'Faz a inclusão/gravação dos dados no Banco

        sSQL = ""

        If mvarBuscaChave = False Then
            VB6Methods.MsgBox6("oEDTituloColuna:Método BuscaChave não executado!", 16, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        If mvarChaveExiste = False Then
            If pModo = 1 Then
                iInsere = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                iInsere = 0
            End If
        End If

        If iInsere = 1 Then
            sSQL = "INSERT INTO TRN_TPQUESTAOAVAL_TITCOL("
            sSQL = sSQL & "etcTipoQuestao,"
            sSQL = sSQL & "etcNroOrdem,"
            sSQL = sSQL & "etcTituloColuna)"

            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & CStr(metcTipoQuestao) & ","
            sSQL = sSQL & CStr(metcNroOrdem) & ","
            ' Single quotes in the title are doubled so the SQL literal stays closed, so O'Neil is
            ' written as 'O''Neil'. The numeric keys are concatenated with CStr.
            sSQL = sSQL & "'" & Replace(metcTituloColuna, "'", "''") & "')"
        Else
            sSQL = "UPDATE TRN_TPQUESTAOAVAL_TITCOL SET "

            sSQL = sSQL & "etcTituloColuna ='" & Replace(metcTituloColuna, "'", "''") & "'"
            sSQL = sSQL & " WHERE "

            sSQL = sSQL & " etcTipoQuestao = " & CStr(metcTipoQuestao)
            sSQL = sSQL & " AND etcNroOrdem = " & CStr(metcNroOrdem)
        End If

        mvarCn.Execute(sSQL, , -1)
        mvarRetorno = 0
ErrorResume:
        Exit Sub

ErrorHandler:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume ErrorResume

    End Sub

    '-Métodos Privados----------------------------------------

    Private Sub sMoveDados()

        On Error GoTo ErrorHandler

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If
        End If

        ' NULL columns become 0 or an empty string. A number outside the Short range makes CShort
        ' raise an error, which ends with Retorno 2.
        If IsDBNull(mvarDset.Fields("etcTipoQuestao").Value) Then
            metcTipoQuestao = 0
        Else
            metcTipoQuestao = CShort(mvarDset.Fields("etcTipoQuestao").Value)
        End If

        If IsDBNull(mvarDset.Fields("etcNroOrdem").Value) Then
            metcNroOrdem = 0
        Else
            metcNroOrdem = CShort(mvarDset.Fields("etcNroOrdem").Value)
        End If

        If IsDBNull(mvarDset.Fields("etcTituloColuna").Value) Then
            metcTituloColuna = ""
        Else
            metcTituloColuna = CStr(mvarDset.Fields("etcTituloColuna").Value)
        End If

        mvarRetorno = 0
        Exit Sub

ErrorHandler:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' pModo 1 deletes the single row matching both keys; any other value deletes every row of the
    ''' TipoQuestao.
    ''' </summary>
    Public Sub Exclui(ByVal pModo As Short)

        Dim sSQL As String

        sSQL = ""

        On Error GoTo ErrorHandler

        sSQL = "DELETE FROM TRN_TPQUESTAOAVAL_TITCOL"

        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " etcTipoQuestao = " & CStr(metcTipoQuestao)

        If pModo = 1 Then
            sSQL = sSQL & " AND etcNroOrdem = " & CStr(metcNroOrdem)

        End If

        mvarCn.Execute(sSQL, , -1)
        mvarRetorno = 0
        Exit Sub

ErrorHandler:

        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Advances the recordset from MontaSet and loads the new row; Retorno becomes 1 at the end of
    ''' the rows or when there is no recordset. Errors from MoveNext are passed over, and the EOF
    ''' test decides the outcome.
    ''' </summary>
    Public Sub LeProximo()

        'Lê o próximo registro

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

        'Move os dados para as propriedades
        sMoveDados()

    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub
    Public Sub New()
        MyBase.New()
        '-Inicialização da Classe---------------------------------
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        ' Starts TipoBanco at the unset sentinel that the query methods check.
        mvarTipoBanco = -1

        metcTituloColuna = ""

        Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        '-Finalização da Classe-----------------------------------

        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing

    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Closes only the recordset, whatever the value of disposing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

' Loads, saves and deletes training-plan header rows in TRN_PLANOCAP_HEADER through an ADO
' connection supplied by the caller. Each row is identified by company code, plan code, version
' and revision, which are held in the class fields together with the other row values. For
' reading, a caller sets BD and TipoBanco, then calls MontaSet and repeats LeProximo; both copy
' the current row into the fields through sMoveDados. For writing, BuscaChave must run before
' Salva so that Salva knows whether to insert or update. Setting BD also turns on list mode, so a
' single-row MontaSet needs TotalSet = False afterwards.
Option Strict Off
Option Explicit On

Imports CR77Lib.oLib
Imports CR77Lib.oErr
Imports VBLibrary.VB6Methods

''' <summary>
''' One instance holds one header row at a time; its fields are both the search key for the queries
''' and the target that sMoveDados fills from the recordset.
''' </summary>
Friend Class oPlanoCapacit
    Implements IDisposable

    ''' <summary>
    ''' Set by the last BuscaChave; Salva reads it to choose between INSERT and UPDATE.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True once any BuscaChave completes its query, and stays True afterwards; Salva
    ''' refuses to run while it is still False.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False

    Dim mvarCn As ADODB.Connection = Nothing 'local copy
    ''' <summary>
    ''' The recordset opened by MontaSet stays open so that LeProximo can step through it; it is
    ''' closed on the next MontaSet or in Class_Terminate_VB6.
    ''' </summary>
    Dim mvarDset As ADODB.Recordset = Nothing 'local copy
    ''' <summary>
    ''' Besides the codes 0, 1 and 2 described at Retorno, Salva also stores 45 and 15 here.
    ''' </summary>
    Dim mvarRetorno As Short

    ''' <summary>
    ''' When True, MontaSet filters only by company and lists every plan; when False, it looks up
    ''' exactly one key.
    ''' </summary>
    Dim mvarTotalSet As Boolean

    Dim mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not yet set; MontaSet and BuscaChave stop with a message while it is -1, and the
    ''' value is passed to CR_FormatDataEdit when Salva builds dates.
    ''' </summary>
    Dim mvarTipoBanco As Short = -1

    Dim mcapCodEmpresa As String = ""
    Dim mcapCodPlanoCapacitacao As String = ""
    Dim mcapVersao As Short
    Dim mcapRevisao As Short
    Dim mcapDenominacao As String = ""
    ''' <summary>
    ''' Typed as Object because sMoveDados stores "" here for a NULL column and the database value
    ''' otherwise; Salva turns "" back into NULL.
    ''' </summary>
    Dim mcapInicioVigencia As Object
    Dim mcapFimVigencia As Object
    Dim mcapStatus As Short
    Dim mcapDataStatus As Object
    ''' <summary>
    ''' Loaded through CR_fFormataValor and written back through CR_DesformatVlr(CStr(...)).
    ''' </summary>
    Dim mcapOrcamentoAprovado As Double


    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcapCodEmpresa
        End Get

        Set(ByVal Value As String)
            mcapCodEmpresa = Value
        End Set
    End Property

    Public Property CodPlanoCapacitacao() As String

        Get
            CodPlanoCapacitacao = mcapCodPlanoCapacitacao
        End Get

        Set(ByVal Value As String)
            mcapCodPlanoCapacitacao = Value
        End Set
    End Property
    Public Property Denominacao() As String
        Get
            Denominacao = mcapDenominacao
        End Get

        Set(ByVal Value As String)
            mcapDenominacao = Value
        End Set
    End Property
    Public Property InicioVigencia() As Object
        Get
            InicioVigencia = mcapInicioVigencia
        End Get

        Set(ByVal Value As Object)
            mcapInicioVigencia = Value
        End Set
    End Property
    Public Property FimVigencia() As Object
        Get
            FimVigencia = mcapFimVigencia
        End Get

        Set(ByVal Value As Object)
            mcapFimVigencia = Value
        End Set
    End Property
    Public Property Versao() As Short
        Get
            Versao = mcapVersao
        End Get

        Set(ByVal Value As Short)
            mcapVersao = Value
        End Set
    End Property
    Public Property Revisao() As Short
        Get
            Revisao = mcapRevisao
        End Get

        Set(ByVal Value As Short)
            mcapRevisao = Value
        End Set
    End Property

    Public Property Status() As Short
        Get
            Status = mcapStatus
        End Get

        Set(ByVal Value As Short)
            mcapStatus = Value
        End Set
    End Property
    Public Property DataStatus() As Object
        Get
            DataStatus = mcapDataStatus
        End Get

        Set(ByVal Value As Object)
            mcapDataStatus = Value
        End Set
    End Property

    Public Property OrcamentoAprovado() As Double
        Get
            OrcamentoAprovado = mcapOrcamentoAprovado
        End Get

        Set(ByVal Value As Double)
            mcapOrcamentoAprovado = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get

        Set(ByVal Value As ADODB.Connection)
            ' Assigning a connection also switches MontaSet into list mode; to read a single key,
            ' set TotalSet = False after BD.
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    ' esta propriedade indica que método é executado 
    ' após a execução de métodos na classe 
    ' 0 - método execultado com sucesso 
    ' 1 - EOF ou BOF encontrado 
    ' 2 - erro encontrado ao executar o método 
    Public ReadOnly Property Retorno() As Short

        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' Only this setter or the BD setter changes the list-mode flag, so the order of these two
    ''' assignments matters.
    ''' </summary>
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

    ' Duplica os apóstrofos de um texto que vai entre aspas simples no SQL
    Private Function fTextoSQL(ByVal pTexto As String) As String
        ' Doubles each apostrophe, so O'Brien becomes O''Brien and the value cannot end the quoted
        ' SQL literal early.
        fTextoSQL = Replace(pTexto, "'", "''")
    End Function

    ''' <summary>
    ''' Sums the supplementary amounts for the current four-part key; with no matching rows, SUM
    ''' returns one row whose value is NULL, which yields 0.
    ''' </summary>
    Public Function BuscaValorSuplementar() As Double

        Dim mvarSQL As String
        Dim mvarRs As ADODB.Recordset

        mvarSQL = ""
        On Error GoTo TrataErro

        mvarSQL = "SELECT SUM(spcValorSuplementar) as VLR FROM "
        mvarSQL = mvarSQL & " TRN_PLANOCAP_SUPLEMENTO "
        mvarSQL = mvarSQL & " WHERE spcCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND spcCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        mvarSQL = mvarSQL & " AND spcVersao = " & mcapVersao
        mvarSQL = mvarSQL & " AND spcRevisao = " & mcapRevisao


        ' The function result defaults to 0, so an error in the query also yields 0; Retorno is
        ' not changed here.
        mvarRs = mvarCn.Execute(mvarSQL, , 0)
        If mvarRs.EOF Then
            BuscaValorSuplementar = 0
        ElseIf IsDBNull(mvarRs.Fields("Vlr").Value) Then
            BuscaValorSuplementar = 0
        Else
            ' Only a non-null sum passes through CR_fFormataValor; for example, suplementos of 100
            ' and 50 give 150.
            BuscaValorSuplementar = CR_fFormataValor(mvarRs.Fields("Vlr").Value)

        End If

Fim:
        ' If Execute failed, mvarRs was never assigned and is Nothing, so the Close is skipped.
        If Not mvarRs Is Nothing Then
            mvarRs.Close()
        End If
        mvarRs = Nothing

        Exit Function
TrataErro:
        ' Resume Fim sends the error path through the same cleanup that closes the recordset.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaValorSuplementar")
        Resume Fim
    End Function


    ''' <summary>
    ''' Leaves Retorno at 0 with the first row loaded, at 1 when nothing matches, or at 2 on a
    ''' missing setting or an error; pFechado only matters in list mode.
    ''' </summary>
    Public Sub MontaSet(Optional ByVal pFechado As Boolean = False)

        Dim mvarSQL As String

        mvarSQL = ""

        ' Both checks run before On Error is set, so they report through a message box and Retorno
        ' = 2 rather than CR_TrataErros.
        If mvarCn Is Nothing Then
            MsgBox6("oPlanoCapacit:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oPlanoCapacit:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro

        'Se ja houver um objeto anterior então o fechamos
        If Not mvarDset Is Nothing Then
            ' Closing the earlier recordset first keeps one open cursor per instance, so LeProximo
            ' always steps through the latest query.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        'Prepara uma consulta com todos os dados da tabela
        mvarSQL = "SELECT * FROM TRN_PLANOCAP_HEADER"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " capCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"

        ' In single mode, company X, version 2, revision 0 and plan P give WHERE capCodEmpresa
        ' ='X' AND capVersao = 2 AND capRevisao = 0 AND capCodPlanoCapacitacao ='P'.
        If Not mvarTotalSet Then
            mvarSQL = mvarSQL & " AND capVersao = " & mcapVersao
            mvarSQL = mvarSQL & " AND capRevisao = " & mcapRevisao
            mvarSQL = mvarSQL & " AND capCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        Else
            ' With pFechado the list keeps only rows with capStatus = 1; the ORDER BY makes
            ' LeProximo visit each plan's versions and revisions in ascending order.
            If pFechado Then
                mvarSQL = mvarSQL & " AND capStatus=1"
            End If
            mvarSQL = mvarSQL & " ORDER BY capCodPlanoCapacitacao,capVersao,capRevisao"
        End If

        'Executa consulta preparada
        mvarDset = mvarCn.Execute(mvarSQL, , 0)

        'Testa se não tem nada na tabela
        If mvarDset.EOF Then
            ' The empty recordset is left open in mvarDset, and LeProximo then also reports 1.
            mvarRetorno = 1 'EOF or BOF
            Exit Sub
        End If

        ' sMoveDados copies the first row into the fields and sets Retorno to 0 itself.
        Call sMoveDados()
        Exit Sub

TrataErro:

        ' After an error mvarDset may be Nothing or half-set, so callers should check Retorno
        ' before using the fields.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether a header with the current four-part key exists and records the answer for
    ''' Salva; it returns False both when no row exists and when the query fails.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim mvarSQL As String
        Dim mvarRs As ADODB.Recordset

        mvarSQL = ""

        ' An early exit here leaves mvarBuscaChave and mvarChaveExiste as the previous call left
        ' them.
        If mvarTipoBanco = -1 Then
            MsgBox6("oPlanoCapacit:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo TrataErro

        'Prepara uma consulta com todos os dados da tabela

        mvarSQL = "SELECT * FROM TRN_PLANOCAP_HEADER"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " capCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND capCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        mvarSQL = mvarSQL & " AND capVersao = " & mcapVersao
        mvarSQL = mvarSQL & " AND capRevisao = " & mcapRevisao

        ' Unlike MontaSet, this does not check mvarCn first, so a missing connection ends up in
        ' TrataErro.
        mvarRs = mvarCn.Execute(mvarSQL, , 0)
        If mvarRs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Reached only when the query ran, so the flag never reports a lookup that failed.
        mvarBuscaChave = True

Fim:
        If Not mvarRs Is Nothing Then
            mvarRs.Close()
        End If
        mvarRs = Nothing

        Exit Function
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        ' Clearing the flag after an error makes the next Salva stop until BuscaChave succeeds.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Fim
    End Function

    ''' <summary>
    ''' pModo = 1 means insert; any other value means update. The key must first be checked with
    ''' BuscaChave.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        Dim mvarSQL As String

        mvarSQL = ""
        Dim mvarInclusao As Short

        ' Salva does not run its own lookup; it relies on mvarChaveExiste from the most recent
        ' successful BuscaChave.
        If Not mvarBuscaChave Then
            MsgBox6("oPlanoCapacit:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2 'Erro não tratado
            Exit Sub
        End If

        On Error GoTo TrataErro

        If mvarChaveExiste = False Then
            ' Asking for an update on a key that does not exist returns 45 without touching the
            ' database.
            If pModo <> 1 Then
                mvarRetorno = 45
                Exit Sub
            Else
                mvarInclusao = 1
            End If
        Else
            ' Asking for an insert on a key that already exists returns 15, which prevents a
            ' duplicate header row.
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvarInclusao = 0
            End If
        End If

        If mvarInclusao = 1 Then
            mvarSQL = "INSERT INTO TRN_PLANOCAP_HEADER("
            mvarSQL = mvarSQL & "capCodEmpresa,"
            mvarSQL = mvarSQL & "capCodPlanoCapacitacao,"
            mvarSQL = mvarSQL & "capVersao,"
            mvarSQL = mvarSQL & "capRevisao,"
            mvarSQL = mvarSQL & "capDenominacao,"
            mvarSQL = mvarSQL & "capInicioVigencia,"
            mvarSQL = mvarSQL & "capFimVigencia,"
            mvarSQL = mvarSQL & "capStatus,"
            mvarSQL = mvarSQL & "capOrcamentoAprovado)"


            mvarSQL = mvarSQL & " VALUES ("
            mvarSQL = mvarSQL & "'" & fTextoSQL(mcapCodEmpresa) & "',"
            mvarSQL = mvarSQL & "'" & fTextoSQL(mcapCodPlanoCapacitacao) & "',"
            mvarSQL = mvarSQL & mcapVersao & ","
            mvarSQL = mvarSQL & mcapRevisao & ","
            ' The name goes through CR_fCheckTexto, while the key codes go through fTextoSQL.
            mvarSQL = mvarSQL & "'" & CR_fCheckTexto(mcapDenominacao) & "',"

            ' The insert path treats a blank value as NULL; this matches the "" that sMoveDados
            ' stores for a NULL date.
            If (Trim(CStr(mcapInicioVigencia)) = "") Then
                mvarSQL = mvarSQL & "NULL,"
            Else
                mvarSQL = mvarSQL & CR_FormatDataEdit(CStr(mcapInicioVigencia), mvarTipoBanco, "") & ","
            End If

            If (Trim(CStr(mcapFimVigencia)) = "") Then
                mvarSQL = mvarSQL & "NULL,"
            Else
                mvarSQL = mvarSQL & CR_FormatDataEdit(CStr(mcapFimVigencia), mvarTipoBanco, "") & ","
            End If

            mvarSQL = mvarSQL & mcapStatus & ","
            ' DataStatus is not part of either statement; only the columns listed above are
            ' written.
            mvarSQL = mvarSQL & CR_DesformatVlr(CStr(mcapOrcamentoAprovado)) & ")"

        Else
            mvarSQL = "UPDATE TRN_PLANOCAP_HEADER SET "
            mvarSQL = mvarSQL & "capDenominacao ='" & CR_fCheckTexto(mcapDenominacao) & "',"

            ' The update path decides with IsDate6 instead of a blank test, so any value it does
            ' not accept as a date is stored as NULL.
            If Not IsDate6(mcapInicioVigencia) Then
                mvarSQL = mvarSQL & "capInicioVigencia = NULL,"
            Else
                mvarSQL = mvarSQL & "capInicioVigencia = " & CR_FormatDataEdit(CStr(mcapInicioVigencia), mvarTipoBanco, "") & ","
            End If

            If Not IsDate6(mcapFimVigencia) Then
                mvarSQL = mvarSQL & "capFimVigencia = NULL,"
            Else
                mvarSQL = mvarSQL & "capFimVigencia = " & CR_FormatDataEdit(CStr(mcapFimVigencia), mvarTipoBanco, "") & ","
            End If

            mvarSQL = mvarSQL & "capStatus = " & mcapStatus & ","
            mvarSQL = mvarSQL & "capOrcamentoAprovado = " & CR_DesformatVlr(CStr(mcapOrcamentoAprovado))

            mvarSQL = mvarSQL & " WHERE "
            mvarSQL = mvarSQL & " capCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
            mvarSQL = mvarSQL & " AND capCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
            mvarSQL = mvarSQL & " AND capVersao = " & mcapVersao
            mvarSQL = mvarSQL & " AND capRevisao = " & mcapRevisao
        End If


        'Cria comando
        mvarCn.Execute(mvarSQL)
        ' Set to 0 once the statement runs; the number of rows affected is not checked.
        mvarRetorno = 0

Fim:
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        ' On error Retorno is 2, and the fields keep the values the caller set.
        mvarRetorno = 2
        Resume Fim
    End Sub


    ''' <summary>
    ''' Changes only the approved-budget column of the current key and reports the outcome as its
    ''' Boolean result; Retorno and the OrcamentoAprovado field are left unchanged.
    ''' </summary>
    Public Function AlteraOrcamento(ByVal pValor As Double) As Boolean

        Dim mvarSQL As String

        mvarSQL = ""
        On Error GoTo TrataErro
        ' The result is set to True before any work, so only the error handler can turn it to
        ' False.
        AlteraOrcamento = True

        mvarSQL = "UPDATE TRN_PLANOCAP_HEADER SET "
        ' The value goes through the same CStr and CR_DesformatVlr conversion that Salva uses.
        mvarSQL = mvarSQL & "capOrcamentoAprovado = " & CR_DesformatVlr(CStr(pValor))

        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " capCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND capCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        mvarSQL = mvarSQL & " AND capVersao = " & mcapVersao
        mvarSQL = mvarSQL & " AND capRevisao = " & mcapRevisao

        'Cria comando
        mvarCn.Execute(mvarSQL)

        Exit Function
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: AlteraOrcamento")
        AlteraOrcamento = False
    End Function
    ''' <summary>
    ''' Writes pModo straight into capStatus for the current key; like AlteraOrcamento, it leaves
    ''' the in-memory Status and Retorno unchanged and returns False only on an error.
    ''' </summary>
    Public Function AlteraStatus(ByVal pModo As Short) As Boolean

        Dim mvarSQL As String

        mvarSQL = ""

        On Error GoTo TrataErro
        AlteraStatus = True

        mvarSQL = "UPDATE TRN_PLANOCAP_HEADER SET "
        mvarSQL = mvarSQL & "capStatus = " & pModo

        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " capCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND capCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        mvarSQL = mvarSQL & " AND capVersao = " & mcapVersao
        mvarSQL = mvarSQL & " AND capRevisao = " & mcapRevisao

        'Cria comando

        mvarCn.Execute(mvarSQL)

        Exit Function
TrataErro:

        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: AlteraStatus")
        AlteraStatus = False

    End Function
    ''' <summary>
    ''' Shared by MontaSet and LeProximo; it sets Retorno to 0 after a full copy, to 1 when there is
    ''' no row, and to 2 on an error.
    ''' </summary>
    Private Sub sMoveDados()

        ' Preenche as propriedades com os valores do recordset

        On Error GoTo TrataErro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("capCodEmpresa").Value) Then
            mcapCodEmpresa = ""
        Else
            ' Each column is read by name, so a query that does not return one of these columns
            ' raises an error and gives Retorno 2.
            mcapCodEmpresa = mvarDset.Fields("capCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("capCodPlanoCapacitacao").Value) Then
            mcapCodPlanoCapacitacao = ""
        Else
            mcapCodPlanoCapacitacao = mvarDset.Fields("capCodPlanoCapacitacao").Value
        End If

        If IsDBNull(mvarDset.Fields("capDenominacao").Value) Then
            mcapDenominacao = ""
        Else
            mcapDenominacao = mvarDset.Fields("capDenominacao").Value
        End If


        If IsDBNull(mvarDset.Fields("capInicioVigencia").Value) Then
            ' The dates become "" rather than Nothing, and Salva's insert path turns that "" back
            ' into NULL.
            mcapInicioVigencia = ""
        Else
            mcapInicioVigencia = mvarDset.Fields("capInicioVigencia").Value
        End If

        If IsDBNull(mvarDset.Fields("capFimVigencia").Value) Then
            mcapFimVigencia = ""
        Else
            mcapFimVigencia = mvarDset.Fields("capFimVigencia").Value
        End If

        If IsDBNull(mvarDset.Fields("capVersao").Value) Then
            mcapVersao = 0
        Else
            mcapVersao = mvarDset.Fields("capVersao").Value
        End If

        If IsDBNull(mvarDset.Fields("capRevisao").Value) Then
            mcapRevisao = 0
        Else
            mcapRevisao = mvarDset.Fields("capRevisao").Value
        End If

        If IsDBNull(mvarDset.Fields("capStatus").Value) Then
            mcapStatus = 0
        Else
            mcapStatus = mvarDset.Fields("capStatus").Value
        End If


        If IsDBNull(mvarDset.Fields("capOrcamentoAprovado").Value) Then
            mcapOrcamentoAprovado = 0
        Else
            ' The budget passes through CR_fFormataValor on load, as BuscaValorSuplementar's sum
            ' does.
            mcapOrcamentoAprovado = CR_fFormataValor(mvarDset.Fields("capOrcamentoAprovado").Value)
        End If

        ' Reached only after every column was copied, so Retorno 0 means the fields hold one
        ' complete row.
        mvarRetorno = 0
        Exit Sub

TrataErro:

        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the header and then the detail, history and value rows that share the same four-part
    ''' key.
    ''' </summary>
    Public Sub Exclui()

        Dim mvarSQL As String

        mvarSQL = ""

        On Error GoTo TrataErro

        mvarSQL = "DELETE FROM TRN_PLANOCAP_HEADER"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " capCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND capCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        mvarSQL = mvarSQL & " AND capVersao = " & mcapVersao
        mvarSQL = mvarSQL & " AND capRevisao = " & mcapRevisao

        'Executa
        mvarCn.Execute(mvarSQL)


        ' Each DELETE runs on its own; if a later one fails, the earlier deletes have already run
        ' unless the caller holds a transaction on the connection.
        mvarSQL = "DELETE FROM TRN_PLANOCAP_DETALHE"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " pcdCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND pcdCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        mvarSQL = mvarSQL & " AND pcdVersao = " & mcapVersao
        mvarSQL = mvarSQL & " AND pcdRevisao = " & mcapRevisao
        mvarCn.Execute(mvarSQL)


        mvarSQL = "DELETE FROM TRN_PLANOCAP_HISTORICO"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " pchCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND pchCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        mvarSQL = mvarSQL & " AND pchVersao=" & mcapVersao
        mvarSQL = mvarSQL & " AND pchRevisao=" & mcapRevisao
        mvarCn.Execute(mvarSQL)

        mvarSQL = "DELETE FROM TRN_PLANOCAP_VALORES"
        mvarSQL = mvarSQL & " WHERE "
        mvarSQL = mvarSQL & " pcvCodEmpresa ='" & fTextoSQL(mcapCodEmpresa) & "'"
        mvarSQL = mvarSQL & " AND pcvCodPlanoCapacitacao ='" & fTextoSQL(mcapCodPlanoCapacitacao) & "'"
        mvarSQL = mvarSQL & " AND pcvVersao=" & mcapVersao
        mvarSQL = mvarSQL & " AND pcvRevisao=" & mcapRevisao
        mvarCn.Execute(mvarSQL)

        ' 0 means all four statements ran, even if some of them matched no rows.
        mvarRetorno = 0

        Exit Sub
TrataErro:

        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Moves to the next row of the MontaSet recordset and loads it; a loop continues while Retorno
    ''' stays 0 and ends when it becomes 1.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors here are ignored rather than passed to CR_TrataErros, so a failed MoveNext shows
        ' up only through the EOF test or through sMoveDados.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If
        End If

        ' sMoveDados sets Retorno to 0 for the new row.
        Call sMoveDados()
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes only the recordset this class opened; the BD connection belongs to the caller and
    ''' stays open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        ' Setting the field to Nothing makes a second call harmless, because the Close is then
        ' skipped.
        mvarDset = Nothing
    End Sub
    Public Sub New()
        MyBase.New()

        Call Class_Initialize_VB6()

    End Sub

#Region " IDisposable Support "

    ''' <summary>
    ''' SuppressFinalize is called although the class defines no finalizer; the cleanup happens only
    ''' through this call.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)

    End Sub

    ''' <summary>
    ''' Runs the same cleanup whatever the value of disposing, and never touches mvarCn.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class

''' <summary>
''' Reads and writes supplementary amounts per lotação for one training plan, identified by company,
''' plan, version, revision and supplement version, and keeps the matching header rows with a status
''' in TRN_PLANOCAP_SUPLVERSAO. Callers fill the key properties, set BDConexao and BDClasse, then
''' call the data methods; most of them refuse to run through fInicializado until both are set.
''' MontaSet opens a cursor of lotações joined to their supplement rows and loads the first row into
''' the same fields the properties expose; LeProximo then walks it row by row. Salva must follow
''' BuscaChave, whose stored result decides between INSERT and UPDATE. Outcomes are reported through
''' Retorno: 0 success, 1 no data, 2 error.
''' </summary>
Friend Class o76PlanoCapSuplementar
    Implements System.IDisposable

    ''' <summary>
    ''' Set by BuscaChave and read by Salva: True when the full key, lotação included, already has a
    ''' row.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' True only after a BuscaChave that completed without error; Salva refuses to run while it is
    ''' False.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Cursor opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row into
    ''' the fields below, and disposal closes it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Result code of the last operation: 0 done, 1 nothing found or end of cursor, 2 error or
    ''' refused.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means BDClasse was never set, and fInicializado then blocks the data methods.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' Placed before the table name only in Exclui's DELETE.
    ''' </summary>
    Private mvarBDEsquema As String = ""

    Private mspcCodEmpresa As String = ""
    Private mspcCodPlanoCapacitacao As String = ""
    Private mspcVersao As Short
    Private mspcRevisao As Short
    Private mspcVersaoSuplem As Short
    Private mspcCodLotacao As String = ""
    Private mspcValorSuplementar As Double
    ''' <summary>
    ''' Upper bound of the inclusive lotação range that MontaSet applies in mode 1; CodLotacao is
    ''' the lower bound.
    ''' </summary>
    Private mspcCodLotFinal As String = ""
    ''' <summary>
    ''' Filled only by sMoveDados from lotDenominacao, so it is empty until MontaSet finds a row.
    ''' </summary>
    Private mspcDenomLotacao As String = ""
    Private msuhStatus As Short

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mspcCodEmpresa
        End Get
        Set(ByVal Value As String)
            mspcCodEmpresa = Value
        End Set
    End Property
    Public Property CodPlanoCapacitacao() As String
        Get
            CodPlanoCapacitacao = mspcCodPlanoCapacitacao
        End Get
        Set(ByVal Value As String)
            mspcCodPlanoCapacitacao = Value
        End Set
    End Property

    Public Property Versao() As Short
        Get
            Versao = mspcVersao
        End Get
        Set(ByVal Value As Short)
            mspcVersao = Value
        End Set
    End Property

    Public Property Revisao() As Short
        Get
            Revisao = mspcRevisao
        End Get
        Set(ByVal Value As Short)
            mspcRevisao = Value
        End Set
    End Property

    Public Property VersaoSuplementacao() As Short
        Get
            VersaoSuplementacao = mspcVersaoSuplem
        End Get
        Set(ByVal Value As Short)
            mspcVersaoSuplem = Value
        End Set
    End Property

    Public Property CodLotacao() As String
        Get
            CodLotacao = mspcCodLotacao
        End Get
        Set(ByVal Value As String)
            mspcCodLotacao = Value
        End Set
    End Property
    Public Property ValorSuplementar() As Double
        Get
            ValorSuplementar = mspcValorSuplementar
        End Get
        Set(ByVal Value As Double)
            mspcValorSuplementar = Value
        End Set
    End Property
    Public WriteOnly Property CodLotacaoFinal() As String
        Set(ByVal Value As String)
            mspcCodLotFinal = Value
        End Set
    End Property
    Public Property Status() As Short
        Get
            Status = msuhStatus
        End Get
        Set(ByVal Value As Short)
            msuhStatus = Value
        End Set
    End Property
    Public ReadOnly Property DenomLotacao() As String
        Get
            DenomLotacao = mspcDenomLotacao
        End Get
    End Property
    ''' <summary>
    ''' Setting the connection also sets mvarTotalSet to True.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mvarCn
        End Get
        Set(ByVal pcn As ADODB.Connection)
            mvarCn = pcn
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

    Public WriteOnly Property BDClasse() As Short
        Set(ByVal iTipoBD As Short)
            mvarTipoBanco = iTipoBD
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    ''' <summary>
    ''' pModo 1 limits the read to lotações from CodLotacao to CodLotacaoFinal; any other value
    ''' reads every lotação of the company. On success the first row is already loaded into the
    ''' properties and LeProximo gives the rest.
    ''' </summary>
    Public Sub MontaSet(ByVal pModo As Short)
        On Error GoTo MontaSet_err

        Dim sSQL As String = ""

        If Not fInicializado Then
            mvarRetorno = 2
            Exit Sub
        End If

        ' Drops the previous cursor first, so if this query fails LeProximo finds Nothing and
        ' reports 1 instead of stepping through stale rows.
        mvarDset = Nothing

        ' The LEFT JOIN keeps lotações that have no supplement row; the "IS NULL" alternatives in
        ' the WHERE clause let those unmatched rows through next to the rows of the requested plan
        ' and versions.
        sSQL = "SELECT lotCodLotacao,lotDenominacao,PCS.*"
        sSQL = sSQL & " FROM (LOTACAO LT LEFT JOIN TRN_PLANOCAP_SUPLEMENTO PCS"
        ' The @, $[ and % markers are not plain SQL; they are left for CR77Lib.oSQL.CR_Traduz, and
        ' only the SQL it generates is executed.
        sSQL = sSQL & " ON LT.lotCodLotacao=PCS.spcCodLotacao@)"

        sSQL = sSQL & " WHERE (LT.lotCodEmpresa =$[" & CR77Lib.P_EmpLotac & "] OR LT.lotCodEmpresa IS NULL)"
        sSQL = sSQL & " AND (PCS.spcCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "' OR PCS.spcCodEmpresa IS NULL)"
        sSQL = sSQL & " AND (PCS.spcCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "' OR PCS.spcCodPlanoCapacitacao IS NULL)"
        sSQL = sSQL & " AND (PCS.spcVersao = %" & mspcVersao & " OR PCS.spcVersao IS NULL)"
        sSQL = sSQL & " AND (PCS.spcRevisao = %" & mspcRevisao & " OR PCS.spcRevisao IS NULL)"
        sSQL = sSQL & " AND (PCS.spcVersaoSuplementacao =%" & mspcVersaoSuplem & " OR PCS.spcVersaoSuplementacao IS NULL)"

        If pModo = 1 Then
            ' The range compares strings, so with "0100" and "0199" a code such as "0150" is
            ' included; both ends are inclusive.
            sSQL = sSQL & " AND LT.lotCodLotacao >='" & fTextoSQL(mspcCodLotacao)
            sSQL = sSQL & "' AND LT.lotCodLotacao <='" & fTextoSQL(mspcCodLotFinal) & "'"
        End If

        ' Ordering by lotação code gives LeProximo a stable walk order.
        sSQL = sSQL & " ORDER BY LT.lotCodLotacao"

        With CR77Lib.oSQL
            ' When translation fails, the error shows the generated SQL, and Retorno 2 is set
            ' without touching the database.
            If .CR_Traduz(sSQL, False) = True Then
                mvarDset = mvarCn.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mvarRetorno = 2
                Exit Sub
            End If
        End With

        ' An empty result gives Retorno 1, and the properties keep the values the caller set.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub

MontaSet_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub


    ''' <summary>
    ''' Returns the suhStatus of the header that matches the full key including the supplement
    ''' version. It also returns 0 when the object is not initialized, when no header exists or when
    ''' the query fails, so those cases look the same as a stored status of 0.
    ''' </summary>
    Public Function GetHeaderStatus() As Short
        On Error GoTo GetHeaderStatus_err

        Dim dSet As ADODB.Recordset
        Dim sSQL As String

        sSQL = ""
        GetHeaderStatus = 0

        If Not fInicializado Then
            Exit Function
        End If

        sSQL = "SELECT suhStatus FROM TRN_PLANOCAP_SUPLVERSAO"
        sSQL = sSQL & " WHERE suhCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
        sSQL = sSQL & " AND suhCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
        sSQL = sSQL & " AND suhVersaoPlano = " & mspcVersao
        sSQL = sSQL & " AND suhRevisaoPlano = " & mspcRevisao
        sSQL = sSQL & " AND suhVersaoSuplementacao = " & mspcVersaoSuplem

        dSet = mvarCn.Execute(sSQL, , 0)

        If Not dSet.EOF Then
            GetHeaderStatus = dSet.Fields("suhStatus").Value
        End If

GetHeaderStatus_exit:
        dSet = Nothing
        Exit Function

GetHeaderStatus_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: GetHeaderStatus", 0)
        Resume GetHeaderStatus_exit
    End Function

    ''' <summary>
    ''' Fills the combo with the supplement version numbers of the current plan version and
    ''' revision, newest first. Items are appended to whatever the combo already holds, so the
    ''' caller clears it first if needed. With pFechadas True, only headers whose status is 1 are
    ''' listed.
    ''' </summary>
    Public Sub GetNroVersoes(ByRef pCbVer As VBLibrary.VB6ComboBox, Optional ByVal pFechadas As Boolean = False)
        On Error GoTo GetNroVersoes_err

        Dim dSet As ADODB.Recordset
        Dim sSQL As String
        sSQL = ""
        If Not fInicializado Then
            Exit Sub
        End If

        sSQL = "SELECT suhVersaoSuplementacao,suhStatus"
        sSQL = sSQL & " FROM TRN_PLANOCAP_SUPLVERSAO"
        sSQL = sSQL & " WHERE suhCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
        sSQL = sSQL & " AND suhCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
        sSQL = sSQL & " AND suhVersaoPlano = " & mspcVersao
        sSQL = sSQL & " AND suhRevisaoPlano = " & mspcRevisao

        If pFechadas Then
            sSQL = sSQL & " AND suhStatus = 1"
        End If
        sSQL = sSQL & " ORDER BY suhVersaoSuplementacao DESC"

        dSet = mvarCn.Execute(sSQL, , 0)

        If dSet.EOF Then
            ' Nothing found: the selection is cleared and the list is left unchanged.
            pCbVer.ListIndex = -1
            GoTo GetNroVersoes_exit
        End If

        Do While Not dSet.EOF
            ' The "0#" format pads to two digits, so version 3 appears as "03".
            pCbVer.AddItem(VBLibrary.VB6Methods.Format6(dSet.Fields("suhVersaoSuplementacao").Value, "0#", 0, 0), -1)
            dSet.MoveNext()
            ' Yields to the message loop between rows so the form stays responsive while the combo
            ' is filled.
            VBLibrary.VB6Methods.DoEvents6()
        Loop

GetNroVersoes_exit:
        dSet = Nothing
        Exit Sub

GetNroVersoes_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: GetNroVersoes", 0)
        Resume GetNroVersoes_exit
    End Sub

    ''' <summary>
    ''' Gives the next free supplement version for the current plan version and revision as the
    ''' highest existing value plus one; for example, stored versions 1, 2 and 4 give 5. It returns
    ''' -1 on a query error and 0 when the object is not initialized.
    ''' </summary>
    Public Function GetProxVersao() As Short
        On Error GoTo GetProxVersao_err

        Dim dSet As ADODB.Recordset
        Dim sSQL As String
        sSQL = ""
        If Not fInicializado Then
            Exit Function
        End If

        sSQL = "SELECT Max(suhVersaoSuplementacao) As VER"
        sSQL = sSQL & " FROM TRN_PLANOCAP_SUPLVERSAO"
        sSQL = sSQL & " WHERE suhCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
        sSQL = sSQL & " AND suhCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
        sSQL = sSQL & " AND suhVersaoPlano = " & mspcVersao
        sSQL = sSQL & " AND suhRevisaoPlano = " & mspcRevisao

        dSet = mvarCn.Execute(sSQL, , 0)
        ' An aggregate query normally returns one row even when no header matches, with a null
        ' VER, so the IsDBNull branch is the usual way to reach 1 on a first version.
        If dSet.EOF Then
            GetProxVersao = 1
        ElseIf IsDBNull(dSet.Fields("VER").Value) Then
            GetProxVersao = 1
        Else
            GetProxVersao = dSet.Fields("VER").Value + 1
        End If

GetProxVersao_exit:
        dSet = Nothing
        Exit Function

GetProxVersao_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: GetProxVersao", 0)
        GetProxVersao = -1
        Resume GetProxVersao_exit
    End Function

    ''' <summary>
    ''' Copies every supplement row of version pVerAnt into the version held in VersaoSuplementacao,
    ''' keeping company, plan, version, revision, lotação and amount. The target version must be set
    ''' before the call. Retorno is 1 when pVerAnt has no rows.
    ''' </summary>
    Public Sub InicializaNovaVersao(ByVal pVerAnt As Short)
        On Error GoTo InicializaNovaVersao_err

        Dim dSet As ADODB.Recordset
        Dim sSQL As String
        sSQL = ""
        If Not fInicializado Then
            mvarRetorno = 2
            Exit Sub
        End If

        sSQL = "SELECT * FROM TRN_PLANOCAP_SUPLEMENTO"
        sSQL = sSQL & " WHERE spcCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
        sSQL = sSQL & " AND spcCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
        sSQL = sSQL & " AND spcVersao = " & mspcVersao
        sSQL = sSQL & " AND spcRevisao = " & mspcRevisao
        sSQL = sSQL & " AND spcVersaoSuplementacao=" & pVerAnt

        dSet = mvarCn.Execute(sSQL, , 0)
        If dSet.EOF Then
            mvarRetorno = 1
            GoTo InicializaNovaVersao_exit
        Else
            Do While Not dSet.EOF
                VBLibrary.VB6Methods.DoEvents6()

                ' Each row is inserted by its own statement; if one fails, the rows already copied
                ' stay in the table and Retorno becomes 2.
                sSQL = "INSERT INTO TRN_PLANOCAP_SUPLEMENTO("
                sSQL = sSQL & "spcCodEmpresa,"
                sSQL = sSQL & "spcCodPlanoCapacitacao,"
                sSQL = sSQL & "spcVersao,"
                sSQL = sSQL & "spcRevisao,"
                sSQL = sSQL & "spcVersaoSuplementacao,"
                sSQL = sSQL & "spcCodLotacao,"
                sSQL = sSQL & "spcValorSuplementar)"
                sSQL = sSQL & " VALUES ("

                sSQL = sSQL & "'" & fTextoSQL(dSet.Fields("spcCodEmpresa").Value & "") & "',"
                sSQL = sSQL & "'" & fTextoSQL(dSet.Fields("spcCodPlanoCapacitacao").Value & "") & "',"
                sSQL = sSQL & dSet.Fields("spcVersao").Value & ","
                sSQL = sSQL & dSet.Fields("spcRevisao").Value & ","
                ' Only the supplement version changes; every other column is taken from the source
                ' row.
                sSQL = sSQL & mspcVersaoSuplem & ","
                sSQL = sSQL & "'" & fTextoSQL(dSet.Fields("spcCodLotacao").Value & "") & "',"
                ' The stored amount passes through CR_DesformatVlr before it is put into the SQL
                ' text, the same conversion Salva uses.
                sSQL = sSQL & CR77Lib.oLib.CR_DesformatVlr(dSet.Fields("spcValorSuplementar").Value) & ")"

                Call mvarCn.Execute(sSQL)

                dSet.MoveNext()
            Loop
        End If

        mvarRetorno = 0
InicializaNovaVersao_exit:
        dSet = Nothing
        Exit Sub

InicializaNovaVersao_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: InicializaNovaVersao", 0)
        mvarRetorno = 2
        Resume InicializaNovaVersao_exit
    End Sub

    ''' <summary>
    ''' Writes the header for the full key, with pModo 1 to insert and any other value to update. An
    ''' insert on an existing header raises message 15, and an update on a missing one raises
    ''' message 45; both set Retorno 2. fInicializado is not called here, so BDConexao must already
    ''' be set.
    ''' </summary>
    Public Sub SalvaHeader(ByVal pModo As Short)
        On Error GoTo SalvaHeader_err

        Dim sSQL As String
        Dim sModo As Short

        sSQL = "SELECT * FROM TRN_PLANOCAP_SUPLVERSAO"
        sSQL = sSQL & " WHERE suhCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
        sSQL = sSQL & " AND suhCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
        sSQL = sSQL & " AND suhVersaoPlano = " & mspcVersao
        sSQL = sSQL & " AND suhRevisaoPlano = " & mspcRevisao
        sSQL = sSQL & " AND suhVersaoSuplementacao = " & mspcVersaoSuplem

        If mvarCn.Execute(sSQL, , 0).EOF Then
            If pModo = 1 Then
                sModo = 1
            Else
                Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: SalvaHeader", 1)
                mvarRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: SalvaHeader", 1)
                mvarRetorno = 2
                Exit Sub
            Else
                sModo = 0
            End If
        End If

        If sModo = 1 Then
            sSQL = "INSERT INTO TRN_PLANOCAP_SUPLVERSAO("
            sSQL = sSQL & "suhCodEmpresa,"
            sSQL = sSQL & "suhCodPlanoCapacitacao,"
            sSQL = sSQL & "suhVersaoPlano,"
            sSQL = sSQL & "suhRevisaoPlano,"
            sSQL = sSQL & "suhVersaoSuplementacao,"
            sSQL = sSQL & "suhStatus)"
            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & "'" & fTextoSQL(mspcCodEmpresa) & "',"
            sSQL = sSQL & "'" & fTextoSQL(mspcCodPlanoCapacitacao) & "',"
            sSQL = sSQL & mspcVersao & ","
            sSQL = sSQL & mspcRevisao & ","
            sSQL = sSQL & mspcVersaoSuplem & ","
            sSQL = sSQL & msuhStatus & ")"
        Else

            ' An update changes only suhStatus; the key columns identify the row and stay
            ' unchanged.
            sSQL = "UPDATE TRN_PLANOCAP_SUPLVERSAO SET "
            sSQL = sSQL & "suhStatus = " & msuhStatus

            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " suhCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
            sSQL = sSQL & " AND suhCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
            sSQL = sSQL & " AND suhVersaoPlano = " & mspcVersao
            sSQL = sSQL & " AND suhRevisaoPlano = " & mspcRevisao
            sSQL = sSQL & " AND suhVersaoSuplementacao = " & mspcVersaoSuplem
        End If

        Call mvarCn.Execute(sSQL)

        mvarRetorno = 0
SalvaHeader_exit:
        Exit Sub

SalvaHeader_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: SalvaHeader", 0)
        mvarRetorno = 2
        Resume SalvaHeader_exit
    End Sub

    ''' <summary>
    ''' Checks whether a supplement row exists for the full key including lotação, and stores the
    ''' answer for Salva. After an error mvarBuscaChave is False, so Salva refuses until a lookup
    ''' succeeds.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        On Error GoTo BuscaChave_err

        Dim sSQL As String
        sSQL = ""
        BuscaChave = False

        If Not fInicializado Then
            Exit Function
        End If

        sSQL = "SELECT * FROM TRN_PLANOCAP_SUPLEMENTO"
        sSQL = sSQL & " WHERE spcCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
        sSQL = sSQL & " AND spcCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
        sSQL = sSQL & " AND spcVersao = " & mspcVersao
        sSQL = sSQL & " AND spcRevisao = " & mspcRevisao
        sSQL = sSQL & " AND spcCodLotacao ='" & fTextoSQL(mspcCodLotacao) & "'"
        sSQL = sSQL & " AND spcVersaoSuplementacao=" & mspcVersaoSuplem

        If mvarCn.Execute(sSQL, , 0).EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
BuscaChave_exit:
        Exit Function

BuscaChave_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mvarBuscaChave = False
        BuscaChave = False
        Resume BuscaChave_exit
    End Function

    ''' <summary>
    ''' Saves the amount for the full key using the result of the last BuscaChave. pModo 1 only
    ''' inserts and -1 inserts or updates, so it works as an upsert; any other value only updates.
    ''' For example, -1 on an existing row updates it, while 1 on the same row raises message 15.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Salva_err

        Dim sSQL As String
        Dim sModo As Short

        sSQL = ""
        ' Without a prior successful BuscaChave there is no existence answer, so message 1024 is
        ' raised.
        If Not mvarBuscaChave Then
            Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        ' The flags are not reset after saving, so repeated calls reuse the same lookup result
        ' until BuscaChave runs again.
        If Not mvarChaveExiste Then
            If (pModo = 1) Or (pModo = -1) Then
                sModo = 1
            Else
                Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                Exit Sub
            Else
                sModo = 0
            End If
        End If

        If sModo = 1 Then
            sSQL = "INSERT INTO TRN_PLANOCAP_SUPLEMENTO("
            sSQL = sSQL & "spcCodEmpresa,"
            sSQL = sSQL & "spcCodPlanoCapacitacao,"
            sSQL = sSQL & "spcVersao,"
            sSQL = sSQL & "spcRevisao,"
            sSQL = sSQL & "spcVersaoSuplementacao,"
            sSQL = sSQL & "spcCodLotacao,"
            sSQL = sSQL & "spcValorSuplementar)"
            sSQL = sSQL & " VALUES ("

            sSQL = sSQL & "'" & fTextoSQL(mspcCodEmpresa) & "',"
            sSQL = sSQL & "'" & fTextoSQL(mspcCodPlanoCapacitacao) & "',"
            sSQL = sSQL & mspcVersao & ","
            sSQL = sSQL & mspcRevisao & ","
            sSQL = sSQL & mspcVersaoSuplem & ","
            ' Here the lotação goes through CR_fCheckTexto, while the other text columns in this
            ' class go through fTextoSQL.
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mspcCodLotacao) & "',"
            sSQL = sSQL & CR77Lib.oLib.CR_DesformatVlr(mspcValorSuplementar) & ")"
        Else

            ' An update rewrites only spcValorSuplementar; the key columns decide which row is
            ' changed.
            sSQL = "UPDATE TRN_PLANOCAP_SUPLEMENTO"
            sSQL = sSQL & " SET spcValorSuplementar = " & CR77Lib.oLib.CR_DesformatVlr(mspcValorSuplementar)

            sSQL = sSQL & " WHERE spcCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
            sSQL = sSQL & " AND spcCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
            sSQL = sSQL & " AND spcVersao = " & mspcVersao
            sSQL = sSQL & " AND spcRevisao = " & mspcRevisao
            sSQL = sSQL & " AND spcCodLotacao ='" & fTextoSQL(mspcCodLotacao) & "'"
            sSQL = sSQL & " AND spcVersaoSuplementacao=" & mspcVersaoSuplem
        End If

        Call mvarCn.Execute(sSQL)

        mvarRetorno = 0
Salva_exit:
        Exit Sub

Salva_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2
        Resume Salva_exit
    End Sub

    ''' <summary>
    ''' Copies the cursor's current row into the key and value fields, replacing the filter values
    ''' the caller set before MontaSet. For a lotação with no supplement row, the spc columns are
    ''' null and become "" or 0, while the lotação code still comes from the LOTACAO side.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo MoveDados_err

        If IsDBNull(mvarDset.Fields("spcCodEmpresa").Value) Then
            mspcCodEmpresa = ""
        Else
            mspcCodEmpresa = mvarDset.Fields("spcCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("spcCodPlanoCapacitacao").Value) Then
            mspcCodPlanoCapacitacao = ""
        Else
            mspcCodPlanoCapacitacao = mvarDset.Fields("spcCodPlanoCapacitacao").Value
        End If

        If IsDBNull(mvarDset.Fields("spcVersao").Value) Then
            mspcVersao = 0
        Else
            mspcVersao = mvarDset.Fields("spcVersao").Value
        End If

        If IsDBNull(mvarDset.Fields("spcRevisao").Value) Then
            mspcRevisao = 0
        Else
            mspcRevisao = mvarDset.Fields("spcRevisao").Value
        End If

        If IsDBNull(mvarDset.Fields("spcVersaoSuplementacao").Value) Then
            mspcVersaoSuplem = 0
        Else
            mspcVersaoSuplem = mvarDset.Fields("spcVersaoSuplementacao").Value
        End If

        If IsDBNull(mvarDset.Fields("lotCodLotacao").Value) Then
            mspcCodLotacao = ""
        Else
            ' The code is read from lotCodLotacao rather than spcCodLotacao, so lotações without a
            ' supplement row still report their code.
            mspcCodLotacao = mvarDset.Fields("lotCodLotacao").Value
        End If

        If IsDBNull(mvarDset.Fields("spcValorSuplementar").Value) Then
            mspcValorSuplementar = 0
        Else
            ' A non-null amount passes through CR_fFormataValor before it is stored in the Double
            ' field.
            mspcValorSuplementar = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("spcValorSuplementar").Value)
        End If

        ' lotDenominacao is read without a null check; if it is null the resulting error is caught
        ' and Retorno becomes 2.
        mspcDenomLotacao = mvarDset.Fields("lotDenominacao").Value

        mvarRetorno = 0

        Exit Sub

MoveDados_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes the single supplement row that matches the full key including lotação. Retorno is 0
    ''' even when no row matched, because a DELETE that affects no rows does not raise an error.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Exclui_err

        Dim sSQL As String
        sSQL = ""

        If Not fInicializado Then
            mvarRetorno = 2
            Exit Sub
        End If

        sSQL = "DELETE FROM " & mvarBDEsquema & "TRN_PLANOCAP_SUPLEMENTO"
        sSQL = sSQL & " WHERE "

        sSQL = sSQL & " spcCodEmpresa ='" & fTextoSQL(mspcCodEmpresa) & "'"
        sSQL = sSQL & " AND spcCodPlanoCapacitacao ='" & fTextoSQL(mspcCodPlanoCapacitacao) & "'"
        sSQL = sSQL & " AND spcVersao = " & mspcVersao
        sSQL = sSQL & " AND spcRevisao = " & mspcRevisao
        sSQL = sSQL & " AND spcCodLotacao ='" & fTextoSQL(mspcCodLotacao) & "'"
        sSQL = sSQL & " AND spcVersaoSuplementacao=" & mspcVersaoSuplem

        Call mvarCn.Execute(sSQL)

        mvarRetorno = 0

        Exit Sub

Exclui_err:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Moves to the next row of the MontaSet cursor and loads it. Retorno is 1 when there is no
    ''' cursor or the end is reached; otherwise sMoveDados sets 0 or 2. Runtime errors are ignored
    ''' here, so one raised by MoveNext does not stop the call.
    ''' </summary>
    Public Sub LeProximo()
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

    ''' <summary>
    ''' Returns True only when a connection is set and BDClasse has been given a value; otherwise it
    ''' shows message 1002 or 1020 and returns False.
    ''' </summary>
    Private Function fInicializado() As Boolean
        fInicializado = False
        If (mvarCn Is Nothing) Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "o76PlanoCapSuplementar", 1)
        ElseIf mvarTipoBanco = -1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "o76PlanoCapSuplementar", 1)
        Else
            fInicializado = True
        End If
    End Function

    ''' <summary>
    ''' Doubles single quotes so text can sit inside a SQL string literal; for example O'Neil
    ''' becomes O''Neil.
    ''' </summary>
    Private Function fTextoSQL(ByVal pTexto As String) As String
        fTextoSQL = Replace(pTexto, "'", "''")
    End Function

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the cursor left by MontaSet; errors are ignored so that a cursor that is already
    ''' closed or broken does not stop disposal.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Releases the cursor through Class_Terminate_VB6 and suppresses finalization, since the class
    ''' defines no finalizer of its own.
    ''' </summary>
    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is ignored; both paths run the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

''' <summary>
''' Maps rows of TRN_AVALREACAO_COMENTARIO to properties, keyed by CodEmpresa, CodCurso, CodEvento,
''' CodFicha and NroComentario, with Comentario as the only data column. The caller sets BD and
''' TipoBanco, fills the key properties, then calls MontaSet to open a recordset and LeProximo to
''' walk it, BuscaChave followed by Salva to insert or update, or Exclui to delete. Each loaded row
''' is copied back into the properties by sMoveDados, so the key properties change as the caller
''' reads. Outcomes come back through Retorno rather than exceptions, and runtime errors are passed
''' to CR_TrataErros. SQL is built by string concatenation, with key text quoted through fTextoSql.
''' </summary>
Friend Class oARFichaComents
    Implements IDisposable

    ''' <summary>
    ''' Set only by BuscaChave; Salva refuses to run until mvarBuscaChave is True and picks insert
    ''' or update from mvarChaveExiste. Neither flag is tied to the key values, so changing a key
    ''' property after BuscaChave leaves them describing the old key.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status of the last operation: 0 success, 1 no row or end of set, 2 missing setup or runtime
    ''' error, and 15 or 45 for the insert/update mismatches rejected in Salva.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet mode 0 returns every comment of the key ordered by number instead of the
    ''' single NroComentario.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not set; MontaSet, BuscaChave, ProximoRegistro and CalcNroRegs stop with a message
    ''' while it is -1.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    Private marcCodEmpresa As String = ""
    Private marcCodCurso As String = ""
    Private marcCodEvento As String = ""
    Private marcCodFicha As String = ""
    Private marcNroComentario As Short
    Private marcComentario As String = ""
    ''' <summary>
    ''' Kept as Object and turned into text with CStr only in MontaSet's non-zero mode, where
    ''' CR_FormatData formats them for the database type.
    ''' </summary>
    Private marcDataInicio As Object
    Private marcDataFim As Object

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = marcCodEmpresa
        End Get
        Set(ByVal pCodEmpresa As String)
            marcCodEmpresa = pCodEmpresa
        End Set
    End Property

    Public Property CodCurso() As String
        Get
            CodCurso = marcCodCurso
        End Get
        Set(ByVal pCodCurso As String)
            marcCodCurso = pCodCurso
        End Set
    End Property

    Public Property CodEvento() As String
        Get
            CodEvento = marcCodEvento
        End Get
        Set(ByVal pCodEvento As String)
            marcCodEvento = pCodEvento
        End Set
    End Property

    Public Property CodFicha() As String
        Get
            CodFicha = marcCodFicha
        End Get
        Set(ByVal pCodFicha As String)
            marcCodFicha = pCodFicha
        End Set
    End Property

    Public Property NroComentario() As Short
        Get
            NroComentario = marcNroComentario
        End Get
        Set(ByVal pNroComentario As Short)
            marcNroComentario = pNroComentario
        End Set
    End Property

    Public Property Comentario() As String
        Get
            Comentario = marcComentario
        End Get
        Set(ByVal pComentario As String)
            marcComentario = pComentario
        End Set
    End Property

    Public WriteOnly Property DataInicio() As Object
        Set(ByVal pDataInicio As Object)
            marcDataInicio = pDataInicio
        End Set
    End Property

    Public WriteOnly Property DataFim() As Object
        Set(ByVal pDataFim As Object)
            marcDataFim = pDataFim
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vData As ADODB.Connection)
            ' Assigning the connection also turns TotalSet on, so a caller that wants one comment
            ' in MontaSet mode 0 must set TotalSet to False after setting BD.
            mvarCn = vData
            ' quando passar o banco para o objeto, automaticamente
            ' o total de campos e setado
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal vData As Boolean)
            mvarTotalSet = vData
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal vData As Short)
            mvarTipoBanco = vData
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal vData As Short)
            mvarOrdemSet = vData
        End Set
    End Property

    ' duplica as aspas simples de um valor texto usado no sql
    Private Function fTextoSql(ByVal pValor As String) As String
        ' Doubling quotes keeps a value inside its SQL literal, e.g. it's becomes it''s, giving
        ' 'it''s' in the statement.
        fTextoSql = Replace(pValor, "'", "''")
    End Function

    ''' <summary>
    ''' Opens the recordset kept in mvarDset and loads its first row into the properties, or sets
    ''' Retorno to 1 when it is empty. pModo 0 filters by the full key; any other value selects the
    ''' company and course comments whose event has a date in TRN_EVENTO_DATA between DataInicio and
    ''' DataFim, ignoring CodEvento and CodFicha.
    ''' </summary>
    Public Sub MontaSet(ByVal pModo As Short)

        Dim mSTpar As String


        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oARFichaComents:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARFichaComents:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' se o set estiver aberto, fecha
        If Not mvarDset Is Nothing Then
            ' A previous set is closed first so that calling MontaSet again does not leave the old
            ' recordset open.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        mSTpar = "SELECT * FROM TRN_AVALREACAO_COMENTARIO"
        mSTpar = mSTpar & " WHERE "
        mSTpar = mSTpar & " arcCodEmpresa ='" & fTextoSql(marcCodEmpresa) & "'"

        If pModo = 0 Then
            mSTpar = mSTpar & " AND arcCodCurso ='" & fTextoSql(marcCodCurso) & "'"
            mSTpar = mSTpar & " AND arcCodEvento ='" & fTextoSql(marcCodEvento) & "'"
            mSTpar = mSTpar & " AND arcCodFicha ='" & fTextoSql(marcCodFicha) & "'"

            ' With TotalSet on, NroComentario is left out of the filter and rows come in number
            ' order for LeProximo.
            If Not mvarTotalSet Then
                mSTpar = mSTpar & " AND arcNroComentario = " & CStr(marcNroComentario)
            Else
                mSTpar = mSTpar & " ORDER BY arcNroComentario ASC "
            End If
        Else
            '* * * Conjunto de registros para LE PRIMEIRO/LE PROXIMO
            mSTpar = mSTpar & " AND arcCodCurso ='" & fTextoSql(marcCodCurso) & "'"
            ' The event filter is a subquery, so an event counts when any of its dates falls in
            ' the range, bounds included by BETWEEN.
            mSTpar = mSTpar & " AND arcCodEvento IN"
            mSTpar = mSTpar & " (SELECT edtCodEvento FROM TRN_EVENTO_DATA"
            mSTpar = mSTpar & "  WHERE edtCodEmpresa='" & fTextoSql(marcCodEmpresa) & "'"
            mSTpar = mSTpar & "  AND edtCodCurso='" & fTextoSql(marcCodCurso) & "'"
            mSTpar = mSTpar & "  AND edtData BETWEEN " & CR77Lib.oLib.CR_FormatData(CStr(marcDataInicio), mvarTipoBanco)
            mSTpar = mSTpar & "  AND " & CR77Lib.oLib.CR_FormatData(CStr(marcDataFim), mvarTipoBanco) & ")"
            mSTpar = mSTpar & " ORDER BY arcNroComentario ASC "
        End If

        ' The recordset stays open after this method returns; LeProximo moves through it and
        ' Class_Terminate_VB6 closes it.
        mvarDset = mvarCn.Execute(mSTpar, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")

        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Checks whether a row with the full five-part key exists, records the answer for Salva, and
    ''' returns it. If BD was never set, Execute raises an error and the handler returns False with
    ''' the search flag cleared.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim mRsBusca As ADODB.Recordset
        Dim mSTpar As String

        'Verifica se as F1s estão corretas
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARFichaComents:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        ' monta o sql
        mSTpar = "SELECT * FROM TRN_AVALREACAO_COMENTARIO"
        mSTpar = mSTpar & " WHERE "
        mSTpar = mSTpar & " arcCodEmpresa ='" & fTextoSql(marcCodEmpresa) & "'"
        mSTpar = mSTpar & " AND arcCodCurso ='" & fTextoSql(marcCodCurso) & "'"
        mSTpar = mSTpar & " AND arcCodEvento ='" & fTextoSql(marcCodEvento) & "'"
        mSTpar = mSTpar & " AND arcCodFicha ='" & fTextoSql(marcCodFicha) & "'"
        mSTpar = mSTpar & " AND arcNroComentario = " & CStr(marcNroComentario)

        mRsBusca = mvarCn.Execute(mSTpar, , 0)

        If mRsBusca.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Marked only after a successful query, so a failed search keeps Salva blocked.
        mvarBuscaChave = True
RetornoCL:
        If Not mRsBusca Is Nothing Then mRsBusca.Close()
        mRsBusca = Nothing
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume RetornoCL
    End Function

    ''' <summary>
    ''' Returns the next free comment number for the key without the number itself: one more than
    ''' the current maximum, 1 when there are no rows, and -1 after an error.
    ''' </summary>
    Public Function ProximoRegistro() As Short

        Dim mRsNum As ADODB.Recordset
        Dim mSTpar As String

        'Verifica se as F1s estão corretas
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        ' monta o sql
        mSTpar = "SELECT Max(arcNroComentario) as M "
        mSTpar = mSTpar & " FROM TRN_AVALREACAO_COMENTARIO"
        mSTpar = mSTpar & " WHERE "
        mSTpar = mSTpar & " arcCodEmpresa ='" & fTextoSql(marcCodEmpresa) & "'"
        mSTpar = mSTpar & " AND arcCodCurso ='" & fTextoSql(marcCodCurso) & "'"
        mSTpar = mSTpar & " AND arcCodEvento ='" & fTextoSql(marcCodEvento) & "'"
        mSTpar = mSTpar & " AND arcCodFicha ='" & fTextoSql(marcCodFicha) & "'"

        mRsNum = mvarCn.Execute(mSTpar, , 0)

        If mRsNum.EOF Then
            ProximoRegistro = 1
        Else
            If IsDBNull(mRsNum.Fields("M").Value) Then
                ProximoRegistro = 1
            Else
                ' If the largest number is 4 this returns 5. A maximum of 32767 makes CShort
                ' overflow, which the handler turns into -1.
                ProximoRegistro = CShort(mRsNum.Fields("M").Value + 1)
            End If
        End If

RetornoCL:
        If Not mRsNum Is Nothing Then mRsNum.Close()
        mRsNum = Nothing

        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")

        ProximoRegistro = -1
        Resume RetornoCL
    End Function

    ''' <summary>
    ''' Inserts when pModo is 1 and updates otherwise, after checking the result of the last
    ''' BuscaChave. Comentario goes through CR_fCheckTexto while the key values go through
    ''' fTextoSql.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mSTpar As String
        Dim i As Short

        ' força o BuscaChave ser chamado antes
        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("oARFichaComents:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo Trata_Erro

        ' verifica se a operação é válida
        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                i = 0
            End If
        Else
            If pModo = 1 Then
                i = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        End If

        If i = 1 Then
            ' insert
            ' monta a coluna e as tabelas do insert
            mSTpar = "INSERT INTO TRN_AVALREACAO_COMENTARIO("
            mSTpar = mSTpar & "arcCodEmpresa,"
            mSTpar = mSTpar & "arcCodCurso,"
            mSTpar = mSTpar & "arcCodEvento,"
            mSTpar = mSTpar & "arcCodFicha,"
            mSTpar = mSTpar & "arcNroComentario,"
            mSTpar = mSTpar & "arcComentario)"

            ' monta os valores
            mSTpar = mSTpar & " VALUES ("
            mSTpar = mSTpar & "'" & fTextoSql(marcCodEmpresa) & "',"
            mSTpar = mSTpar & "'" & fTextoSql(marcCodCurso) & "',"
            mSTpar = mSTpar & "'" & fTextoSql(marcCodEvento) & "',"
            mSTpar = mSTpar & "'" & fTextoSql(marcCodFicha) & "',"
            mSTpar = mSTpar & CStr(marcNroComentario) & ","
            mSTpar = mSTpar & "'" & CR77Lib.oLib.CR_fCheckTexto(marcComentario) & "')"
            ' monta o update
        Else
            mSTpar = "UPDATE TRN_AVALREACAO_COMENTARIO SET "
            mSTpar = mSTpar & "arcComentario ='" & CR77Lib.oLib.CR_fCheckTexto(marcComentario) & "'"
            mSTpar = mSTpar & " WHERE "
            mSTpar = mSTpar & " arcCodEmpresa ='" & fTextoSql(marcCodEmpresa) & "'"
            mSTpar = mSTpar & " AND arcCodCurso ='" & fTextoSql(marcCodCurso) & "'"
            mSTpar = mSTpar & " AND arcCodEvento ='" & fTextoSql(marcCodEvento) & "'"
            mSTpar = mSTpar & " AND arcCodFicha ='" & fTextoSql(marcCodFicha) & "'"
            mSTpar = mSTpar & " AND arcNroComentario = " & CStr(marcNroComentario)
        End If

        ' Success sets Retorno to 0; the BuscaChave flags are left as they were, so a later Salva
        ' uses the same answer.
        mvarCn.Execute(mSTpar)
        mvarRetorno = 0

RetornoCL:
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")

        mvarRetorno = 2
        Resume RetornoCL
    End Sub

    ''' <summary>
    ''' Returns a count read from a column named c; the TipoBanco guard exits with the default 0,
    ''' and any runtime error is reported and also yields 0.
    ''' </summary>
    Public Function CalcNroRegs() As Integer

        Dim mRs As ADODB.Recordset
        Dim mSTpar As String

        'Verifica se as F1s estão corretas
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARFichaComents:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: CalcNroRegs")
            Exit Function
        End If

        On Error GoTo Trata_Erro

        ' monta o sql
        mSTpar = ""

        mvarDset = mvarCn.Execute(mSTpar, , 0)

        If mRs.EOF Then
            CalcNroRegs = 0
        Else
            CalcNroRegs = mRs.Fields("c").Value
            CalcNroRegs = mRs.Fields("c").Value
        End If

RetornoCL:
        If Not mRs Is Nothing Then mRs.Close()
        mRs = Nothing
        Exit Function

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroRegs")

        CalcNroRegs = 0
        Resume RetornoCL
    End Function

    ''' <summary>
    ''' Copies the current row of mvarDset into the property fields, replacing NULL text with an
    ''' empty string and a NULL number with 0. Because the key fields are overwritten, after a
    ''' non-zero MontaSet the properties hold the event and form of the row just read.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Trata_Erro

        ' se o set não tiver nada
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("arcCodEmpresa").Value) Then
            marcCodEmpresa = ""
        Else
            marcCodEmpresa = mvarDset.Fields("arcCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("arcCodCurso").Value) Then
            marcCodCurso = ""
        Else
            marcCodCurso = mvarDset.Fields("arcCodCurso").Value
        End If
        If IsDBNull(mvarDset.Fields("arcCodEvento").Value) Then
            marcCodEvento = ""
        Else
            marcCodEvento = mvarDset.Fields("arcCodEvento").Value
        End If
        If IsDBNull(mvarDset.Fields("arcCodFicha").Value) Then
            marcCodFicha = ""
        Else
            marcCodFicha = mvarDset.Fields("arcCodFicha").Value
        End If
        If IsDBNull(mvarDset.Fields("arcNroComentario").Value) Then
            marcNroComentario = 0
        Else
            marcNroComentario = mvarDset.Fields("arcNroComentario").Value
        End If
        If IsDBNull(mvarDset.Fields("arcComentario").Value) Then
            marcComentario = ""
        Else
            marcComentario = mvarDset.Fields("arcComentario").Value
        End If

        mvarRetorno = 0

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Deletes the row with the full key; it needs no BuscaChave, and Retorno is 0 even when no row
    ''' matched.
    ''' </summary>
    Public Sub Exclui()

        Dim mSTpar As String

        On Error GoTo Trata_Erro

        mSTpar = "DELETE FROM TRN_AVALREACAO_COMENTARIO"
        mSTpar = mSTpar & " WHERE "
        mSTpar = mSTpar & " arcCodEmpresa ='" & fTextoSql(marcCodEmpresa) & "'"
        mSTpar = mSTpar & " AND arcCodCurso ='" & fTextoSql(marcCodCurso) & "'"
        mSTpar = mSTpar & " AND arcCodEvento ='" & fTextoSql(marcCodEvento) & "'"
        mSTpar = mSTpar & " AND arcCodFicha ='" & fTextoSql(marcCodFicha) & "'"
        mSTpar = mSTpar & " AND arcNroComentario = " & CStr(marcNroComentario)

        mvarCn.Execute(mSTpar)
        mvarRetorno = 0

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")

        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Advances mvarDset and loads the new row, setting Retorno to 1 at the end of the set or when
    ''' MontaSet never opened one.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors here are ignored instead of reported, so a failed move is only seen through EOF
        ' or an unchanged Retorno.
        On Error Resume Next

        ' verifica se já não chegou ao final do set
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes only the recordset; the connection given through BD is never closed here and stays
    ''' with the caller.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not mvarDset Is Nothing Then mvarDset.Close()

        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Runs the same cleanup when the object is collected without Dispose.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub


#Region "IDisposable Support"
    ''' <summary>
    ''' Closes the recordset now and stops the finalizer from repeating the cleanup; a second
    ''' Dispose is harmless because the recordset is already Nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class

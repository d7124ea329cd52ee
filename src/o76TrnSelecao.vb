' Reads, inserts, updates and deletes one row of TRN_IDENTIFICACAO, keyed by company code and
' identification code. The row's columns are held in private fields and exposed as properties. The
' caller assigns a connection through BD, sets the key properties and calls MontaSet, which runs a
' SELECT and copies the current row into the fields through sMoveDados; LeProximo moves the same
' recordset forward and copies again. Salva and Exclui build their own SQL from the fields and run
' it on the shared connection. Retorno reports each public operation: 0 for success, 1 when there
' is no row or the end is reached, 2 on error.
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class o76TrnSelecao
    Implements IDisposable

    '--> Variaveis locais para propriedades
    Private mvarCn As Connection = Nothing    'local copy
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo. sMoveDados reads its current row,
    ''' and Class_Terminate_VB6 closes it.
    ''' </summary>
    Private mvarDset As Recordset = Nothing    'local copy
    ''' <summary>
    ''' Result of the last operation: 0 for success, 1 for no row or end of recordset, 2 for an
    ''' error after it has been shown or handled.
    ''' </summary>
    Private mvarRetorno As Short   'local copy
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Database kind passed to CR_FormatDataEdit when Salva formats the date literal.
    ''' </summary>
    Private mvarTipoBanco As Short
    Private midtCodEmpresa As String = ""
    Private midtCodIdent As String = ""
    Private midtCodCurso As String = ""
    Private midtCodEvento As String = ""
    Private midtDescricao As String = ""
    ''' <summary>
    ''' Declared Object so it can hold either a database date or the empty string that sMoveDados
    ''' stores for a null column. Salva converts it with CStr before formatting.
    ''' </summary>
    Private midtDataIdent As Object
    Private midtOrigem As Short

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = midtCodEmpresa
        End Get
        Set(ByVal Value As String)
            midtCodEmpresa = Value
        End Set
    End Property

    Public Property CodIdent() As String
        Get
            CodIdent = midtCodIdent
        End Get
        Set(ByVal Value As String)
            midtCodIdent = Value
        End Set
    End Property

    Public Property CodCurso() As String
        Get
            CodCurso = midtCodCurso
        End Get
        Set(ByVal Value As String)
            midtCodCurso = Value
        End Set
    End Property

    Public Property CodEvento() As String
        Get
            CodEvento = midtCodEvento
        End Get
        Set(ByVal Value As String)
            midtCodEvento = Value
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Descricao = midtDescricao
        End Get
        Set(ByVal Value As String)
            midtDescricao = Value
        End Set
    End Property

    Public Property DataIdent() As Object
        Get
            DataIdent = midtDataIdent
        End Get
        Set(ByVal Value As Object)
            midtDataIdent = Value
        End Set
    End Property

    Public Property Origem() As Short
        Get
            Origem = midtOrigem
        End Get
        Set(ByVal Value As Short)
            midtOrigem = Value
        End Set
    End Property

    ''' <summary>
    ''' The connection is kept as given and is not closed by this class; Class_Terminate_VB6 closes
    ''' only the recordset.
    ''' </summary>
    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As Connection)
            mvarCn = Value
            ' Assigning a connection also sets mvarTotalSet to True, so a TotalSet value written
            ' before BD is overwritten.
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

    ''' <summary>
    ''' Loads the row for CodEmpresa and CodIdent. BD and both keys must be set first. On success
    ''' the fields hold the row and Retorno is 0, set by sMoveDados.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String

        On Error GoTo TrataErro

        ' Without a connection nothing is queried and Retorno is 2.
        If mvarCn Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        ' A recordset from an earlier call is released first. Checking State avoids calling Close
        ' on one that is already closed.
        If Not mvarDset Is Nothing AndAlso mvarDset.State <> ObjectStateEnum.adStateClosed Then mvarDset.Close()
        mvarDset = Nothing

        vSQL = "SELECT * FROM TRN_IDENTIFICACAO"
        ' Embedded quotes are doubled so the value stays inside the SQL literal; for example, a
        ' code X'1 is sent as 'X''1'.
        vSQL = vSQL & " WHERE idtCodEmpresa='" & Replace(midtCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND idtCodIdent='" & Replace(midtCodIdent, "'", "''") & "'"

        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' When no row matches, the fields keep their earlier values and Retorno is 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Writes the fields to the table: pModo 1 inserts and any other value updates. The key is
    ''' looked up first, so inserting an existing key or updating a missing one is reported as an
    ''' error with Retorno 2 and nothing is written.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim vInsert As Short
        Dim vRs As Recordset

        On Error GoTo TrataErro

        vSQL = "SELECT * FROM TRN_IDENTIFICACAO"
        vSQL = vSQL & " WHERE idtCodEmpresa='" & Replace(midtCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND idtCodIdent='" & Replace(midtCodIdent, "'", "''") & "'"

        ' The lookup uses its own recordset, so the one held by MontaSet and its position are left
        ' untouched.
        vRs = mvarCn.Execute(vSQL, , 0)

        If vRs.EOF Then
            If pModo = 1 Then
                vInsert = 1
            Else
                Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo TrataSaida
            End If
        Else
            If pModo <> 1 Then
                vInsert = 0
            Else
                Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo TrataSaida
            End If
        End If

        If vInsert = 1 Then
            vSQL = "INSERT INTO TRN_IDENTIFICACAO "
            vSQL = vSQL & "(idtCodEmpresa,idtCodIdent,idtCodCurso,idtCodEvento,"
            vSQL = vSQL & "idtDescricao,idtDataIdent,idtOrigem) VALUES ("
            vSQL = vSQL & "'" & Replace(midtCodEmpresa, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(midtCodIdent, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(midtCodCurso, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(midtCodEvento, "'", "''") & "',"
            ' The description goes through CR_fCheckTexto instead of the quote doubling used for
            ' the codes.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(midtDescricao) & "',"
            ' The date is placed without surrounding quotes, so its literal form comes entirely
            ' from CR_FormatDataEdit and the database kind set through TipoBanco.
            vSQL = vSQL & CR77Lib.oLib.CR_FormatDataEdit(CStr(midtDataIdent), mvarTipoBanco, "") & ","
            vSQL = vSQL & midtOrigem & ")"
        Else
            ' The key columns appear only in WHERE, so an update never changes the company or
            ' identification code.
            vSQL = "UPDATE TRN_IDENTIFICACAO "
            vSQL = vSQL & " SET idtCodEvento='" & Replace(midtCodEvento, "'", "''") & "',"
            vSQL = vSQL & " idtCodCurso='" & Replace(midtCodCurso, "'", "''") & "',"
            vSQL = vSQL & " idtDescricao='" & CR77Lib.oLib.CR_fCheckTexto(midtDescricao) & "',"
            vSQL = vSQL & " idtDataIdent=" & CR77Lib.oLib.CR_FormatDataEdit(CStr(midtDataIdent), mvarTipoBanco, "") & ","
            vSQL = vSQL & " idtOrigem =" & midtOrigem
            vSQL = vSQL & " WHERE idtCodEmpresa='" & Replace(midtCodEmpresa, "'", "''") & "'"
            vSQL = vSQL & " AND idtCodIdent='" & Replace(midtCodIdent, "'", "''") & "'"
        End If

        mvarCn.Execute(vSQL, , -1)

        mvarRetorno = 0

' Reached on success, on a mode mismatch and, through Resume, after an error. The lookup recordset
' is therefore closed on every path once it has been opened.
TrataSaida:
        If Not vRs Is Nothing Then vRs.Close()
        vRs = Nothing

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2
        Resume TrataSaida

    End Sub
    ''' <summary>
    ''' Copies the current row into the fields, turning nulls into an empty string or 0. Sets
    ''' Retorno to 0 on success and to 1 when there is no current row.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo TrataErro

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("idtCodEmpresa").Value) Then
            midtCodEmpresa = ""
        Else
            midtCodEmpresa = mvarDset.Fields("idtCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("idtCodIdent").Value) Then
            midtCodIdent = ""
        Else
            midtCodIdent = mvarDset.Fields("idtCodIdent").Value
        End If

        If IsDBNull(mvarDset.Fields("idtCodCurso").Value) Then
            midtCodCurso = ""
        Else
            midtCodCurso = mvarDset.Fields("idtCodCurso").Value
        End If

        If IsDBNull(mvarDset.Fields("idtCodEvento").Value) Then
            midtCodEvento = ""
        Else
            midtCodEvento = mvarDset.Fields("idtCodEvento").Value
        End If

        If IsDBNull(mvarDset.Fields("idtDescricao").Value) Then
            midtDescricao = ""
        Else
            midtDescricao = mvarDset.Fields("idtDescricao").Value
        End If

        If IsDBNull(mvarDset.Fields("idtDataIdent").Value) Then
            ' A null date becomes an empty string, which Salva later passes through CStr and
            ' CR_FormatDataEdit.
            midtDataIdent = ""
        Else
            midtDataIdent = mvarDset.Fields("idtDataIdent").Value
        End If

        If IsDBNull(mvarDset.Fields("idtOrigem").Value) Then
            midtOrigem = 0
        Else
            midtOrigem = mvarDset.Fields("idtOrigem").Value
        End If

        mvarRetorno = 0

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Deletes the row for the current CodEmpresa and CodIdent. Retorno is 0 even when no row
    ''' matched, because the affected count is not read.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQL As String
        On Error GoTo TrataErro

        vSQL = "DELETE FROM TRN_IDENTIFICACAO"
        vSQL = vSQL & " WHERE idtCodEmpresa='" & Replace(midtCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND idtCodIdent='" & Replace(midtCodIdent, "'", "''") & "'"

        mvarCn.Execute(vSQL, , -1)

        mvarRetorno = 0

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Advances the MontaSet recordset and reloads the fields, with Retorno 1 at the end. Because
    ''' of On Error Resume Next, a failing step does not stop the method and no error is shown from
    ''' here.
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
    Private Sub Class_Initialize_VB6()
    End Sub


    Private Sub Class_Terminate_VB6()
        ' Errors from Close are ignored here, unlike MontaSet, which checks State before closing.
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Both Dispose overloads end in Class_Terminate_VB6, which closes the recordset. After that,
    ''' finalization is suppressed.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class

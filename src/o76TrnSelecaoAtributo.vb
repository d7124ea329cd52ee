' Maintains rows of TRN_IDENT_ATR keyed by company code, identification code and sequence number,
' and also exposes the name and type of each row's attribute from TRN_ATRIBUTO. MontaSet joins
' both tables and, depending on TotalSet, loads either the row for the current sequence number or
' every row of the identification in ascending sequence. LeProximo walks that recordset while
' sMoveDados copies each row into the fields. Salva and Exclui act on the row whose three key
' values are in the fields. Retorno is 0 for success, 1 for no row or end, and 2 for error.
Option Strict Off
Option Explicit On

Imports ADODB
Friend Class o76TrnSelecaoAtributo
    Implements IDisposable

    '--> Variaveis locais para propriedades

    Private mvarCn As Connection = Nothing    'local copy
    ''' <summary>
    ''' Joined recordset opened by MontaSet and stepped by LeProximo; its current row feeds
    ''' sMoveDados.
    ''' </summary>
    Private mvarDset As Recordset = Nothing    'local copy
    Private mvarRetorno As Short   'local copy
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Chooses the MontaSet query: False reads one sequence number and True reads all of them in
    ''' order. Unlike the other class, assigning BD does not change this flag.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private midaCodEmpresa As String = ""
    Private midaCodIdent As String = ""
    ''' <summary>
    ''' Third part of the row key. It is used in every WHERE clause of Salva and Exclui, and in
    ''' MontaSet when TotalSet is False.
    ''' </summary>
    Private midaNroSequencial As Short
    Private midaAbreParentese As Short
    Private midaCodAtributo As Short
    Private midaCondicao As Short
    Private midaValorAtributo As String = ""
    Private midaFechaParentese As Short
    Private midaLigacao As Short
    ''' <summary>
    ''' Filled only from the joined TRN_ATRIBUTO row in sMoveDados. Salva never writes it, which is
    ''' why its property is read-only.
    ''' </summary>
    Private matrDenominacao As String = ""
    Private matrTipoAtributo As Short

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = midaCodEmpresa
        End Get
        Set(ByVal Value As String)
            midaCodEmpresa = Value
        End Set
    End Property

    Public Property CodIdent() As String
        Get
            CodIdent = midaCodIdent
        End Get
        Set(ByVal Value As String)
            midaCodIdent = Value
        End Set
    End Property

    Public Property NroSequencial() As Short
        Get
            NroSequencial = midaNroSequencial
        End Get
        Set(ByVal Value As Short)
            midaNroSequencial = Value
        End Set
    End Property

    Public Property AbreParentese() As Short
        Get
            AbreParentese = midaAbreParentese
        End Get
        Set(ByVal Value As Short)
            midaAbreParentese = Value
        End Set
    End Property

    Public Property CodAtributo() As Short
        Get
            CodAtributo = midaCodAtributo
        End Get
        Set(ByVal Value As Short)
            midaCodAtributo = Value
        End Set
    End Property

    Public Property Condicao() As Short
        Get
            Condicao = midaCondicao
        End Get
        Set(ByVal Value As Short)
            midaCondicao = Value
        End Set
    End Property

    Public Property ValorAtributo() As String
        Get
            ValorAtributo = midaValorAtributo
        End Get
        Set(ByVal Value As String)
            midaValorAtributo = Value
        End Set
    End Property

    Public Property FechaParentese() As Short
        Get
            FechaParentese = midaFechaParentese
        End Get
        Set(ByVal Value As Short)
            midaFechaParentese = Value
        End Set
    End Property

    Public Property Ligacao() As Short
        Get
            Ligacao = midaLigacao
        End Get
        Set(ByVal Value As Short)
            midaLigacao = Value
        End Set
    End Property

    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = matrDenominacao
        End Get
    End Property

    Public ReadOnly Property TipoAtributo() As Short
        Get
            TipoAtributo = matrTipoAtributo
        End Get
    End Property

    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As Connection)
            mvarCn = Value
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Loads rows for CodEmpresa and CodIdent, joined to their attribute through
    ''' idaCodAtributo=atrCodAtributo. A row whose attribute code has no match in TRN_ATRIBUTO is
    ''' not returned.
    ''' </summary>
    Public Sub MontaSet()
        Dim vSQL As String

        On Error GoTo TrataErro

        If mvarCn Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        ' A recordset from an earlier call is closed only when it is still open, then released.
        If Not mvarDset Is Nothing AndAlso mvarDset.State <> ObjectStateEnum.adStateClosed Then mvarDset.Close()
        mvarDset = Nothing

        vSQL = "SELECT *"
        vSQL = vSQL & " FROM TRN_IDENT_ATR,TRN_ATRIBUTO"
        vSQL = vSQL & " WHERE idaCodAtributo=atrCodAtributo"
        ' Quotes inside the codes are doubled; for example, X'1 becomes 'X''1' in the query.
        vSQL = vSQL & " AND idaCodEmpresa='" & Replace(midaCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND idaCodIdent='" & Replace(midaCodIdent, "'", "''") & "'"

        ' For example, with TotalSet False and NroSequencial 3 the query ends in AND
        ' idaNroSequencial=3. With TotalSet True it returns sequences 1, 2, 3 in that order for
        ' LeProximo to walk.
        If Not mvarTotalSet Then
            vSQL = vSQL & " AND idaNroSequencial=" & midaNroSequencial
        Else
            vSQL = vSQL & " ORDER BY idaNroSequencial ASC"
        End If

        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' When there is no row, Retorno is 1 and the fields keep their earlier values.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados also overwrites the key fields, so after a TotalSet load NroSequencial
        ' follows the current row. Salva or Exclui called during the loop therefore act on that
        ' row.
        Call sMoveDados()

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' pModo 1 inserts and any other value updates. The lookup on all three key columns rejects
    ''' inserting an existing key or updating a missing one, with Retorno 2 and nothing written.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim vSQL As String
        Dim vInsert As Short
        Dim vRs As Recordset

        On Error GoTo TrataErro

        vSQL = "SELECT * FROM TRN_IDENT_ATR "
        vSQL = vSQL & " WHERE idaCodEmpresa='" & Replace(midaCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND idaCodIdent='" & Replace(midaCodIdent, "'", "''") & "'"
        vSQL = vSQL & " AND idaNroSequencial=" & midaNroSequencial

        ' A separate recordset is used so that the MontaSet recordset and its position stay as
        ' they were.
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
            vSQL = "INSERT INTO TRN_IDENT_ATR "
            ' Denominacao and TipoAtributo are not stored here; they belong to TRN_ATRIBUTO and
            ' come back only through the join in MontaSet.
            vSQL = vSQL & "(idaCodEmpresa,idaCodIdent,idaCodAtributo,idaAbreParentese, "
            vSQL = vSQL & "idaNroSequencial,idaCondicao,idaValorAtributo,idaFechaParentese,idaLigacao)"
            vSQL = vSQL & " VALUES ("
            vSQL = vSQL & "'" & Replace(midaCodEmpresa, "'", "''") & "',"
            vSQL = vSQL & "'" & Replace(midaCodIdent, "'", "''") & "',"
            ' Numeric fields are concatenated without quotes; a Short such as 12 becomes the text
            ' 12 in the VALUES list.
            vSQL = vSQL & midaCodAtributo & ","
            vSQL = vSQL & midaAbreParentese & ","
            vSQL = vSQL & midaNroSequencial & ","
            vSQL = vSQL & midaCondicao & ","
            vSQL = vSQL & "'" & Replace(midaValorAtributo, "'", "''") & "',"
            vSQL = vSQL & midaFechaParentese & ","
            vSQL = vSQL & midaLigacao & ")"
        Else
            ' CodAtributo is written only on insert. The update leaves idaCodAtributo and the
            ' three key columns as they are.
            vSQL = "UPDATE TRN_IDENT_ATR "
            vSQL = vSQL & " SET"
            vSQL = vSQL & " idaAbreParentese=" & midaAbreParentese & ","
            vSQL = vSQL & " idaCondicao=" & midaCondicao & ","
            vSQL = vSQL & " idaValorAtributo='" & Replace(midaValorAtributo, "'", "''") & "',"
            vSQL = vSQL & " idaFechaParentese=" & midaFechaParentese & ","
            vSQL = vSQL & " idaLigacao=" & midaLigacao
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " idaCodEmpresa='" & Replace(midaCodEmpresa, "'", "''") & "'"
            vSQL = vSQL & " AND idaCodIdent='" & Replace(midaCodIdent, "'", "''") & "'"
            vSQL = vSQL & " AND idaNroSequencial=" & midaNroSequencial
        End If

        mvarCn.Execute(vSQL, , -1)

        mvarRetorno = 0

' Reached after success, after a mode mismatch and, through Resume, after an error, so an opened
' lookup recordset is always closed.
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
    ''' Copies the current joined row, including the attribute name and type, into the fields,
    ''' mapping nulls to an empty string or 0. Retorno is 0 on success, 1 with no current row, and 2
    ''' after an error reported through CR_TrataErros.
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

        ' These attribute columns exist only in the joined result of MontaSet, so this method
        ' relies on a recordset opened there.
        If IsDBNull(mvarDset.Fields("atrDenominacao").Value) Then
            matrDenominacao = ""
        Else
            matrDenominacao = mvarDset.Fields("atrDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("atrTipoAtributo").Value) Then
            matrTipoAtributo = 0
        Else
            matrTipoAtributo = mvarDset.Fields("atrTipoAtributo").Value
        End If

        If IsDBNull(mvarDset.Fields("idaCodEmpresa").Value) Then
            midaCodEmpresa = ""
        Else
            midaCodEmpresa = mvarDset.Fields("idaCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("idaCodIdent").Value) Then
            midaCodIdent = ""
        Else
            midaCodIdent = mvarDset.Fields("idaCodIdent").Value
        End If

        If IsDBNull(mvarDset.Fields("idaNroSequencial").Value) Then
            midaNroSequencial = 0
        Else
            ' The value is assigned to a Short field, so the column value must fit that type or
            ' the error path sets Retorno to 2.
            midaNroSequencial = mvarDset.Fields("idaNroSequencial").Value
        End If

        If IsDBNull(mvarDset.Fields("idaAbreParentese").Value) Then
            midaAbreParentese = 0
        Else
            midaAbreParentese = mvarDset.Fields("idaAbreParentese").Value
        End If

        If IsDBNull(mvarDset.Fields("idaCodAtributo").Value) Then
            midaCodAtributo = 0
        Else
            midaCodAtributo = mvarDset.Fields("idaCodAtributo").Value
        End If

        If IsDBNull(mvarDset.Fields("idaCondicao").Value) Then
            midaCondicao = 0
        Else
            midaCondicao = mvarDset.Fields("idaCondicao").Value
        End If

        If IsDBNull(mvarDset.Fields("idaValorAtributo").Value) Then
            midaValorAtributo = ""
        Else
            midaValorAtributo = mvarDset.Fields("idaValorAtributo").Value
        End If

        If IsDBNull(mvarDset.Fields("idaFechaParentese").Value) Then
            midaFechaParentese = 0
        Else
            midaFechaParentese = mvarDset.Fields("idaFechaParentese").Value
        End If

        If IsDBNull(mvarDset.Fields("idaLigacao").Value) Then
            midaLigacao = 0
        Else
            midaLigacao = mvarDset.Fields("idaLigacao").Value
        End If

        mvarRetorno = 0

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the single row for the three key values. Retorno is 0 whether or not a row matched.
    ''' </summary>
    Public Sub Exclui()
        Dim vSQL As String
        On Error GoTo TrataErro

        vSQL = "DELETE FROM TRN_IDENT_ATR "
        vSQL = vSQL & " WHERE idaCodEmpresa='" & Replace(midaCodEmpresa, "'", "''") & "'"
        vSQL = vSQL & " AND idaCodIdent='" & Replace(midaCodIdent, "'", "''") & "'"
        vSQL = vSQL & " AND idaNroSequencial=" & midaNroSequencial

        mvarCn.Execute(vSQL, , -1)

        mvarRetorno = 0

        Exit Sub

TrataErro:

        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Advances the MontaSet recordset and reloads the fields, setting Retorno to 1 once EOF is
    ''' reached. A typical loop sets BD, CodEmpresa, CodIdent and TotalSet True, calls MontaSet,
    ''' then reads the properties and calls LeProximo while Retorno is 0.
    ''' </summary>
    Public Sub LeProximo()

        ' A failing step does not stop the method, and no error is shown from here.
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
        ' Errors from Close are ignored, so a recordset that is already closed does not raise an
        ' error during disposal.
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Both Dispose overloads reach Class_Terminate_VB6, which closes only the recordset; the
    ''' connection stays with the caller that assigned it through BD.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class

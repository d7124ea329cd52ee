' Reads, lists, saves and deletes local records in table TRN_LOCAL, keyed by locCodLocal. After BD
' receives a connection, MontaSet either fetches the single row matching CodLocal or, when
' TotalSet is on, opens the whole table ordered by code or by name as chosen with OrdemSet;
' sMoveDados copies the current row into the properties and LeProximo walks forward. Salva chooses
' INSERT or UPDATE from an existence check, and Exclui removes the row here together with the
' matching row in TRN_DADO_LOCAL. Retorno reports 0 for success, 1 for no row, 2 for an error, and
' 15 or 45 for a Salva mode mismatch.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Imports CR77Lib.oLib
Friend Class oLocal
    Implements IDisposable

    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    ''' <summary>
    ''' Chooses between a one-row lookup (False) and a full-table listing (True) in MontaSet.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Read only when mvarTotalSet is True: True sorts the listing by code, False, the default, by
    ''' name.
    ''' </summary>
    Private mvarOrdem As Boolean
    'Atributos
    Private mlocCodLocal As String
    Public Property CodLocal() As String
        Get
            CodLocal = mlocCodLocal
        End Get
        Set(ByVal Value As String)
            mlocCodLocal = Value
        End Set
    End Property
    Private mlocDenominacao As String
    Public Property Denominacao() As String
        Get
            Denominacao = mlocDenominacao
        End Get
        Set(ByVal Value As String)
            mlocDenominacao = Value
        End Set
    End Property
    Private mlocArea As Single
    Public Property Area() As Single
        Get
            Area = mlocArea
        End Get
        Set(ByVal Value As Single)
            mlocArea = Value
        End Set
    End Property
    Private mlocCapacidade As Short
    Public Property Capacidade() As Short
        Get
            Capacidade = mlocCapacidade
        End Get
        Set(ByVal Value As Short)
            mlocCapacidade = Value
        End Set
    End Property
    Private mlocCusto As Double
    Public Property Custo() As Double
        Get
            Custo = mlocCusto
        End Get
        Set(ByVal Value As Double)
            mlocCusto = Value
        End Set
    End Property
    Private mlocInterno As Short
    Public Property Interno() As Short
        Get
            Interno = mlocInterno
        End Get
        Set(ByVal Value As Short)
            mlocInterno = Value
        End Set
    End Property
    Private mlocObservacao As String
    Public Property Observacao() As String
        Get
            Observacao = mlocObservacao
        End Get
        Set(ByVal Value As String)
            mlocObservacao = Value
        End Set
    End Property

    'Usadas para controle dos métodos
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning the connection also switches MontaSet to full-table mode; to look up a
            ' single CodLocal, set TotalSet to False after BD, not before.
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
    Public WriteOnly Property OrdemSet() As Boolean
        Set(ByVal Value As Boolean)
            'True-Cod. Local - False-Denominação
            mvarOrdem = Value
        End Set
    End Property
    ''' <summary>
    ''' Opens TRN_LOCAL as chosen by mvarTotalSet and loads the first row returned; with no
    ''' connection it shows a message box and sets Retorno to 2.
    ''' </summary>
    Public Sub MontaSet()
        Dim mSQL As String = ""

        If mvarCn Is Nothing Then
            MsgBox6("oLocal:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo TrataErro
        'Ressalta possível erro ao reabrir o recordset
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mSQL = "SELECT * FROM TRN_LOCAL "
        ' Example: with TotalSet False and CodLocal A'1 the filter is WHERE locCodLocal='A''1';
        ' with TotalSet True and OrdemSet never set, the query ends ORDER BY locDenominacao ASC.
        If mvarTotalSet = False Then
            mSQL = mSQL & "  WHERE locCodLocal='" & Replace(mlocCodLocal, "'", "''") & "'"
        Else
            If mvarOrdem = True Then
                mSQL = mSQL & " ORDER BY locCodLocal ASC"
            Else
                mSQL = mSQL & " ORDER BY locDenominacao ASC"
            End If
        End If
        mvarDset = mvarCn.Execute(mSQL, , 0)
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Same insert-or-update rule as for the address record: pModo 1 inserts and needs a new
    ''' CodLocal (15 if it exists), any other value updates and needs an existing one (45 if
    ''' missing).
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mSQL As String = "", mTamanho As Short, mRst As ADODB.Recordset
        'pModo=1-Inclusao,qq-Alteracao
        On Error GoTo TrataErro
        'Verifica se a entidade já está cadastrada.
        mSQL = "SELECT * FROM TRN_LOCAL"
        mSQL = mSQL & " WHERE "
        mSQL = mSQL & " locCodLocal ='" & Replace(mlocCodLocal, "'", "''") & "'"
        mRst = mvarCn.Execute(mSQL, , 0)
        If mRst.EOF Then
            'Nao Existe
            If pModo = 1 Then mTamanho = 1 Else mvarRetorno = 45 : GoTo Final
        Else
            If pModo = 1 Then mvarRetorno = 15 : GoTo Final Else mTamanho = 0
        End If
        If mTamanho = 1 Then
            'Insert
            mSQL = "INSERT INTO TRN_LOCAL("
            mSQL = mSQL & " locCodLocal,"
            mSQL = mSQL & " locDenominacao,"
            mSQL = mSQL & " locArea,"
            mSQL = mSQL & " locCapacidade,"
            mSQL = mSQL & " locCusto,"
            mSQL = mSQL & " locInterno,"
            mSQL = mSQL & "locObservacao)"
            mSQL = mSQL & " VALUES ("
            mSQL = mSQL & "'" & Replace(mlocCodLocal, "'", "''") & "',"
            mSQL = mSQL & "'" & CR_fCheckTexto(mlocDenominacao) & "',"
            ' Area and Custo go through CR_DesformatVlr, and Capacidade and Interno through CStr,
            ' all written unquoted as numbers; only the text columns are wrapped in quotes.
            mSQL = mSQL & CR_DesformatVlr(CStr(mlocArea)) & ","
            mSQL = mSQL & CStr(mlocCapacidade) & ","
            mSQL = mSQL & CR_DesformatVlr(CStr(mlocCusto)) & ","
            mSQL = mSQL & CStr(mlocInterno) & ","
            mSQL = mSQL & "'" & CR_fCheckTexto(mlocObservacao) & "')"
        Else
            'Update
            mSQL = "UPDATE TRN_LOCAL SET "
            mSQL = mSQL & "locDenominacao ='" & CR_fCheckTexto(mlocDenominacao) & "',"
            mSQL = mSQL & "locArea = " & CR_DesformatVlr(CStr(mlocArea)) & ","
            mSQL = mSQL & "locCapacidade = " & CStr(mlocCapacidade) & ","
            mSQL = mSQL & "locCusto = " & CR_DesformatVlr(CStr(mlocCusto)) & ","
            mSQL = mSQL & "locInterno = " & CStr(mlocInterno) & ","
            mSQL = mSQL & "locObservacao ='" & CR_fCheckTexto(mlocObservacao) & "'"
            mSQL = mSQL & " WHERE "
            ' locCodLocal appears only in the WHERE clause, so an UPDATE never renames the key.
            mSQL = mSQL & " locCodLocal ='" & Replace(mlocCodLocal, "'", "''") & "'"
        End If
        mvarCn.Execute(mSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
        mvarRetorno = 0
' Reached on success, on a mode mismatch and after an error through Resume Final, closing the
' lookup recordset whenever it was opened.
Final:
        If Not mRst Is Nothing Then mRst.Close()
        mRst = Nothing
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Final
    End Sub
    ''' <summary>
    ''' Copies the current row into the fields; DBNull becomes "" for text columns and 0 for numeric
    ''' ones. Area and Custo are read through CR_fFormataValor, while Capacidade and Interno are
    ''' assigned directly through implicit conversion under Option Strict Off.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                If IsDBNull(mvarDset!locCodLocal.Value) Then
                    mlocCodLocal = ""
                Else
                    mlocCodLocal = mvarDset!locCodLocal.Value
                End If
                If IsDBNull(mvarDset!locDenominacao.Value) Then
                    mlocDenominacao = ""
                Else
                    mlocDenominacao = mvarDset!locDenominacao.Value
                End If
                If IsDBNull(mvarDset!locArea.Value) Then
                    mlocArea = 0
                Else
                    mlocArea = CR_fFormataValor(mvarDset!locArea.Value)
                End If
                If IsDBNull(mvarDset!locCapacidade.Value) Then
                    mlocCapacidade = 0
                Else
                    mlocCapacidade = mvarDset!locCapacidade.Value
                End If
                If IsDBNull(mvarDset!locCusto.Value) Then
                    mlocCusto = 0
                Else
                    mlocCusto = CR_fFormataValor(mvarDset!locCusto.Value)
                End If
                If IsDBNull(mvarDset!locInterno.Value) Then
                    mlocInterno = 0
                Else
                    mlocInterno = mvarDset!locInterno.Value
                End If
                If IsDBNull(mvarDset!locObservacao.Value) Then
                    mlocObservacao = ""
                Else
                    mlocObservacao = mvarDset!locObservacao.Value
                End If
                mvarRetorno = 0
            End If
        End If
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes the TRN_LOCAL row for CodLocal and then the TRN_DADO_LOCAL row with the same code,
    ''' as two separate commands. If the second fails, the first has already run and Retorno is 2.
    ''' There is no existence check, so a code that matches nothing still gives 0.
    ''' </summary>
    Public Sub Exclui()
        Dim mSQL As String = ""
        On Error GoTo TrataErro
        mSQL = "DELETE FROM TRN_LOCAL "
        mSQL = mSQL & "  WHERE locCodLocal='" & Replace(mlocCodLocal, "'", "''") & "'"
        mvarCn.Execute(mSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
        'Dados do local
        mSQL = "DELETE FROM TRN_DADO_LOCAL"
        mSQL = mSQL & " WHERE tdlCodLocal='" & Replace(mlocCodLocal, "'", "''") & "'"
        mvarCn.Execute(mSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' With TotalSet on, this walks the ordered listing row by row; Retorno 1 marks the end, and
    ''' the properties keep the last row read.
    ''' </summary>
    Public Sub LeProximo()
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Only the text fields are set here; Area, Capacidade, Custo and Interno start at their type
    ''' default of 0, and mvarTotalSet and mvarOrdem start False.
    ''' </summary>
    Public Sub New()
        mvarCn = Nothing
        mvarDset = Nothing
        mlocCodLocal = ""
        mlocDenominacao = ""
        mlocObservacao = ""
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes only the recordset; this class never closes the connection received through BD.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

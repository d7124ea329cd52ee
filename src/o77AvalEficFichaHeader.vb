' Maintains the header rows of evaluation forms. It lists them, looks one up by code, inserts or
' updates its name and enabled flag, checks whether individual evaluations use it, and deletes it
' together with its detail and evaluation rows. Callers set BD and TipoBanco first. MontaSet then
' opens a cursor whose rows sMoveDados copies into the properties, and LeProximo steps forward
' through it. Salva relies on the flags left by BuscaChave for the same code. Retorno reports the
' outcome of each step.
Imports ADODB

Friend Class o77AvalEficFichaHeader
    Implements IDisposable

    ''' <summary>
    ''' These are set by BuscaChave, and a successful insert in Salva marks the code as existing.
    ''' Salva uses them to refuse to run before a lookup and to
    ''' choose between insert and update.
    ''' </summary>
    Dim mvarChaveExiste As Boolean = False
    Dim mvarBuscaChave As Boolean = False

    Dim mvarCn As Connection = Nothing
    Dim mvarDset As Recordset = Nothing

    ''' <summary>
    ''' 0 means success, 1 means no row or the end of the cursor, 2 means an error, and 45 or 15
    ''' means Salva refused the requested mode.
    ''' </summary>
    Dim mvarRetorno As Short

    ''' <summary>
    ''' When True, MontaSet lists every form; when False, it loads only CodFicha.
    ''' </summary>
    Dim mvarTotalSet As Boolean
    ''' <summary>
    ''' Sort selector for full-list mode: 0 orders by code, and any other value orders by name.
    ''' </summary>
    Dim mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means unset. MontaSet and BuscaChave stop with a message while it stays -1.
    ''' </summary>
    Dim mvarTipoBanco As Short = -1

    Dim mefhCodFicha As String = ""
    Dim mefhDenominacao As String = ""
    Dim mefhHabilitado As Short
    
    Public Property CodFicha() As String
        Get
            CodFicha = mefhCodFicha
        End Get
        Set(value As String)
            mefhCodFicha = value
        End Set
    End Property

    Public Property Habilitado() As Short
        Get
            Habilitado = mefhHabilitado
        End Get
        Set(value As Short)
            mefhHabilitado = value
        End Set
    End Property


    Public Property Denominacao() As String
        Get
            Denominacao = mefhDenominacao
        End Get
        Set(value As String)
            mefhDenominacao = value
        End Set
    End Property

    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(value As Connection)
            mvarCn = value
            ' Because of this, TotalSet = False must be assigned after BD in order to load a
            ' single form.
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(value As Boolean)
            mvarTotalSet = value
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(value As Short)
            mvarTipoBanco = value
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(value As Short)
            mvarOrdemSet = value
        End Set
    End Property


    ''' <summary>
    ''' Opens the cursor and loads its first row. Retorno is 0 after a load, 1 when nothing matches,
    ''' and 2 for a missing connection, an unset TipoBanco or a query error.
    ''' </summary>
    Public Sub MontaSet()

        Dim mvarWhere As String

        'Se não houver conexão, dá erro
        If IsNothing(mvarCn) Then
            VBLibrary.VB6Methods.MsgBox6("o76EDFchHdr:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("o76EDFchHdr:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo MontaErr

        If Not IsNothing(mvarDset) Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' The trailing space lets the WHERE or ORDER BY clause be appended directly.
        mvarWhere = "SELECT * FROM TRN_AVALEFIC_FICHAHDR "

        'se a montagem do select é total(itens da lista), utiliza
        'o parâmetro campo+ordem como filtro
        If Not mvarTotalSet Then

            mvarWhere = mvarWhere & " WHERE "
            mvarWhere = mvarWhere & " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        Else

            ' For example, OrdemSet 0 sorts by efhCodFicha, while OrdemSet 2 sorts by
            ' efhDenominacao.
            If mvarOrdemSet = 0 Then
                mvarWhere = mvarWhere & "ORDER BY efhCodFicha Asc"
            Else
                mvarWhere = mvarWhere & "ORDER BY efhDenominacao Asc"
            End If
        End If

        mvarDset = mvarCn.Execute(mvarWhere, , 0)

        ' With no rows, the fields keep their earlier values and only Retorno changes.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

MontaErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2

        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns True when a header with CodFicha exists. Both a missing row and a failed query
    ''' return False, and a failure also clears the lookup flag.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        Dim mvarWhere As String
        Dim mvarRdoFich As Recordset

        ' Without a database type, the function returns False and leaves both lookup flags as they
        ' were from any earlier call.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("o76EDFchHdr:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChaveErr

        mvarWhere = "SELECT * FROM TRN_AVALEFIC_FICHAHDR"
        mvarWhere = mvarWhere & " WHERE "
        mvarWhere = mvarWhere & " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"

        mvarRdoFich = mvarCn.Execute(mvarWhere, , 0)

        If mvarRdoFich.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        mvarBuscaChave = True


BuscaChaveSai:

        ' The error handler resumes here, so the lookup recordset is released on both paths.
        If Not mvarRdoFich Is Nothing Then
            mvarRdoFich.Close()
        End If
        mvarRdoFich = Nothing

        Exit Function

BuscaChaveErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False

        Resume BuscaChaveSai


    End Function

    ''' <summary>
    ''' pModo 1 requests an insert and any other value an update. An update of a missing code
    ''' returns 45, and an insert of an existing code returns 15; in both cases nothing is written.
    ''' </summary>
    Public Sub Salva(pModo As Short)

        Dim mvarWhere As String
        Dim mvarModo As Short

        'Verifica se já foi executado o BuscaChave
        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("o76EDFchHdr:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo SalvaErr

        'Verifica se pode inserir um novo registro
        If Not mvarChaveExiste Then
            If pModo = 1 Then
                mvarModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            'Verifica se pode alterar um registro existente
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                mvarModo = 0
            End If
        End If

        If mvarModo = 1 Then

            'monta o insert
            mvarWhere = "INSERT INTO TRN_AVALEFIC_FICHAHDR("
            mvarWhere = mvarWhere & "efhCodFicha,"
            mvarWhere = mvarWhere & "efhDenominacao, efhHabilitado)"
            mvarWhere = mvarWhere & " VALUES ("

            mvarWhere = mvarWhere & "'" & Replace(mefhCodFicha, "'", "''") & "',"
            ' The name goes through the library's text helper, while the code uses quote doubling.
            mvarWhere = mvarWhere & "'" & CR77Lib.oLib.CR_fCheckTexto(mefhDenominacao) & "',"
            mvarWhere = mvarWhere & mefhHabilitado & ")"
        Else

            mvarWhere = "UPDATE TRN_AVALEFIC_FICHAHDR SET "
            mvarWhere = mvarWhere & "efhDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mefhDenominacao) & "',"
            mvarWhere = mvarWhere & "efhHabilitado =" & mefhHabilitado

            mvarWhere = mvarWhere & " WHERE "
            mvarWhere = mvarWhere & " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"
        End If

        mvarCn.Execute(mvarWhere, , -1)

        ' A repeated call with pModo 1 therefore returns 15, and any other mode updates the same
        ' row.
        mvarChaveExiste = True

        mvarRetorno = 0


SalvaSai:

        Exit Sub

SalvaErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2

        Resume SalvaSai
    End Sub

    ''' <summary>
    ''' Null columns become "" or 0. Retorno becomes 1 with no cursor or past the end, and 0 after a
    ''' full copy.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo MoveDadosErr

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        'verifica se o recordset esta vazio(nenhum registro encontrado)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("efhCodFicha").Value) Then
            mefhCodFicha = ""
        Else
            mefhCodFicha = mvarDset.Fields("efhCodFicha").Value
        End If
        If IsDBNull(mvarDset.Fields("efhDenominacao").Value) Then
            mefhDenominacao = ""
        Else
            mefhDenominacao = mvarDset.Fields("efhDenominacao").Value
        End If
        If IsDBNull(mvarDset.Fields("efhHabilitado").Value) Then
            mefhHabilitado = 0
        Else
            mefhHabilitado = mvarDset.Fields("efhHabilitado").Value
        End If

        mvarRetorno = 0

MoveDadosSai:

        Exit Sub

MoveDadosErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

        Resume MoveDadosSai
    End Sub

    ''' <summary>
    ''' Returns 1 when any individual evaluation row references this form, 0 when none does, and -1
    ''' on a query error. Retorno is left unchanged.
    ''' </summary>
    Public Function TemFichaAssociada() As Short

        Dim rdoTmp As Recordset
        Dim mvarWhere As String

        On Error GoTo TemFichaAssociadaErr

        mvarWhere = "SELECT einCodFicha FROM TRN_AVALEFIC_INDIV"
        mvarWhere = mvarWhere & " where einCodFicha='" & Replace(mefhCodFicha, "'", "''") & "'"

        rdoTmp = mvarCn.Execute(mvarWhere, , 0)

        If rdoTmp.EOF Then
            TemFichaAssociada = 0
        Else
            TemFichaAssociada = 1
        End If

TemFichaAssociadaSai:

        If Not rdoTmp Is Nothing Then rdoTmp.Close()
        rdoTmp = Nothing
        Exit Function

TemFichaAssociadaErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: TemFichaAssociada")
        TemFichaAssociada = -1
        Resume TemFichaAssociadaSai


    End Function
    ''' <summary>
    ''' Deletes the header, then its detail rows, then its individual evaluation rows, each as a
    ''' separate statement. If one fails, the earlier deletes stay applied and Retorno is 2.
    ''' </summary>
    Public Sub Exclui()
        Dim mvarWhere As String

        On Error GoTo ExcluiErr


        mvarWhere = "DELETE FROM TRN_AVALEFIC_FICHAHDR"
        mvarWhere = mvarWhere & " WHERE "
        mvarWhere = mvarWhere & " efhCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"
        mvarCn.Execute(mvarWhere, , -1)

        mvarWhere = "DELETE FROM TRN_AVALEFIC_FICHADET"
        mvarWhere = mvarWhere & " WHERE "
        mvarWhere = mvarWhere & " efdCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"
        mvarCn.Execute(mvarWhere, , -1)

        mvarWhere = "DELETE FROM TRN_AVALEFIC_INDIV"
        mvarWhere = mvarWhere & " WHERE "
        mvarWhere = mvarWhere & " einCodFicha ='" & Replace(mefhCodFicha, "'", "''") & "'"
        mvarCn.Execute(mvarWhere, , -1)

        mvarRetorno = 0


ExcluiSai:

        Exit Sub

ExcluiErr:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

        Resume ExcluiSai

    End Sub

    Public Sub LeProximo()

        ' Errors are passed over, so the EOF test decides between Retorno 1 and loading the next
        ' row.
        On Error Resume Next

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
    ''' Closes the cursor only; the connection supplied through BD remains the caller's.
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

#Region "IDisposable Support"
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is ignored; each call releases the cursor.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
#End Region

End Class

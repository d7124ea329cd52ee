' Reads and writes rows of the TRN_CONTA_TREINAMENTO table through an ADODB connection given in
' BD, holding one row at a time in four properties. MontaSet opens a recordset kept in mvarDset,
' and sMoveDados copies its current row into the fields; LeProximo then moves through the
' remaining rows one at a time. Salva works only after BuscaChave has run, because it chooses
' between INSERT and UPDATE from the key check that BuscaChave records. Each operation reports
' through Retorno: 0 after a completed step, 1 when no row is available, 2 after a failed check or
' a trapped error, and 15 or 45 when Salva refuses a mode.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Class oContaTreinam

    Implements System.IDisposable

    ''' <summary>
    ''' Written by BuscaChave and read by Salva. Once a check has succeeded, mvarBuscaChave stays
    ''' True even if NroLancamento is changed afterwards, so Salva acts on the result of the last
    ''' check.
    ''' </summary>
    Private mvarChaveExiste As Boolean = False
    Private mvarBuscaChave As Boolean = False
    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet selects every row in key order. When False, it selects only the row
    ''' whose key equals NroLancamento.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' A value of -1 means the database type has not been given, and MontaSet and BuscaChave refuse
    ''' to run while it stays -1. No other value is read here.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    Private mvarBDEsquema As String = ""
    Private mtctNroLancamento As Short
    Private mtctDescricao As String = ""
    Private mtctTipoLancamento As Short
    Private mtctContaContabil As String = ""


    Public Property NroLancamento() As Short
        Get
            NroLancamento = mtctNroLancamento
        End Get
        Set(pNewValue As Short)
            mtctNroLancamento = pNewValue
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Descricao = mtctDescricao
        End Get
        Set(pNewValue As String)
            mtctDescricao = pNewValue
        End Set
    End Property

    Public Property TipoLancamento() As Short
        Get
            TipoLancamento = mtctTipoLancamento
        End Get
        Set(pNewValue As Short)
            mtctTipoLancamento = pNewValue
        End Set
    End Property

    Public Property ContaContabil() As String
        Get
            ContaContabil = mtctContaContabil
        End Get
        Set(pNewValue As String)
            mtctContaContabil = pNewValue
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(pNewValue As ADODB.Connection)
            mvarCn = pNewValue
            ' Setting BD forces the all-rows query, so TotalSet = False must be assigned after BD
            ' to get a single-row MontaSet.
            mvarTotalSet = True
        End Set
    End Property


    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
        Set(pNewValue As Boolean)
            mvarTotalSet = pNewValue
        End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
        Set(pNewValue As Short)
            mvarTipoBanco = pNewValue
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(pNewValue As Short)
            mvarOrdemSet = pNewValue
        End Set
    End Property

    Public Sub MontaSet()
        Dim vSQL As String

        vSQL = ""

        If mvarCn Is Nothing Then
            MsgBox6("oContaTreinam:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            MsgBox6("oContaTreinam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        ' Closes the previous recordset first, so that repeated MontaSet calls do not leave an
        ' earlier one open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' With TotalSet False and NroLancamento 7, this builds the SELECT followed by " WHERE
        ' tctNroLancamento = 7". With TotalSet True, it appends " ORDER BY tctNroLancamento ASC"
        ' instead.
        vSQL = "SELECT * " & "FROM " & mvarBDEsquema & "TRN_CONTA_TREINAMENTO"

        If Not mvarTotalSet Then
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " tctNroLancamento = " & CStr(mtctNroLancamento)
        Else
            vSQL = vSQL & " ORDER BY tctNroLancamento ASC"
        End If

        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' When no row comes back, Retorno becomes 1 and the fields keep their earlier values.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

        Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    Public Function BuscaChave() As Boolean
        Dim vSQL As String
        Dim rset As ADODB.Recordset

        vSQL = ""

        ' This early exit returns False without changing mvarBuscaChave or Retorno.
        If mvarTipoBanco = -1 Then
            MsgBox6("oContaTreinam:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ErrorHandler

        vSQL = "SELECT * " & "FROM " & mvarBDEsquema & "TRN_CONTA_TREINAMENTO"

        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " tctNroLancamento = " & CStr(mtctNroLancamento)

        ' The connection is not checked first, so a missing BD raises an error here. The handler
        ' then returns False and sets Retorno to 2.
        rset = mvarCn.Execute(vSQL, , 0)

        If rset.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' The success path leaves Retorno unchanged and reports only through the return value and
        ' the flags.
        mvarBuscaChave = True

DestroziRset:

        If Not rset Is Nothing Then
            rset.Close()
        End If

        rset = Nothing

        Exit Function

ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        mvarRetorno = 2
        ' Resuming at DestroziRset makes the error path close rset as well.
        Resume DestroziRset
    End Function

    Public Sub Salva(pModo As Short)
        Dim vSQL As String
        Dim vModo As Short

        vSQL = ""

        If Not mvarBuscaChave Then
            MsgBox6("oContaTreinam:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        ' If the key exists, pModo 1 gives Retorno 15 and any other mode runs an UPDATE. If the
        ' key is missing, pModo 1 runs an INSERT and any other mode gives Retorno 45. For example,
        ' pModo 2 on an existing key updates the row.
        If mvarChaveExiste Then
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            End If

            vModo = 0

        Else
            If pModo <> 1 Then
                mvarRetorno = 45
                Exit Sub
            End If

            vModo = 1

        End If

        If vModo = 1 Then
            vSQL = "INSERT INTO " & mvarBDEsquema & "TRN_CONTA_TREINAMENTO("
            vSQL = vSQL & "tctNroLancamento,"
            vSQL = vSQL & "tctDescricao,"
            vSQL = vSQL & "tctTipoLancamento,"
            vSQL = vSQL & "tctContaContabil)"
            vSQL = vSQL & " VALUES (" & CStr(mtctNroLancamento) & ","
            ' Text fields pass through CR_fCheckTexto before they are wrapped in quotes, while
            ' numeric fields go in through CStr.
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtctDescricao) & "',"
            vSQL = vSQL & CStr(mtctTipoLancamento) & ","
            vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtctContaContabil) & "')"
        Else
            vSQL = "UPDATE " & mvarBDEsquema & "TRN_CONTA_TREINAMENTO SET "
            vSQL = vSQL & "tctDescricao ='" & CR77Lib.oLib.CR_fCheckTexto(mtctDescricao) & "',"
            vSQL = vSQL & "tctTipoLancamento = " & CStr(mtctTipoLancamento) & ","
            vSQL = vSQL & "tctContaContabil ='" & CR77Lib.oLib.CR_fCheckTexto(mtctContaContabil) & "'"
            vSQL = vSQL & " WHERE "
            vSQL = vSQL & " tctNroLancamento = " & CStr(mtctNroLancamento)
        End If

        mvarCn.Execute(vSQL)

        mvarRetorno = 0
SaiSalva:
        Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume SaiSalva
    End Sub

    Private Sub sMoveDados()
        On Error GoTo ErrorHandler

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' A database null becomes 0 or "". A value outside the Short range raises an error, which
        ' ends in Retorno 2.
        If IsDBNull(mvarDset.Fields("tctNroLancamento").Value) Then
            mtctNroLancamento = 0
        Else
            mtctNroLancamento = mvarDset.Fields("tctNroLancamento").Value
        End If

        If IsDBNull(mvarDset.Fields("tctDescricao").Value) Then
            mtctDescricao = ""
        Else
            mtctDescricao = mvarDset.Fields("tctDescricao").Value
        End If

        If IsDBNull(mvarDset.Fields("tctTipoLancamento").Value) Then
            mtctTipoLancamento = 0
        Else
            mtctTipoLancamento = mvarDset.Fields("tctTipoLancamento").Value
        End If

        If IsDBNull(mvarDset.Fields("tctContaContabil").Value) Then
            mtctContaContabil = ""
        Else
            mtctContaContabil = mvarDset.Fields("tctContaContabil").Value
        End If

        mvarRetorno = 0
        Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    Public Sub Exclui()
        Dim vSQL As String

        vSQL = ""

        On Error GoTo ErrorHandler

        ' Runs without BuscaChave or a TipoBanco check and deletes every row with the current key.
        ' Retorno becomes 0 whenever the statement runs without raising, whether or not any row
        ' matched.
        vSQL = "DELETE FROM " & mvarBDEsquema & "TRN_CONTA_TREINAMENTO"
        vSQL = vSQL & " WHERE "
        vSQL = vSQL & " tctNroLancamento = " & CStr(mtctNroLancamento)

        mvarCn.Execute(vSQL)

        mvarRetorno = 0
        Exit Sub

ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Errors are ignored here, so a failing MoveNext can leave Retorno at its previous value.
        ' sMoveDados still traps and reports its own errors.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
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
    ''' Closes only the recordset and leaves the connection assigned through BD open.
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

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        ' Both Dispose overloads end in Class_Terminate_VB6, which releases mvarDset.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Call Class_Terminate_VB6()
    End Sub

End Class

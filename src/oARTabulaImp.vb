' Writes rows to TRN_AVALREACAO_TABIMP. Each row holds a question's number and code, an answer
' column's number and title, a response frequency, percentage, total and text, a type, and an
' order number. The caller sets BD and the row's properties and calls Inclui once per row, reusing
' the same object, because Inclui only reads the current values. Exclui empties the whole table.
' Neither method queries first, and both report through Retorno instead of raising errors.
Option Strict Off
Option Explicit On

Friend Class oARTabulaImp
    Implements IDisposable

    Private mvarChaveExiste As Boolean
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    Private mvarTipoBanco As Short

    Private matiTipo As Short
    Private matiNroQuestao As Short
    Private matiNroColunaResp As Short
    Private matiCodQuestao As Short
    Private matiTituloColuna As String
    Private matiFreqResposta As Short
    Private matiPercentual As Single
    Private matiTotalRespostas As Short
    Private matiTextoResposta As String
    Private matiNroOrdem As Short
    Public Property Tipo() As Short
        Get
            Tipo = matiTipo
        End Get
        Set(ByVal Value As Short)
            matiTipo = Value
        End Set
    End Property
    Public Property NroQuestao() As Short
        Get
            NroQuestao = matiNroQuestao
        End Get
        Set(ByVal Value As Short)
            matiNroQuestao = Value
        End Set
    End Property

    Public Property NroColunaResp() As Short
        Get
            NroColunaResp = matiNroColunaResp
        End Get
        Set(ByVal Value As Short)
            matiNroColunaResp = Value
        End Set
    End Property

    Public Property CodQuestao() As Short
        Get
            CodQuestao = matiCodQuestao
        End Get
        Set(ByVal Value As Short)
            matiCodQuestao = Value
        End Set
    End Property

    Public Property TituloColuna() As String
        Get
            TituloColuna = matiTituloColuna
        End Get
        Set(ByVal Value As String)
            matiTituloColuna = Value
        End Set
    End Property

    ''' <summary>
    ''' Write-only; its value is used only as the last column of the row that Inclui inserts.
    ''' </summary>
    Public WriteOnly Property NroOrdem() As Short
        Set(ByVal Value As Short)
            matiNroOrdem = Value
        End Set
    End Property

    Public Property FreqResposta() As Short
        Get
            FreqResposta = matiFreqResposta
        End Get
        Set(ByVal Value As Short)
            matiFreqResposta = Value
        End Set
    End Property
    Public Property Percentual() As Single
        Get
            Percentual = matiPercentual
        End Get
        Set(ByVal Value As Single)
            matiPercentual = Value
        End Set
    End Property

    Public Property TotalRespostas() As Short
        Get
            TotalRespostas = matiTotalRespostas
        End Get
        Set(ByVal Value As Short)
            matiTotalRespostas = Value
        End Set
    End Property

    Public Property TextoResposta() As String
        Get
            TextoResposta = matiTextoResposta
        End Get
        Set(ByVal Value As String)
            matiTextoResposta = Value
        End Set
    End Property

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    ''' <summary>
    ''' 0 after a successful Inclui or Exclui, and 2 after a failure.
    ''' </summary>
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

    ''' <summary>
    ''' Builds one INSERT from the current property values; every property is written, so values
    ''' left over from a previous row are repeated unless they are reset.
    ''' </summary>
    Public Sub Inclui()
        Dim stSQL As String

        stSQL = ""

        On Error GoTo Inclui_err

        stSQL = "INSERT INTO TRN_AVALREACAO_TABIMP("
        stSQL = stSQL & "atiTipo,"
        stSQL = stSQL & "atiNroQuestao,"
        stSQL = stSQL & "atiNroColunaResp,"
        stSQL = stSQL & "atiCodQuestao,"
        stSQL = stSQL & "atiTituloColuna,"
        stSQL = stSQL & "atiFreqResposta,"
        stSQL = stSQL & "atiPercentual,"
        stSQL = stSQL & "atiTotalRespostas,"
        stSQL = stSQL & "atiTextoResposta,"
        stSQL = stSQL & "atiNroOrdem)"
        stSQL = stSQL & " VALUES ("
        ' Numeric fields are converted with CStr and placed in the SQL unquoted.
        stSQL = stSQL & CStr(matiTipo) & ","
        stSQL = stSQL & CStr(matiNroQuestao) & ","
        stSQL = stSQL & CStr(matiNroColunaResp) & ","
        stSQL = stSQL & CStr(matiCodQuestao) & ","
        ' Single quotes in the title are doubled: A'B becomes 'A''B'.
        stSQL = stSQL & "'" & Replace(matiTituloColuna, "'", "''") & "',"
        stSQL = stSQL & CStr(matiFreqResposta) & ","
        ' The percentage is formatted by CStr and then passed through CR_DesformatVlr; the result
        ' goes into the SQL unquoted.
        stSQL = stSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(matiPercentual)) & ","
        stSQL = stSQL & CStr(matiTotalRespostas) & ","
        ' The response text goes through CR_fCheckTexto instead of the quote doubling applied to
        ' the title.
        stSQL = stSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(matiTextoResposta) & "',"
        stSQL = stSQL & CStr(matiNroOrdem) & ")"
        mvarCn.Execute(stSQL)

        ' Set to 0 only when Execute returns without error.
        mvarRetorno = 0
Inclui_fim:
        Exit Sub
Inclui_err:
        ' The error is handed to CR_TrataErros, Retorno becomes 2, and execution then resumes at
        ' the exit label.
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Inclui")
        mvarRetorno = 2
        Resume Inclui_fim
    End Sub

    Public Sub Exclui()
        Dim stSQL As String

        stSQL = ""

        On Error GoTo Exclui_err

        ' There is no WHERE clause: every row in the table is deleted, whatever the properties
        ' hold.
        stSQL = "DELETE FROM TRN_AVALREACAO_TABIMP"

        mvarCn.Execute(stSQL)

        mvarRetorno = 0

        Exit Sub
Exclui_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Only the recordset is closed; the connection passed through BD is left open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    ''' <summary>
    ''' The numeric properties are not set here and start at 0; only the two text fields are
    ''' initialised, to empty strings.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1

        matiTituloColuna = ""

        matiTextoResposta = ""
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' A second call finds the recordset already set to Nothing and does nothing more.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

' Reads and maintains rows of TRN_QUESTAO_GRUPO over an ADO connection that the caller supplies
' through BD, where each row pairs a group code with a denomination. MontaSet opens a recordset,
' sMoveDados copies its current row into CodGrupo and Denominacao, and LeProximo then advances row
' by row. BuscaChave records whether the current code exists, and Salva uses that record to choose
' between INSERT and UPDATE, so BuscaChave must run first. No method raises an error to the
' caller: each one stores an outcome code in Retorno for the caller to test.
Option Strict Off
Option Explicit On

Friend Class oARGrupoQuestao
    Implements IDisposable

    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Only a BuscaChave whose query ran without error sets this to True, and nothing clears it
    ''' afterwards, so Salva acts on the existence result for the last code that was checked.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome of the last call: 0 is success, 1 is no row or end of recordset, 2 is an error, 15
    ''' means an insert was refused because the code exists, and 45 means an update was refused
    ''' because it does not.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' True makes MontaSet read the whole table in code order; False limits it to the row whose
    ''' code equals CodGrupo.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' New sets this to -1, and MontaSet and BuscaChave refuse to query while it is -1; any other
    ''' value is accepted.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Concatenated directly before the table name in every statement; New initialises it to an
    ''' empty string.
    ''' </summary>
    Private mvarBDEsquema As String

    Private mqgrCodGrupo As String
    Private mqgrDenominacao As String
    Public Property CodGrupo() As String
        Get
            CodGrupo = mqgrCodGrupo
        End Get
        Set(ByVal Value As String)
            mqgrCodGrupo = Value
        End Set
    End Property
    Public Property Denominacao() As String
        Get
            Denominacao = mqgrDenominacao
        End Get
        Set(ByVal Value As String)
            mqgrDenominacao = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection also turns on whole-table mode, so TotalSet = False has to be
            ' assigned after BD to get a single-code lookup.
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

    Public Sub MontaSet()
        Dim stSQL As String

        stSQL = ""
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oARGrupoQuestao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARGrupoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If


        On Error GoTo MontaSet_err

        ' A recordset left by an earlier MontaSet is closed first, so LeProximo always walks the
        ' latest result.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        stSQL = "SELECT * FROM " & mvarBDEsquema & "TRN_QUESTAO_GRUPO"
        If Not mvarTotalSet Then
            ' Single quotes are doubled so the literal stays closed: the code A'1 becomes 'A''1'.
            stSQL = stSQL & " WHERE qgrCodGrupo ='" & Replace(mqgrCodGrupo, "'", "''") & "'"
        Else
            stSQL = stSQL & " ORDER BY qgrCodGrupo ASC"
        End If
        mvarDset = mvarCn.Execute(stSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados fills the properties from the first row and sets Retorno to 0.
        sMoveDados()

        Exit Sub
MontaSet_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    Public Function BuscaChave() As Boolean
        '+
        ' Verifica a existência de determinada chave
        '-
        Dim rs_Renamed As ADODB.Recordset
        Dim stSQL As String

        stSQL = ""
        ' This early exit returns False without touching mvarBuscaChave, so a flag left True by an
        ' earlier check still lets Salva run.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARGrupoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChave_err

        stSQL = "SELECT * FROM " & mvarBDEsquema & "TRN_QUESTAO_GRUPO"
        stSQL = stSQL & " WHERE "
        stSQL = stSQL & " qgrCodGrupo ='" & Replace(mqgrCodGrupo, "'", "''") & "'"
        rs_Renamed = mvarCn.Execute(stSQL, , 0)

        If rs_Renamed.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True

BuscaChave_fim:
        If Not rs_Renamed Is Nothing Then
            rs_Renamed.Close()
        End If
        rs_Renamed = Nothing

        Exit Function
BuscaChave_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        ' Resuming at the cleanup label means the recordset is also closed on the error path.
        Resume BuscaChave_fim
    End Function

    Public Sub Salva(ByVal pModo As Short)
        'pModo = 1 -> Inclusão
        Dim stSQL As String
        Dim lModo As Short

        stSQL = ""
        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("oARGrupoQuestao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Salva_err

        ' pModo 1 with no existing row leads to an insert, and any other pModo with an existing
        ' row leads to an update; the two mismatches return 45 and 15 without running any SQL.
        If Not mvarChaveExiste Then
            If pModo <> 1 Then
                'Chave não existe - Não pode alterar
                mvarRetorno = 45
                Exit Sub
            Else
                lModo = 1
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                lModo = 0
            End If
        End If

        If lModo = 1 Then
            stSQL = "INSERT INTO " & mvarBDEsquema & "TRN_QUESTAO_GRUPO("
            stSQL = stSQL & "qgrCodGrupo,"
            stSQL = stSQL & "qgrDenominacao)"
            stSQL = stSQL & " VALUES ("
            stSQL = stSQL & "'" & Replace(mqgrCodGrupo, "'", "''") & "',"
            stSQL = stSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mqgrDenominacao) & "')"
        Else
            ' The code identifies the row, so an update changes only its denomination.
            stSQL = "UPDATE " & mvarBDEsquema & "TRN_QUESTAO_GRUPO SET "
            stSQL = stSQL & "qgrDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mqgrDenominacao) & "'"
            stSQL = stSQL & " WHERE "
            stSQL = stSQL & " qgrCodGrupo ='" & Replace(mqgrCodGrupo, "'", "''") & "'"
        End If
        mvarCn.Execute(stSQL)
        mvarRetorno = 0

Salva_fim:
        Exit Sub

Salva_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Salva_fim
    End Sub

    ''' <summary>
    ''' Copies the recordset's current row into the properties and turns database NULLs into empty
    ''' strings; MontaSet and LeProximo both rely on it to set Retorno to 0.
    ''' </summary>
    Private Sub sMoveDados()
        'Move dados para propriedades
        On Error GoTo sMoveDados_err

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("qgrCodGrupo").Value) Then
            mqgrCodGrupo = ""
        Else
            mqgrCodGrupo = CStr(mvarDset.Fields("qgrCodGrupo").Value)
        End If

        If IsDBNull(mvarDset.Fields("qgrDenominacao").Value) Then
            mqgrDenominacao = ""
        Else
            mqgrDenominacao = CStr(mvarDset.Fields("qgrDenominacao").Value)
        End If

        mvarRetorno = 0
        Exit Sub

sMoveDados_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub

    Public Sub Exclui()
        Dim stSQL As String

        stSQL = ""

        On Error GoTo Exclui_err

        ' Deletes by the current CodGrupo and does not need BuscaChave first; a code that matches
        ' no row still reports 0.
        stSQL = "DELETE FROM " & mvarBDEsquema & "TRN_QUESTAO_GRUPO"
        stSQL = stSQL & " WHERE "
        stSQL = stSQL & " qgrCodGrupo ='" & Replace(mqgrCodGrupo, "'", "''") & "'"
        mvarCn.Execute(stSQL)

        mvarRetorno = 0

        Exit Sub
Exclui_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Errors are ignored here, so a failed MoveNext is judged only by the EOF test that
        ' follows.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()
        ' Callers call MontaSet, read the properties, and then call LeProximo repeatedly until
        ' Retorno is no longer 0.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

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

    Public Sub New()
        MyBase.New()
        mvarChaveExiste = False
        mvarBuscaChave = False
        mvarCn = Nothing
        mvarDset = Nothing
        mvarTipoBanco = -1
        mvarBDEsquema = ""

        mqgrCodGrupo = ""
        mqgrDenominacao = ""
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

' Reads and maintains the questions in TRN_AVALREACAO_QUESTAO over an ADO connection supplied
' through BD; each question has a numeric code, a type, two texts and a group code. MontaSet joins
' each question to TRN_QUESTAO_GRUPO so that the group's denomination arrives with the row, and
' sMoveDados copies the current row into the properties before LeProximo moves on. ProximoRegistro
' proposes the next code, and BuscaChave records whether the current code exists. Salva relies on
' that record to decide between insert and update, so BuscaChave must come before Salva. Outcomes
' are stored in Retorno rather than raised.
Option Strict Off
Option Explicit On

Friend Class oARQuestoes
    Implements IDisposable

    Private mvarChaveExiste As Boolean
    ''' <summary>
    ''' Only a BuscaChave whose query succeeded sets this to True, and nothing clears it, so Salva
    ''' uses the result for whichever code was checked last.
    ''' </summary>
    Private mvarBuscaChave As Boolean
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' 0 is success, 1 is no row or end of recordset, 2 is an error, 15 means an insert was refused
    ''' because the code exists, and 45 means an update was refused because it does not.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' When TotalSet is True, 0 orders the list by group and then code; any other value orders it
    ''' by group and then text.
    ''' </summary>
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' Starts at -1 in New; MontaSet, ProximoRegistro and BuscaChave refuse to query while it is
    ''' -1.
    ''' </summary>
    Private mvarTipoBanco As Short

    Private mqarCodQuestao As Short
    Private mqarTipoQuestao As Short
    Private mqarTexto As String
    Private mqarCodGrupo As String
    ''' <summary>
    ''' Filled only from the joined group table in MontaSet; Salva never writes it.
    ''' </summary>
    Private mqgrDenominacao As String
    Private mqarTexto1 As String
    Public Property CodQuestao() As Short
        Get
            CodQuestao = mqarCodQuestao
        End Get
        Set(ByVal Value As Short)
            mqarCodQuestao = Value
        End Set
    End Property
    Public Property TipoQuestao() As Short
        Get
            TipoQuestao = mqarTipoQuestao
        End Get
        Set(ByVal Value As Short)
            mqarTipoQuestao = Value
        End Set
    End Property
    Public Property Texto() As String
        Get
            Texto = mqarTexto
        End Get
        Set(ByVal Value As String)
            mqarTexto = Value
        End Set
    End Property

    Public Property Texto1() As String
        Get
            Texto1 = mqarTexto1
        End Get
        Set(ByVal Value As String)
            mqarTexto1 = Value
        End Set
    End Property

    Public Property CodGrupo() As String
        Get
            CodGrupo = mqarCodGrupo
        End Get
        Set(ByVal Value As String)
            mqarCodGrupo = Value
        End Set
    End Property
    Public ReadOnly Property DenomGrupo() As String
        Get
            DenomGrupo = mqgrDenominacao
        End Get
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Assigning a connection switches MontaSet to whole-list mode, so TotalSet = False has
            ' to come after BD for a single-question lookup.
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
            VBLibrary.VB6Methods.MsgBox6("oARQuestoes:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If


        On Error GoTo MontaSet_err

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' The WHERE pairing acts as an inner join: a question whose group code has no row in
        ' TRN_QUESTAO_GRUPO is not returned, even when it is looked up by its own code.
        stSQL = "SELECT TRN_AVALREACAO_QUESTAO.*, qgrDenominacao "
        stSQL = stSQL & " FROM TRN_AVALREACAO_QUESTAO,TRN_QUESTAO_GRUPO"
        stSQL = stSQL & " WHERE qarCodgrupo=qgrCodGrupo"
        If Not mvarTotalSet Then
            ' The code is a Short and goes into the SQL unquoted; for example, code 7 produces
            ' qarCodQuestao = 7.
            stSQL = stSQL & " AND qarCodQuestao = " & CStr(mqarCodQuestao)
        Else
            If mvarOrdemSet = 0 Then
                stSQL = stSQL & " ORDER BY qarCodgrupo,qarCodQuestao ASC"
            Else
                stSQL = stSQL & " ORDER BY qarCodgrupo,qartexto ASC"
            End If
        End If
        mvarDset = mvarCn.Execute(stSQL, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub
MontaSet_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns one more than the highest stored code. It returns 1 when the table is empty, -1 on
    ''' an error, and 0 when the database type is not set. It only reads and writes nothing.
    ''' </summary>
    Public Function ProximoRegistro() As Short
        Dim rs_Renamed As ADODB.Recordset
        Dim stSQL As String

        stSQL = ""
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo ProximoRegistro_err

        stSQL = "SELECT Max(qarCodQuestao) as M "
        stSQL = stSQL & " FROM TRN_AVALREACAO_QUESTAO"
        rs_Renamed = mvarCn.Execute(stSQL, , 0)

        If rs_Renamed.EOF Then
            ProximoRegistro = 1
        ElseIf IsDBNull(rs_Renamed.Fields("M").Value) Then
            ' MAX over no rows yields NULL, so an empty table also starts the numbering at 1.
            ProximoRegistro = 1
        Else
            ' A highest code of 41 gives 42; at 32767 the conversion to Short overflows, and the
            ' error path returns -1.
            ProximoRegistro = CShort(rs_Renamed.Fields("M").Value + 1)
        End If

ProximoRegistro_fim:
        If Not rs_Renamed Is Nothing Then
            rs_Renamed.Close()
        End If
        rs_Renamed = Nothing

        Exit Function
ProximoRegistro_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
        ProximoRegistro = -1
        ' Resuming at the cleanup label means the recordset is also closed on the error path.
        Resume ProximoRegistro_fim
    End Function

    Public Function BuscaChave() As Boolean
        '+
        ' Verifica a existência de determinada chave
        '-
        Dim rs_Renamed As ADODB.Recordset
        Dim stSQL As String

        stSQL = ""
        ' This early exit returns False and leaves mvarBuscaChave as it was.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If

        On Error GoTo BuscaChave_err

        stSQL = "SELECT * FROM TRN_AVALREACAO_QUESTAO"
        stSQL = stSQL & " WHERE "
        stSQL = stSQL & " qarCodQuestao = " & CStr(mqarCodQuestao)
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
        Resume BuscaChave_fim
    End Function

    Public Sub Salva(ByVal pModo As Short)
        'pModo = 1 -> Inclusão
        Dim stSQL As String
        Dim lModo As Short

        stSQL = ""
        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("oARQuestoes:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Salva_err

        ' pModo 1 with no existing row leads to an insert, and any other pModo with an existing
        ' row leads to an update; the mismatches return 45 and 15 without running any SQL.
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
            stSQL = "INSERT INTO TRN_AVALREACAO_QUESTAO("
            stSQL = stSQL & "qarCodQuestao,"
            stSQL = stSQL & "qarTipoQuestao,"
            stSQL = stSQL & "qarTexto,"
            stSQL = stSQL & "qarCodGrupo,qarTexto1)"
            stSQL = stSQL & " VALUES ("
            stSQL = stSQL & CStr(mqarCodQuestao) & ","
            stSQL = stSQL & CStr(mqarTipoQuestao) & ","
            ' Both texts go through CR_fCheckTexto, while the group code only has its single
            ' quotes doubled.
            stSQL = stSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mqarTexto) & "',"
            stSQL = stSQL & "'" & Replace(mqarCodGrupo, "'", "''") & "',"
            stSQL = stSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mqarTexto1) & "')"
        Else
            stSQL = "UPDATE TRN_AVALREACAO_QUESTAO SET "
            ' An update can move the question to another group, because qarCodGrupo is rewritten
            ' along with the type and the texts; only the code stays fixed.
            stSQL = stSQL & "qarTipoQuestao=" & CStr(mqarTipoQuestao) & ","
            stSQL = stSQL & "qarTexto ='" & CR77Lib.oLib.CR_fCheckTexto(mqarTexto) & "',"
            stSQL = stSQL & "qarCodGrupo='" & Replace(mqarCodGrupo, "'", "''") & "',"
            stSQL = stSQL & "qarTexto1 ='" & CR77Lib.oLib.CR_fCheckTexto(mqarTexto1) & "'"
            stSQL = stSQL & " WHERE "
            stSQL = stSQL & " qarCodQuestao = " & CStr(mqarCodQuestao)
        End If
        mvarCn.Execute(stSQL)
        ' Retorno becomes 0 once Execute returns without error; the number of rows changed is not
        ' checked.
        mvarRetorno = 0

Salva_fim:
        Exit Sub
Salva_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Salva_fim
    End Sub

    ''' <summary>
    ''' Copies the current joined row into the properties; NULL numeric fields become 0 and NULL
    ''' texts become empty strings.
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

        If IsDBNull(mvarDset.Fields("qarCodQuestao").Value) Then
            mqarCodQuestao = 0
        Else
            mqarCodQuestao = CShort(mvarDset.Fields("qarCodQuestao").Value)
        End If

        If IsDBNull(mvarDset.Fields("qarTipoQuestao").Value) Then
            mqarTipoQuestao = 0
        Else
            mqarTipoQuestao = CShort(mvarDset.Fields("qarTipoQuestao").Value)
        End If

        If IsDBNull(mvarDset.Fields("qarTexto").Value) Then
            mqarTexto = ""
        Else
            mqarTexto = CStr(mvarDset.Fields("qarTexto").Value)
        End If

        If IsDBNull(mvarDset.Fields("qarTexto1").Value) Then
            mqarTexto1 = ""
        Else
            mqarTexto1 = CStr(mvarDset.Fields("qarTexto1").Value)
        End If

        ' The two group fields are read by concatenating onto an empty string rather than through
        ' the IsDBNull checks used above.
        mqarCodGrupo = "" & mvarDset.Fields("qarCodGrupo").Value
        mqgrDenominacao = "" & mvarDset.Fields("qgrDenominacao").Value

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

        ' Deletes by the current code and does not need BuscaChave first; a code that matches no
        ' row still reports 0.
        stSQL = "DELETE FROM TRN_AVALREACAO_QUESTAO"
        stSQL = stSQL & " WHERE "
        stSQL = stSQL & " qarCodQuestao = " & CStr(mqarCodQuestao)
        mvarCn.Execute(stSQL)

        mvarRetorno = 0

        Exit Sub
Exclui_err:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    Public Sub LeProximo()
        ' Errors are ignored here, so a failed MoveNext is judged only by the EOF test that
        ' follows; callers keep calling LeProximo while Retorno stays 0.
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

        mqarTexto = ""
        mqarCodGrupo = ""
        mqgrDenominacao = ""
        mqarTexto1 = ""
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

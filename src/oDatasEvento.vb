' Holds one row of the TRN_EVENTO_DATA table, the schedule of one day of a course event keyed by
' company, course, event code and date, in private fields, and reads, writes and deletes it with
' SQL built as strings and run on an ADODB connection. Callers set BD and TipoBanco first, fill
' the key properties, then call MontaSet or sBuscaEspecif to load, Salva or SalvaNovo to insert or
' update, or Exclui to delete. Every public operation reports its outcome through Retorno instead
' of raising an error. MontaSet leaves its recordset open in mvarDset so that LeProximo can walk
' it, and sMoveDados copies each row into the fields. SalvaNovo first asks fVerificaDataHora
' whether the event's location is already taken at an overlapping time, and AtualizaCurriculo
' rebuilds participants' curriculum entries from the event and course data.
Option Strict Off
Option Explicit On

Imports ADODB
Imports CR77Lib
Imports VBLibrary

''' <summary>
''' The connection given through BD is only used here and never closed by this class; Dispose closes
''' only the recordset it opened itself.
''' </summary>
Friend Class oDatasEvento
    Implements IDisposable

    ''' <summary>
    ''' Connection every query runs on; methods that check it for Nothing show a message and set
    ''' Retorno to 2 before touching the database.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Result set kept open between MontaSet or sBuscaEspecif and later LeProximo calls; each new
    ''' load closes the previous one first.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome of the last operation: 0 success, 1 no row found or end of data, 2 error or missing
    ''' connection, 15 insert asked for an existing row, 45 update asked for a missing row.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet loads every date of the event; when False, only the date in Data.
    ''' Setting BD resets it to True, so TotalSet = False must be assigned after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Passed to CR_FormatData and CR_FormatDataEdit so that date literals are written in the form
    ''' the target database expects.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Scratch record that AtualizaCurriculo fills once from the event and course, then copies into
    ''' each participant's curriculum entry.
    ''' </summary>
    Friend Structure TD_RegCurriculo
        Dim Titulo As String
        Dim CodArea As String
        Dim Entidade As String
        Dim Cidade As String
        Dim Estado As String
        Dim Pais As String
        Dim dtInicio As Object
        Dim dtFim As Object
        Dim CargaHoraria As Short
        Dim Situacao As Short
    End Structure
    Dim mREGCURSO As TD_RegCurriculo

    Private medtCodEmpresa As String
    Private medtCodCurso As String
    Private medtCodEvento As String
    ''' <summary>
    ''' Declared as Object so it can hold either a date read from the database or an empty string
    ''' when the column is NULL.
    ''' </summary>
    Private medtData As Object
    Private medtHoraInicioManha As String
    Private medtHoraTerminoManha As String
    Private medtHoraInicioTarde As String
    Private medtHoraTerminoTarde As String
    ''' <summary>
    ''' Written as a plain number into SQL; fVerificaDataHora's second check only considers other
    ''' events' rows where this column is 0.
    ''' </summary>
    Private medtTipoDeData As Short

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, for example it's
    ''' becomes it''s; every string key and time in this class goes through it.
    ''' </summary>
    Private Function fTextoSQL(ByVal pValor As String) As String
        fTextoSQL = Replace(pValor, "'", "''")
    End Function

    ''' <summary>
    ''' Loads only the first or last date of the current event: pPrimUlt = 1 sorts ascending so the
    ''' earliest date comes first, any other value sorts descending so the latest comes first.
    ''' </summary>
    Public Sub sBuscaEspecif(ByVal pPrimUlt As Short)
        Dim pSQL As String
        pSQL = ""
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oDatasEvento:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaEspecif")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_Declaracao

        ' The previous result set is closed before it is replaced, so an earlier MontaSet
        ' iteration cannot be resumed after this call.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        pSQL = "SELECT * FROM TRN_EVENTO_DATA"
        pSQL = pSQL & " WHERE "
        pSQL = pSQL & " edtCodEmpresa ='" & fTextoSQL(medtCodEmpresa) & "'"
        pSQL = pSQL & " AND edtCodCurso ='" & fTextoSQL(medtCodCurso) & "'"
        pSQL = pSQL & " AND edtCodEvento ='" & fTextoSQL(medtCodEvento) & "'"
        If pPrimUlt = 1 Then
            pSQL = pSQL & " ORDER BY edtData ASC"
        Else
            pSQL = pSQL & " ORDER BY edtData DESC"
        End If
        mvarDset = mvarCn.Execute(pSQL)

        ' An event with no dates sets Retorno to 1 and leaves Data unchanged.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Only the date is copied; the hour fields and TipoDeData keep whatever they held before,
        ' unlike MontaSet, which loads the whole row.
        If IsDBNull(mvarDset.Fields("EDTDATA").Value) Then
            medtData = ""
        Else
            medtData = mvarDset.Fields("EDTDATA").Value
        End If
        mvarRetorno = 0
        Exit Sub

Erro_Declaracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaEspecif")
        mvarRetorno = 2

    End Sub

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = medtCodEmpresa
        End Get
        Set(ByVal Value As String)
            medtCodEmpresa = Value
        End Set
    End Property

    Public Property CodCurso() As String
        Get
            CodCurso = medtCodCurso
        End Get
        Set(ByVal Value As String)
            medtCodCurso = Value
        End Set
    End Property

    Public Property CodEvento() As String
        Get
            CodEvento = medtCodEvento
        End Get
        Set(ByVal Value As String)
            medtCodEvento = Value
        End Set
    End Property

    Public Property Data() As Object
        Get
            Data = medtData
        End Get
        Set(ByVal Value As Object)
            medtData = Value
        End Set
    End Property

    Public Property HoraInicioManha() As String
        Get
            HoraInicioManha = medtHoraInicioManha
        End Get
        Set(ByVal Value As String)
            medtHoraInicioManha = Value
        End Set
    End Property

    Public Property HoraTerminoManha() As String
        Get
            HoraTerminoManha = medtHoraTerminoManha
        End Get
        Set(ByVal Value As String)
            medtHoraTerminoManha = Value
        End Set
    End Property

    Public Property HoraInicioTarde() As String
        Get
            HoraInicioTarde = medtHoraInicioTarde
        End Get
        Set(ByVal Value As String)
            medtHoraInicioTarde = Value
        End Set
    End Property

    Public Property HoraTerminoTarde() As String
        Get
            HoraTerminoTarde = medtHoraTerminoTarde
        End Get
        Set(ByVal Value As String)
            medtHoraTerminoTarde = Value
        End Set
    End Property

    Public Property TipoDeData() As Short
        Get
            TipoDeData = medtTipoDeData
        End Get
        Set(ByVal Value As Short)
            medtTipoDeData = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True, which switches MontaSet to loading
    ''' all dates until TotalSet is set to False again.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
        End Set
    End Property

    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property

    ''' <summary>
    ''' Must be written after BD, because the BD setter overwrites this flag with True.
    ''' </summary>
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
    ''' Opens the rows of the current event and loads the first one into the fields; when
    ''' mvarTotalSet is True every date is returned in date order for LeProximo to walk, otherwise
    ''' only the row whose date equals Data.
    ''' </summary>
    Public Sub MontaSet()
        Dim pSQL As String
        pSQL = ""
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oDatasEvento:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_Declaracao

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        pSQL = "SELECT * FROM TRN_EVENTO_DATA"
        pSQL = pSQL & " WHERE "
        pSQL = pSQL & " edtCodEmpresa ='" & fTextoSQL(medtCodEmpresa) & "'"
        pSQL = pSQL & " AND edtCodCurso ='" & fTextoSQL(medtCodCurso) & "'"
        pSQL = pSQL & " AND edtCodEvento ='" & fTextoSQL(medtCodEvento) & "'"
        ' With TotalSet False a single date is filtered and no ORDER BY is added, since at most
        ' one row per key is expected.
        If Not mvarTotalSet Then
            pSQL = pSQL & " AND edtData = " & CR_FormatData(medtData, mvarTipoBanco)
        Else
            pSQL = pSQL & " ORDER BY edtData"
        End If
        mvarDset = mvarCn.Execute(pSQL)

        ' When nothing matches, Retorno is 1 and the fields keep their previous values.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados fills every field from the current row and sets Retorno to 0, so Retorno is
        ' left for it to set here.
        Call sMoveDados()
        Exit Sub

Erro_Declaracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' Returns True when the location pCodLocal already holds another event whose time span
    ''' overlaps this object's span from HoraInicioManha to HoraTerminoTarde on Data; rows of this
    ''' same event are skipped. On an error it returns False and sets Retorno to 2, which is why
    ''' SalvaNovo also checks Retorno after calling it.
    ''' </summary>
    Public Function fVerificaDataHora(ByVal pCodLocal As String) As Boolean

        Dim pSQL As String
        Dim pRst As Recordset

        Dim pHoraInicioManha As Short
        Dim pHoraTerminoManha As Short
        Dim pHoraInicioTarde As Short
        Dim pHoraTerminoTarde As Short

        Dim pEhMesmoEvento As Boolean

        pSQL = ""
        On Error GoTo Erro_Declaracao

        'VERIFICAR SE O LOCAL ESTÁ SENDO UTILIZADO POR OUTRA ENTIDADE
        'PARA ESTA DATA MAS EM HORÁRIO DIFERENTE.
        pSQL = "SELECT * FROM TRN_EVENTO_DATA, TRN_EVENTO"
        pSQL = pSQL & " WHERE "
        pSQL = pSQL & " edtCodEmpresa = eveCodEmpresa "
        pSQL = pSQL & " AND edtCodEvento = eveCodEvento "
        pSQL = pSQL & " AND edtCodCurso = eveCodCurso "
        pSQL = pSQL & " AND edtData = " & CR_FormatData(medtData, mvarTipoBanco)
        pSQL = pSQL & " AND eveCodLocal ='" & fTextoSQL(pCodLocal) & "'"
        pRst = mvarCn.Execute(pSQL)

        Do While Not pRst.EOF
            ' A row counts as the same event only when company, course and event code all match,
            ' so a different event code under the same course is still checked.
            pEhMesmoEvento = False
            If medtCodEmpresa = pRst.Fields("edtCodempresa").Value Then
                If medtCodCurso = pRst.Fields("edtCodCurso").Value Then
                    If medtCodEvento = pRst.Fields("edtCodEvento").Value Then
                        pEhMesmoEvento = True
                    End If
                End If
            End If
            If Not pEhMesmoEvento Then

                ' The local names do not match their contents: pHoraInicioManha and
                ' pHoraTerminoTarde hold this object's start and end, while pHoraInicioTarde and
                ' pHoraTerminoManha hold the other row's morning start and afternoon end.
                pHoraInicioManha = oModObj.ConvHora2Inteiro(VB6Methods.Format6(medtHoraInicioManha, "0#:##", 0, 0))
                pHoraTerminoTarde = oModObj.ConvHora2Inteiro(VB6Methods.Format6(medtHoraTerminoTarde, "0#:##", 0, 0))
                pHoraInicioTarde = oModObj.ConvHora2Inteiro(VB6Methods.Format6(pRst.Fields("edtHoraInicioManha").Value, "0#:##", 0, 0))
                pHoraTerminoManha = oModObj.ConvHora2Inteiro(VB6Methods.Format6(pRst.Fields("edtHoraTerminoTarde").Value, "0#:##", 0, 0))

                ' Two spans overlap when the other row starts inside this one or this one starts
                ' inside the other. With converted values 480 to 1020 here and 780 to 1080 in the
                ' row, 480 <= 780 and 1020 >= 780 holds, so the result is True; with 480 to 600
                ' against 780 to 1080 neither test holds and the loop goes on.
                If Val(pHoraInicioManha) <= Val(pHoraInicioTarde) And Val(pHoraTerminoTarde) >= Val(pHoraInicioTarde) Then
                    fVerificaDataHora = True
                    ' Jumping to Final stops at the first conflict and skips the second query.
                    GoTo Final
                ElseIf Val(pHoraInicioManha) >= Val(pHoraInicioTarde) And Val(pHoraInicioManha) <= Val(pHoraTerminoManha) Then
                    fVerificaDataHora = True
                    GoTo Final
                End If
            End If
            pRst.MoveNext()
        Loop

        'VERIFICAR SE O LOCAL ESTÁ SENDO UTILIZADO POR OUTRA ENTIDADE
        'PARA DATAS DIFERENTES
        pSQL = "SELECT * FROM TRN_EVENTO_DATA, TRN_EVENTO"
        pSQL = pSQL & " WHERE "
        pSQL = pSQL & " edtCodEmpresa = eveCodEmpresa "
        pSQL = pSQL & " AND edtCodEvento = eveCodEvento "
        pSQL = pSQL & " AND edtCodCurso = eveCodCurso "
        pSQL = pSQL & " AND eveCodLocal ='" & fTextoSQL(pCodLocal) & "'"
        pSQL = pSQL & " AND edtTipoDeData = 0"

        ' CR_FormatData is used twice so that both bounds compare against the same formatted
        ' literal of Data.
        pSQL = pSQL & " AND (eveDataInicio <= " & CR_FormatData(medtData, mvarTipoBanco)
        pSQL = pSQL & " AND eveDataTermino >= " & CR_FormatData(medtData, mvarTipoBanco) & ") "

        pRst = mvarCn.Execute(pSQL)

        Do While Not pRst.EOF
            pEhMesmoEvento = False
            If medtCodEmpresa = pRst.Fields("edtCodempresa").Value Then
                If medtCodCurso = pRst.Fields("edtCodCurso").Value Then
                    If medtCodEvento = pRst.Fields("edtCodEvento").Value Then
                        pEhMesmoEvento = True
                    End If
                End If
            End If

            If Not pEhMesmoEvento Then

                ' Same conversion and overlap test as the first pass, with the same swapped names:
                ' the last two values come from the other row.
                pHoraInicioManha = oModObj.ConvHora2Inteiro(VB6Methods.Format6(medtHoraInicioManha, "0#:##", 0, 0))
                pHoraTerminoTarde = oModObj.ConvHora2Inteiro(VB6Methods.Format6(medtHoraTerminoTarde, "0#:##", 0, 0))
                pHoraInicioTarde = oModObj.ConvHora2Inteiro(VB6Methods.Format6(pRst.Fields("edtHoraInicioManha").Value, "0#:##", 0, 0))
                pHoraTerminoManha = oModObj.ConvHora2Inteiro(VB6Methods.Format6(pRst.Fields("edtHoraTerminoTarde").Value, "0#:##", 0, 0))

                If Val(pHoraInicioManha) <= Val(pHoraInicioTarde) And Val(pHoraTerminoTarde) >= Val(pHoraInicioTarde) Then
                    fVerificaDataHora = True
                    GoTo Final
                ElseIf Val(pHoraInicioManha) >= Val(pHoraInicioTarde) And Val(pHoraInicioManha) <= Val(pHoraTerminoManha) Then
                    fVerificaDataHora = True
                    GoTo Final
                End If
            End If
            pRst.MoveNext()
        Loop

' Reached both on a conflict and when both loops finish without one; in the latter case the
' function's default False is returned.
Final:
        ' pRst can still be Nothing here when the first Execute failed and the error handler
        ' resumed at Final.
        If Not pRst Is Nothing Then
            pRst.Close()
        End If
        pRst = Nothing
        Exit Function

Erro_Declaracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: fVerificaDataHora")
        mvarRetorno = 2
        Resume Final

    End Function

    ''' <summary>
    ''' Writes the current fields as one TRN_EVENTO_DATA row: pModo = 1 inserts and any other value
    ''' updates. A lookup on the full key runs first, so an insert of an existing row ends with
    ''' Retorno 15 and an update of a missing row ends with Retorno 45, without writing anything.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim pSQL As String
        Dim pInclui As Short
        Dim pRst As Recordset
        pSQL = ""

        On Error GoTo Erro_Declaracao

        pSQL = "SELECT * FROM TRN_EVENTO_DATA"
        pSQL = pSQL & " WHERE "
        pSQL = pSQL & " edtCodEmpresa ='" & fTextoSQL(medtCodEmpresa) & "'"
        pSQL = pSQL & " AND edtCodCurso ='" & fTextoSQL(medtCodCurso) & "'"
        pSQL = pSQL & " AND edtCodEvento ='" & fTextoSQL(medtCodEvento) & "'"
        ' The key includes the date, so one event can have a row per date and only the row for
        ' Data is matched.
        pSQL = pSQL & " AND edtData = " & CR_FormatData(medtData, mvarTipoBanco)
        pRst = mvarCn.Execute(pSQL)

        If pRst.EOF Then
            If pModo = 1 Then
                pInclui = 1
            Else
                mvarRetorno = 45
                GoTo Final
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Final
            Else
                pInclui = 0
            End If
        End If

        If (pInclui = 1) Then

            pSQL = "INSERT INTO TRN_EVENTO_DATA("
            pSQL = pSQL & "edtCodEmpresa,"
            pSQL = pSQL & "edtCodCurso,"
            pSQL = pSQL & "edtCodEvento,"
            pSQL = pSQL & "edtData,"
            pSQL = pSQL & "edtHoraInicioManha,"
            pSQL = pSQL & "edtHoraTerminoManha,"
            pSQL = pSQL & "edtHoraInicioTarde,"
            pSQL = pSQL & "edtHoraTerminoTarde,"
            pSQL = pSQL & "edtTipoDeData)"
            pSQL = pSQL & " VALUES ("
            pSQL = pSQL & "'" & fTextoSQL(medtCodEmpresa) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtCodCurso) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtCodEvento) & "',"
            ' The insert writes the date with CR_FormatDataEdit, while the lookups and the
            ' update's WHERE use CR_FormatData.
            pSQL = pSQL & CR_FormatDataEdit(medtData, mvarTipoBanco, "") & ","
            pSQL = pSQL & "'" & fTextoSQL(medtHoraInicioManha) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtHoraTerminoManha) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtHoraInicioTarde) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtHoraTerminoTarde) & "',"
            pSQL = pSQL & medtTipoDeData & ")"

        Else

            ' An update never changes the key columns; moving a schedule to another date needs
            ' Exclui followed by an insert.
            pSQL = "UPDATE TRN_EVENTO_DATA SET "
            pSQL = pSQL & "edtHoraInicioManha ='" & fTextoSQL(medtHoraInicioManha) & "',"
            pSQL = pSQL & "edtHoraTerminoManha ='" & fTextoSQL(medtHoraTerminoManha) & "',"
            pSQL = pSQL & "edtHoraInicioTarde ='" & fTextoSQL(medtHoraInicioTarde) & "',"
            pSQL = pSQL & "edtHoraTerminoTarde ='" & fTextoSQL(medtHoraTerminoTarde) & "',"
            pSQL = pSQL & "edtTipoDeData = " & medtTipoDeData
            pSQL = pSQL & " WHERE "
            pSQL = pSQL & " edtCodEmpresa ='" & fTextoSQL(medtCodEmpresa) & "'"
            pSQL = pSQL & " AND edtCodCurso ='" & fTextoSQL(medtCodCurso) & "'"
            pSQL = pSQL & " AND edtCodEvento ='" & fTextoSQL(medtCodEvento) & "'"
            pSQL = pSQL & " AND edtData = " & CR_FormatData(medtData, mvarTipoBanco)
        End If

        ' Retorno becomes 0 only if this Execute succeeds; any error jumps to the handler, which
        ' sets 2.
        mvarCn.Execute(pSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

Final:
        ' Closes the lookup recordset on every path, including the early exits with 15 and 45.
        If Not pRst Is Nothing Then
            pRst.Close()
        End If
        pRst = Nothing
        Exit Sub

Erro_Declaracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Final

    End Sub

    ''' <summary>
    ''' Same insert or update as Salva, but it refuses to write when fVerificaDataHora finds the
    ''' location pCodLocal taken at an overlapping time, showing a message and setting Retorno to 2.
    ''' </summary>
    Public Sub SalvaNovo(ByVal pModo As Short, ByVal pCodLocal As String)
        Dim pSQL As String
        Dim pInclui As Short
        Dim pRst As Recordset
        pSQL = ""

        On Error GoTo Erro_Declaracao

        pSQL = "SELECT * FROM TRN_EVENTO_DATA"
        pSQL = pSQL & " WHERE "
        pSQL = pSQL & " edtCodEmpresa ='" & fTextoSQL(medtCodEmpresa) & "'"
        pSQL = pSQL & " AND edtCodCurso ='" & fTextoSQL(medtCodCurso) & "'"
        pSQL = pSQL & " AND edtCodEvento ='" & fTextoSQL(medtCodEvento) & "'"
        pSQL = pSQL & " AND edtData = " & CR_FormatData(medtData, mvarTipoBanco)
        pRst = mvarCn.Execute(pSQL)

        ' Unlike Salva, an existing row with pModo = 1 is not rejected: pInclui keeps its default
        ' 0, so the update branch runs and the row is overwritten.
        If pRst.EOF Then
            If pModo = 1 Then
                pInclui = 1
            Else
                mvarRetorno = 45
                GoTo Final
            End If
        Else
            If pModo <> 1 Then
                pInclui = 0
            End If
        End If

        'Verificar se o local está ocupado
        'para este dia/período
        mvarRetorno = 0
        If fVerificaDataHora(pCodLocal) Then
            VB6Methods.MsgBox6("Local sendo utilizado para esta Data e horário!", MsgBoxStyle.Critical, "Aviso")
            mvarRetorno = 2
            GoTo Final
        End If
        ' A failed availability check aborts the save even though fVerificaDataHora returned
        ' False.
        If mvarRetorno = 2 Then GoTo Final

        ' The overlap check runs before either write, so an update that only changes times is also
        ' blocked when it would clash with another event at the location.
        If (pInclui = 1) Then

            pSQL = "INSERT INTO TRN_EVENTO_DATA("
            pSQL = pSQL & "edtCodEmpresa,"
            pSQL = pSQL & "edtCodCurso,"
            pSQL = pSQL & "edtCodEvento,"
            pSQL = pSQL & "edtData,"
            pSQL = pSQL & "edtHoraInicioManha,"
            pSQL = pSQL & "edtHoraTerminoManha,"
            pSQL = pSQL & "edtHoraInicioTarde,"
            pSQL = pSQL & "edtHoraTerminoTarde,"
            pSQL = pSQL & "edtTipoDeData)"
            pSQL = pSQL & " VALUES ("
            pSQL = pSQL & "'" & fTextoSQL(medtCodEmpresa) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtCodCurso) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtCodEvento) & "',"
            pSQL = pSQL & CR_FormatDataEdit(medtData, mvarTipoBanco, "") & ","
            pSQL = pSQL & "'" & fTextoSQL(medtHoraInicioManha) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtHoraTerminoManha) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtHoraInicioTarde) & "',"
            pSQL = pSQL & "'" & fTextoSQL(medtHoraTerminoTarde) & "',"
            pSQL = pSQL & medtTipoDeData & ")"

        Else

            pSQL = "UPDATE TRN_EVENTO_DATA SET "
            pSQL = pSQL & "edtHoraInicioManha ='" & fTextoSQL(medtHoraInicioManha) & "',"
            pSQL = pSQL & "edtHoraTerminoManha ='" & fTextoSQL(medtHoraTerminoManha) & "',"
            pSQL = pSQL & "edtHoraInicioTarde ='" & fTextoSQL(medtHoraInicioTarde) & "',"
            pSQL = pSQL & "edtHoraTerminoTarde ='" & fTextoSQL(medtHoraTerminoTarde) & "',"
            pSQL = pSQL & "edtTipoDeData = " & medtTipoDeData
            pSQL = pSQL & " WHERE "
            pSQL = pSQL & " edtCodEmpresa ='" & fTextoSQL(medtCodEmpresa) & "'"
            pSQL = pSQL & " AND edtCodCurso ='" & fTextoSQL(medtCodCurso) & "'"
            pSQL = pSQL & " AND edtCodEvento ='" & fTextoSQL(medtCodEvento) & "'"
            pSQL = pSQL & " AND edtData = " & CR_FormatData(medtData, mvarTipoBanco)
        End If

        mvarCn.Execute(pSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0

Final:
        If Not pRst Is Nothing Then
            pRst.Close()
        End If
        pRst = Nothing
        Exit Sub

Erro_Declaracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Final

    End Sub

    ''' <summary>
    ''' Copies every column of the current mvarDset row into the fields, turning NULL strings into
    ''' empty strings, a NULL date into an empty string and a NULL TipoDeData into 0; it sets
    ''' Retorno to 1 when there is no current row.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo Erro_Declaracao

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields("edtCodEmpresa").Value) Then
            medtCodEmpresa = ""
        Else
            medtCodEmpresa = mvarDset.Fields("edtCodempresa").Value
        End If

        If IsDBNull(mvarDset.Fields("edtCodCurso").Value) Then
            medtCodCurso = ""
        Else
            medtCodCurso = mvarDset.Fields("edtCodCurso").Value
        End If

        If IsDBNull(mvarDset.Fields("edtCodEvento").Value) Then
            medtCodEvento = ""
        Else
            medtCodEvento = mvarDset.Fields("edtCodEvento").Value
        End If

        If IsDBNull(mvarDset.Fields("EDTDATA").Value) Then
            medtData = ""
        Else
            medtData = mvarDset.Fields("EDTDATA").Value
        End If

        If IsDBNull(mvarDset.Fields("edtHoraInicioManha").Value) Then
            medtHoraInicioManha = ""
        Else
            medtHoraInicioManha = mvarDset.Fields("edtHoraInicioManha").Value
        End If

        If IsDBNull(mvarDset.Fields("edtHoraTerminoManha").Value) Then
            medtHoraTerminoManha = ""
        Else
            medtHoraTerminoManha = mvarDset.Fields("edtHoraTerminoManha").Value
        End If

        If IsDBNull(mvarDset.Fields("edtHoraInicioTarde").Value) Then
            medtHoraInicioTarde = ""
        Else
            medtHoraInicioTarde = mvarDset.Fields("edtHoraInicioTarde").Value
        End If

        If IsDBNull(mvarDset.Fields("edtHoraTerminoTarde").Value) Then
            medtHoraTerminoTarde = ""
        Else
            medtHoraTerminoTarde = mvarDset.Fields("edtHoraTerminoTarde").Value
        End If

        If IsDBNull(mvarDset.Fields("edtTipoDeData").Value) Then
            medtTipoDeData = 0
        Else
            medtTipoDeData = mvarDset.Fields("edtTipoDeData").Value
        End If

        mvarRetorno = 0
        Exit Sub

Erro_Declaracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the row matching all four key fields, including Data, so Data must be set, for
    ''' instance by MontaSet or sBuscaEspecif, before calling it. It does not check mvarCn; a
    ''' missing connection ends in the error handler with Retorno 2.
    ''' </summary>
    Public Sub Exclui()
        Dim pSQL As String
        pSQL = ""
        On Error GoTo Erro_Declaracao

        pSQL = "DELETE FROM TRN_EVENTO_DATA"
        pSQL = pSQL & " WHERE "
        pSQL = pSQL & " edtCodEmpresa ='" & fTextoSQL(medtCodEmpresa) & "'"
        pSQL = pSQL & " AND edtCodCurso ='" & fTextoSQL(medtCodCurso) & "'"
        pSQL = pSQL & " AND edtCodEvento ='" & fTextoSQL(medtCodEvento) & "'"
        pSQL = pSQL & " AND edtData = " & CR_FormatData(medtData, mvarTipoBanco)
        mvarCn.Execute(pSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

        mvarRetorno = 0
        Exit Sub

Erro_Declaracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub

    ''' <summary>
    ''' Rebuilds curriculum entries for every participant of the current event. Course title, area
    ''' and hours come from TRN_CURSO, and place from TRN_EVENTO, taken from the first joined row;
    ''' the date range is given by the caller. Retorno of this object is never changed, and errors
    ''' are only passed to CR_TrataErros.
    ''' </summary>
    Public Sub AtualizaCurriculo(ByVal pDtIni As Object, ByVal pDtFim As Object)

        Dim pSQL As String
        Dim pRst As Recordset
        Dim pCurrCurso As oCurricCurso
        Dim pAlterou As Boolean
        pSQL = ""

        On Error GoTo Erro_Declaracao

        pAlterou = False

        pCurrCurso = New oCurricCurso
        pCurrCurso.BD = mvarCn
        pCurrCurso.TipoBanco = mvarTipoBanco

        pSQL = "SELECT TRN_EVENTO.*,crsTituloCurso,crsArea,crsCargaHoraria"
        pSQL = pSQL & " FROM TRN_EVENTO,TRN_EVENTO_DATA,TRN_CURSO"
        pSQL = pSQL & " WHERE eveCodEmpresa=edtCodEmpresa"
        pSQL = pSQL & " AND eveCodCurso=edtCodCurso"
        pSQL = pSQL & " AND eveCodEvento=edtCodEvento"
        pSQL = pSQL & " AND eveCodEmpresa=crsCodEmpresa"
        pSQL = pSQL & " AND eveCodCurso=crsCodCurso"
        ' The join also requires at least one TRN_EVENTO_DATA row, so an event with no dates
        ' matches nothing and the method returns without deleting or writing anything.
        pSQL = pSQL & " AND eveCodEmpresa='" & fTextoSQL(medtCodEmpresa) & "'"
        pSQL = pSQL & " AND eveCodCurso='" & fTextoSQL(medtCodCurso) & "'"
        pSQL = pSQL & " AND eveCodEvento='" & fTextoSQL(medtCodEvento) & "'"
        pRst = mvarCn.Execute(pSQL)

        If Not pRst.EOF Then

            With mREGCURSO
                .Titulo = "" & pRst.Fields("crsTituloCurso").Value
                .CodArea = "" & pRst.Fields("crsArea").Value
                ' The formatted value is stored in a Short field; Option Strict Off lets the
                ' conversion happen implicitly and a non-numeric value would raise an error here.
                .CargaHoraria = CR_fFormataValor(pRst.Fields("crsCargaHoraria").Value)
                .Cidade = "" & pRst.Fields("eveCidade").Value
                .Estado = "" & pRst.Fields("eveEstado").Value
                .Pais = "" & pRst.Fields("evePais").Value
                .dtInicio = pDtIni
                .dtFim = pDtFim
            End With

            'Aviso: não se preenche o campo Entidade!!

            If mREGCURSO.Pais = "" Then mREGCURSO.Pais = "Brasil"

            ' The event recordset is closed before pRst is reused for the participant query, so
            ' Final only ever closes the last one opened.
            pRst.Close()
            pRst = Nothing

            'Já existe registro de currículo para 
            'o participante
            pAlterou = True

            'Excluir curriculo
            pSQL = "DELETE FROM CURSO "
            ' Old entries are removed by course and event code before new ones are written, so
            ' running the method again replaces the entries instead of adding duplicates.
            pSQL = pSQL & " WHERE curCodCurso='" & fTextoSQL(medtCodCurso) & "'"
            pSQL = pSQL & " AND curCodEvento='" & fTextoSQL(medtCodEvento) & "'"
            mvarCn.Execute(pSQL, , ADODB.ExecuteOptionEnum.adOptionUnspecified)

            'Atualizar Curriculo para a classe de evento
            pSQL = "SELECT * FROM TRN_EVENTO_PARTICIP"
            pSQL = pSQL & " WHERE "
            pSQL = pSQL & " evpCodEmpresa ='" & fTextoSQL(medtCodEmpresa) & "'"
            pSQL = pSQL & " AND evpCodCurso ='" & fTextoSQL(medtCodCurso) & "'"
            pSQL = pSQL & " AND evpCodEvento ='" & fTextoSQL(medtCodEvento) & "'"
            pRst = mvarCn.Execute(pSQL)

            Do While Not pRst.EOF

                ' One oCurricCurso object is reused for all participants; only the person, grade
                ' and status change between rows, and every other property is set again on each
                ' pass.
                pCurrCurso.CodPessoa = pRst.Fields("evpCodpessoa").Value

                pCurrCurso.CodCurso = medtCodCurso
                pCurrCurso.CodEvento = medtCodEvento
                pCurrCurso.Data = mREGCURSO.dtInicio
                pCurrCurso.DataTermino = mREGCURSO.dtFim
                pCurrCurso.DenominCurso = mREGCURSO.Titulo
                pCurrCurso.CodArea = mREGCURSO.CodArea
                pCurrCurso.Entidade = "Centro de Treinamento"
                pCurrCurso.Cidade = mREGCURSO.Cidade
                pCurrCurso.Estado = mREGCURSO.Estado
                pCurrCurso.Pais = mREGCURSO.Pais
                pCurrCurso.CargaHoraria = mREGCURSO.CargaHoraria

                pCurrCurso.Aproveitamento = pRst.Fields("evpConceito").Value
                pCurrCurso.Escala = 0
                pCurrCurso.Observacao = ""
                pCurrCurso.Situacao = pRst.Fields("evpSituacao").Value
                ' -1 is passed as the mode, and the loop stops at the first participant whose save
                ' reports a non-zero Retorno, leaving later participants without entries.
                pCurrCurso.Salva(-1)

                If pCurrCurso.Retorno <> 0 Then GoTo Final

                pRst.MoveNext()
            Loop
        End If

Final:
        If Not pRst Is Nothing Then
            pRst.Close()
        End If
        pRst = Nothing
        Exit Sub

Erro_Declaracao:
        Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CurriculoJaAtualizado")
        Resume Final

    End Sub


    ''' <summary>
    ''' Advances the recordset left open by MontaSet or sBuscaEspecif and loads the next row; at the
    ''' end it sets Retorno to 1, which is the loop's stop signal. Errors are ignored because of On
    ''' Error Resume Next.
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
        Else
            Call sMoveDados()
        End If

    End Sub


    Private Sub Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes only the recordset; the connection is left as it is. Errors are ignored so that
    ''' disposal cannot fail on an already closed recordset.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    ''' <summary>
    ''' Key and hour fields start as empty strings so that fTextoSQL and string comparisons work
    ''' before any property is set; Data and TipoDeData keep their defaults.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing

        medtCodEmpresa = ""
        medtCodCurso = ""
        medtCodEvento = ""
        medtHoraInicioManha = ""
        medtHoraTerminoManha = ""
        medtHoraInicioTarde = ""
        medtHoraTerminoTarde = ""
        Class_Initialize_VB6()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not looked at, so the recordset is closed on every call.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

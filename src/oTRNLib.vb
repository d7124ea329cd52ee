''' <summary>
''' Runs lookups and consistency checks for training courses, events, participants, prerequisites
''' and schedules against one shared ADODB connection, and fills combo boxes with companies and
''' branches. The caller must set TRN_Cnx before any method runs, and should set TRN_TpBanco before
''' the date-based checks and TRN_CodEmpresa before the methods that filter by mvarCodEmpresa. Every
''' method builds its SQL by concatenation, passes text values through fSqlTexto, reads only the
''' first row or loops a recordset, and closes it at its Fim label. Query errors go to
''' oErr.CR_TrataErros and the method returns a sentinel such as "", 0, 2, -1 or False instead of
''' raising. The company filter varies by method: some use mvarCodEmpresa, some take a parameter,
''' some use P_EmpCurso, and some have none.
''' </summary>
Friend Class oTRNLib
    ''' <summary>
    ''' Connection shared by every query in the class; it is never opened or closed here, so its
    ''' owner controls its lifetime.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Passed with each date to oLib.CR_FormatData so that date literals are built for the database
    ''' in use; it has no effect on the queries that have no date.
    ''' </summary>
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' Company filter for TRN_fGetIdPart, TRN_fConsisteTurma, TRN_fGetNomeEvento, TRN_fGetNomeCurso
    ''' and TRN_fGetDadosRecurso; while it is still "" those queries match only rows whose company
    ''' code is empty.
    ''' </summary>
    Private mvarCodEmpresa As String = ""

    ''' <summary>
    ''' Doubles each single quote so a value cannot end the SQL string literal it is placed in, e.g.
    ''' a'b becomes a''b; numeric values are inserted through CStr without it.
    ''' </summary>
    Private Function fSqlTexto(ByVal pValor As String) As String
        Return Replace(pValor, "'", "''")
    End Function

    ''' <summary>
    ''' Checks whether the person is registered in the event: returns 1 when a TRN_EVENTO_PARTICIP
    ''' row exists for the current company, course, event and person, 0 when none exists, and 2 when
    ''' the query fails.
    ''' </summary>
    Public Function TRN_fGetIdPart(ByVal pCodCurso As String, ByVal pCodEvento As String, ByVal pCodPessoa As Integer) As Short

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        TRN_fGetIdPart = 0

        sSql = "SELECT * FROM TRN_EVENTO_PARTICIP"
        sSql = sSql & " WHERE evPCodEmpresa='" & fSqlTexto(mvarCodEmpresa) & "'"
        sSql = sSql & " AND evPCodCurso='" & fSqlTexto(pCodCurso) & "'"
        sSql = sSql & " AND evPCodEvento='" & fSqlTexto(pCodEvento) & "'"
        sSql = sSql & " AND evPCodPessoa=" & CStr(pCodPessoa)
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetIdPart = 0
        Else
            TRN_fGetIdPart = 1
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Nome do Evento")
        TRN_fGetIdPart = 2
        Resume Fim

    End Function

    ''' <summary>
    ''' Connection used by all queries; it must be assigned before any other member is called.
    ''' </summary>
    Public Property TRN_Cnx() As ADODB.Connection
        Get
            Return mvarCn
        End Get
        Set(value As ADODB.Connection)
            mvarCn = value
        End Set
    End Property

    ''' <summary>
    ''' Database type code, consumed only by the date formatting in the date-based queries.
    ''' </summary>
    Public WriteOnly Property TRN_TpBanco() As Short
        Set(value As Short)
            mvarTipoBanco = value
        End Set
    End Property

    ''' <summary>
    ''' Sets mvarCodEmpresa, the company filter used by several lookups; the other methods take a
    ''' company as a parameter or use P_EmpCurso.
    ''' </summary>
    Public WriteOnly Property TRN_CodEmpresa() As String
        Set(value As String)
            mvarCodEmpresa = value
        End Set
    End Property

    ''' <summary>
    ''' Looks for another event of the current company that has the same instructor and class and
    ''' whose end date is on or after pDtF; it returns the first such event code, or "" when there
    ''' is none or the query fails, so a caller cannot tell those two cases apart.
    ''' </summary>
    Public Function TRN_fConsisteTurma(ByVal pEvento As String, ByVal pItr As String, ByVal pTurma As String, ByRef pDtI As Object, ByRef pDtF As Object) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT eveCodEvento FROM TRN_EVENTO,TRN_TURMA_INSTRUTOR"
        sSql = sSql & " WHERE eveCodEmpresa='" & fSqlTexto(mvarCodEmpresa) & "'"
        sSql = sSql & " AND eveCodEmpresa=ttrCodEmpresa"
        sSql = sSql & " AND eveCodEvento=ttrCodEvento"
        ' Excludes the event being checked, so editing an event does not report it as a clash with
        ' itself.
        sSql = sSql & " AND eveCodEvento <> '" & fSqlTexto(pEvento) & "'"
        ' The formatted date goes in without quotes, because CR_FormatData is given the database
        ' type and builds the whole literal.
        sSql = sSql & " AND eveDataTermino >=" & oLib.CR_FormatData(pDtF, mvarTipoBanco)
        sSql = sSql & " AND ttrCodInstrutor='" & fSqlTexto(pItr) & "'"
        sSql = sSql & " AND ttrCodTurma='" & fSqlTexto(pTurma) & "'"

        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fConsisteTurma = ""
        Else
            ' Only the first matching row is reported, even when several events clash.
            TRN_fConsisteTurma = CStr(rs.Fields("eveCodEvento").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Consistência de Turmas")
        TRN_fConsisteTurma = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns True when the person has no other active participation (evpSituacao = 0) whose event
    ''' dates overlap pDtI..pDtF; otherwise it returns False and puts the first clashing course and
    ''' event into pRetCurso and pRetEvento. On a query error it also returns False but leaves both
    ''' outputs unchanged.
    ''' </summary>
    Public Function TRN_fConsisteDatasEvento(ByVal pCodEmpresa As String, ByVal pCodCurso As String, ByVal pCodEvento As String, ByVal pDtI As Object, ByVal pDtF As Object, ByVal pCodPessoa As Integer, ByRef pRetCurso As String, ByRef pRetEvento As String) As Boolean

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_EVENTO, TRN_EVENTO_PARTICIP"
        sSql = sSql & " WHERE eveCodEmpresa=evpCodEmpresa"
        sSql = sSql & " AND eveCodCurso = evpCodCurso"
        sSql = sSql & " AND eveCodEvento = evpCodEvento"
        sSql = sSql & " AND evpCodPessoa = " & CStr(pCodPessoa)
        sSql = sSql & " AND evpSituacao = 0"
        ' An event counts as "other" when it differs in company, course or event code, so an event
        ' with the same codes in another company still counts.
        sSql = sSql & " AND (eveCodEmpresa <> '" & fSqlTexto(pCodEmpresa) & "'"
        sSql = sSql & " OR eveCodCurso <> '" & fSqlTexto(pCodCurso) & "'"
        sSql = sSql & " OR eveCodEvento <> '" & fSqlTexto(pCodEvento) & "')"
        ' Standard interval overlap: an existing event from day 14 to day 20 clashes with a new
        ' one from day 10 to day 15, because 14 <= 15 and 20 >= 10; one ending on day 9 does not.
        sSql = sSql & " AND eveDataInicio <=" & oLib.CR_FormatData(pDtF, mvarTipoBanco)
        sSql = sSql & " AND eveDataTermino >=" & oLib.CR_FormatData(pDtI, mvarTipoBanco)

        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fConsisteDatasEvento = True
        Else
            TRN_fConsisteDatasEvento = False
            ' Concatenating with "" turns a DBNull field into an empty string instead of raising
            ' an error.
            pRetCurso = "" & rs.Fields("evpcodcurso").Value
            pRetEvento = "" & rs.Fields("evpCodevento").Value
        End If

Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Consistência de Datas")
        TRN_fConsisteDatasEvento = False
        Resume Fim

    End Function

    ''' <summary>
    ''' Walks every date of the course event and compares its end time with the end of the person's
    ''' work schedule on that weekday, adding time from other events the person has on the same
    ''' date. pCodResp ends as 0 when compatible, 1 when the excess is at most 2 hours and 2 when it
    ''' is more. The Boolean result is False only on an error; the verdict is in pCodResp and the
    ''' clashing courses are listed in pCursosProgr.
    ''' </summary>
    Public Function TRN_fConsisteHorarioCurso(ByVal pCodEmpCurso As String, ByVal pcodEmpHorar As String, ByVal pCodCurso As String, ByVal pCodEvento As String, ByVal pCodPessoa As Integer, ByRef pCodResp As Short, ByRef pCursosProgr As String) As Boolean

        Dim rs As ADODB.Recordset
        Dim rs1 As ADODB.Recordset
        Dim rsOutros As ADODB.Recordset
        Dim sSql As String = ""
        Dim cod_resp As Short
        Dim cod_hor As String = ""
        Dim hor_fim As String = ""
        Dim Fim As Double
        Dim hor_ini As String = ""
        Dim Inicio As Double
        Dim i As Integer
        Dim x As Double
        Dim horinimanha As Double
        Dim hor_inicio As String = ""

        On Error GoTo Erro

        ' Outputs are reset first, so a course with no dates, or whose dates all lack end times,
        ' reports compatible.
        TRN_fConsisteHorarioCurso = True
        pCodResp = 0
        pCursosProgr = ""

        ' One schedule code per person is used for all dates; the weekday then selects the row for
        ' each date.
        cod_hor = oModObj.CR_f76GetCodHorario(pCodPessoa)

        sSql = "SELECT * FROM TRN_EVENTO_DATA"
        sSql = sSql & " WHERE "
        sSql = sSql & " edtCodEmpresa ='" & fSqlTexto(pCodEmpCurso) & "'"
        sSql = sSql & " AND edtCodCurso ='" & fSqlTexto(pCodCurso) & "'"
        sSql = sSql & " AND edtCodEvento ='" & fSqlTexto(pCodEvento) & "'"
        sSql = sSql & " ORDER BY edtData ASC"

        rs1 = mvarCn.Execute(sSql)

        'Percorre Eventos do Curso
        While Not rs1.EOF
            hor_fim = ""
            ' The afternoon end time wins over the morning one, because the later end of the
            ' course day is what is compared.
            If Not IsDBNull(rs1.Fields("edtHoraTerminoTarde").Value) AndAlso Trim(rs1.Fields("edtHoraTerminoTarde").Value) <> "" Then
                hor_fim = CStr(rs1.Fields("edtHoraTerminoTarde").Value)
            ElseIf Not IsDBNull(rs1.Fields("edtHoraTerminoManha").Value) AndAlso Trim(rs1.Fields("edtHoraTerminoManha").Value) <> "" Then
                hor_fim = CStr(rs1.Fields("edtHoraTerminoManha").Value)
            End If
            ' A date with no end time is skipped entirely, without looking at the schedule or at
            ' other events.
            If hor_fim = "" Then GoTo deu_certo


            ' "HH:MM" becomes hours plus one digit: the minutes are divided by 60 and rounded by
            ' CInt, so "17:45" gives 0.75, rounded to 1, and Fim = 17.1, while "17:30" gives 0.5,
            ' rounded to even 0, and Fim = 17.0.
            i = CInt(Val(Right(hor_fim, 2) / 60))
            Fim = Val(CStr(CInt(Left(hor_fim, 2))) & "." & CStr(i))

            ' The weekday number of the course date, counted with first-day argument 1, selects
            ' the RGL_HORARIO_DIA row through DiaSemana; it is also stored in cod_resp.
            cod_resp = VBLibrary.VB6Support.Weekday6(CDate(rs1.Fields("edtDATA").Value), 1)
            sSql = "SELECT * FROM RGL_HORARIO_DIA"
            sSql = sSql & " WHERE "
            sSql = sSql & " CodEmpresa ='" & fSqlTexto(pcodEmpHorar) & "'"
            sSql = sSql & " AND CodHorario ='" & fSqlTexto(cod_hor) & "'"
            sSql = sSql & " AND DiaSemana = " & CStr(cod_resp)

            ' The previous date's recordset is closed before rs is reused, so only one is open at
            ' a time.
            If Not rs Is Nothing Then rs.Close()
            rs = Nothing
            rs = mvarCn.Execute(sSql)

            'O horário foi encontrado
            If Not rs.EOF Then
                hor_ini = ""
                ' The end of the second shift is preferred, so Inicio holds when the person's
                ' working day ends; the course must fit after that.
                If Not IsDBNull(rs.Fields("HoraFimTurno2").Value) AndAlso Trim(rs.Fields("HoraFimTurno2").Value) <> "" Then
                    hor_ini = CStr(rs.Fields("HoraFimTurno2").Value)
                ElseIf Not IsDBNull(rs.Fields("HoraFimTurno1").Value) AndAlso Trim(rs.Fields("HoraFimTurno1").Value) <> "" Then
                    hor_ini = CStr(rs.Fields("HoraFimTurno1").Value)
                End If

                ' If neither shift end is filled, Left("", 2) gives "", CInt fails and control
                ' goes to Erro, so the function returns False.
                i = CInt(Val(Right(hor_ini, 2) / 60))
                Inicio = Val(CStr(CInt(Left(hor_ini, 2))) & "." & CStr(i))

                hor_inicio = ""

                ' The first shift start is taken as the start of the working day, used only to
                ' detect a schedule that crosses midnight.
                If Not IsDBNull(rs.Fields("HoraInicioTurno1").Value) AndAlso Trim(rs.Fields("HoraInicioTurno1").Value) <> "" Then
                    hor_inicio = CStr(rs.Fields("HoraInicioTurno1").Value)
                ElseIf Not IsDBNull(rs.Fields("HoraInicioTurno2").Value) AndAlso Trim(rs.Fields("HoraInicioTurno2").Value) <> "" Then
                    hor_inicio = CStr(rs.Fields("HoraInicioTurno2").Value)
                End If

                i = CInt(Val(Right(hor_inicio, 2) / 60))
                horinimanha = Val(CStr(CInt(Left(hor_inicio, 2))) & "." & CStr(i))

                ' A schedule that starts at 22 and ends at 6 has a start later than its end, so
                ' the end is moved to 30 to compare on the same day line.
                If horinimanha > Inicio Then Inicio = Inicio + 24

                ' Work ending at 17.0 with a course ending at 18.0 gives x = 1 (recommended with
                ' caution); a course ending at 20.0 gives x = 3 (impossible); a course ending
                ' before 17.0 gives x = 0.
                If Inicio < Fim Then
                    'Existe um curso na agenda que impossibilita a realização do curso
                    x = Fim - Inicio
                    'horas possíveis para o deslocamento
                    If x > 0 And x <= 2 Then
                        pCodResp = 1 'recomendável
                    ElseIf x > 2 Then
                        pCodResp = 2 'impossível
                    Else
                        pCodResp = 0 'ok
                    End If
                Else
                    'Curso e horário do aluno compatíveis
                    pCodResp = 0
                    x = 0
                End If

                ' Other events of the same company on the same date in which the person
                ' participates, whatever their participation state; the event under test is
                ' excluded by the same either-code-differs rule.
                sSql = "SELECT * FROM TRN_EVENTO_DATA, TRN_EVENTO_PARTICIP"
                sSql = sSql & " WHERE "
                sSql = sSql & " edtCodEmpresa ='" & fSqlTexto(pCodEmpCurso) & "'"
                sSql = sSql & " AND (edtCodCurso <>'" & fSqlTexto(pCodCurso) & "'"
                sSql = sSql & " OR  edtCodEvento <>'" & fSqlTexto(pCodEvento) & "')"
                ' The date comes from the current row of rs1, so this query is run again for every
                ' course date.
                sSql = sSql & " AND edtData =" & oLib.CR_FormatData(rs1.Fields("EDTDATA").Value, mvarTipoBanco)
                sSql = sSql & " and edtCodEmpresa = evpCodEmpresa"
                sSql = sSql & " AND edtCodCurso = evpCodCurso"
                sSql = sSql & " AND edtCodEvento = evpCodEvento"
                sSql = sSql & " AND evpCodPessoa = " & CStr(pCodPessoa)

                If Not rsOutros Is Nothing Then rsOutros.Close()
                rsOutros = Nothing
                rsOutros = mvarCn.Execute(sSql)

                While Not rsOutros.EOF
                    'Verifica se existe outro curso dentro da mesma faixa horária
                    'do curso pretendido

                    hor_fim = ""
                    ' The same end time choice as for the course date is used, overwriting Fim for
                    ' each other event.
                    If Not IsDBNull(rsOutros.Fields("edtHoraTerminoTarde").Value) AndAlso Trim(rsOutros.Fields("edtHoraTerminoTarde").Value) <> "" Then
                        hor_fim = CStr(rsOutros.Fields("edtHoraTerminoTarde").Value)
                    ElseIf Not IsDBNull(rsOutros.Fields("edtHoraTerminoManha").Value) AndAlso Trim(rsOutros.Fields("edtHoraTerminoManha").Value) <> "" Then
                        hor_fim = CStr(rsOutros.Fields("edtHoraTerminoManha").Value)
                    End If

                    ' Other events with no end time add nothing to x.
                    If hor_fim = "" Then GoTo Cont
                    i = CInt(Val(Right(hor_fim, 2) / 60))
                    Fim = Val(CStr(CInt(Left(hor_fim, 2))) & "." & CStr(i))

                    ' The time of each other event that runs past the end of work is added to x,
                    ' so two events each 1.5 hours late give x = 3 plus the course's own excess.
                    If Inicio < Fim Then
                        'Existe um curso na agenda do aluno dentro da mesma faixa
                        x = x + Fim - Inicio

                        ' Only the first entry carries the course date; later entries, including
                        ' those from later dates while the list is not cleared, add just
                        ' course/event codes.
                        If Trim(pCursosProgr) = "" Then
                            pCursosProgr = "Outros Cursos/Eventos Programados: " & rsOutros.Fields("edtCodCurso").Value & "/" & rsOutros.Fields("edtcodevento").Value & " Data: " & rs1.Fields("edtDATA").Value
                        Else
                            pCursosProgr = pCursosProgr & (", " & rsOutros.Fields("edtCodCurso").Value & "/" & rsOutros.Fields("edtcodevento").Value)
                        End If
                    End If

Cont:
                    rsOutros.MoveNext()
                End While

                ' Final verdict for this date, made from the total x of the course and the other
                ' events.
                If x > 0 And x <= 2 Then
                    'A soma das horas não pode ultrapassar 2 horas
                    'mesmo que o curso seja em outra unidade
                    If pCodResp = 1 Then
                        pCursosProgr = ""
                    End If
                    pCodResp = 1 'recomendável
                ElseIf x > 2 Then
                    If pCodResp = 1 Then
                        pCursosProgr = ""
                    End If
                    pCodResp = 2 'impossível
                    ' The first date that reaches the impossible verdict ends the scan, so
                    ' pCodResp = 2 and its list are kept; later dates are not checked.
                    GoTo Fim
                Else
                    pCodResp = 0
                    ' A compatible date clears the list, so clashes listed for an earlier date are
                    ' lost when a later date is fine.
                    pCursosProgr = ""
                End If

            End If
deu_certo:
            rs1.MoveNext()
        End While

Fim:
        ' Cleanup is shared by the normal end, the early GoTo and the error path; each recordset
        ' is closed only if it was created.
        If Not rs1 Is Nothing Then rs1.Close()
        rs1 = Nothing
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        If Not rsOutros Is Nothing Then rsOutros.Close()
        rsOutros = Nothing
        Exit Function
Erro:
        ' Returns False, but pCodResp and pCursosProgr keep whatever they held when the error
        ' happened.
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Consistência Horário do Curso")
        TRN_fConsisteHorarioCurso = False
        Resume Fim
        Resume

    End Function

    ''' <summary>
    ''' Returns 1 when the course has no prerequisites or the person's training record contains a
    ''' required or alternative course, 0 when prerequisites exist but none was taken, and -1 on a
    ''' query error.
    ''' </summary>
    Public Function TRN_fGetPreReqCurso(ByVal pEmp As String, ByVal pCdCurso As String, ByVal pCdPess As Integer) As Short

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT cprCodCurso "
        sSql = sSql & " FROM TRN_CURSO_PREREQ"
        sSql = sSql & " WHERE cprCodEmpresa='" & fSqlTexto(pEmp) & "'"
        sSql = sSql & " AND cprCodCurso='" & fSqlTexto(pCdCurso) & "'"

        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetPreReqCurso = 1
        Else
            ' Matches CRL_TREINAMENTO by either the required or the alternative course, so one
            ' completed course of either kind is enough.
            sSql = "SELECT CodPessoa "
            sSql = sSql & " FROM TRN_CURSO_PREREQ, CRL_TREINAMENTO"
            sSql = sSql & " WHERE (cprCodCursoRequerido=CodCurso "
            sSql = sSql & " OR cprCodCursoAlternativo=CodCurso)"
            sSql = sSql & " AND cprCodEmpresa='" & fSqlTexto(pEmp) & "'"
            sSql = sSql & " AND cprCodCurso='" & fSqlTexto(pCdCurso) & "'"
            sSql = sSql & " AND CodPessoa=" & CStr(pCdPess)
            rs.Close()
            rs = Nothing
            rs = mvarCn.Execute(sSql)

            If rs.EOF Then
                TRN_fGetPreReqCurso = 0
            Else
                TRN_fGetPreReqCurso = 1
            End If
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Pré-requisitos do Curso")
        TRN_fGetPreReqCurso = -1
        Resume Fim

    End Function

    Public Function TRN_fGetConceito(ByVal pAprov As String, Optional ByVal pCat As Object = Nothing) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_CONCEITO"
        sSql = sSql & " WHERE conCodConceito='" & fSqlTexto(pAprov) & "'"
        ' An omitted pCat arrives as Nothing and any category is found.
        If Not IsNothing(pCat) Then
            ' The category is inserted as a number without quotes, and the first row found gives
            ' the description.
            sSql = sSql & " AND conCategoria=" & CStr(pCat)
        End If
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetConceito = ""
        Else
            TRN_fGetConceito = "" & rs.Fields("conDenominacao").Value
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Conceitos")
        TRN_fGetConceito = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the denomination of a question group, or "" when it is not found or the query fails;
    ''' no company filter is applied.
    ''' </summary>
    Public Function TRN_fGetNomeGrupoQuestao(ByVal pCodGrupo As String) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_QUESTAO_GRUPO WHERE"
        sSql = sSql & " qgrCodGrupo='" & fSqlTexto(pCodGrupo) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetNomeGrupoQuestao = ""
        Else
            TRN_fGetNomeGrupoQuestao = CStr(rs.Fields("qgrDenominacao").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Nome do Grupo de Questões")
        TRN_fGetNomeGrupoQuestao = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the name of a training location, or "" when it is not found or the query fails; no
    ''' company filter is applied.
    ''' </summary>
    Public Function TRN_fGetNomeLocal(ByVal pCodLocal As String) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_LOCAL WHERE"
        sSql = sSql & " locCodLocal='" & fSqlTexto(pCodLocal) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetNomeLocal = ""
        Else
            TRN_fGetNomeLocal = CStr(rs.Fields("LOCDENOMINACAO").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Nome do Local")
        TRN_fGetNomeLocal = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the event period as "dd/mm/yyyy a dd/mm/yyyy", for example "01/03/2020 a
    ''' 05/03/2020", or "" when the event is missing or the query fails.
    ''' </summary>
    Public Function TRN_fGetDatasEvento(ByVal pCodCurso As String, ByVal pCodEvento As String) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_EVENTO "
        ' Scoped by P_EmpCurso rather than mvarCodEmpresa, so TRN_CodEmpresa does not affect this
        ' lookup.
        sSql = sSql & " WHERE eveCodEmpresa='" & fSqlTexto(P_EmpCurso) & "'"
        sSql = sSql & " AND eveCodCurso='" & fSqlTexto(pCodCurso) & "'"
        sSql = sSql & " AND eveCodEvento='" & fSqlTexto(pCodEvento) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetDatasEvento = ""
        Else
            ' A null date becomes "" before formatting, so that side of " a " comes out empty
            ' instead of raising an error.
            TRN_fGetDatasEvento = VBLibrary.VB6Methods.Format6("" & rs.Fields("eveDataInicio").Value, "dd/mm/yyyy", 0, 0) & " a " & VBLibrary.VB6Methods.Format6("" & rs.Fields("eveDatatermino").Value, "dd/mm/yyyy", 0, 0)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Datas do Evento")
        TRN_fGetDatasEvento = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the event title for the current company, or "" when it is not found or the query
    ''' fails.
    ''' </summary>
    Public Function TRN_fGetNomeEvento(ByVal pCodCurso As String, ByVal pCodEvento As String) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_EVENTO "
        sSql = sSql & " WHERE eveCodEmpresa='" & fSqlTexto(mvarCodEmpresa) & "'"
        sSql = sSql & " AND eveCodCurso='" & fSqlTexto(pCodCurso) & "'"
        sSql = sSql & " AND eveCodEvento='" & fSqlTexto(pCodEvento) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetNomeEvento = ""
        Else
            TRN_fGetNomeEvento = CStr(rs.Fields("eveTituloEvento").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Nome do Evento")
        TRN_fGetNomeEvento = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the denomination of a reaction-evaluation form, or "" when it is not found or the
    ''' query fails.
    ''' </summary>
    Public Function TRN_fGetNomeFichaAR(ByVal pCodFicha As String) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_AVALREACAO_FICHAHDR "
        sSql = sSql & " WHERE fahCodFicha='" & fSqlTexto(pCodFicha) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetNomeFichaAR = ""
        Else
            TRN_fGetNomeFichaAR = CStr(rs.Fields("fahDenominacao").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Nome da Ficha Aval.Reação")
        TRN_fGetNomeFichaAR = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the name of a library publisher, or "" when it is not found or the query fails.
    ''' </summary>
    Public Function TRN_fGetNomeEditor(ByVal pCodEditor As String) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_BIB_EDITOR WHERE"
        sSql = sSql & " edtCodEditor='" & fSqlTexto(pCodEditor) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetNomeEditor = ""
        Else
            TRN_fGetNomeEditor = CStr(rs.Fields("edtNome").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Nome do Editor")
        TRN_fGetNomeEditor = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the column title for a question type and answer position, or "" when there is no
    ''' such row or the query fails.
    ''' </summary>
    Public Function TRN_fGetTituloResp(ByVal pTpQuestao As Short, ByVal pResp As Short) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_TPQUESTAO_TITCOL"
        sSql = sSql & " WHERE "
        sSql = sSql & " titTipoQuestao = " & CStr(pTpQuestao)
        sSql = sSql & " AND titNroOrdem = " & CStr(pResp)
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetTituloResp = ""
        Else
            TRN_fGetTituloResp = CStr(rs.Fields("titTituloColuna").Value)

        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Descr. do Curso")
        TRN_fGetTituloResp = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the course workload from the P_EmpCurso company, or 0 when the course is not found
    ''' or the query fails.
    ''' </summary>
    Public Function TRN_fGetCHCurso(ByVal pCodCurso As String) As Short

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT crsCargaHoraria FROM TRN_CURSO "
        sSql = sSql & " WHERE crsCodEmpresa='" & fSqlTexto(P_EmpCurso) & "'"
        sSql = sSql & " AND crsCodCurso='" & fSqlTexto(pCodCurso) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetCHCurso = 0
        Else
            ' Prefixing "0" makes a null value read as 0 and 8 read as "08", which is 8; a value
            ' above the Short range raises an error and returns 0.
            TRN_fGetCHCurso = CShort(0 & rs.Fields("crsCargaHoraria").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Carga Horária do Curso")
        TRN_fGetCHCurso = 0
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the course title using the P_EmpCurso company; it is otherwise the same query as
    ''' TRN_fGetNomeCurso, which uses mvarCodEmpresa.
    ''' </summary>
    Public Function TRN_fGetDescrCurso(ByVal pCodCurso As String) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_CURSO WHERE"
        sSql = sSql & " crsCodEmpresa='" & fSqlTexto(P_EmpCurso) & "'"
        sSql = sSql & " AND crsCodCurso='" & fSqlTexto(pCodCurso) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetDescrCurso = ""
        Else
            TRN_fGetDescrCurso = CStr(rs.Fields("crsTituloCurso").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Descr. do Curso")
        TRN_fGetDescrCurso = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Returns the course title for mvarCodEmpresa, or "" when it is not found or the query fails.
    ''' </summary>
    Public Function TRN_fGetNomeCurso(ByVal pCodCurso As String) As String

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_CURSO WHERE"
        sSql = sSql & " crsCodEmpresa='" & fSqlTexto(mvarCodEmpresa) & "'"
        sSql = sSql & " AND crsCodCurso='" & fSqlTexto(pCodCurso) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            TRN_fGetNomeCurso = ""
        Else
            TRN_fGetNomeCurso = CStr(rs.Fields("crsTituloCurso").Value)
        End If
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Nome do Curso")
        TRN_fGetNomeCurso = ""
        Resume Fim

    End Function

    ''' <summary>
    ''' Fills pQtd and pVlr with a resource's stock and unit value through oLib.CR_fFormataValor; an
    ''' unknown resource gives zeros and still returns True, so False means only a query error.
    ''' </summary>
    Public Function TRN_fGetDadosRecurso(ByVal pCodrec As String, ByRef pQtd As Single, ByRef pVlr As Single) As Boolean

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        On Error GoTo Erro

        sSql = "SELECT * FROM TRN_RECURSO"
        sSql = sSql & " WHERE recCodEmpresa='" & fSqlTexto(mvarCodEmpresa) & "'"
        sSql = sSql & " AND recCodRecurso='" & fSqlTexto(pCodrec) & "'"
        rs = mvarCn.Execute(sSql)

        If rs.EOF Then
            pQtd = 0
            pVlr = 0
        Else
            pQtd = oLib.CR_fFormataValor(rs.Fields("recQtdExistente").Value)
            pVlr = oLib.CR_fFormataValor(rs.Fields("recValorUnitario").Value)
        End If

        TRN_fGetDadosRecurso = True
Fim:
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Function
Erro:
        Call oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Dados de Recurso")
        TRN_fGetDadosRecurso = False
        pQtd = 0
        pVlr = 0
        Resume Fim

    End Function

    ''' <summary>
    ''' Fills the combo with the enabled branches of pEmp, those whose filHabilitado is null or 0,
    ''' optionally preceded by "TODAS", and selects the first entry.
    ''' </summary>
    Public Sub TRN_sCarregaFiliais(ByVal pEmp As String, ByRef pCbFil As VBLibrary.VB6ComboBox, Optional ByVal pTodas As Boolean = False)

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset
        Dim TodasFil As Boolean

        ' Errors are ignored line by line, so a failed query leaves rs as Nothing and the sub
        ' leaves with the combo already cleared.
        On Error Resume Next

        pCbFil.Clear()

        If VBLibrary.VB6VariantMethods.IsMissing6(pTodas) Then
            TodasFil = False
        Else
            TodasFil = pTodas
        End If

        sSql = "SELECT filNroFilial FROM FILIAL"
        sSql = sSql & " WHERE filCodEmpresa = '" & fSqlTexto(pEmp) & "' AND (filHabilitado Is Null OR filHabilitado = 0)"
        rs = mvarCn.Execute(sSql)
        If rs Is Nothing Then Exit Sub

        If rs.EOF Then
            ' With no branch the combo stays empty and message 149 is shown; "TODAS" is added only
            ' when at least one branch exists.
            Call oErr.CR_Msg(149, 16, "Filiais")
        Else
            If TodasFil = True Then
                pCbFil.AddItem("TODAS", -1)
            End If
            Do While Not rs.EOF
                ' Each branch number goes through oLib.CR_fAjustaDireita with 4 as its width
                ' argument before it is shown.
                pCbFil.AddItem(oLib.CR_fAjustaDireita(rs.Fields("FilNroFilial").Value, 4, ""), -1)
                rs.MoveNext()
            Loop
            ' Index 0 is "TODAS" when it was added, otherwise the first branch.
            If pCbFil.ListCount > 0 Then pCbFil.ListIndex = 0
        End If
        rs.Close()
        rs = Nothing

    End Sub

    ''' <summary>
    ''' Fills the combo with every company whose empReserva is not '1', as "code-company name" in
    ''' code order, and selects the first one.
    ''' </summary>
    Public Sub TRN_sCarregaEmpresas(ByRef pCb As VBLibrary.VB6ComboBox)

        Dim sSql As String = ""
        Dim rs As ADODB.Recordset

        ' Errors are ignored, so a failed query leaves the combo cleared and the sub exits.
        On Error Resume Next

        pCb.Clear()

        sSql = "SELECT * FROM EMPRESA WHERE (empReserva Is Null Or empReserva <> '1') ORDER BY empCodEmpresa"
        rs = mvarCn.Execute(sSql)
        If rs Is Nothing Then Exit Sub

        While Not rs.EOF

            ' A caller can recover the company code by splitting the entry at its first "-".
            pCb.AddItem(rs.Fields("EmpCodEmpresa").Value & "-" & rs.Fields("empRazaoSocial").Value, -1)
            rs.MoveNext()
        End While
        If pCb.ListCount > 0 Then pCb.ListIndex = 0
        rs.Close()
        rs = Nothing

    End Sub

End Class

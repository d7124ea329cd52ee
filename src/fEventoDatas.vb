' Maintains the dates of one training event, keyed by the company, course and event codes read
' from CR77Lib and T_TRN, each date with morning and afternoon hours and a type. sCarregaDatas
' fills the combo from oDtEve. A click on an item loads it into the edit panel through
' sMostraDados, and the toolbar handler writes or deletes the date and then reloads the list.
' Field edits reach sSetEdicao, which is muted while lfLoading is set, so filling controls from
' code never flags a change. On closing, fSomaHorariosEvento checks the summed hours against the
' course workload, and a changed first date is passed with the last one to AtualizaCurriculo.
Option Strict Off
Option Explicit On

Friend Class fEventoDatas
	Inherits VBLibrary.VB6Form
	
	Dim oDtEve As oDatasEvento = New oDatasEvento
	
	''' <summary>
	''' 0 means nothing pending, 1 means insert (set by INCLUI) and 2 means an edit of an existing
	''' date (set by sSetEdicao); the value is handed to Salva.
	''' </summary>
	Dim lfModoEdicao As Short 'Modo da Edição da Tela
	''' <summary>
	''' Key of the date in the panel: the text of the selected item up to its first "-", which
	''' carries a trailing space, so users Trim it.
	''' </summary>
	Dim ldData As Object
	
	''' <summary>
	''' True while code writes into the controls, so their change events do not enable Save and
	''' Undo.
	''' </summary>
	Dim lfLoading As Boolean
	''' <summary>
	''' Snapshot of the four hour boxes, taken by sSalvaHora(0) each time a stored date is shown.
	''' </summary>
	Dim sHIM As String = ""
	Dim sHFM As String = ""
	Dim sHIT As String = ""
	Dim sHFT As String = ""
	''' <summary>
	''' First listed date at load time; it stays "" when the event had no dates, and Form_Unload
	''' then skips the update.
	''' </summary>
	Dim ldDtIniOriginal As Object
	''' <summary>
	''' True only inside Form_Load, so ldDtIniOriginal is captured once and not on later reloads.
	''' </summary>
	Dim lfPrimVez As Boolean
	
	Private Sub cbDatas_Click() Handles cbDatas.Click
		If cbDatas.ListCount <> 0 Then
			'Mostra os dados da data selecionada
			ldData = Strings.Left(cbDatas.Text, InStr(cbDatas.Text, "-") - 1)
			frEdita.Enabled = True
			sMostraDados()
			
			' Search is disabled at load and becomes available once a date is selected.
			Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_PROCURAR, CRToolBar80.crEnumTBBotaoStatus.tbDisponivel)
		End If
	End Sub
	
	''' <summary>
	''' Wired in New. INCLUI opens the panel on a new date, keeping the hours typed last; SALVA writes
	''' the date of the panel; EXCLUI deletes the selected date; CANCELA drops the changes.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

		' Any error is shown by TrataErro, which resumes at Sai so the hourglass set by SALVA is
		' reset.
		On Error GoTo TrataErro

		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
				Exit Sub
			Case "INCLUI"
				' Mode 1 makes SALVA take the key from txeDataInicio instead of ldData, and keeps
				' sSetEdicao from switching to 2.
				lfModoEdicao = 1
				sLimpaTela(1)
				frEdita.Enabled = True
				txeDataInicio.Enabled = True
				txeDataInicio.SetFocus()
			Case "SALVA"
				' In edit mode the date box is disabled and the selected item's key is kept, so
				' the stored date cannot be renamed here.
				If lfModoEdicao = 1 Then ldData = Trim(txeDataInicio.FormattedText)
				' An empty or malformed date stops here before oDtEve is touched.
				If Not VBLibrary.VB6Methods.IsDate6(ldData) Then
					VBLibrary.VB6Methods.MsgBox6("Data inválida!", MsgBoxStyle.Critical, "Crítica")
					Exit Sub
				End If
				Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
				With oDtEve
					.CodEmpresa = CR77Lib.P_EmpCurso
					.CodCurso = T_TRN.T_eveCodCurso
					.CodEvento = T_TRN.T_eveCodEvento
					.Data = Trim(ldData)
					.HoraInicioManha = CRLib80.CRBiblioteca.GetTextBoxValue(txeHoraIni)
					.HoraTerminoManha = CRLib80.CRBiblioteca.GetTextBoxValue(txeHoraFim)
					.HoraInicioTarde = CRLib80.CRBiblioteca.GetTextBoxValue(txeHoraIniT)
					.HoraTerminoTarde = CRLib80.CRBiblioteca.GetTextBoxValue(txeHoraFimT)
					' The first option gives type 0, any other gives 1; fSomaHorariosEvento treats
					' type 0 specially.
					.TipoDeData = If(optTipo(0).Value, 0, 1)
					.Salva(lfModoEdicao)
					' Retorno above 2 is reported; 1 and 2 leave the form unchanged and silent; 0
					' reloads, which also resets the mode to 0.
					If .Retorno > 2 Then
						CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
					ElseIf .Retorno = 0 Then
						sCarregaDatas()
						Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_SALVAR, CRToolBar80.crEnumTBBotaoStatus.tbIndisponivel)
						Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_DESFAZER, CRToolBar80.crEnumTBBotaoStatus.tbIndisponivel)
					End If
				End With
			Case "EXCLUI"
				' Only an answer of 6 (Yes) from the confirmation goes on to delete.
				If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then Exit Sub
				With oDtEve
					.CodEmpresa = CR77Lib.P_EmpCurso
					.CodCurso = T_TRN.T_eveCodCurso
					.CodEvento = T_TRN.T_eveCodEvento
					.Data = Trim(ldData)
					.Exclui()
					' After a delete the reload clears the panel and selects the first remaining
					' date.
					If .Retorno = 0 Then sCarregaDatas()
				End With
			Case "CANCELA"
				lfModoEdicao = 0
				' Cancel reloads the selected date from the store, or clears the panel, hours
				' included, when nothing is selected.
				If cbDatas.ListIndex > -1 Then
					sMostraDados()
				Else
					sLimpaTela(0)
				End If
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_SALVAR, CRToolBar80.crEnumTBBotaoStatus.tbIndisponivel)
				Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_DESFAZER, CRToolBar80.crEnumTBBotaoStatus.tbIndisponivel)
		End Select

Sai:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub

TrataErro:
		CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
		Resume Sai

	End Sub

	''' <summary>
	''' pModo 1 keeps the hour boxes and clears only the date; any other value clears all four hours
	''' as well.
	''' </summary>
	Private Sub sLimpaTela(ByVal pModo As Short)
		lfLoading = True
		
		txeDataInicio.Text = ""
		If pModo <> 1 Then
			txeHoraIni.Text = ""
			txeHoraFim.Text = ""
			txeHoraIniT.Text = ""
			txeHoraFimT.Text = ""
		End If
		optTipo(0).Value = True
		
		lfLoading = False
	End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
		Call CR77Lib.setaHelpContextID(Me)
		
		Me.Icon = CR77LibView.FMDI.Icon
		' Centres the form inside the MDITrein window.
		Me.Top = (My.Forms.MDITrein.Height - Me.Height) / 2
		Me.Left = (My.Forms.MDITrein.Width - Me.Width) / 2
		
		'Barra de Ferramentas
		Me.CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		Me.CRTBAR1.CR_SetBarra("1222200")
		
		' This customization changes only the captions.
		If CR77LibLogin.HSIS.CustomID = "CST0068" Then
			Me.Caption = "Agenda"
			Me.lblTit.Caption = "Datas da Agenda"
			Me.lblTitDesc.Caption = "Datas da agenda."
		End If
		
		'Tamanho do Status Bar em uma posição especificada.
		Me.stBar_Control.Width = Me.Width / 15 - 1
		
		' Preenchimento do StatusBar
		stBar.Panels.Item(1).Text = T_TRN.T_eveCodEvento
		stBar.Panels.Item(2).Text = T_TRN.T_eveTitulo
		
		'Botões desabilitados
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_SALVAR, CRToolBar80.crEnumTBBotaoStatus.tbIndisponivel)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_DESFAZER, CRToolBar80.crEnumTBBotaoStatus.tbIndisponivel)
		Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_PROCURAR, CRToolBar80.crEnumTBBotaoStatus.tbIndisponivel)
		
		' Set before the first load so sCarregaDatas records the first date as ldDtIniOriginal.
		lfPrimVez = True
		ldDtIniOriginal = ""
		With oDtEve
			' The connection must be set before sCarregaDatas calls MontaSet.
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
			Call sCarregaDatas()
		End With
		
		lfPrimVez = False
		
	End Sub
	
	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		Dim durante As Short
		
		' Confirming the save cancels this unload and clicks Save, keeping the form open; the
		' workload check below still runs.
		If Me.CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.TB_SALVAR) = True Then
			If CR77Lib.oErr.CR_Msg(1, 36, "Confirmação") = 6 Then
				Cancel = -1
				Me.CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.TB_SALVAR)
			End If
		End If
		
		' 1 (no course workload) only warns and lets the form close; 2, 3 and 4 ask, with No as
		' the default answer, and No keeps the form open.
		durante = fSomaHorariosEvento()
		If durante = 1 Then
			VBLibrary.VB6Methods.MsgBox6("Curso sem carga horária definida!", MsgBoxStyle.Critical, "Crítica")
		ElseIf durante = 2 Then 
			If VBLibrary.VB6Methods.MsgBox6("Evento sem datas definidas! Prossegue assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
				Cancel = -1
			End If
		ElseIf durante = 3 Then 
			If VBLibrary.VB6Methods.MsgBox6("Carga Horária do curso incompatível com datas/horários definidos! Prossegue assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
				Cancel = -1
			End If
		ElseIf durante = 4 Then 
			If VBLibrary.VB6Methods.MsgBox6("Crítica de datas/horários x carga horária do curso impossibilitata em função do uso de datas contínuas ao invés de discretas! Prossegue assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirmação") <> MsgBoxResult.Yes Then
				Cancel = -1
			End If
		End If
	End Sub
	
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		' Errors are ignored so the form always finishes unloading.
		On Error Resume Next
		
		Dim ldDIO, ldDFO As Object
		If Not (ldDtIniOriginal = "") Then
			With cbDatas
				' The cut position comes from the selected item; every item starts with the
				' fixed-width dd/mm/yyyy date, so the same position fits the first and the last
				' item.
				ldDIO = Trim(Strings.Left(.List(0), InStr(cbDatas.Text, "-") - 1))
				ldDFO = Trim(Strings.Left(.List(.ListCount - 1), InStr(cbDatas.Text, "-") - 1))
				' The curriculum is updated only when the first date changed, for example after an
				' earlier date was added or the first one deleted.
				If ldDtIniOriginal <> ldDIO Then
					With oDtEve
						.CodEmpresa = CR77Lib.P_EmpCurso
						.CodCurso = T_TRN.T_eveCodCurso
						.CodEvento = T_TRN.T_eveCodEvento
						.AtualizaCurriculo(ldDIO, ldDFO)
					End With
				End If
			End With
		End If
		oDtEve = Nothing
	End Sub
	
	Private Sub optTipo_Click(ByRef Index As Short)
		Call sSetEdicao()
	End Sub
	
	Private Sub txeDataInicio_Change() Handles txeDataInicio.Change
		Call sSetEdicao()
	End Sub
	
	Private Sub txeHoraFim_Change() Handles txeHoraFim.Change
		Call sSetEdicao()
	End Sub
	
	Private Sub txeHoraFimT_Change() Handles txeHoraFimT.Change
		Call sSetEdicao()
	End Sub
	
	Private Sub txeHoraIni_Change() Handles txeHoraIni.Change
		Call sSetEdicao()
	End Sub
	
	''' <summary>
	''' An insert stays mode 1; anything else becomes mode 2. Save and Undo are enabled in both
	''' cases.
	''' </summary>
	Private Sub sSetEdicao()
		If Not lfLoading Then
			If lfModoEdicao <> 1 Then
				lfModoEdicao = 2
			End If
			
			Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_SALVAR, CRToolBar80.crEnumTBBotaoStatus.tbDisponivel)
			Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_DESFAZER, CRToolBar80.crEnumTBBotaoStatus.tbDisponivel)
		End If
	End Sub
	
	Private Sub sCarregaDatas()
		Dim lEstab As String = ""
		
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		Me.cbDatas.Clear()
		
		' Clears the panel, hours included, so a stale date is not left showing after the reload.
		Call sLimpaTela(CShort(0))
		
		With oDtEve
			.CodEmpresa = CR77Lib.P_EmpCurso
			.CodCurso = T_TRN.T_eveCodCurso
			.CodEvento = T_TRN.T_eveCodEvento
			' With TotalSet on, the loop below reads one row per LeProximo call until Retorno
			' leaves 0.
			.TotalSet = True
            .MontaSet()
            'Quando o evento ainda não possui datas
            If .Retorno <> 0 Then
                ' Without dates the panel stays disabled until INCLUI enables it.
                Me.frEdita.Enabled = False
            Else

                'Mostra as datas na Combo
                Do While .Retorno = 0
                    ' Item text is the date, " - ", then the hours: morning start, " às " morning
                    ' end, "/" afternoon start, " às " afternoon end; empty parts are left out.
                    lEstab = VBLibrary.VB6Methods.Format6(.HoraInicioManha, "0#:0#", 0, 0)
                    If .HoraTerminoManha <> "" Then lEstab = lEstab & " às " & VBLibrary.VB6Methods.Format6(.HoraTerminoManha, "0#:0#", 0, 0)
                    If .HoraInicioTarde <> "" Then lEstab = lEstab & "/" & VBLibrary.VB6Methods.Format6(.HoraInicioTarde, "0#:0#", 0, 0)
                    If .HoraTerminoTarde <> "" Then lEstab = lEstab & " às " & VBLibrary.VB6Methods.Format6(.HoraTerminoTarde, "0#:0#", 0, 0)
                    cbDatas.AddItem(VBLibrary.VB6Methods.Format6(.Data, "dd/mm/yyyy", 0, 0) & " - " & lEstab, -1)
                    .LeProximo()
                Loop
                If cbDatas.ListCount > 0 Then
                    cbDatas.ListIndex = 0
                    If lfPrimVez Then
                        ' The first item holds the date recorded for the comparison in
                        ' Form_Unload.
                        ldDtIniOriginal = Trim(Strings.Left(cbDatas.Text, InStr(cbDatas.Text, "-") - 1))
                    End If
                End If
            End If
		End With
		
TrataSaida: 
		' The mode returns to 0 after every reload, including after errors.
		lfModoEdicao = 0
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
		Exit Sub
		
TrataErro: 
		' A handler result of 5 resumes at the next statement; anything else leaves through
		' TrataSaida.
		Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), CShort(0), "Exibição da Tela")
			Case 5 : Resume Next
			Case Else : Resume TrataSaida
		End Select
	End Sub
	
    ''' <summary>
    ''' Returns 0 when the dates match the workload, 1 when the course has no workload, 2 when the
    ''' event has no dates, 3 for incomplete hours or a differing total, and 4 for type 0 dates
    ''' spanning more than two days.
    ''' </summary>
    Private Function fSomaHorariosEvento() As Short
        Dim lEveCarHor As Double
        Dim lHoraIniMan As String = "", lHoraFimMan As String = "", lHoraIniTar As String = "", lHoraFimTar As String = ""
        Dim lTotHorasMan, lTotHorasTar As Double
        Dim lHoraIniMan1, lHoraFimMan1, lHoraIniTar1, lHoraFimTar1 As Double
        Dim liMinMan, liMinTar As Integer
        Dim lPrimeiraVez, lTipTot As Short
        Dim lCurso As o76TrnCursos = New o76TrnCursos
        Dim dDataIni As Object = Nothing
        Dim dDataTer As Object = Nothing

        On Error GoTo TrataErro
        fSomaHorariosEvento = 0

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        With lCurso
            .BDConexao = CR77LibLogin.HSIS.BDConexao
            .BDClasse = CR77LibLogin.HSIS.BDClasse
        End With

        With lCurso
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = T_TRN.T_eveCodCurso
            .TotalSet = False
            .MontaSet(0, "")
            If .Retorno = 0 Then
                lEveCarHor = .CargaHoraria
            End If
        End With
        ' A course that cannot be read leaves lEveCarHor at 0 and so also yields 1.
        If lEveCarHor = 0 Then fSomaHorariosEvento = 1 : GoTo TrataSaida

        With oDtEve
            .CodEmpresa = CR77Lib.P_EmpCurso
            .CodCurso = T_TRN.T_eveCodCurso
            .CodEvento = T_TRN.T_eveCodEvento
            .TotalSet = True
            .MontaSet()

            If .Retorno <> 0 Then
                fSomaHorariosEvento = 2
            Else
                lTotHorasMan = 0
                lTotHorasTar = 0
                lPrimeiraVez = 0
                lTipTot = 0
                Do While .Retorno = 0
                    lPrimeiraVez = lPrimeiraVez + 1
                    If lPrimeiraVez = 1 Then
                        dDataIni = .Data
                    End If
                    dDataTer = .Data


                    ' The first row sets the type; it is replaced only while it is 1, so once a
                    ' row has type 0 it stays 0. Types 1,1,0,1 give 1,1,0,0.
                    If (lPrimeiraVez = 1) Or (lTipTot = 1) Then lTipTot = .TipoDeData
                    'Converter os horários em números decimais com minutos.
                    lHoraIniMan = .HoraInicioManha
                    lHoraFimMan = .HoraTerminoManha
                    lHoraIniTar = .HoraInicioTarde
                    lHoraFimTar = .HoraTerminoTarde

                    ' A missing morning start or afternoon end ends the check with 3 at once; a
                    ' morning end without an afternoon start, or the reverse, sets 3 but keeps
                    ' summing.
                    If lHoraIniMan = "" Then
                        fSomaHorariosEvento = 3
                        GoTo TrataSaida
                    End If
                    If lHoraFimMan = "" And lHoraIniTar <> "" Then
                        fSomaHorariosEvento = 3
                    End If
                    If lHoraFimMan <> "" And lHoraIniTar = "" Then
                        fSomaHorariosEvento = 3
                    End If
                    If lHoraFimTar = "" Then
                        fSomaHorariosEvento = 3
                        GoTo TrataSaida
                    End If

                    'Horário da manhã
                    liMinMan = CInt(Strings.Right(lHoraIniMan, 2))
                    ' Hours come from the first two characters and minutes from the last two, so
                    ' "08" and "30" give 8.5.
                    lHoraIniMan1 = CInt(Strings.Left(lHoraIniMan, 2)) + liMinMan / 60
                    If lHoraFimMan <> "" Then
                        liMinMan = CInt(Strings.Right(lHoraFimMan, 2))
                        lHoraFimMan1 = CInt(Strings.Left(lHoraFimMan, 2)) + liMinMan / 60
                        ' An end before the start counts as crossing midnight: start 22.0 and end
                        ' 2.0 give 2 + 24 - 22 = 4 hours.
                        If lHoraIniMan1 > lHoraFimMan1 Then
                            lHoraFimMan1 = lHoraFimMan1 + 24
                            lTotHorasMan = lTotHorasMan + (lHoraFimMan1 - lHoraIniMan1)
                        Else
                            lTotHorasMan = lTotHorasMan + (lHoraFimMan1 - lHoraIniMan1)
                        End If

                        If lHoraIniTar <> "" Then
                        'Horário da Tarde
                        liMinTar = CInt(Strings.Right(lHoraIniTar, 2))
                        lHoraIniTar1 = CInt(Strings.Left(lHoraIniTar, 2)) + liMinTar / 60

                        liMinTar = CInt(Strings.Right(lHoraFimTar, 2))
                        lHoraFimTar1 = CInt(Strings.Left(lHoraFimTar, 2)) + liMinTar / 60
                        If lHoraIniTar1 > lHoraFimTar1 Then
                            lHoraFimTar1 = lHoraFimTar1 + 24
                            lTotHorasTar = lTotHorasTar + (lHoraFimTar1 - lHoraIniTar1)
                        Else
                            lTotHorasTar = lTotHorasTar + (lHoraFimTar1 - lHoraIniTar1)
                        End If
                        End If
                    Else
                        'Horário sem intervalo
                        liMinTar = CInt(Strings.Right(lHoraFimTar, 2))
                        lHoraFimTar1 = CInt(Strings.Left(lHoraFimTar, 2)) + liMinTar / 60
                        If lHoraIniMan1 > lHoraFimTar1 Then
                            lHoraFimTar1 = lHoraFimTar1 + 24
                            lTotHorasMan = lTotHorasMan + (lHoraFimTar1 - lHoraIniMan1)
                        Else
                            lTotHorasMan = lTotHorasMan + (lHoraFimTar1 - lHoraIniMan1)
                        End If
                    End If

                    .LeProximo()
                Loop

                ' The span test comes first, so it overrides the totals. Otherwise totals must
                ' equal the workload exactly: two days of 8:00–12:00 and 13:00–17:00 give 16
                ' hours.
                If VBLibrary.VB6VariantMethods.DateDiff6("d", dDataIni, dDataTer, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 2 And lTipTot = 0 Then
                    fSomaHorariosEvento = 4
                ElseIf lTotHorasMan + lTotHorasTar <> lEveCarHor Then
                    fSomaHorariosEvento = 3
                End If

            End If


        End With

TrataSaida:
        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Function

TrataErro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), CShort(0), "Soma Horário Eventos")
            Case 5 : Resume Next
            Case Else : Resume TrataSaida
        End Select
    End Function

	Private Sub sMostraDados()
				
		On Error GoTo TrataErro
		
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
		
		' The date box is locked because ldData is the key of the row being shown.
		Me.txeDataInicio.Enabled = False
		lfLoading = True
		
		With oDtEve
			.CodEmpresa = CR77Lib.P_EmpCurso
			.CodCurso = T_TRN.T_eveCodCurso
			.CodEvento = T_TRN.T_eveCodEvento
			.Data = ldData
			.TotalSet = False
			' TotalSet off reads only the row for ldData.
			.MontaSet()
			If .Retorno = 0 Then
				txeDataInicio.Text = Trim(CStr(ldData))
				txeHoraIni.Text = .HoraInicioManha
				txeHoraFim.Text = .HoraTerminoManha
				txeHoraIniT.Text = .HoraInicioTarde
				txeHoraFimT.Text = .HoraTerminoTarde

				' Keeps a copy of the shown hours in sHIM, sHFM, sHIT and sHFT.
				sSalvaHora(0)
				' TipoDeData is used as the option index, so it has to be 0 or 1.
				optTipo(.TipoDeData).Value = True
			End If

        End With

TrataSaida:
        ' lfLoading is cleared on every exit, including after errors.
        lfLoading = False

        Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
        Exit Sub

TrataErro:
        Select Case CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), CShort(0), "Exibição das Datas")
            Case 5 : Resume Next
            Case Else : Resume TrataSaida
        End Select
    End Sub

    Private Sub txeHoraIniT_Change() Handles txeHoraIniT.Change

        ' Enables Save and Undo like sSetEdicao, but leaves lfModoEdicao as it is.
        If Not lfLoading Then
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_SALVAR, CRToolBar80.crEnumTBBotaoStatus.tbDisponivel)
            Me.CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.TB_DESFAZER, CRToolBar80.crEnumTBBotaoStatus.tbDisponivel)
        End If
    End Sub

    Private Sub sSalvaHora(ByVal pModo As Short)
        ' A nonzero pModo writes the snapshot back into the boxes; zero takes a new snapshot.
        If pModo Then
            Me.txeHoraIni.Text = sHIM
            Me.txeHoraFim.Text = sHFM
            Me.txeHoraIniT.Text = sHIT
            Me.txeHoraFimT.Text = sHFT
        Else
            sHIM = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeHoraIni)
            sHFM = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeHoraFim)
            sHIT = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeHoraIniT)
            sHFT = CRLib80.CRBiblioteca.GetTextBoxValue(Me.txeHoraFimT)
        End If
    End Sub
End Class

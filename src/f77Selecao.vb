Imports VBLibrary.VBRUN.FormShowConstants
Friend Class f77Selecao
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' Picklist buttons; the index cmdPlist_Click receives picks the picklist, and the code uses
	''' index 1 for events and 2 for courses.
	''' </summary>
	Public cmdPlist As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	''' <summary>
	''' Edit modes kept in lfModoEdicao and P_pflModoOperacao/P_prfModoEdicao; lINCLUI is also the
	''' mode passed to Salva for new records, and lVAZIA means no pending edit.
	''' </summary>
	Const lVAZIA As Short = 0
	Const lINCLUI As Short = 1
	Const lCANCELA As Short = 2
	Const lSALVA As Short = 3
	Const lPREREQ As Short = 4
	Const lINDEP As Short = 5
	''' <summary>
	''' Data objects reused for every read and write; Form_Load must give them the connection and
	''' database class before any other method runs.
	''' </summary>
	Dim oSelId As New o76TrnSelecao
	Dim oIdAtr As New o76TrnSelecaoAtributo
	Dim oIdFat As New o76TrnSelecaoFator
	''' <summary>
	''' Sequence number of the last attribute read by sMontaGridAtr; cmdIncluiAtr proposes UltNro +
	''' 1 for a new row.
	''' </summary>
	Dim UltNro As Short
	Dim UltFat As Short
	''' <summary>
	''' Origem of the loaded header, written back on save; a value of 0 makes a successful first
	''' save copy the course prerequisites.
	''' </summary>
	Dim liOrigem As Short
	Dim lfExit As Short
	Dim lfModoEdicao As Short
	''' <summary>
	''' True while code fills the fields, so the txDescr and txeDataIdent change handlers do not
	''' switch the toolbar to editing.
	''' </summary>
	Dim lfLoading As Boolean
	''' <summary>
	''' Set by the grid loaders only when at least one row was read; Copy, Clear, Execute and Verify
	''' check them.
	''' </summary>
	Dim lfTemAtribs As Boolean
	Dim lfTemFatores As Boolean
	Dim lfExec As Short

	Dim oCargo As New o76CargoRequisitos
	''' <summary>
	''' Filled by sFatoresCargo from index 1 upward; element 0 stays unused.
	''' </summary>
	Dim vtFatorCargo() As TD_FatorCargo

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		InitializeComponents()
	End Sub

	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub InitializeComponents()
		MyBase.ObjectIsInitializing = True
		InitializeComponent()
		cmdPlist = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)(New VBLibrary.VB6CommandButton() {cmdPlist_003, cmdPlist_002, cmdPlist_001, cmdPlist_000})
		MyBase.ObjectIsInitializing = False
	End Sub

	''' <summary>
	''' Returns the denomination of a concept code, or an empty string when no row matches or the
	''' query fails.
	''' </summary>
	Function fGetConceito(ByVal pCodConc As String) As String

		Dim sSql As String
		Dim rs As ADODB.Recordset
		On Error GoTo L1
		sSql = "SELECT * FROM TRN_CONCEITO"
		sSql = sSql & " WHERE conCodConceito='" & Replace(pCodConc, "'", "''") & "'"
		rs = CR77LibLogin.HSIS.BDConexao.Execute(sSql)
		If rs.EOF Then
			fGetConceito = ""
		Else
			fGetConceito = rs.Fields("conDenominacao").Value
		End If
' Runs on both success and error; rs is Nothing when Execute itself failed, so the Close is
' skipped.
L0: 
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing

		Exit Function
L1: 
		fGetConceito = ""
		Resume L0

	End Function

	''' <summary>
	''' Resets the form to an empty identification and disables everything that needs a loaded
	''' header.
	''' </summary>
	Private Sub sLimpaTela()

		With Me.grAtr
			' Dropping to one row discards every old cell, and regrowing fills the visible height
			' with blank rows, e.g. a height of 2250 gives 10 rows: the header and 9 blanks.
			.Rows = 1
			.Rows =  .Height / 225
		End With
		With Me.grFat
			.Rows = 1
			.Rows =  .Height / 225
		End With
		lfLoading = True
		Me.cmdPlist.Item(1).Enabled = False
		Me.cmdPlist.Item(2).Enabled = False
		Me.FrameCargo.Enabled = False
		Me.cmdExecuta.Enabled = False
		Me.cmdVerifica.Enabled = False
		Me.cmdCopiaFicha.Visible = False
		Me.cmdLimpaFicha.Visible = False
		Me.txDescr.Text = ""
		Me.txCdCurso.Text = ""
		Me.txCdEvento.Text = ""
		' Clearing the code fires txCdIdent_Change, which clears txCdCurso, whose own handler
		' clears txCdEvento.
		Me.txCdIdent.Text = ""
		P_pflIdentif = ""
		Me.txeDataIdent.Text = ""
		Me.lblEvento.Caption = ""
		Me.lblCurso.Caption = ""
		Me.txDescrGrau.Text = ""
		Me.txDenomValor.Text = ""
		Me.txCdCargo.Text = ""
		Me.lblCargo.Caption = ""
		Me.SSTab1.Enabled = False
		lfTemAtribs = False
		lfTemFatores = False
		lfLoading = False

	End Sub

	''' <summary>
	''' Replaces the current criteria with those of the event's course, asking first only when
	''' attributes or factors already exist.
	''' </summary>
	Private Sub cmdCopiaFicha_Click() Handles cmdCopiaFicha.Click

		If Not CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_INCLUI) Then
			Exit Sub
		End If
		If (lfTemAtribs Or lfTemFatores) Then
			If CR77Lib.oErr.CR_Msg(436, 292, "Confirmação") <> 6 Then
				Exit Sub
			End If
		End If
		Call sBuscaFichaCurso()
		Call sMontaGridAtr()
		Call sMontaGridFat()

	End Sub

	''' <summary>
	''' Deletes the attribute row last chosen in grAtr_Click, keyed by the sequence number it stored
	''' in P_praNroSeq.
	''' </summary>
	Private Sub cmdExcluiAtr_Click() Handles cmdExcluiAtr.Click

		Dim oatr As o76TrnSelecaoAtributo

		If Not CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_EXCLUI) Then
			Exit Sub
		End If
		' Disabled at once, so another delete needs a fresh grid click to re-enable it and to set
		' P_praNroSeq.
		Me.cmdExcluiAtr.Enabled = False
		Me.txDenomValor.Text = ""
		If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") = 6 Then
			On Error GoTo L1
			Me.MousePointer = crHourGlass
			oatr = oIdAtr
			With oatr
				'Chave Primária da Tabela
				.CodEmpresa = HSIS.CodEmpresa
				.CodIdent = Me.txCdIdent.Text
				.NroSequencial = P_praNroSeq
				'Exclusão do Registro
				.Exclui()
				'Retorno
				If .Retorno = 0 Then
					' The grid is rebuilt only when the object reports success (Retorno 0).
					Call sMontaGridAtr()
				End If
			End With
L0: 
			Me.MousePointer = crDefault
			Exit Sub
L1: 
			CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, crDefault, "Exclusão")
			Resume L0
		End If

	End Sub

	''' <summary>
	''' Deletes the factor row last chosen in grFat_Click, keyed by group, factor and degree from
	''' the P_prf* globals.
	''' </summary>
	Private Sub cmdExcluiFat_Click() Handles cmdExcluiFat.Click

		Dim oft As o76TrnSelecaoFator

		On Error GoTo L1

		If Not CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_EXCLUI) Then
			Exit Sub
		End If
		Me.cmdExcluiFat.Enabled = False
		If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then
			Exit Sub
		End If
		Me.MousePointer = crHourGlass
		oft = oIdFat
		With oft
			'Chave Primária da Tabela
			.CodEmpresa = HSIS.CodEmpresa
			.CodIdent = Me.txCdIdent.Text
			.CodGrupoFator = P_prfCodGrupoFator
			.CodFator = P_prfCodFator
			.CodGrau = P_prfNroGrau
			'Exclusão do Registro
			.Exclui()
			'Retorno
			If .Retorno = 0 Then
				Call sMontaGridFat()
			End If
		End With
L0: 
		Me.MousePointer = crDefault
		Exit Sub
L1: 
		Dim nada As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, crCRITICA, "Exclusão")
		Resume L0

	End Sub

	''' <summary>
	''' Hands the header over to the execution form through the P_pfl* globals; nothing happens when
	''' both criteria lists are empty.
	''' </summary>
	Private Sub cmdExecuta_Click() Handles cmdExecuta.Click

		If CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_EXECUTA) Then
			If Not Me.lfTemAtribs And Not Me.lfTemFatores Then
				Exit Sub
			End If
			P_pflIdentif = Me.txCdIdent.Text
			P_pflDescricao = Me.txDescr.Text
			P_pflCodCurso = Me.txCdCurso.Text
			P_pflCodEvento = Me.txCdEvento.Text
			f76SelecaoExecuta.Show(0)
		End If

	End Sub

	''' <summary>
	''' Opens the attribute editor modally in include mode, with the next free sequence number, and
	''' reloads the grid when the editor sets T_Retorno.
	''' </summary>
	Private Sub cmdIncluiAtr_Click() Handles cmdIncluiAtr.Click

		If CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_INCLUI) Then
			Me.txDenomValor.Text = ""
			P_pflModoOperacao = lINCLUI
			P_praNroSeq = UltNro + 1
			f76SelecaoAtributoEdita.Show(vbModal)
			VBLibrary.VB6Methods.DoEvents6()
			If T_Retorno Then
				Call sMontaGridAtr()
			End If
		End If

	End Sub

	Private Sub cmdIncluiFat_Click() Handles cmdIncluiFat.Click

		Dim oft As o76TrnSelecaoFator

		'Rotinas de Criticas
		On Error Resume Next

		If Not CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_INCLUI) Then
			Exit Sub
		End If
		' Include mode for the factor editor; grid rows are chosen by double-click instead, which
		' sets mode 0.
		P_prfModoEdicao = lINCLUI
		f76SelecaoFatorEdita.Show(vbModal)
		If T_Retorno Then
			Call sMontaGridFat()
		End If

	End Sub

	''' <summary>
	''' Removes every attribute and factor of the identification with direct SQL, then rebuilds both
	''' grids, which also resets lfTemAtribs and lfTemFatores.
	''' </summary>
	Private Sub cmdLimpaFicha_Click() Handles cmdLimpaFicha.Click

		Dim sSql As String
		sSql = ""
		On Error GoTo L1

		If Not CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_INCLUI) Then
			Exit Sub
		End If
		If (lfTemAtribs Or lfTemFatores) Then
			If CR77Lib.oErr.CR_Msg(437, 292, "Confirmação") <> 6 Then
				Exit Sub
			End If
		End If
		Me.MousePointer = crHourGlass
		' Quotes in the code are doubled so the value stays inside the SQL string literal.
		sSql = "DELETE FROM TRN_IDENT_ATR  "
		sSql = sSql & " WHERE idaCodEmpresa='" & HSIS.CodEmpresa & "'"
		sSql = sSql & " AND idaCodIdent='" & Replace(Me.txCdIdent.Text, "'", "''") & "'"
		CR77LibLogin.HSIS.BDConexao.Execute(sSql)
		sSql = "DELETE FROM TRN_IDENT_FAT  "
		sSql = sSql & " WHERE idfCodEmpresa='" & HSIS.CodEmpresa & "'"
		sSql = sSql & " AND idfCodIdent='" & Replace(Me.txCdIdent.Text, "'", "''") & "'"
		CR77LibLogin.HSIS.BDConexao.Execute(sSql)
		Call sMontaGridAtr()
		Call sMontaGridFat()
L0: 
		Me.MousePointer = crDefault
		Exit Sub
L1: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, crDefault, "Alteração da Ficha")
		Me.MousePointer = crDefault

	End Sub

	''' <summary>
	''' Sets up PL1 for the chosen lookup and opens it. PL1.Indice stays set so PL1_Change knows
	''' which field to fill when the user confirms.
	''' </summary>
	Private Sub cmdPlist_Click(ByRef Index As Short)

		Dim sSql As String

		sSql = ""
		Me.MousePointer = crHourGlass
		'== Definição dos Valores Defaut do Picklist
		PL1.Tipo = crPLTabela
		PL1.Indice = Index
		Select Case Index
			Case 0
				PL1.Titulo = "Pesquisas"
				PL1.Campo1 = "idtCodIdent"
				PL1.Campo2 = "idtDescricao"
				' PL1.Sql holds only the table and filter; Campo1 and Campo2 are the code and
				' description columns, and the two ORDER BY clauses sort by code or by name.
				sSql = "TRN_IDENTIFICACAO WHERE idtCodEmpresa='" & HSIS.CodEmpresa & "'"
				PL1.Sql = sSql
				PL1.SqlOrdCod = "ORDER BY idtCodIdent ASC"
				PL1.SqlOrdAlfa = "ORDER BY idtDescricao ASC"
			Case 1
				PL1.Titulo = "Eventos"
				PL1.Campo1 = "eveCodEvento"
				PL1.Campo2 = "eveTituloEvento"
				' Events are limited to the course already in txCdCurso and to eveSituacao = 1.
				sSql = "TRN_EVENTO WHERE eveCodEmpresa='" & P_EmpCurso & "'"
				sSql = sSql & " AND eveCodCurso='" & Replace(Me.txCdCurso.Text, "'", "''") & "'"
				sSql = sSql & " AND eveSituacao=1"
				PL1.Sql = sSql
				PL1.SqlOrdCod = "ORDER BY eveCodEvento ASC"
				PL1.SqlOrdAlfa = "ORDER BY eveTituloEvento ASC"
			Case 2
				PL1.Titulo = "Cursos"
				PL1.Campo1 = "crsCodCurso"
				PL1.Campo2 = "crsTituloCurso"
				PL1.Sql = "TRN_CURSO WHERE crsCodEmpresa='" & P_EmpCurso & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
				PL1.SqlOrdCod = "ORDER BY crsCodCurso ASC"
				PL1.SqlOrdAlfa = "ORDER BY crsTituloCurso ASC"
			Case 3
				PL1.Titulo = "Cargos"
				PL1.Campo1 = "CodCargo"
				PL1.Campo2 = "Denominacao"
				PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & P_EmpCargo & "'" & " AND Habilitado=0"
				' With numeric job codes, sorting by code needs a numeric cast whose syntax
				' depends on the database class: Val for class 0, CAST for classes 2 to 4, and
				' TO_NUMBER for class 1 and any other class.
				If CR77Lib.oModObj.CR_f76CodCargoNumerico() = True Then
					If CR77LibLogin.HSIS.BDClasse = 0 Then 
						PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
					ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or CR77LibLogin.HSIS.BDClasse = 3 Or CR77LibLogin.HSIS.BDClasse = 4 Then 
						PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"
					Else
						PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC"
					End If 

				Else
					PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
				End If
				PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"
		End Select
		PL1.Ativa()

	End Sub

	''' <summary>
	''' Checks the structure of both criteria lists. cmdExecuta is enabled only when every non-empty
	''' list passes, and on the first error the failing list's tab is shown.
	''' </summary>
	Private Sub cmdVerifica_Click() Handles cmdVerifica.Click

		Dim iVal As Short
		Dim iPar As Short
		Dim iOpera As Short
		Dim liOU As Boolean
		Dim iCont As Short
		Dim CorretoAtr As Boolean
		Dim CorretoFat As Boolean

		If CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_EXECUTA) Then
			If Not Me.lfTemAtribs Then
				' An empty list counts as correct.
				CorretoAtr = True
			Else
				iVal = Me.grAtr.Rows - 1
				' liOU True means the next row may still follow a connector; it becomes False at
				' the first row without E/OU.
				liOU = True
				CorretoAtr = True
				lfExec =  - 1
				iPar = 0
				iOpera = 0
				For iCont = 1 To iVal
					With Me.grAtr
						.Row = iCont
						.Col = 0
						' Rows whose sequence cell is empty are blank filler rows and are skipped.
						If .Text <> "" Then
							.Col = 1
							If .Text = "(" Then
								iPar = iPar + 1
							End If
							.Col = 6
							' iPar counts open minus closed parentheses; it must never go negative
							' and must end at zero.
							If .Text = ")" Then
								iPar = iPar - 1
								If iPar < 0 Then
									CR77Lib.oErr.CR_Msg(442, crCRITICA, "Verificação: Atributos")
									GoTo L1
								End If
							End If
							.Col = 7
							' OU is accepted only inside parentheses. An opening parenthesis on
							' the same row already counts, so a row "(" … "OU" passes.
							If .Text = "OU" And iPar = 0 Then
								CR77Lib.oErr.CR_Msg(453, crCRITICA, "Verificação")
								GoTo L1
							End If
							' Every row except the last must carry E or OU. After a row without a
							' connector, any further row fails with message 438.
							If .Text = "E" Or .Text = "OU" Then
								If liOU Then
									'OK
								Else
									CR77Lib.oErr.CR_Msg(438, crCRITICA, "Verificação")
									GoTo L1
								End If
							Else
								If liOU Then
									liOU = False
								Else
									CR77Lib.oErr.CR_Msg(438, crCRITICA, "Verificação")
									GoTo L1
								End If
							End If
						End If
					End With
				Next iCont 
				' liOU still True at the end means the last row ended with a connector, or no row
				' was read. Example: rows "(" … "E" and … ")" with no connector give iPar 1, then
				' 0, and liOU False, so the list passes.
				If liOU Then
					CR77Lib.oErr.CR_Msg(439, crCRITICA, "Verificação")
					GoTo L1
				End If
				' Any nonzero count is True here, so unbalanced parentheses fail.
				If iPar Then
					CR77Lib.oErr.CR_Msg(442, crCRITICA, "Verificação: Atributos")
					GoTo L1
				End If
			End If
			If Not lfTemFatores Then
				CorretoFat = True
			Else
				' Same rules for factors, except that closings are counted in iOpera and OU is
				' accepted at any depth. Filler rows are detected by an empty factor column.
				iVal = Me.grFat.Rows - 1
				liOU = True
				CorretoFat = True
				iPar = 0
				iOpera = 0
				For iCont = 1 To iVal
					With Me.grFat
						.Row = iCont
						.Col = 1
						If .Text <> "" Then
							.Col = 2
							If .Text = "(" Then
								iPar = iPar + 1
							End If
							.Col = 6
							If .Text = ")" Then
								iOpera = iOpera + 1
								' Fails as soon as the closings read so far outnumber the
								' openings.
								If iPar < iOpera Then
									CR77Lib.oErr.CR_Msg(442, crCRITICA, "Verificação: Fatores")
									GoTo L2
								End If
							End If
							.Col = 7
							If .Text = "E" Or .Text = "OU" Then
								If liOU Then
									liOU = True
								Else
									CR77Lib.oErr.CR_Msg(440, crCRITICA, "Verificação")
									GoTo L2
								End If
							Else
								If liOU Then
									liOU = False
								Else
									CR77Lib.oErr.CR_Msg(441, crCRITICA, "Verificação")
									GoTo L2
								End If
							End If
						End If
					End With
				Next iCont 
				If liOU Then
					CR77Lib.oErr.CR_Msg(441, crCRITICA, "Verificação")
					GoTo L2
				End If
				If iPar <> iOpera Then
					CR77Lib.oErr.CR_Msg(442, crCRITICA, "Verificação: Fatores")
					GoTo L2
				End If
			End If
L0: 
			If CorretoAtr And CorretoFat Then
				Me.cmdExecuta.Enabled = True
			Else
				Me.cmdExecuta.Enabled = False
			End If
			Exit Sub
L1: 
			CorretoAtr = False
			Me.SSTab1.Tab = 0
			GoTo L0
L2: 
			CorretoFat = False
			Me.SSTab1.Tab = 1
			GoTo L0
		End If

	End Sub

	''' <summary>
	''' Dispatches the toolbar buttons by key. Any runtime error shows a message and restores the
	''' pointer.
	''' </summary>
	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

		Dim oS As o76TrnSelecao

		'INCLUSÃO, ALTERAÇÃO, EXCLUSÃO
		On Error GoTo L6
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)
			Case "INCLUI"
				If Not CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_INCLUI) Then
					Exit Sub
				End If
				lfModoEdicao = lINCLUI
				Call sLimpaTela()
				Me.txCdIdent.Enabled = True
				Me.txCdIdent.SetFocus
				' The toolbar state strings are opaque codes for the toolbar control, passed as
				' they stand.
				Me.CRTBAR1.CR_SetBarra("22221")
			Case "EXCLUI"
				If Not CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_EXCLUI) Then
					Exit Sub
				End If
				If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then
					Exit Sub
				End If
				Me.MousePointer = crHourGlass
				oS = oSelId
				With oS
					'Chave Primária da Tabela
					.CodEmpresa = HSIS.CodEmpresa
					.CodIdent = Me.txCdIdent.Text
					'Exclusão do Registro
					.Exclui
					'Retorno
					If .Retorno = 0 Then
						' Simulates Cancel after the delete, so sMostraTela rereads the header.
						' When it no longer loads, the screen is cleared.
						Call Me.CRTBAR1.CR_ClicaBotao(crTBCancela)
					End If
				End With
			Case "SALVA"
				If Not CR_f76ChecaUsrPriv(T_Priv.TrSelec, crPRIV_INCLUI) Then
					Exit Sub
				End If
				' Required fields are checked in this order. Course and event come from picklists,
				' so focus moves to their picklist buttons.
				If Trim(Me.txCdIdent.Text) = "" Then
					CR77Lib.oErr.CR_Msg(435)
					Me.txCdIdent.SetFocus()
					Exit Sub
				End If
				If Trim(Me.txDescr.Text) = "" Then
					CR77Lib.oErr.CR_Msg(152)
					Me.txDescr.SetFocus()
					Exit Sub
				End If
				If Not IsDate(Me.txeDataIdent.FormattedText) Then
					CR77Lib.oErr.CR_Msg(22)
					Me.txeDataIdent.SetFocus()
					Exit Sub
				End If
				If Trim(Me.txCdCurso.Text) = "" Then
					CR77Lib.oErr.CR_Msg(407)
					Me.cmdPlist.Item(2).SetFocus()
					Exit Sub
				End If
				If Trim(Me.txCdEvento.Text) = "" Then
					CR77Lib.oErr.CR_Msg(424)
					Me.cmdPlist.Item(1).SetFocus()
					Exit Sub
				End If
				oS = oSelId
				With oS
					'Chave Primária da Tabela
					.CodEmpresa = HSIS.CodEmpresa
					.CodIdent = Me.txCdIdent.Text
					'Outros Dados
					.Descricao = Me.txDescr.Text
					.CodCurso = Me.txCdCurso.Text
					.CodEvento = Me.txCdEvento.Text
					.DataIdent = Me.txeDataIdent.FormattedText
					.Origem = liOrigem
					'Inclusão ou Alteração do Registro
					.Salva(lfModoEdicao)
					'Retorno
					If .Retorno = 0 Then
						' Only the first save of a header whose Origem is 0 copies the course
						' prerequisites. Later saves keep the edited criteria.
						If lfModoEdicao = lINCLUI And liOrigem = 0 Then
							Call sBuscaFichaCurso()
						End If
						lfModoEdicao = lVAZIA
						Me.CRTBAR1.CR_SetBarra("10122")
					End If
				End With
			Case "CANCELA"
				Me.CRTBAR1.CR_SetBarra("12222")
				lfModoEdicao = lVAZIA
				Call sMostraTela()
				Call sMontaGridAtr()
				Call sMontaGridFat()
		End Select
L5: 
		Me.MousePointer = crDefault
		Exit Sub
L6: 
		Dim nada As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, crCRITICA, "Operação")
		Resume L5

	End Sub

	''' <summary>
	''' Prepares the data objects and the grid layout that the other methods rely on.
	''' </summary>
	Private Sub Form_Load() Handles MyBase.Load

		CR77Lib.setaHelpContextID(Me)

		Me.Icon = CR77LibView.FMDI.Icon
		Me.Top = 45
		Me.Left = 45
		' Counts this open form; Form_Unload decrements it. The MDI menu option and toolbar button
		' 8 stay disabled until then.
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo + 1
		Me.CRTBAR1.CR_SetBarra("122220")
		MDITrein.mnuCadOpc(0).Enabled = False
		MDITrein.Toolbar.Buttons.Item(8).Enabled = False

		Me.lblCurso.Caption = ""
		Me.lblEvento.Caption = ""
		Me.lblCargo.Caption = ""

		With oSelId
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		With oIdAtr
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		With oIdFat
			.BD = CR77LibLogin.HSIS.BDConexao
			.TipoBanco = CR77LibLogin.HSIS.BDClasse
		End With
		With oCargo
			.BDClasse = HSIS.BDClasse
			.BDConexao = HSIS.BDConexao
		End With
		With PL1
			.DBClasse = HSIS.BDClasse
			.DBConexao = HSIS.BDConexao
		End With
		' Attribute grid columns: 0 sequence, 1 "(", 2 code, 3 name, 4 condition, 5 value, 6 ")",
		' 7 connector. Click, double-click and cmdVerifica all read cells by these positions.
		Me.grAtr.Rows = Me.grAtr.Height / 225
		Me.grAtr.Cols = 8
		grAtr.set_ColWidth(0, 450)
		grAtr.set_ColWidth(1, 140)
		grAtr.set_ColWidth(2, 450)
		grAtr.set_ColWidth(3, 3200)
		grAtr.set_ColWidth(4, 650)
		grAtr.set_ColWidth(5, 1215)
		grAtr.set_ColWidth(6, 135)
		grAtr.set_ColWidth(7, 650)
		grAtr.set_FixedAlignment(0, 5)
		grAtr.set_FixedAlignment(1, 5)
		grAtr.set_FixedAlignment(2, 5)
		grAtr.set_FixedAlignment(3, 5)
		grAtr.set_FixedAlignment(4, 5)
		grAtr.set_FixedAlignment(5, 5)
		grAtr.set_FixedAlignment(6, 5)
		grAtr.set_FixedAlignment(7, 5)
		With Me.grAtr
			.Row = 0
			.Col = 0
			.Text = "#"
			.Col = 1
			.Text = "("
			.Col = 2
			.Text = "Cód."
			.Col = 3
			.Text = "Nome Atributo"
			.Col = 4
			.Text = "Cond."
			.Col = 5
			.Text = "Valor"
			.Col = 6
			.Text = ")"
			.Col = 7
			.Text = "Lig."
		End With

		' Factor grid columns: 0 group, 1 factor, 2 "(", 3 name with a kind suffix, 4 condition, 5
		' degree, 6 ")", 7 connector.
		Me.grFat.Rows = Me.grFat.Height / 225
		Me.grFat.Cols = 8
		grFat.set_ColWidth(0, 750)
		grFat.set_ColWidth(1, 750)
		grFat.set_ColWidth(2, 140)
		grFat.set_ColWidth(3, 3220)
		grFat.set_ColWidth(4, 650)
		grFat.set_ColWidth(5, 600)
		grFat.set_ColWidth(6, 140)
		grFat.set_ColWidth(7, 650)
		grFat.set_FixedAlignment(0, 5)
		grFat.set_FixedAlignment(1, 5)
		grFat.set_FixedAlignment(2, 5)
		grFat.set_FixedAlignment(3, 5)
		grFat.set_FixedAlignment(4, 5)
		grFat.set_FixedAlignment(5, 5)
		grFat.set_FixedAlignment(6, 5)
		grFat.set_FixedAlignment(7, 5)
		With Me.grFat
			.Row = 0
			.Col = 0
			.Text = "Grupo"
			.Col = 1
			.Text = "Fator"
			.Col = 2
			.Text = "("
			.Col = 3
			.Text = "Nome Fator"
			.Col = 4
			.Text = "Cond."
			.Col = 5
			.Text = "Grau"
			.Col = 6
			.Text = ")"
			.Col = 7
			.Text = "E/OU"
		End With

		Call sLimpaTela()

	End Sub

	Private Sub Form_Paint() Handles MyBase.Paint

		' Keeps the first status bar panel as wide as the form.
		Me.stBar.Panels.Item(1).Width = Me.Width - 45

	End Sub


	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

		On Error Resume Next
		Me.MousePointer = crHourGlass
		MDITrein.mnuCadOpc(0).Enabled = True
		MDITrein.Toolbar.Buttons.Item(8).Enabled = True
		' Closes the execution form opened from here, since it was fed from this form's globals.
		VBLibrary.VB6Methods.Unload6(f76SelecaoExecuta)
		Me.MousePointer = crDefault
		I_ProcGeracaoAtivo = I_ProcGeracaoAtivo - 1

	End Sub

	''' <summary>
	''' Copies the clicked attribute row into the P_pra* globals, selects the whole row and shows a
	''' readable name for its value.
	''' </summary>
	Private Sub grAtr_Click() Handles grAtr.Click

		Me.grAtr.Col = 0
		If Me.grAtr.Text = "" Then
			Me.cmdExcluiAtr.Enabled = False
			Exit Sub
		End If
		P_praNroSeq = Val(Me.grAtr.Text)
		Me.grAtr.Col = 2
		P_praCodAtributo = Val(Me.grAtr.Text)
		Me.grAtr.Col = 3
		P_pflDenom = Me.grAtr.Text
		Me.grAtr.Col = 5
		P_praValor = Me.grAtr.Text
		Me.grAtr.Col = 0
		' Extending ColSel to the last column highlights the full row.
		Me.grAtr.ColSel = Me.grAtr.Cols - 1
		Me.cmdExcluiAtr.Enabled = True
		' The lookup depends on the attribute code. Unlisted codes show no description.
		Select Case P_praCodAtributo
			Case 1, 9, 10 'Cargos, Posicao
				Me.txDenomValor.Text = CR77Lib.oModObj.CR_f76GetNomeCargo((P_EmpCargo), (P_praValor))
			Case 2 'Lotacao
				Me.txDenomValor.Text = CR77Lib.oModObj.CR_fGetNomeLotacao((P_EmpLotac), (P_praValor))
			Case 6 'CdET
				Me.txDenomValor.Text = CR77Lib.oModObj.CR_fGetDescrCarac("ESTCIVIL", (P_praValor))
			Case 7 'Nacionalidade
				Me.txDenomValor.Text = CR77Lib.oModObj.CR_fGetDescrCarac("NACIONAL", (P_praValor))
			Case 8 'Grau de Instrução
				Me.txDenomValor.Text = CR77Lib.oModObj.CR_fGetDescrCarac("GRAUINST", (P_praValor))
			Case 16 'NivelCur
				Me.txDenomValor.Text = CR77Lib.oModObj.CR_fGetDescrCarac("NIVELCUR", (P_praValor))
			Case 17 'AreaInst
				Me.txDenomValor.Text = CR77Lib.oModObj.CR_fGetDescrCarac("AREA", (P_praValor))
			Case 18 'AreaCur
				Me.txDenomValor.Text = CR77Lib.oModObj.CR_fGetDescrCarac("AREA", (P_praValor))
			Case 20 'Conceito
				Me.txDenomValor.Text = fGetConceito(P_praValor)
			Case Else
				Me.txDenomValor.Text = ""
		End Select

	End Sub

	''' <summary>
	''' Turns the displayed row back into codes for the attribute editor, then opens it in edit mode
	''' (0).
	''' </summary>
	Private Sub grAtr_DblClick() Handles grAtr.DblClick

		With Me.grAtr
			.Col = 0
			If .Text = "" Then
				Call Me.CRTBAR1.CR_SetBarra("12222")
				Exit Sub
			End If
			.Col = 1
			If .Text = "(" Then
				P_praAbreParent = 1
			Else
				P_praAbreParent = 0
			End If
			.Col = 6
			If .Text = ")" Then
				P_praFechaParent = 1
			Else
				P_praFechaParent = 0
			End If
			.Col = 4
			' The inverse of the mapping in sMontaGridAtr. Any other text leaves P_praCondicao at
			' its previous value.
			Select Case .Text
				Case "="
					P_praCondicao = 0
				Case ">"
					P_praCondicao = 1
				Case "<"
					P_praCondicao = 2
				Case ">="
					P_praCondicao = 3
				Case "<="
					P_praCondicao = 4
				Case "<>"
					P_praCondicao = 5
				Case "?%"
					P_praCondicao = 6 'data entre
				Case "%?%"
					P_praCondicao = 7 'Contém
			End Select
			.Col = 5
			P_praValor = .Text
			.Col = 7
			If .Text = "" Then
				P_praLigacao = 0
			ElseIf .Text = "E" Then
				P_praLigacao = 1
			Else
				P_praLigacao = 2
			End If
		End With
		' Any edit invalidates the last verification, so Execute must wait for a new check.
		Me.cmdExecuta.Enabled = False
		P_pflModoOperacao = 0
		f76SelecaoAtributoEdita.Show(vbModal)
		If T_Retorno Then
			Call sMontaGridAtr()
		End If
		Me.MousePointer = crDefault

	End Sub

	''' <summary>
	''' Stores the clicked factor row in the P_prf* globals and shows the description of its degree
	''' or factor.
	''' </summary>
	Private Sub grFat_Click() Handles grFat.Click

		With Me.grFat
			.Col = 0
			If .Text = "" Then
				Call Me.CRTBAR1.CR_SetBarra("11222")
				Exit Sub
			End If
			P_prfCodGrupoFator = .Text
			.Col = 1
			P_prfCodFator = .Text
			.Col = 3
			P_pflDenom = .Text
			.Col = 5
			P_prfNroGrau = Val(.Text)
		End With
		Me.grFat.Col = 3
		' The "* Grau"/"* Fator" suffix added by sMontaGridFat tells which kind the row is. Only
		' rows ending in "* GRAU" use the degree description.
		If UCase(Strings.Right(Me.grFat.Text, 6)) <> "* GRAU" Then
			Me.txDescrGrau.Text = CR77Lib.oModObj.CR_f76GetDescrFator((P_prfCodGrupoFator), (P_prfCodFator), (P_prfNroGrau))
		Else
			Me.txDescrGrau.Text = CR77Lib.oModObj.CR_f76GetDescrGrau((P_prfCodGrupoFator), (P_prfCodFator), (P_prfNroGrau))
		End If
		Me.grFat.Col = 0
		Me.grFat.ColSel = Me.grFat.Cols - 1
		Me.cmdExcluiFat.Enabled = True

	End Sub

	''' <summary>
	''' Same row capture as grFat_Click, then opens the factor editor in mode 0 and reloads the grid
	''' when it reports success.
	''' </summary>
	Private Sub grFat_DblClick() Handles grFat.DblClick

		With Me.grFat
			.Col = 0
			If .Text = "" Then
				Call Me.CRTBAR1.CR_SetBarra("11222")
				Exit Sub
			End If
			P_prfCodGrupoFator = .Text
			.Col = 1
			P_prfCodFator = .Text
			.Col = 3
			P_pflDenom = .Text
			.Col = 5
			P_prfNroGrau = Val(.Text)
		End With
		Me.cmdExecuta.Enabled = False
		P_prfModoEdicao = 0
		f76SelecaoFatorEdita.Show(vbModal)
		VBLibrary.VB6Methods.DoEvents6()
		If T_Retorno Then
			Call sMontaGridFat()
		End If

	End Sub

	''' <summary>
	''' Deletes the identification's current criteria, then inserts the prerequisites of the course
	''' linked to the chosen event.
	''' </summary>
	Private Sub sBuscaFichaCurso()

		'Rotina para copiar para a nova identificação, todos os pré-requisitos
		'definidos para o Curso associado ao Evento

		Dim sSql As String
		Dim rr As ADODB.Recordset
		Dim UltError As Short
		On Error GoTo L7

		UltError = 0
		Me.MousePointer = crHourGlass
		stBar.Panels.Item(1).Text = "Copiando Ficha de Pré-requisitos do Curso associado ao Evento"
		' Repaints so the status text appears before the database work starts.
		Me.Refresh()
		Select Case CR77LibLogin.HSIS.BDClasse
			Case 0, 1, 2, 3, 4 'access, oracle, sql, ole (acess), OLE (sql)
				'Não implementado transações nestes dbs
			Case Else
		End Select
		UltError =  - 1

		'LIMPEZA DOS ATRIBUTOS DA IDENTIFICAÇÃO
		sSql = "DELETE FROM TRN_IDENT_ATR  "
		sSql = sSql & " WHERE idaCodEmpresa='" & HSIS.CodEmpresa & "'"
		sSql = sSql & " AND idaCodIdent='" & Replace(Me.txCdIdent.Text, "'", "''") & "'"
		CR77LibLogin.HSIS.BDConexao.Execute(sSql)

		'LIMPEZA DOS FATORES DA IDENTIFICAÇÃO
		sSql = "DELETE FROM TRN_IDENT_FAT "
		sSql = sSql & " WHERE idfCodEmpresa='" & HSIS.CodEmpresa & "'"
		sSql = sSql & " AND idfCodIdent='" & Replace(Me.txCdIdent.Text, "'", "''") & "'"
		CR77LibLogin.HSIS.BDConexao.Execute(sSql)

		'COPIA DOS PREREQUISITOS (ATRIBUTOS)
		sSql = "SELECT TRN_PREREQ_ATR.*"
		' Joining TRN_EVENTO to the prerequisite table on company and course picks the
		' prerequisites of the event's course.
		sSql = sSql & " FROM TRN_EVENTO,TRN_PREREQ_ATR"
		sSql = sSql & " WHERE eveCodEmpresa=praCodEmpresa"
		sSql = sSql & " AND   eveCodCurso=praCodCurso"
		sSql = sSql & " AND   eveCodEmpresa='" & P_EmpCurso & "'"
		sSql = sSql & " AND   eveCodEvento='" & Replace(Me.txCdEvento.Text, "'", "''") & "'"
		rr = CR77LibLogin.HSIS.BDConexao.Execute(sSql)
		If Not rr.EOF Then
			With rr
				Do While Not rr.EOF
					sSql = "INSERT INTO TRN_IDENT_ATR "
					sSql = sSql & "(idaCodEmpresa,idaCodIdent,idaNroSequencial,idaAbreParentese,"
					sSql = sSql & "idaCodAtributo,idaCondicao,idaValorAtributo,idaFechaParentese,"
					sSql = sSql & "idaLigacao) VALUES ("
					sSql = sSql & "'" & HSIS.CodEmpresa & "',"
					sSql = sSql & "'" & Replace(Me.txCdIdent.Text, "'", "''") & "',"
					sSql = sSql & .Fields("praNroSequencial").Value & ","
					sSql = sSql & .Fields("praAbreParentese").Value & ","
					sSql = sSql & .Fields("praCodAtributo").Value & ","
					sSql = sSql & .Fields("praCondicao").Value & ","
					' The value is passed through CR_DesformatVlr and quoted, while the numeric
					' columns are inserted unquoted as read.
					sSql = sSql & "'" & Replace(CR77Lib.oLib.CR_DesformatVlr((.Fields("praValorAtributo").Value)), "'", "''") & "',"
					sSql = sSql & .Fields("praFechaParentese").Value & ","
					sSql = sSql & .Fields("praLigacao").Value & ")"
					CR77LibLogin.HSIS.BDConexao.Execute(sSql)
					.MoveNext
				Loop 
			End With
		End If

		'COPIA DOS PRERREQUISITOS (FATORES)
		sSql = "SELECT TRN_PREREQ_FAT.*"
		sSql = sSql & " FROM TRN_EVENTO,TRN_PREREQ_FAT"
		sSql = sSql & " WHERE eveCodEmpresa=prfCodEmpresa"
		sSql = sSql & " AND   eveCodCurso=prfCodCurso"
		sSql = sSql & " AND   eveCodEmpresa='" & P_EmpCurso & "'"
		sSql = sSql & " AND   eveCodEvento='" & Replace(Me.txCdEvento.Text, "'", "''") & "'"
		' The attribute recordset is closed before the same variable receives the factor query.
		rr.Close()
		rr = Nothing
		rr = CR77LibLogin.HSIS.BDConexao.Execute(sSql)
		If Not rr.EOF Then

			With rr
				Do While Not rr.EOF
					sSql = "INSERT INTO TRN_IDENT_FAT "
					sSql = sSql & "(idfCodEmpresa,idfCodIdent,idfCodFator, "
					sSql = sSql & "idfCodGrau,idfAbreParentese,idfLigacao,idfFechaParentese)"
					sSql = sSql & " VALUES ("
					sSql = sSql & "'" & HSIS.CodEmpresa & "',"
					sSql = sSql & "'" & Replace(Me.txCdIdent.Text, "'", "''") & "',"
					sSql = sSql & "'" & .Fields("prfCodFator").Value & "',"
					sSql = sSql & .Fields("prfCodGrau").Value & ","
					sSql = sSql & .Fields("prfAbreParentese").Value & ","
					sSql = sSql & .Fields("prfLigacao").Value & ","
					sSql = sSql & .Fields("prfFechaParentese").Value & ")"
					CR77LibLogin.HSIS.BDConexao.Execute(sSql)
					.MoveNext
				Loop 
			End With
		End If

		Select Case CR77LibLogin.HSIS.BDClasse
			Case 0, 1, 2, 3, 4 'access, oracle, sql, ole (acess), OLE (sql)
				'Não implementado transações nestes dbs
			Case Else
		End Select
		UltError = 0
L6: 
		If Not rr Is Nothing Then
			rr.Close
		End If
		rr = Nothing
		stBar.Panels.Item(1).Text = ""
		Me.MousePointer = crDefault
		Exit Sub
L7: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, crDefault, "Inclusão")
		Select Case CR77LibLogin.HSIS.BDClasse
			Case 0, 1, 2, 3, 4 'Access, Oracle, sql, ole (acess), OLE (sql)
				'Não implementado transações
			Case Else
		End Select
		UltError = 0
		Resume L6

	End Sub

	''' <summary>
	''' Rebuilds the attribute grid from every attribute of the current identification, reading with
	''' MontaSet and then LeProximo until Retorno is nonzero.
	''' </summary>
	Private Sub sMontaGridAtr()

		On Error GoTo L1
		Me.MousePointer = crHourGlass
		With Me.grAtr
			.Rows = 1
			.Rows = .Height / 225
		End With
		Dim nLinha As Short
		lfTemAtribs = False
		With oIdAtr
			'Chave Primária da Tabela
			.CodEmpresa = HSIS.CodEmpresa
			.CodIdent = Me.txCdIdent.Text
			'Montagem do Objeto Set
			.TotalSet = True 'Todos os registros
			.MontaSet()
			'Retorno
			If .Retorno = 0 Then
				lfTemAtribs = True
				Me.cmdVerifica.Enabled = True
				nLinha = 1
				UltNro = 0
				'Atribuição dos Dados no Grid
				'================================================================
				Do While .Retorno = 0
					With Me.grAtr
						.Row = nLinha
						.Col = 0
						.Text = CStr(oIdAtr.NroSequencial)
						UltNro = oIdAtr.NroSequencial
						.Col = 1
						If oIdAtr.AbreParentese = 1 Then
							.Text = "("
						Else
							.Text = ""
						End If
						.Col = 2
						.Text = CStr(oIdAtr.CodAtributo)
						.Col = 3
						.Text = oIdAtr.Denominacao
						.Col = 4
						.set_ColAlignment(4, 5)
						Select Case oIdAtr.Condicao
							Case 0
								.Text = "="
							Case 1
								.Text = ">"
							Case 2
								.Text = "<"
							Case 3
								.Text = ">="
							Case 4
								.Text = "<="
							Case 5
								.Text = "<>"
							Case 6
								.Text = "?%"
							Case 7
								.Text = "%?%"
						End Select
						.Col = 5
						.set_ColAlignment(5, 5)
						' Only attribute types 0 to 2 write the value; other types leave the cell
						' blank.
						Select Case oIdAtr.TipoAtributo
							Case 0
								.Text = oIdAtr.ValorAtributo
							Case 1
								.Text = oIdAtr.ValorAtributo
							Case 2
								.Text = oIdAtr.ValorAtributo
						End Select
						.Col = 6
						If oIdAtr.FechaParentese = 1 Then
							.Text = ")"
						Else
							.Text = ""
						End If
						.Col = 7
						.set_ColAlignment(7, 2)
						If oIdAtr.Ligacao = 0 Then
							.Text = ""
						ElseIf oIdAtr.Ligacao = 1 Then
							.Text = "E"
						Else
							.Text = "OU"
						End If
						nLinha = nLinha + 1
						' Grows the grid by one row whenever the next row would pass the end, e.g.
						' with 10 rows, filling row 9 raises Rows to 11. A blank row therefore
						' always follows the data.
						If nLinha > Me.grAtr.Rows - 1 Then
							.Rows = nLinha + 1
						End If
					End With
					Call oIdAtr.LeProximo()
				Loop 
			End If
		End With
L0: 
		Me.MousePointer = crDefault
		Exit Sub
L1: 
		nLinha = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, crCRITICA, "Exibição da Tela")

		Resume L0

	End Sub

	''' <summary>
	''' Rebuilds the factor grid the same way, then selects its first row.
	''' </summary>
	Private Sub sMontaGridFat()

		Dim nLinha As Short
		On Error GoTo L1
		Me.MousePointer = crHourGlass
		With Me.grFat
			.Rows = 1
			.Rows = .Height / 225
		End With
		Me.txDescrGrau.Text = ""
		UltFat = 0
		lfTemFatores = False
		With oIdFat
			'Montagem do Objeto Set
			'Chave Primária da Tabela
			.CodEmpresa = HSIS.CodEmpresa
			.CodIdent = Me.txCdIdent.Text
			.TotalSet = True 'Todos
			.MontaSet()
			'Retorno
			If .Retorno = 0 Then
				nLinha = 1
				lfTemFatores = True
				Me.cmdVerifica.Enabled = True
				Do While .Retorno = 0
					With Me.grFat
						.Row = nLinha
						.Col = 0
						.Text = oIdFat.CodGrupoFator
						.Col = 1
						.Text = oIdFat.CodFator
						.Col = 2
						If oIdFat.AbreParentese = 1 Then
							.Text = "("
						Else
							.Text = ""
						End If
						.Col = 3
						' Ligacao packs three things into one code: 0–5 are degree rows and 6–11
						' factor rows; 3–5 and 9–11 mean "<>"; the code's position in each group
						' of three gives no connector, E or OU. Example: 10 gives "* Fator", "<>"
						' and "E".
						Select Case oIdFat.Ligacao
							Case 6 To 11
								.Text = oIdFat.Denominacao & "   * Fator"
							Case Else
								.Text = oIdFat.Denominacao & "   * Grau"
						End Select
						.Col = 4
						.set_ColAlignment(4, 5)
						Select Case oIdFat.Ligacao
							Case 3 To 5, 9 To 11
								.Text = "<>"
							Case Else
								.Text = "="
						End Select
						.Col = 5
						.set_ColAlignment(5, 5)
						.Text = CStr(oIdFat.CodGrau)
						.Col = 6
						If oIdFat.FechaParentese = 1 Then
							.Text = ")"
						Else
							.Text = ""
						End If
						.Col = 7
						.set_ColAlignment(7, 5)
						Select Case oIdFat.Ligacao
							Case 0, 3, 6, 9
								.Text = ""
							Case 1, 4, 7, 10
								.Text = "E"
							Case Else
								.Text = "OU"
						End Select
						nLinha = nLinha + 1
						If nLinha > Me.grFat.Rows - 1 Then
							.Rows = nLinha + 1
						End If
					End With
					Call oIdFat.LeProximo()
					VBLibrary.VB6Methods.DoEvents6()
				Loop 
				' With at least one row, selecting row 1 and running the click handler fills
				' txDescrGrau and enables delete.
				If nLinha > 1 Then
					UltFat = nLinha
					Me.grFat.Row = 1
					Call grFat_Click()
				End If
			End If
		End With
L0: 
		Me.MousePointer = crDefault
		Exit Sub
L1: 
		nLinha = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, crCRITICA, "Exibição da Tela")

		Resume L0

	End Sub

	''' <summary>
	''' Loads the header of the identification in txCdIdent, or clears the screen when it cannot be
	''' read.
	''' </summary>
	Private Sub sMostraTela()

		'Exibe os Dados Colhidos no Picklist na Tela Principal
		'Montagem do Objeto Set
		Dim iRet As Short
		On Error GoTo L1
		Me.MousePointer = crHourGlass
		With oSelId
			'Chave Primária da Tabela
			.CodEmpresa = HSIS.CodEmpresa
			.CodIdent = Me.txCdIdent.Text
			'Montagem do Objeto Set
			.MontaSet
			'Retorno
			If .Retorno <> 0 Then
				Call sLimpaTela()
			Else
				lfLoading = True
				' These assignments fire the Change handlers that enable the course and event
				' picklists. The explicit disables below then lock course, event and code for a
				' saved header.
				Me.txCdIdent.Text = .CodIdent
				P_pflIdentif = .CodIdent
				Me.txDescr.Text = .Descricao
				Me.txeDataIdent.Text = .DataIdent
				Me.txCdCurso.Text = .CodCurso
				Me.txCdEvento.Text = .CodEvento
				With oTRNObj
					.TRN_CodEmpresa = P_EmpCurso
					Me.lblCurso.Caption = .TRN_fGetNomeCurso(Me.txCdCurso.Text)
					Me.lblEvento.Caption = .TRN_fGetNomeEvento(Me.txCdCurso.Text, Me.txCdEvento.Text)
				End With
				liOrigem = .Origem
				Me.txDenomValor.Text = ""
				Call Me.CRTBAR1.CR_SetBarra("10122")
				Me.cmdPlist.Item(1).Enabled = False
				Me.cmdPlist.Item(2).Enabled = False
				Me.txCdIdent.Enabled = False
				Me.SSTab1.Enabled = True
				Me.FrameCargo.Enabled = True
			End If
		End With
L0: 
		lfLoading = False
		Me.MousePointer = crDefault
		Exit Sub
L1: 
		Dim nada As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, crCRITICA, "Exibição da Tela")
		Resume L0

	End Sub


	''' <summary>
	''' Applies the picklist choice to the field matching PL1.Indice. When Status is False the user
	''' cancelled, and only a cancelled identification lookup changes the toolbar.
	''' </summary>
	Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

		Dim iRet As Short

		If Not Status Then
			'Cancelamento do Picklist
			If Indice = 0 Then
				Call Me.CRTBAR1.CR_SetBarra("10222")
			End If
			Me.MousePointer = crDefault
			Exit Sub
		End If
		'O usuário confirmou uma opção
		Select Case Indice
			Case 0
				Me.txCdIdent.Text = CStr(PL1.Retorno1)
				P_pflIdentif = Me.txCdIdent.Text
				Call sMostraTela()
				Call sMontaGridAtr()
				Call sMontaGridFat()
				Call Me.CRTBAR1.CR_SetBarra("10122")
			Case 1 'Evento
				Me.txCdEvento.Text = CStr(PL1.Retorno1)
				Me.lblEvento.Caption = CStr(PL1.Retorno2)
			Case 2 'Curso
				Me.txCdCurso.Text = CStr(PL1.Retorno1)
				Me.lblCurso.Caption = CStr(PL1.Retorno2)
				Me.cmdPlist.Item(1).Enabled = True
			Case 3 'Cargo
				Me.txCdCargo.Text = CStr(PL1.Retorno1)
				Me.lblCargo.Caption = CStr(PL1.Retorno2)
				' Adds the chosen job's factors to the identification, then shows them.
				Call Me.sFatoresCargo()
				Call Me.sMontaGridFat()
		End Select
		Me.MousePointer = crDefault

	End Sub

	Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

		CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, crCRITICA, "Picklist")
		Me.MousePointer = crDefault

	End Sub


	''' <summary>
	''' Clearing the course also clears the event, because events are filtered by course.
	''' </summary>
	Private Sub txCdCurso_Change() Handles txCdCurso.Change

		If Trim(Me.txCdCurso.Text) = "" Then
			Me.cmdPlist.Item(1).Enabled = False
			Me.txCdEvento.Text = ""
		Else
			Me.cmdPlist.Item(1).Enabled = True
		End If

	End Sub

	''' <summary>
	''' A course can be picked only once an identification code exists. Clearing the code clears the
	''' course, and through its handler, the event.
	''' </summary>
	Private Sub txCdIdent_Change() Handles txCdIdent.Change

		If Trim(Me.txCdIdent.Text) <> "" Then
			Me.cmdPlist.Item(2).Enabled = True
		Else
			Me.cmdPlist.Item(2).Enabled = False
			Me.txCdCurso.Text = ""
		End If

	End Sub

	''' <summary>
	''' A user edit of the description puts the toolbar into editing, except while code fills the
	''' field.
	''' </summary>
	Private Sub txDescr_Change() Handles txDescr.Change

		If Not lfLoading Then
			Me.CRTBAR1.CR_SetBarra("20211")
		End If

	End Sub

	Private Sub txeDataIdent_Change() Handles txeDataIdent.Change

		If Not lfLoading Then
			Me.CRTBAR1.CR_SetBarra("20211")
		End If

	End Sub

	''' <summary>
	''' Reads all required factors of the job in txCdCargo and saves each as a new factor of the
	''' current identification.
	''' </summary>
	Sub sFatoresCargo()

		Dim oFC As o76CargoRequisitos
		Dim oID As o76TrnSelecaoFator
		Dim UltCd As Short
		Dim iCont As Short
		Dim oAtr As o76TrnSelecaoAtributo

		On Error GoTo L1

		''Cargo
		ReDim vtFatorCargo(0)

		'CARREGA FATORES DE UM DETERMINADO CARGO
		'Inclui os Grupos baseados no Cargo
		With oCargo
			'Chave Primária da Tabela
			.CodEmpresa = P_EmpCargo
			.CodCargo = Me.txCdCargo.Text
			'Montagem do Objeto Set
			.MontaSet()
			'Retorno
			If .Retorno <> 0 Then
				' A job with no factors leaves the identification unchanged.
				Exit Sub
			End If
			iCont = 1
			Do While .Retorno = 0

				' Grows the array by one per record, so entries run from 1 to the number of
				' factors read.
				ReDim Preserve vtFatorCargo(iCont)

				vtFatorCargo(iCont).CdEmp = HSIS.CodEmpresa
				vtFatorCargo(iCont).CdId = Me.txCdIdent.Text
				vtFatorCargo(iCont).CdGrpFt = CStr(oCargo.CodGrupoFator)
				vtFatorCargo(iCont).CdFt = CStr(oCargo.CodFator)
				vtFatorCargo(iCont).CdGrau = CStr(oCargo.NroGrau)

				iCont = iCont + 1
				Call oCargo.LeProximo()
			Loop 
		End With
		'PERCORRE A VARIAVEL GLOBAL (VETOR-ESTRUTURA)
		For iCont = 1 To UBound(vtFatorCargo)
			With oIdFat
				.CodEmpresa = vtFatorCargo(iCont).CdEmp
				.CodIdent = vtFatorCargo(iCont).CdId
				.CodGrupoFator = vtFatorCargo(iCont).CdGrpFt
				.CodFator = vtFatorCargo(iCont).CdFt
				.AbreParentese = 0
				.CodGrau = vtFatorCargo(iCont).CdGrau
				.FechaParentese = 0
				' Links each factor to the next with E (1) and leaves the last with no connector
				' (0). For example, three factors get 1, 1, 0, with no parentheses.
				If iCont < UBound(vtFatorCargo) Then
					.Ligacao = 1
				Else
					.Ligacao = 0
				End If
				.ExibeMsg = 9
				.Salva(lINCLUI)
			End With
		Next iCont
		Exit Sub
L0: 
		Me.MousePointer = crDefault
		Exit Sub
L1: 
		Dim nada As Short = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, crCRITICA, "Exibição da Tela - Fatores")
		Resume L0

	End Sub

End Class

''' <summary>
''' A report form where the user picks courses, training statuses and an optional date range, then
''' prints a report filtered by them. Form_Load fills the course list from the database and the
''' status list with six fixed entries, then prepares the Report1 manager. The toolbar's "IMPRIME"
''' button runs sImprime, which turns the selections into a selection formula and header formulas
''' and then runs the report. A selected status is sent by its list index, so sImprime relies on the
''' order set in sCarregaSituacoes. Report1 is shared by load, print and unload.
''' </summary>
Friend Class f77RelatGerParticipacoes
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Form_Load replaces this instance before use, and Form_Unload releases it.
    ''' </summary>
    Private Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub InitializeComponents()
        MyBase.ObjectIsInitializing = True
        InitializeComponent()
        MyBase.ObjectIsInitializing = False
    End Sub

	''' <summary>
	''' Steps run in a fixed order: validate dates, add company filters, course filter, status
	''' filter and date filter, then set the formulas and file name and run the report. Any runtime
	''' error shows a message and resumes at Saida, so the hourglass pointer is always restored.
	''' </summary>
	Private Sub sImprime()
		Dim wSelecao As String,
			wFSituacao As String,
			k As Short,
			Res As Short

        On Error GoTo Trata_Erro
        Dim sSelPrgs As String

        sSelPrgs = ""

		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

		Report1.SubreportToChange = ""

		Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)
		' Dates are checked only when either field has text, and then both must be valid. Two
		' empty fields skip the check and the date filter. A bad date shows a message, moves focus
		' to that field and leaves without printing.
		If Trim(CRLib80.CRBiblioteca.GetTextBoxValue(txeDataIni)) <> "" Or Trim(CRLib80.CRBiblioteca.GetTextBoxValue(txeDataFim)) <> "" Then
			If Not VBLibrary.VB6Methods.IsDate6(txeDataIni.Text) Then
				VBLibrary.VB6Methods.MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical, "Aviso")
				txeDataIni.SetFocus()

				GoTo Saida
			End If

			If Not VBLibrary.VB6Methods.IsDate6(txeDataFim.Text) Then
				VBLibrary.VB6Methods.MsgBox6("Data inválida ou faltando!", MsgBoxStyle.Critical, "Aviso")
				txeDataFim.SetFocus()

				GoTo Saida
			End If
		End If

		For k = 0 To Me.lstCursos.ListCount - 1
			If Me.lstCursos.Selected(k) Then
				' Takes the text before the first "-" as the course code. Items are loaded as
				' "code - title", so an item "12 - Title" adds '12', to the list.
				sSelPrgs = sSelPrgs & "'" & Trim(Strings.Left(Me.lstCursos.List(k), InStr(Me.lstCursos.List(k), "-") - 1)) & "',"
			End If
		Next k

		'Monta seleção de lotações
		wSelecao = "{CRL_TREINAMENTO.CodEmpresa} = '" & P_EmpCurso & "'"
		wSelecao = wSelecao & " AND {LOTACAO.lotCodEmpresa} = '" & P_EmpLotac & "'"

		If Trim(sSelPrgs) <> "" Then
			' Drops the trailing comma, so "'12','15'," becomes "'12','15'". With no course
			' selected, no course filter is added.
			sSelPrgs = Strings.Left(sSelPrgs, VBLibrary.VB6Methods.Len6(sSelPrgs) - 1)
			wSelecao = wSelecao & " AND {CRL_TREINAMENTO.CodCurso} IN [" & sSelPrgs & "]"
		End If

		'Situação dos treinamentos
		For k = 0 To Me.lstSituacao.ListCount - 1
			If Me.lstSituacao.Selected(k) Then
				' The list index is the status value. Selecting "Concluído" (1) and "Inscrito" (4)
				' gives "1,4" after trimming.
				wFSituacao = wFSituacao & k & ","
			End If
		Next k

		If Trim(wFSituacao) <> "" Then
			wFSituacao = Strings.Left(wFSituacao, VBLibrary.VB6Methods.Len6(wFSituacao) - 1)
			wSelecao = wSelecao & " AND {CRL_TREINAMENTO.Situacao} IN [" & wFSituacao & "]"
		End If

		' Keeps only events whose start date and end date both fall within the chosen range. Each
		' date is split into year, month and day for the report's Date(y,m,d), so the formula does
		' not depend on the text format of the date.
		If Trim(txeDataIni.FormattedText) <> "" Or Trim(txeDataFim.FormattedText) <> "" Then
			wSelecao += " AND"
			wSelecao = wSelecao & " ( ({TRN_EVENTO.eveDataInicio} >= Date(" & Year(CDate(txeDataIni.FormattedText)) & "," & Month(CDate(txeDataIni.FormattedText)) & "," & Day(CDate(txeDataIni.FormattedText)) & ")"

			wSelecao = wSelecao & " AND {TRN_EVENTO.eveDataInicio} <= Date(" & Year(CDate(txeDataFim.FormattedText)) & "," & Month(CDate(txeDataFim.FormattedText)) & "," & Day(CDate(txeDataFim.FormattedText)) & "))"

			wSelecao = wSelecao & " AND ({TRN_EVENTO.eveDataTermino} >= Date(" & Year(CDate(txeDataIni.FormattedText)) & "," & Month(CDate(txeDataIni.FormattedText)) & "," & Day(CDate(txeDataIni.FormattedText)) & ")"

			wSelecao = wSelecao & " AND {TRN_EVENTO.eveDataTermino} <= Date(" & Year(CDate(txeDataFim.FormattedText)) & "," & Month(CDate(txeDataFim.FormattedText)) & "," & Day(CDate(txeDataFim.FormattedText)) & "))"

			wSelecao = wSelecao & ")"
		End If

		Report1.SelectionFormula = wSelecao
				
		' Single quotes are doubled so that a company name with an apostrophe does not end the
		' formula string early.
		Report1.SetFormula("NomEmpr= '" & Replace(HSIS.NomeEmpresa, "'", "''") & "'", 0)

		Report1.SetFormula("DataIni= '" & txeDataIni.FormattedText & "'", 1)
		Report1.SetFormula("DataFim= '" & txeDataFim.FormattedText & "'", 2)

		Report1.ReportFileName = CR_f76MontaNomeExterno("rtgpart", False, 0)

		' If Action(1) fails, it shows the report manager's own error code and message.
		If Not Report1.Action(1) Then
			Res = CShort(CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0))
		End If

Saida:
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

		Exit Sub
Trata_Erro:
		Res = CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0))
		Resume Saida
		Resume

	End Sub

	Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click
		Dim k As Short

		For k = 0 To lstCursos.ListCount - 1
			lstCursos.Selected(k) = False
		Next k

	End Sub

	Private Sub cmdMarcaTodos_Click() Handles cmdMarcaTodos.Click
		Dim k As Short

		For k = 0 To lstCursos.ListCount - 1
			lstCursos.Selected(k) = True
		Next k

	End Sub

	Private Sub cmdDesmarcaTodas_Click() Handles cmdDesmarcaTodas.Click
		Dim k As Short

		For k = 0 To lstSituacao.ListCount - 1
			lstSituacao.Selected(k) = False
		Next k

	End Sub

	Private Sub cmdMarcaTodas_Click() Handles cmdMarcaTodas.Click
		Dim k As Short

		For k = 0 To lstSituacao.ListCount - 1
			lstSituacao.Selected(k) = True
		Next k

	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
		Dim Res As Short

		On Error GoTo Trata_Erro

		' Other button keys are ignored.
		Select Case button.Key
			Case "SAI"
				VBLibrary.VB6Methods.Unload6(Me)

			Case "IMPRIME"
				Call sImprime()

		End Select

		Exit Sub

Trata_Erro:

		Res = CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0))

	End Sub

	Private Sub Form_Load() Handles MyBase.Load
		CR77Lib.setaHelpContextID(Me)
		Me.Top = 50
		Me.Left = 50

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")

		sCarregaCursos(Me.lstCursos)
		sCarregaSituacoes(Me.lstSituacao)

		' The preview is set up on this new instance, with the form's title caption as its title.
		Report1 = New CRRelMgr80.CRGerenciadorRelatorios
		CR77LibRelats.CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)

	End Sub

	Private Sub sCarregaSituacoes(ByVal pList As VBLibrary.VB6ListBox)
		pList.AddItem("Em Andamento", -1)
		pList.AddItem("Concluído", -1)
		pList.AddItem("Abandonado", -1)
		pList.AddItem("Incompleto", -1)
		pList.AddItem("Inscrito", -1)
        pList.AddItem("Não Participou", -1)
    End Sub

	''' <summary>
	''' Lists the courses of company P_EmpCurso whose crsHabilitado is null or 0, ordered by code.
	''' Each item is "code - title", which sImprime parses later. If an error occurs, it shows a
	''' message, and the list may be left partly filled.
	''' </summary>
	Private Sub sCarregaCursos(ByVal pList As VBLibrary.VB6ListBox)
		Dim sSql As String
		Dim rRs As ADODB.Recordset
		Dim cmdSql As ADODB.Command

		On Error GoTo Trata_Erro

		sSql = "SELECT * FROM TRN_CURSO"
		sSql = sSql & " WHERE "

        sSql += " crsCodEmpresa = ?"

        sSql += " AND (crsHabilitado is null"
		sSql = sSql & " OR crsHabilitado = 0)"

		sSql = sSql & " ORDER BY crsCodCurso ASC"

		cmdSql = New ADODB.Command
		cmdSql.ActiveConnection = CR77LibLogin.HSIS.BDConexao
		cmdSql.CommandText = sSql
		' The parameter size is the code length plus one.
		cmdSql.Parameters.Append(cmdSql.CreateParameter("crsCodEmpresa", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Len(CStr(CR77Lib.P_EmpCurso)) + 1, CStr(CR77Lib.P_EmpCurso)))
		rRs = cmdSql.Execute()

        While (Not rRs.EOF)
            pList.AddItem(rRs.Fields.Item("crsCodCurso").Value & " - " & rRs.Fields.Item("crsTituloCurso").Value, -1)
            rRs.MoveNext()
        End While


        Exit Sub

Trata_Erro:

		Dim Res As Short
		Res = CShort(CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0))
	End Sub

	''' <summary>
	''' Errors are ignored here so that unloading always finishes. Clearing the My.Forms default
	''' instance makes the next access create a fresh form.
	''' </summary>
	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
		On Error Resume Next
		Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass
        Report1 = Nothing
        My.Forms.f77RelatGerParticipacoes = Nothing
	End Sub

    Private Sub txeDataFim_GotFocus() Handles txeDataFim.GotFocus
        ' The date mask is applied only when the field gains focus.
        txeDataFim.Mask = "##/##/####"
    End Sub

    Private Sub txeDataIni_GotFocus() Handles txeDataIni.GotFocus
        txeDataIni.Mask = "##/##/####"
    End Sub

End Class

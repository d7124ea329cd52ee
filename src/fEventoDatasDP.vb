' Maintains the dates of one event, each with morning and afternoon hours and a date type, and on
' close checks that those hours add up to the course's workload. The company, course and event
' keys come from shared globals. They are set on the oDtEve data object before each MontaSet,
' SalvaNovo or Exclui call, and its Retorno reports success as 0. Form_Load fills the combo
' through sCarregaDatas, and picking an entry fills the edit panel through sMostraDados. Edits
' switch the toolbar into edit state through sSetEdicao, and the toolbar handler saves, deletes or
' reverts. lfLoading must be set around programmatic fills so that those fills are not taken as
' user edits.
Partial Friend Class fEventoDatasDP
  Inherits VBLibrary.VB6Form

  Private oDtEve As New oDatasEvento
  ''' <summary>
  ''' Edit state: 0 idle, 1 inserting a new date, 2 changing the selected date; SALVA passes it to
  ''' SalvaNovo, and sCarregaDatas resets it to 0.
  ''' </summary>
  Private lfModoEdicao As Short
  ''' <summary>
  ''' Date of the selected combo entry, cut from the item text; in edit mode it, not the disabled
  ''' date box, is the date saved or deleted.
  ''' </summary>
  Private ldData As String
  ''' <summary>
  ''' While True, the Change handlers do nothing, so filling or clearing the boxes from code does
  ''' not enable Save.
  ''' </summary>
  Private lfLoading As Boolean
  ''' <summary>
  ''' Hours captured by sSalvaHora(0) each time a stored date is displayed.
  ''' </summary>
  Private sHIM As String = ""
  Private sHFM As String = ""
  Private sHIT As String = ""
  Private sHFT As String = ""
  ''' <summary>
  ''' First date of the event as loaded at open; stays empty when the event had no dates, which
  ''' makes Form_Unload skip the curriculum update.
  ''' </summary>
  Private ldDtIniOriginal As Object
  ''' <summary>
  ''' True only while Form_Load runs sCarregaDatas, so ldDtIniOriginal is taken once and later
  ''' reloads do not overwrite it.
  ''' </summary>
  Private lfPrimVez As Boolean
  ''' <summary>
  ''' Passed to SalvaNovo on every save; callers set it through CodLocal before the user saves.
  ''' </summary>
  Private mCodLocal As String = ""

  <System.Diagnostics.DebuggerNonUserCode()> _
  Public Sub New()
    MyBase.New()
    InitializeComponents()
    AddHandler CRTBAR1.Clicado, AddressOf CRTBAR1_Clicado
  End Sub

  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub InitializeComponents()
    MyBase.ObjectIsInitializing = True
    InitializeComponent()
    optTipo = New VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)(New VBLibrary.VB6OptionButton() {optTipo_000, optTipo_001})
    MyBase.ObjectIsInitializing = False
  End Sub

  Public WriteOnly Property CodLocal() As String
    Set(ByVal Value As String)
      mCodLocal = Value
    End Set
  End Property

  Private Sub cbDatas_Click() Handles cbDatas.Click

    If Me.cbDatas.ListCount = 0 Then Exit Sub
    Me.sLimpaTela(0)
    ' Items look like "dd/mm/yyyy - 08:00 às 12:00", and the date holds no "-", so cutting before
    ' the first "-" gives the date plus a trailing space, which SALVA trims.
    ldData = Microsoft.VisualBasic.Left(Me.cbDatas.Text, InStr(Me.cbDatas.Text, "-") - 1)
    frEdita.Enabled = True
    Call sMostraDados()

    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbExcluir, CRToolBar80.crEnumTBBotaoStatus.Enable)

  End Sub


  ''' <summary>
  ''' Wired in New. INCLUI opens the panel on a new date, keeping the hours typed last; SALVA writes
  ''' the date of the panel, refusing a venue booked at the same hours; EXCLUI deletes the selected date; CANCELA drops the changes.
  ''' </summary>
  Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

    On Error GoTo TrataErro

    Select Case button.Key
      Case "SAI"
        VBLibrary.VB6Methods.Unload6(Me)
        Exit Sub
      Case "INCLUI"
        lfModoEdicao = 1
        sLimpaTela(1)
        frEdita.Enabled = True
        txeDataInicio.Enabled = True
        txeDataInicio.SetFocus()
      Case "SALVA"
        ' When inserting, the date comes from the date box; when editing, it stays the one
        ' selected in the combo.
        If lfModoEdicao = 1 Then ldData = Trim(txeDataInicio.FormattedText)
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
          ' Option 0 stores type 0, option 1 stores type 1; fSomaHorariosEvento relies on these
          ' two values.
          .TipoDeData = If(optTipo(0).Value, 0, 1)
          .SalvaNovo(lfModoEdicao, mCodLocal)
          ' Retorno 0 reloads the list and closes the edit state; above 2 shows the error; 1 or 2
          ' leave the form unchanged, with Save still enabled.
          If .Retorno > 2 Then
            CR77Lib.oErr.CR_Msg(.Retorno, 16, "Salva")
          ElseIf .Retorno = 0 Then
            sCarregaDatas()
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbGravar, CRToolBar80.crEnumTBBotaoStatus.Disable)
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancelar, CRToolBar80.crEnumTBBotaoStatus.Disable)
          End If
        End With
      Case "EXCLUI"
        ' 6 is the Yes answer of the VB message box; any other answer cancels the delete.
        If CR77Lib.oErr.CR_Msg(12, 292, "Confirmação") <> 6 Then Exit Sub
        With oDtEve
          .CodEmpresa = CR77Lib.P_EmpCurso
          .CodCurso = T_TRN.T_eveCodCurso
          .CodEvento = T_TRN.T_eveCodEvento
          .Data = Trim(ldData)
          .Exclui()
          If .Retorno = 0 Then sCarregaDatas()
        End With
      Case "CANCELA"
        lfModoEdicao = 0
        ' Reverts to the stored values of the selected date, or to an empty panel when nothing is
        ' selected.
        If cbDatas.ListIndex > -1 Then
          sMostraDados()
        Else
          sLimpaTela(0)
        End If
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbGravar, CRToolBar80.crEnumTBBotaoStatus.Disable)
        CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancelar, CRToolBar80.crEnumTBBotaoStatus.Disable)
    End Select

Sai:
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

' Any failure in a toolbar action is shown, then control resumes at Sai so the hourglass pointer
' is always restored.
TrataErro:
    CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    Resume Sai

  End Sub

  Private Sub sLimpaTela(ByVal pModo As Short)

    ' Set so that clearing the boxes does not fire sSetEdicao and enable Save.
    lfLoading = True

    txeDataInicio.Text = ""

    ' Mode 1 (insert) keeps the hours on screen so a new date starts with the hours last shown;
    ' any other mode clears them.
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

    setaHelpContextID(Me)

    Me.Icon = FMDI.Icon
    ' Centres the form inside the MDI parent window.
    Me.Top = (MDITrein.Height - Me.Height) / 2
    Me.Left = (MDITrein.Width - Me.Width) / 2

    CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)

    CRTBAR1.CR_SetBarra("1222200")

    If HSIS.CustomID = "CST0068" Then
      Me.Caption = "Agenda"
      lblTit.Caption = "Datas da Agenda"
      lblTitDesc.Caption = "Datas da agenda."
    End If

    ' The status bar width is the form width divided by 15, less one; a width of 9000 gives 599.
    stBar_Control.Width = (Me.Width / 15) - 1

    Me.stBar.Panels(1).Text = T_eveCodEvento
    Me.stBar.Panels(2).Text = T_eveTitulo
    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbGravar, CRToolBar80.crEnumTBBotaoStatus.Disable)
    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancelar, CRToolBar80.crEnumTBBotaoStatus.Disable)

    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbExcluir, CRToolBar80.crEnumTBBotaoStatus.Disable)

    lfPrimVez = True

    ' Emptied before the load so Form_Unload can tell whether any date existed at open.
    ldDtIniOriginal = ""

    With oDtEve

      .BD = HSIS.BDConexao
      .TipoBanco = HSIS.BDClasse

      Call sCarregaDatas()

    End With

    lfPrimVez = False

  End Sub

  Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload

    Dim iRet As Short

    ' Save still enabled means unsaved changes. On Yes, the unload is cancelled and Save is
    ' clicked, leaving the form open with the result of the save.
    If CRTBAR1.CR_BotaoAtivo(CRToolBar80.crEnumTBBotoes.tbGravar) Then

      If oErr.CR_Msg(1, 36, "Confirmação") = 6 Then
        Cancel = True
        CRTBAR1.CR_ClicaBotao(CRToolBar80.crEnumTBBotoes.tbGravar)
      End If

    End If

    ' The hours check runs even when the unload was already cancelled above. Result 1 only warns;
    ' for 2, 3 and 4 any answer but Yes keeps the form open.
    iRet = fSomaHorariosEvento()

    If iRet = 1 Then
      VBLibrary.VB6Methods.MsgBox6("Curso sem carga horária definida!", MsgBoxStyle.Critical, "Crítica")
    ElseIf iRet = 2 Then
      If VBLibrary.VB6Methods.MsgBox6("Evento sem datas definidas! Prossegue assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Confirmação") <> MsgBoxResult.Yes Then
        Cancel = True
      End If
    ElseIf iRet = 3 Then
      If VBLibrary.VB6Methods.MsgBox6("Carga Horária do curso incompatível com datas/horários definidos! Prossegue assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Confirmação") <> MsgBoxResult.Yes Then
        Cancel = True
      End If
    ElseIf iRet = 4 Then
      If VBLibrary.VB6Methods.MsgBox6("Crítica de datas/horários x carga horária do curso impossibilitata em função do uso de contínuas! Prossegue assim mesmo?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Confirmação") <> MsgBoxResult.Yes Then
        Cancel = True
      End If
    End If

  End Sub

  Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    On Error Resume Next

    Dim ldDataPriIni As Object
    Dim ldDataUltIni As Object

    ' Only events that had dates when opened can have had their first date changed.
    If ldDtIniOriginal <> "" Then

      ' The "-" position is taken from the selected item; every item starts with the same
      ' fixed-width date, so it fits the first and last items too.
      ldDataPriIni = Trim(Microsoft.VisualBasic.Left(Me.cbDatas.List(0), InStr(Me.cbDatas.Text, "-") - 1))

      ldDataUltIni = Trim(Microsoft.VisualBasic.Left(Me.cbDatas.List(Me.cbDatas.ListCount - 1), InStr(Me.cbDatas.Text, "-") - 1))

      'Se mudou data início no evento atualiza current na turma
      If ldDtIniOriginal <> ldDataPriIni Then
        With oDtEve
          .CodEmpresa = P_EmpCurso
          .CodCurso = T_eveCodCurso
          .CodEvento = T_eveCodEvento
          Call .AtualizaCurriculo(ldDataPriIni, ldDataUltIni)
        End With

      End If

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

  Private Sub sSetEdicao()

    If lfLoading = True Then
      Exit Sub
    End If

    ' An insert in progress stays an insert; any other edit marks the selected date as changed.
    If lfModoEdicao <> 1 Then
      lfModoEdicao = 2
    End If

    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbGravar, CRToolBar80.crEnumTBBotaoStatus.Enable)
    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancelar, CRToolBar80.crEnumTBBotaoStatus.Enable)

  End Sub


  ''' <summary>
  ''' Returns 0 when the event's hours match the course workload. It returns 1 when the course has
  ''' no workload, 2 when the event has no dates, and 3 when hours are missing, unpaired or off the
  ''' total. It returns 4 when dates spread over more than two days include a type 0 date.
  ''' </summary>
  Private Function fSomaHorariosEvento() As Short


    Dim rsHor As New o76TrnCursos
    Dim ldCargaHoraria As Double
    Dim lsHoraIniM, lsHoraFimM, lsHoraIniT, lsHoraFimT As String
    Dim lnHoraIniM, lnHoraFimM, lnHoraIniT, lnHoraFimT As Double
    Dim lnIniM, lnIniT, lnFimM, lnFimT As Integer
    Dim lnTotalHorasM, lnTotalHorasT As Double
    Dim llPrimeiraDataInicio, ldPrimeiraDataFim As Object
    Dim lnQtdDatas As Short
    Dim lnTipoData As Short

    On Error GoTo Erro

    fSomaHorariosEvento = 0
    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    With rsHor
      .BDConexao = HSIS.BDConexao
      .BDClasse = HSIS.BDClasse
    End With

    'Carrega carga horaria do curso 
    With rsHor
      .CodEmpresa = P_EmpCurso
      .CodCurso = T_eveCodCurso
      .TotalSet = False
      .MontaSet(0, "")

      If .Retorno = 0 Then
        ldCargaHoraria = .CargaHoraria
      End If
    End With

    ' A failed course read leaves the workload at 0, so it is reported as 1 as well.
    If ldCargaHoraria = 0 Then
      fSomaHorariosEvento = 1
      GoTo Saida
    End If

    'Carrega periodo do evento 

    With oDtEve
      .CodEmpresa = P_EmpCurso
      .CodCurso = T_eveCodCurso
      .CodEvento = T_eveCodEvento
      .TotalSet = True
      .MontaSet()
      If .Retorno <> 0 Then
        fSomaHorariosEvento = 2
        GoTo Saida
      End If

      lnTotalHorasM = 0
      lnTotalHorasT = 0
      lnQtdDatas = 0
      lnTipoData = 0

      Do While .Retorno = 0

        lnQtdDatas = lnQtdDatas + 1
        If lnQtdDatas = 1 Then
          llPrimeiraDataInicio = .Data
        End If

        ldPrimeiraDataFim = .Data

        ' Once any date has type 0 the value stays 0, so it ends as 1 only when every date is type
        ' 1.
        If lnQtdDatas = 1 Or lnTipoData = 1 Then
          lnTipoData = .TipoDeData
        End If

        lsHoraIniM = .HoraInicioManha
        lsHoraFimM = .HoraTerminoManha
        lsHoraIniT = .HoraInicioTarde
        lsHoraFimT = .HoraTerminoTarde

        ' A missing morning start or afternoon end makes the date unusable, so the check stops
        ' with 3.
        If lsHoraIniM = "" Then
          fSomaHorariosEvento = 3
          GoTo Saida
        End If
        ' A morning end without an afternoon start, or the reverse, flags 3 but keeps summing.
        ' Nothing clears the 3 later, so only a later 4 replaces it.
        If lsHoraFimM = "" And lsHoraIniT <> "" Then
          fSomaHorariosEvento = 3
        End If
        If lsHoraFimM <> "" And lsHoraIniT = "" Then
          fSomaHorariosEvento = 3
        End If

        If lsHoraFimT = "" Then
          fSomaHorariosEvento = 3
          GoTo Saida
        End If

        lnIniM = Val(Microsoft.VisualBasic.Right(lsHoraIniM, 2))
        ' The first two characters are the hour and the last two the minutes: hour 08 and minutes
        ' 30 give 8.5.
        lnHoraIniM = CInt(Microsoft.VisualBasic.Left(lsHoraIniM, 2)) + lnIniM / 60

        If lsHoraFimM <> "" Then
          lnFimM = Val(Microsoft.VisualBasic.Right(lsHoraFimM, 2))
          lnHoraFimM = CInt(Microsoft.VisualBasic.Left(lsHoraFimM, 2)) + lnFimM / 60

          ' An end earlier than the start is taken as the next day: 22:00 to 02:00 gives 2 + 24 -
          ' 22 = 4 hours.
          If lnHoraIniM > lnHoraFimM Then
            lnHoraFimM = lnHoraFimM + 24
          End If

          lnTotalHorasM = lnTotalHorasM + (lnHoraFimM - lnHoraIniM)

          If lsHoraIniT <> "" Then
          lnIniT = Val(Microsoft.VisualBasic.Right(lsHoraIniT, 2))
          lnHoraIniT = CInt(Microsoft.VisualBasic.Left(lsHoraIniT, 2)) + lnIniT / 60

          lnFimT = Val(Microsoft.VisualBasic.Right(lsHoraFimT, 2))
          lnHoraFimT = CInt(Microsoft.VisualBasic.Left(lsHoraFimT, 2)) + lnFimT / 60

          If lnHoraIniT > lnHoraFimT Then
            lnHoraFimT = lnHoraFimT + 24
          End If

          lnTotalHorasT = lnTotalHorasT + (lnHoraFimT - lnHoraIniT)
          End If

        Else

          ' Without a morning end, the day is one block from morning start to afternoon end, added
          ' to the morning total.
          lnFimT = Val(Microsoft.VisualBasic.Right(lsHoraFimT, 2))
          lnHoraFimT = CInt(Microsoft.VisualBasic.Left(lsHoraFimT, 2)) + lnFimT / 60

          If lnHoraIniM > lnHoraFimT Then
            lnHoraFimT = lnHoraFimT + 24
          End If

          lnTotalHorasM = lnTotalHorasM + (lnHoraFimT - lnHoraIniM)
        End If

        .LeProximo()

      Loop

    End With

    'Carga do curso difere conforme o tipo de alocação da carga horária

    If VBLibrary.VB6VariantMethods.DateDiff6("d", llPrimeiraDataInicio, ldPrimeiraDataFim, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1) > 2 And lnTipoData = 0 Then
      fSomaHorariosEvento = 4
      GoTo Saida
    End If

    ' Exact comparison: a 16-hour course with two dates of 08:00-12:00 and 13:00-17:00 sums 4 + 4
    ' per date, 16, and keeps 0.
    If lnTotalHorasM + lnTotalHorasT <> ldCargaHoraria Then
      fSomaHorariosEvento = 3
    End If

Saida:

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Function

Erro:

    ' When the error handler returns 5, the failing line is skipped; any other result ends the
    ' check with the result set so far.
    Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), False, "Soma Horário Eventos")
      Case 5
        Resume Next
    End Select
    Resume Saida

  End Function

  Private Sub sCarregaDatas()

    Dim lsDatas As String = ""

    On Error GoTo erro

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    ' The list and the panel are rebuilt from the database each time, after every save or delete.
    Me.cbDatas.Clear()

    Call sLimpaTela(0)

    With oDtEve

      .CodEmpresa = P_EmpCurso
      .CodCurso = T_eveCodCurso
      .CodEvento = T_eveCodEvento
      .TotalSet = True
      .MontaSet()
      ' No dates disables the edit panel, until INCLUI enables it again.
      If .Retorno <> 0 Then
        frEdita.Enabled = False
        GoTo Saida
      End If

      Do While .Retorno = 0
        ' Builds the hours part, e.g. "08:00 às 12:00/13:00 às 17:00", leaving out empty times;
        ' the date and " - " are put in front of it.
        lsDatas = VBLibrary.VB6Methods.Format6(.HoraInicioManha, "0#:0#", 0, 0)
        If .HoraTerminoManha <> "" Then
          lsDatas = lsDatas & " às " & VBLibrary.VB6Methods.Format6(.HoraTerminoManha, "0#:0#", 0, 0)
        End If

        If .HoraInicioTarde <> "" Then
          lsDatas = lsDatas & "/" & VBLibrary.VB6Methods.Format6(.HoraInicioTarde, "0#:0#", 0, 0)
        End If

        If .HoraTerminoTarde <> "" Then
          lsDatas = lsDatas & " às " & VBLibrary.VB6Methods.Format6(.HoraTerminoTarde, "0#:0#", 0, 0)
        End If

        Me.cbDatas.AddItem(VBLibrary.VB6Methods.Format6(.Data, "dd/mm/yyyy", 0, 0) & " - " & lsDatas, -1)
        .LeProximo()
      Loop

      If Me.cbDatas.ListCount > 0 Then
        ' Selects the first date; during Form_Load that date is kept as the original first date.
        Me.cbDatas.ListIndex = 0
        If lfPrimVez = True Then
          ldDtIniOriginal = Trim(Microsoft.VisualBasic.Left(Me.cbDatas.Text, InStr(Me.cbDatas.Text, "-") - 1))
        End If
      End If

    End With

Saida:

    ' Reached on success and on failure, so the form always leaves any insert or edit state after
    ' a reload.
    lfModoEdicao = 0

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

erro:

    Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), False, "Exibição da Tela")
      Case 5
        Resume Next
    End Select
    Resume Saida

  End Sub

  Private Sub sMostraDados()

    On Error GoTo erro

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

    ' The date is the key of a stored entry and is not editable; SALVA in edit mode uses ldData
    ' instead.
    txeDataInicio.Enabled = False
    lfLoading = True

    With oDtEve

      .CodEmpresa = P_EmpCurso
      .CodCurso = T_eveCodCurso
      .CodEvento = T_eveCodEvento
      ' With TotalSet False, MontaSet reads only the single entry for this date.
      .Data = ldData
      .TotalSet = False
      .MontaSet()
      If .Retorno <> 0 Then
        GoTo Saida
      End If

      txeDataInicio.Text = ldData
      txeHoraIni.Text = .HoraInicioManha
      txeHoraFim.Text = .HoraTerminoManha
      txeHoraIniT.Text = .HoraInicioTarde
      txeHoraFimT.Text = .HoraTerminoTarde

      ' Snapshots the stored hours just displayed into sHIM, sHFM, sHIT and sHFT.
      Call sSalvaHora(0)

      ' The stored type, 0 or 1, picks the option button to check.
      optTipo(.TipoDeData).Value = True
    End With

Saida:

    lfLoading = False

    Me.MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
    Exit Sub

erro:

    Select Case oErr.CR_TrataErros(Err.Number, ErrorToString(), False, "Exibição das Datas")
      Case 5
        Resume Next
    End Select
    Resume Saida
    Resume

  End Sub

  Private Sub txeHoraIniT_Change() Handles txeHoraIniT.Change

    ' Enables Save and Cancel like sSetEdicao does, but leaves lfModoEdicao unchanged.
    If lfLoading = True Then
      Exit Sub
    End If

    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbGravar, CRToolBar80.crEnumTBBotaoStatus.Enable)
    CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.tbCancelar, CRToolBar80.crEnumTBBotaoStatus.Enable)

  End Sub

  Private Sub sSalvaHora(ByVal pModo As Short)

    ' Mode 0 copies the hour boxes into the fields; any other mode writes the fields back into the
    ' boxes.
    If pModo = 0 Then
      sHIM = CRLib80.CRBiblioteca.GetTextBoxValue(txeHoraIni)
      sHFM = CRLib80.CRBiblioteca.GetTextBoxValue(txeHoraFim)
      sHIT = CRLib80.CRBiblioteca.GetTextBoxValue(txeHoraIniT)
      sHFT = CRLib80.CRBiblioteca.GetTextBoxValue(txeHoraFimT)

    Else
      txeHoraIni.Text = sHIM
      txeHoraFim.Text = sHFM
      txeHoraIniT.Text = sHIT
      txeHoraFimT.Text = sHFT
    End If

  End Sub
End Class

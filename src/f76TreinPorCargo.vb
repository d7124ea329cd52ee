' Lets a user pick a position of company P_EmpCargo and maintain the training courses and
' skills/knowledge linked to it. sMostraCargos fills lstCargos, and a click there parses the
' position code into lsCodCargo, which keys both sMostraHabilidades and sMostraCursos. Additions
' go through the shared picklist PL1, whose Indice (0 for courses, 1 for skills) tells PL1_Change
' which object to save into. Deletions use the code last clicked in lstCursos or lstHabil. Each
' change first checks lsUsrPrivInd, and on Retorno 0 it writes an audit entry and reloads the
' affected list.
Option Strict Off
Option Explicit On
Imports VBLibrary

Partial Friend Class f76TreinPorCargo
    Inherits VB6Form
    ''' <summary>
    ''' These three data objects get their connection and database class in Form_Load before any
    ''' list is read.
    ''' </summary>
    Dim oTrnCrg As New o76TreinDoCargo
    Dim oCargo As New o76CadCargos
    Dim oHabil As New o76HabilPorCargo
    ''' <summary>
    ''' Code of the selected position, parsed from lstCargos. It stays empty until a position is
    ''' clicked, and every save, delete and list call passes it as CodCargo.
    ''' </summary>
    Dim lsCodCargo As String = ""
    Dim lsCodCurso As String = ""
    ''' <summary>
    ''' Loaded in Form_Load from T_TRN.T_Priv.TrPorCargo and passed to every privilege check. Level
    ''' 3 gates deletions, 2 gates inclusions and 4 gates the report.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""
    Dim lsCodHabilidade As String = ""
    Dim lfLoading As Boolean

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

   Private Sub chkOrdem_Click() Handles chkOrdem.Click

      sMostraCargos()
   End Sub

   Private Sub cmdExcHabil_Click() Handles cmdExcHabil.Click

      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CType(3, CRSegMgr80.crEnumPrivilegios), 0) Then Exit Sub

      ' The button is disabled before the question. If the user answers No, it stays off until
      ' another skill is clicked.
      cmdExcHabil.Enabled = False
      If oErr.CR_Msg(12, vbYesNo Or vbQuestion Or vbDefaultButton2, "Confirmação") = vbYes Then
         Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
         With oHabil
            .CodEmpresa = P_EmpCargo
            .CodCargo = lsCodCargo
            ' lsCodHabilidade is everything left of the first "-", so Trim$ drops the space that
            ' precedes the separator.
            .CodHabilConhecimento = Trim$(lsCodHabilidade)
            .Exclui()

            ' Only Retorno 0 is logged and refreshed. Any other value leaves the list as it was.
            If .Retorno = 0 Then
               oAudit.CR_Registra("Treinamentos por Cargo/Exclui/Cargo-Habil:" & lsCodCargo & "-" & Trim$(lsCodHabilidade))
               sMostraHabilidades()
            End If
         End With
         Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
      End If
   End Sub

   Private Sub cmdExclui_Click() Handles cmdExclui.Click

      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CType(3, CRSegMgr80.crEnumPrivilegios), 0) Then Exit Sub

      cmdExclui.Enabled = False
      If oErr.CR_Msg(12, vbYesNo Or vbQuestion Or vbDefaultButton2, "Confirmação") = vbYes Then
         Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
         With oTrnCrg
            .CodEmpresa = P_EmpCargo
            .CodCargo = lsCodCargo
            .CodEmpCurso = P_EmpCurso
            ' Same trimming as for skills, because lstCursos_Click stores the untrimmed prefix.
            .CodCurso = Trim$(lsCodCurso)
            .Exclui()

            If .Retorno = 0 Then
               oAudit.CR_Registra("Treinamentos por Cargo/Exclui/Cargo-Curso:" & lsCodCargo & "-" & Trim$(lsCodCurso))
               sMostraCursos()
            End If
         End With
         Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
      End If
   End Sub

   Private Sub sImpHabil()

      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CType(4, CRSegMgr80.crEnumPrivilegios), 0) Then Exit Sub

      Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
      ' The report form reads the position code from T_TRN.T_tccCodCargo, so it must be set before
      ' Show. Show is modeless (0), so this form stays usable.
      T_TRN.T_tccCodCargo = lsCodCargo
      f76HabilCargoImp.Show(0, Nothing)
      VB6Methods.DoEvents6()
      Me.Refresh()
      Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
   End Sub

   Private Sub cmdIncHabil_Click() Handles cmdIncHabil.Click

      ' Setup errors are skipped. The hourglass set below is restored by PL1_Change or
      ' PL1_TrapError.
      On Error Resume Next

      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CType(2, CRSegMgr80.crEnumPrivilegios), 0) Then Exit Sub

      Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

      PL1.DBClasse = HSIS.BDClasse
      PL1.DBConexao = HSIS.BDConexao
      ' Indice 1 routes the picklist result to the oHabil branch of PL1_Change, which also reads
      ' Retorno3 to choose Origem.
      PL1.Indice = 1
      PL1.Tipo = CType(0, CRPLst80.crEnumTipoPickList)
      PL1.Titulo = "Habilidades Conhecimentos"
      PL1.Campo3 = "cadCodGrupoFator"
      PL1.Campo1 = "cadCodDetAssunto"
      PL1.Campo2 = "cadDenominacao"
      PL1.TituloCol3 = "Grupo Competência"
      PL1.TituloCol1 = "Código Fator"
      PL1.TituloCol2 = "Denominação"
      PL1.Sql = "HABILID"
      PL1.SqlOrdAlfa = "cadCodGrupoFator, cadDenominacao ASC"
      PL1.SqlOrdCod = "cadCodGrupoFator, cadCodDetAssunto ASC"
      PL1.Ativa()
   End Sub

   Private Sub cmdInclui_Click() Handles cmdInclui.Click

      On Error Resume Next

      If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CType(2, CRSegMgr80.crEnumPrivilegios), 0) Then Exit Sub

      Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

      PL1.DBClasse = HSIS.BDClasse
      PL1.DBConexao = HSIS.BDConexao
      ' Indice 0 routes the choice to the oTrnCrg branch of PL1_Change.
      PL1.Indice = 0
      PL1.Tipo = CType(0, CRPLst80.crEnumTipoPickList)
      PL1.Titulo = "Cursos de Treinamento"

      PL1.Campo1 = "crsCodCurso"
      PL1.Campo2 = "crsTituloCurso"
      ' Single quotes in P_EmpCurso are doubled so they cannot end the SQL literal. Only courses
      ' with crsHabilitado 0 or Null are offered.
      PL1.Sql = "TRN_CURSO WHERE crsCodEmpresa='" & Replace(P_EmpCurso, "'", "''") & "' AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
      PL1.SqlOrdAlfa = "crsTituloCurso ASC"
      PL1.SqlOrdCod = "crsCodCurso ASC"
      PL1.Ativa()
   End Sub

   Private Sub cmdOK_Click()
      VB6Methods.Unload6(Me)
   End Sub

   Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
      On Error GoTo L1

      ' Only the SAI and IMPRIME keys act, and every case exits, so L1 runs only after an error.
      Select Case button.Key
         Case "SAI"
            VB6Methods.Unload6(Me)
            Exit Sub
         Case "IMPRIME"
            sImpHabil()
            Exit Sub
         Case Else
            Exit Sub
      End Select
L1:
      oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
   End Sub

   Private Sub Form_Load() Handles MyBase.Load

      setaHelpContextID(Me)
      lsUsrPrivInd = T_TRN.T_Priv.TrPorCargo

      Me.Icon = FMDI.Icon
      Me.Top = 45
      Me.Left = 45

      CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
      CRTBAR1.CR_SetBarra("0000001")

      If HSIS.CustomID = "CST0068" Then
         ' The doubled && shows a literal ampersand instead of marking an access key.
         SSTab1.TabCaption(1) = "Ação de T&&D Requeridos"
         lblTitDesc.Caption = "Competências e Ações de T&&D requeridos pelos diversos Cargos da Empresa."
      End If

      With oTrnCrg
         .BD = HSIS.BDConexao
         .TipoBanco = HSIS.BDClasse
      End With

      With oHabil
         .BD = HSIS.BDConexao
         .TipoBanco = HSIS.BDClasse
      End With

      With oCargo
         .BD = HSIS.BDConexao
         .TipoBanco = HSIS.BDClasse
      End With

      PL1.DBClasse = HSIS.BDClasse
      PL1.DBConexao = HSIS.BDConexao

      ' Runs last, because it needs oCargo already connected.
      sMostraCargos()
   End Sub


   Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

      On Error Resume Next
   End Sub

   Private Sub lstCargos_Click() Handles lstCargos.Click
      If lfLoading Then Exit Sub
      If lstCargos.ListCount = 0 Then Exit Sub

      ' limpa os campos 
      lstCursos.Clear()
      lstHabil.Clear()
      ' For "012 - Analista", InStr returns 5, so Left takes "012 " and Trim$ gives "012", while
      ' lblCargo shows "Analista".
      lsCodCargo = Trim$(Strings.Left(lstCargos.Text, InStr(lstCargos.Text, "-") - 1))
      lblCargo.Caption = Trim$(Mid(lstCargos.Text, InStr(lstCargos.Text, "-") + 1))

      ' Both loaders clear their list and disable its delete button, so no stale selection carries
      ' over to the new position.
      sMostraHabilidades()
      sMostraCursos()
   End Sub

   ''' <summary>
   ''' Lists the enabled positions of P_EmpCargo as "code - name", in code order, or in name
   ''' order while chkOrdem is ticked.
   ''' </summary>
   Private Sub sMostraCargos()
      Dim T As Short

      On Error GoTo L1
      VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass
      lstCargos.Clear()

      With oCargo
         .CodEmpresa = P_EmpCargo
         ' OrdemSet is True while the box is unchecked.
         .OrdemSet = (chkOrdem.Value = VBRUN.CheckBoxConstants.vbUnchecked)
         .MontaSet()
         ' Retorno 0 means a row is current. LeProximo advances, and any non-zero value ends the
         ' loop.
         While .Retorno = 0
            lstCargos.AddItem(.CodCargo & " - " & .Denominacao, -1)
            .LeProximo()
         End While
      End With

L0:
      VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub
L1:
      ' A result of 5 resumes at the next statement. Anything else jumps to L0 so the mouse
      ' pointer is always restored.
      T = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição dos Cargos")
      If T = 5 Then Resume Next
      Resume L0
   End Sub

   Private Sub sMostraCursos()
      Dim T As Short

      On Error GoTo L1
      VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass
      lstCursos.Clear()
      ' The previous selection is gone after the reload, so deleting waits for a new click in
      ' lstCursos.
      cmdExclui.Enabled = False

      With oTrnCrg
         .CodEmpresa = P_EmpCargo
         .CodCargo = lsCodCargo
         .CodEmpCurso = P_EmpCurso
         .TotalSet = True
         .MontaSet()

         While .Retorno = 0
            lstCursos.AddItem(.CodCurso & " - " & .TituloCurso, -1)
            .LeProximo()
         End While
      End With

L0:
      VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub
L1:
      T = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição dos Cursos")
      If T = 5 Then Resume Next
      Resume L0
   End Sub

   Private Sub lstCursos_Click() Handles lstCursos.Click
      If lstCursos.ListCount = 0 Then Exit Sub
      ' Kept untrimmed here. cmdExclui_Click trims it before use.
      lsCodCurso = Strings.Left(lstCursos.Text, InStr(lstCursos.Text, "-") - 1)
      cmdExclui.Enabled = True
   End Sub

   Private Sub lstHabil_Click() Handles lstHabil.Click
      If lstHabil.ListCount = 0 Then Exit Sub
      ' Kept untrimmed here. cmdExcHabil_Click trims it before use.
      lsCodHabilidade = Strings.Left(lstHabil.Text, InStr(lstHabil.Text, "-") - 1)
      cmdExcHabil.Enabled = True
   End Sub

   Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

      ' When Status is False nothing is saved. Only the hourglass left by the inclusion buttons is
      ' reset.
      If Not Status Then
         Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
         Exit Sub
      End If

      If Indice = 0 Then
         With oTrnCrg
            .CodEmpresa = P_EmpCargo
            .CodCargo = lsCodCargo
            .CodEmpCurso = P_EmpCurso
            .CodCurso = CStr(PL1.Retorno1)
            .Salva(1)

            ' Codes above 2 are shown as a message number. Codes 1 and 2 pass silently without
            ' audit or refresh.
            If .Retorno > 2 Then
               oErr.CR_Msg(.Retorno, vbCritical, "Salva")
            ElseIf .Retorno = 0 Then
               oAudit.CR_Registra("Treinamentos por Cargo/Inclui/Cargo-Curso:" & lsCodCargo & "-" & PL1.Retorno1)
               sMostraCursos()
            End If
         End With
      Else
         With oHabil
            .CodEmpresa = P_EmpCargo
            .CodCargo = lsCodCargo
            .CodHabilConhecimento = CStr(PL1.Retorno1)
            ' A blank Retorno3 gives Origem 0, and any non-blank value gives 1. For example, " "
            ' trims to "" and yields 0.
            If Trim$(PL1.Retorno3) = "" Then
               .Origem = 0
            Else
               .Origem = 1
            End If
            .BuscaChave()
            .Salva(1)

            If .Retorno > 2 Then
               oErr.CR_Msg(.Retorno, vbCritical, "Salva")
            ElseIf .Retorno = 0 Then
               oAudit.CR_Registra("Treinamentos por Cargo/Inclui/Cargo-Habil:" & lsCodCargo & "-" & PL1.Retorno1)
               sMostraHabilidades()
            End If

         End With
      End If

      Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
   End Sub

   Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

      ' Resets the hourglass that the inclusion handlers set before opening the picklist.
      oErr.CR_TrataErros(CodErro, Descricao, 0, "Picklist")
      Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
   End Sub

   Private Sub sMostraHabilidades()
      Dim T As Short

      On Error GoTo L1
      VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbHourglass
      lstHabil.Clear()
      cmdExcHabil.Enabled = False

      With oHabil
         .CodEmpresa = P_EmpCargo
         .CodCargo = lsCodCargo
         .TotalSet = True
         .MontaSet()

         While .Retorno = 0
            ' Each row reads "code - name", the format lstHabil_Click splits on its first "-".
            lstHabil.AddItem(.CodHabilConhecimento & " - " & .Denominacao, -1)
            .LeProximo()
         End While
      End With

L0:
      VisualBasic6_Support.Screen6.MousePointer = VBRUN.MousePointerConstants.vbDefault
      Exit Sub
L1:
      T = oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição das Habil./Conhecimentos")
      If T = 5 Then Resume Next
      Resume L0
   End Sub
End Class

' Edits or adds one attribute condition of a selection: Form_Load reads the current row and the
' operating mode from I_PERFIL, the user picks attribute, condition, value, parentheses and
' connector, and SALVA copies them into oIdAtr and calls Salva. The fLoading flag keeps the
' toolbar calls (CR_SetBarra, CR_SetBotao) from firing while Form_Load fills the controls, so only
' later user changes reach them. The picklist PL1 is shared: Indice 0 picks the attribute, while
' any other index (taken from Plst) fills the value box, and PL1_Change branches on that index.
' T_TRN.T_Retorno is set False on load and becomes True only after a save whose Retorno is 0.
Imports System.Windows.Forms
Imports VBLibrary

Friend Class f76SelecaoAtributoEdita
	Inherits VB6Form
	'local declarations 
	Private iLigacao As Short
	''' <summary>
	''' Tipo, Tam, Dec, Leg and Plst are passed to CR_f76GetAtributo. Afterwards Tipo picks the type
	''' label, Tam sizes the value box, Leg fills the legend and Plst chooses the value picklist.
	''' </summary>
	Private Tipo As Short
	Private Tam As Short
	Private Dec As Short
	Private Leg As String = ""
	Private Plst As Short
	Private oIdAtr As New o76TrnSelecaoAtributo
	''' <summary>
	''' Condition code taken from the ItemData of the selected cbCond entry, 0 to 7 as filled in
	''' Form_Load.
	''' </summary>
	Private iCondicao As Short
	Private sValor As String = ""
	''' <summary>
	''' True only while Form_Load runs, so that Click and Change events raised by its own
	''' assignments leave the toolbar alone.
	''' </summary>
	Private fLoading As Boolean
	Private iModoEdicao As Short '0-Edita/1-Inclui novo item
	
	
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
        chkParent = New VB6ControlArray(Of VB6CheckBox)(New VB6CheckBox() {chkParent_001, chkParent_000})
        optLig = New VB6ControlArray(Of VB6OptionButton)(New VB6OptionButton() {optLig_002, optLig_001, optLig_000})
        MyBase.ObjectIsInitializing = False
    End Sub

	
    Private Sub cbCond_Click() Handles cbCond.Click

        ' Form_Load adds the items with ItemData equal to their position, so the list index and
        ' the condition code are the same number.
        iCondicao = CShort(cbCond.ItemData(cbCond.ListIndex))
        If fLoading = False Then
            CRTBAR1.CR_SetBotao(CRToolBar80.crEnumTBBotoes.crgridSalvaLinha, CRToolBar80.crEnumTBBotaoStatus.crgridLigar)
        End If

    End Sub

	
    Private Sub chkParent_Click(ByRef Index As Short)

        ' Keeps the two boxes mutually exclusive: checking the open box clears and disables the
        ' close box, and the reverse also holds. Clearing both re-enables both.
        If chkParent(0).Value = 1 Then
            chkParent(1).Value = 0
            chkParent(1).Enabled = False
        ElseIf chkParent(1).Value = 1 Then
            chkParent(0).Value = 0
            chkParent(0).Enabled = False
        Else
            chkParent(0).Value = 0
            chkParent(0).Enabled = True
            chkParent(1).Value = 0
            chkParent(1).Enabled = True
        End If
        If fLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If

    End Sub

	
    Private Sub cmdPlist_Click() Handles cmdPlist.Click

        ' Wait cursor. It is reset in PL1_Change or PL1_TrapError.
        Me.MousePointer = 11
        ' A new attribute makes the old value and legend meaningless, so both are cleared before
        ' the list opens.
        txValor.Text = ""
        lblLegenda.Caption = ""
        With PL1
            ' Indice 0 sends the choice to the attribute branch of PL1_Change. The SQL limits the
            ' list to codes up to 20 plus 38, 40 and 41.
            .Indice = 0
            .Tipo = 0
            .Titulo = "Atributos"
            .Campo1 = "atrCodAtributo"
            .Campo2 = "atrDenominacao"
            .Sql = "TRN_ATRIBUTO WHERE atrCodAtributo <=20 or atrCodAtributo =38 or atrCodAtributo =40 or atrCodAtributo =41"
            .SqlOrdCod = "ORDER BY atrCodAtributo ASC"
            .SqlOrdAlfa = "ORDER BY atrDenominacao ASC"
            .Ativa()
        End With

    End Sub

	
    Private Sub cmdPLstAtr_Click() Handles cmdPLstAtr.Click

        ' The value picklist depends on the attribute's Plst, so an attribute code is required
        ' first.
        If txCdAtrib.Text.Trim = "" Then
            MessageBox.Show("Informe o código do atributo!", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Me.MousePointer = 11
        PL1.Tipo = 0
        ' Plst also becomes the picklist index. The button is only visible when Plst is above 0,
        ' so PL1_Change takes its Case Else branch and writes the chosen code into txValor.
        PL1.Indice = Plst

        Select Case Plst
            Case 1, 6, 7 'CARGOS
                PL1.Titulo = "Cargos"
                PL1.Campo1 = "CodCargo"
                PL1.Campo2 = "Denominacao"
                ' Doubling single quotes keeps the company code inside the SQL string literal.
                PL1.Sql = "CES_CARGO WHERE CodEmpresa='" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "' AND Habilitado=0"
                If CR77Lib.oModObj.CR_f76CodCargoNumerico Then
                    ' Numeric cargo codes are sorted by a cast that depends on the database: Val
                    ' for BDClasse 0, CAST as int for 2 to 4, and TO_NUMBER for 1 and any other
                    ' value.
                    If CR77LibLogin.HSIS.BDClasse = 0 Then
                        PL1.SqlOrdCod = "ORDER BY Val(Codcargo) ASC"  'Access
                    ElseIf CR77LibLogin.HSIS.BDClasse = 1 Then
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC" 'Oracle
                    ElseIf CR77LibLogin.HSIS.BDClasse = 2 Or CR77LibLogin.HSIS.BDClasse = 3 Or CR77LibLogin.HSIS.BDClasse = 4 Then
                        PL1.SqlOrdCod = "ORDER BY Cast(Codcargo as int) ASC"  'SQL Server
                    Else
                        PL1.SqlOrdCod = "ORDER BY TO_NUMBER(Codcargo) ASC" 'Outros
                    End If
                Else
                    PL1.SqlOrdCod = "ORDER BY Codcargo ASC"
                End If
                PL1.SqlOrdAlfa = "ORDER BY Denominacao ASC"

            Case 2 'Lotação 
                PL1.Titulo = "Lotação"
                PL1.Campo1 = "lotCodLotacao"
                PL1.Campo2 = "lotDenominacao"
                PL1.Sql = "LOTACAO  WHERE lotCodEmpresa='" & Replace(CR77Lib.P_EmpLotac, "'", "''") & "' AND lotHabilitado=0"
                PL1.SqlOrdCod = "ORDER BY lotCodLotacao ASC"
                PL1.SqlOrdAlfa = "ORDER BY lotDenominacao ASC"

            ' Cases 3 to 10 set Tipo 1 and only a table name and title, leaving Campo1, Campo2 and
            ' the ORDER BY properties as they were.
            Case 3 : PL1.Tipo = 1 : PL1.Titulo = "Estado Civil"
                PL1.Sql = "ESTCIVIL"
            Case 4 : PL1.Tipo = 1 : PL1.Titulo = "Nacionalidade"
                PL1.Sql = "NACIONAL"
            Case 5 : PL1.Tipo = 1 : PL1.Titulo = "Grau Instrução"
                PL1.Sql = "GRAUINST"

            Case 8 : PL1.Tipo = 1 : PL1.Sql = "NIVELCUR" : PL1.Titulo = "Níveis de Cursos"

            Case 9, 10 : PL1.Tipo = 1 : PL1.Sql = "AREA" : PL1.Titulo = "Áreas de Cursos/Experiência"

            Case 11 'Conceito de Avaliação
                PL1.Titulo = "Conceitos"
                PL1.Campo1 = "conCodConceito"
                PL1.Campo2 = "conDenominacao"
                PL1.Sql = "TRN_CONCEITO"
                PL1.SqlOrdCod = "ORDER BY conCodConceito ASC"
                PL1.SqlOrdAlfa = ""

            Case 17 'Horário
                PL1.Titulo = "Horários"
                PL1.Campo1 = "CodHorario"
                PL1.Campo2 = "Descricao"
                PL1.Sql = "RGL_HORARIO  WHERE CodEmpresa='" & Replace(CR77Lib.P_EmpHorar, "'", "''") & "'"
                PL1.SqlOrdCod = "ORDER BY CodHorario ASC"
                PL1.SqlOrdAlfa = "ORDER BY Descricao ASC"

        End Select

        PL1.Ativa()

    End Sub

	
    ''' <summary>
    ''' Wired in New. SALVA writes the attribute condition into the selection in I_PERFIL through
    ''' oIdAtr (inserting when iModoEdicao is 1) and closes with T_Retorno True. SAI and CANCELA close
    ''' without saving.
    ''' </summary>
    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button)

        ' Runtime errors go to TrataErro. For example, "40000" passes IsNumeric6, but CShort then
        ' overflows and the error is shown instead of saving.
        On Error GoTo TrataErro

        Select Case button.Key
            Case "SAI", "CANCELA"
                VB6Methods.Unload6(Me)
            Case "SALVA"
                If Not VB6Methods.IsNumeric6(txCdAtrib.Text) Then
                    CR77Lib.oErr.CR_Msg(13, 16, "Crítica")
                    Exit Sub
                End If
                If Not VB6Methods.IsNumeric6(txNroSeq.Text) Then
                    CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txNroSeq.SetFocus()
                    Exit Sub
                End If
                With oIdAtr
                    .CodEmpresa = CR77LibLogin.HSIS.CodEmpresa
                    .CodIdent = I_PERFIL.P_pflIdentif
                    .NroSequencial = CShort(txNroSeq.Text)
                    .CodAtributo = CShort(txCdAtrib.Text)
                    .Condicao = iCondicao
                    .ValorAtributo = txValor.Text
                    ' The checkbox values 0 or 1 are stored directly as the parenthesis flags.
                    .AbreParentese = chkParent(0).Value
                    .FechaParentese = chkParent(1).Value
                    .Ligacao = iLigacao
                    ' iModoEdicao 0 updates the existing row and 1 inserts a new one. A nonzero
                    ' Retorno keeps the form open so the user can correct the data.
                    .Salva(iModoEdicao)
                    If .Retorno = 0 Then
                        T_TRN.T_Retorno = True
                        VB6Methods.Unload6(Me)
                    End If
                End With
        End Select
        ' Keeps the normal path from falling into the error handler.
        Exit Sub

TrataErro:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub

	
    Private Sub Form_Load() Handles MyBase.Load

        ' Set before any control is filled, because the AddItem, ListIndex and Value assignments
        ' below can raise events.
        fLoading = True
        CR77Lib.setaHelpContextID(Me)

        Call CR77LibView.CR_s76CenterForm(Me)

        CRTBAR1.CR_SetBarra("00022") 'HABILITA O OK
        'Defini o retorno como Falso
        T_TRN.T_Retorno = False

        ' oIdAtr and PL1 get the same connection and database class from the login session before
        ' either is used.
        With oIdAtr
            .BD = CR77LibLogin.HSIS.BDConexao
            .TipoBanco = CR77LibLogin.HSIS.BDClasse
        End With

        With PL1
            .DBClasse = CR77LibLogin.HSIS.BDClasse
            .DBConexao = CR77LibLogin.HSIS.BDConexao
        End With

        ' Each ItemData matches the item's position, from 0 to 7, which lets the edit branch set
        ' ListIndex straight from the stored condition.
        cbCond.AddItem("Igual a", -1)
        cbCond.ItemData(cbCond.NewIndex) = 0
        cbCond.AddItem("Maior que", -1)
        cbCond.ItemData(cbCond.NewIndex) = 1
        cbCond.AddItem("Menor que", -1)
        cbCond.ItemData(cbCond.NewIndex) = 2
        cbCond.AddItem("Maior ou igual a", -1)
        cbCond.ItemData(cbCond.NewIndex) = 3
        cbCond.AddItem("Menor ou igual a", -1)
        cbCond.ItemData(cbCond.NewIndex) = 4
        cbCond.AddItem("Diferente de", -1)
        cbCond.ItemData(cbCond.NewIndex) = 5
        cbCond.AddItem("Começa com", -1)
        cbCond.ItemData(cbCond.NewIndex) = 6
        cbCond.AddItem("Contém em", -1)
        cbCond.ItemData(cbCond.NewIndex) = 7

        chkParent(0).Value = 0
        chkParent(1).Value = 0
        lblAtrib.Caption = ""
        lblTipoAtr.Caption = ""
        ' Both modes start from the sequence number in I_PERFIL, but only insert mode lets the
        ' user change it.
        txNroSeq.Text = CStr(I_PERFIL.P_praNroSeq)

        If I_PERFIL.P_pflModoOperacao = 0 Then 'Edição
            iModoEdicao = 0
            lblMsg.Caption = "Edição de Atributo da Seleção."
            cmdPlist.Enabled = False
            txNroSeq.Enabled = False

            txCdAtrib.Text = CStr(I_PERFIL.P_praCodAtributo)
            lblAtrib.Caption = I_PERFIL.P_pflDenom

            ' The stored connector code is used directly as the optLig index.
            optLig.Item(I_PERFIL.P_praLigacao).Value = True

            ' Looks up the attribute loaded just above so the value box can be shaped for its
            ' type.
            CR77Lib.oModObj.CR_f76GetAtributo(CShort(txCdAtrib.Text), Tipo, Tam, Dec, Leg, Plst)
            I_PERFIL.P_praTipoAtrib = Tipo
            Select Case I_PERFIL.P_praTipoAtrib
                Case 0
                    lblTipoAtr.Caption = "Caracter"
                    ' The width is 1.2 times the width of "A" per character, clamped to 520..4515.
                    ' For example, Tam 10 with TextWidth 100 gives 1200, while Tam 50 gives 6000,
                    ' which is cut to 4515.
                    txValor.Width = 1.2 * TextWidth("A") * CShort(Tam)
                    If txValor.Width < 520 Then txValor.Width = 520
                    If txValor.Width > 4515 Then txValor.Width = 4515
                Case 1
                    lblTipoAtr.Caption = "Número"
                    txValor.Width = 1455
                Case 2
                    lblTipoAtr.Caption = "Data"
                    txValor.Width = 1455
            End Select
            lblLegenda.Caption = Leg
            If Plst > 0 Then
                cmdPLstAtr.Visible = True
                ' The button's Left comes from txValor.Width alone, placed 165 beyond it.
                cmdPLstAtr.Left = txValor.Width + 165
            Else
                cmdPLstAtr.Visible = False
            End If
            ' Works because the condition code equals the list position.
            cbCond.ListIndex = I_PERFIL.P_praCondicao
            txValor.Text = I_PERFIL.P_praValor
            If I_PERFIL.P_praAbreParent = 1 Then
                chkParent(0).Value = 1
            End If
            If I_PERFIL.P_praFechaParent = 1 Then
                chkParent(1).Value = 1
            End If

        Else
            lblMsg.Caption = "Inclusão de Atributo da Seleção."
            ' Insert mode starts with no connector, the first condition and an empty attribute,
            ' and the attribute picklist is enabled.
            iModoEdicao = 1 'Inclui Novo item da lista
            cmdPlist.Enabled = True
            txNroSeq.Enabled = True
            optLig.Item(0).Value = True 'Sem ligacao
            cbCond.ListIndex = 0
        End If
        ' From here on, user edits update the toolbar.
        fLoading = False

    End Sub

	
    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next
        ' Errors while releasing the object are ignored so that closing the form is not
        ' interrupted.
        oIdAtr = Nothing

    End Sub

	
    Private Sub optLig_Click(ByRef Index As Short)

        ' Maps the checked button to 0, 1 or 2. Anything other than buttons 0 and 1 counts as 2.
        If optLig.Item(0).Value = True Then
            iLigacao = 0
        ElseIf optLig.Item(1).Value = True Then
            iLigacao = 1
        Else
            iLigacao = 2
        End If
        If fLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If

    End Sub

	
    Private Sub PL1_Change(ByVal Indice As Short, ByVal Status As Boolean) Handles PL1.Change

        Dim lcl_retorno As Integer

        ' A False Status (nothing picked) only restores the cursor.
        If Status = True Then
            Select Case Indice
                Case 0
                    txCdAtrib.Text = CStr(PL1.Retorno1)
                    lblAtrib.Caption = PL1.Retorno2
                    ' A zero result leaves the type label, legend, width and picklist button as
                    ' they were for the previous attribute.
                    lcl_retorno = CR77Lib.oModObj.CR_f76GetAtributo(CShort(txCdAtrib.Text), Tipo, Tam, Dec, Leg, Plst)

                    'Carraga o Tipo do Atributo 
                    If lcl_retorno <> 0 Then
                        lblLegenda.Caption = Leg
                        Select Case Tipo
                            Case 0
                                lblTipoAtr.Caption = "Caracter"
                                txValor.Width = 1.2 * TextWidth("A") * CShort(Tam)
                                If txValor.Width < 520 Then txValor.Width = 520
                                If txValor.Width > 4515 Then txValor.Width = 4515
                            Case 1
                                lblTipoAtr.Caption = "Número"
                                txValor.Width = 1455
                            Case 2
                                lblTipoAtr.Caption = "Data"
                                txValor.Width = 1455
                        End Select
                        If Plst > 0 Then
                            cmdPLstAtr.Visible = True
                            cmdPLstAtr.Left = txValor.Width + 165
                        Else
                            cmdPLstAtr.Visible = False
                        End If
                    End If
                Case Else
                    ' Any nonzero index is the value picklist opened by cmdPLstAtr, so its code
                    ' becomes the value.
                    txValor.Text = CStr(PL1.Retorno1)
            End Select
        End If
        Me.MousePointer = 0

    End Sub

	
    Private Sub PL1_TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String) Handles PL1.TrapError

        ' Picklist errors are reported, and the wait cursor set before Ativa is cleared.
        Call CR77Lib.oErr.CR_TrataErros(CodErro, Descricao, 16, "Picklist")
        Me.MousePointer = 0

    End Sub

	
    Private Sub txNroSeq_Change() Handles txNroSeq.Change

        ' A manual sequence change marks the form as modified, but not while Form_Load sets the
        ' initial number.
        If fLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If

    End Sub

	
    Private Sub txValor_Change() Handles txValor.Change

        ' A value change made by typing or by PL1_Change updates the toolbar once loading has
        ' finished.
        If fLoading = False Then
            CRTBAR1.CR_SetBarra("00011")
        End If

    End Sub

End Class

Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports CR77Lib.Recordset

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

#Enable Warning BC42105 ' Function doesn't return a value on all code paths

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
Partial Friend Class fLocalGuia
	Inherits VBLibrary.VB6Form
	''' <summary>
	''' One data object serves the listing and the deletion, so both use the connection set in
	''' Form_Load.
	''' </summary>
	Dim oLocal As New oLocal
	Dim lsUsrPrivInd As String = ""

    ''' <summary>
    ''' Fills the tree with every location under one "Locais Existentes" root. The order follows the
    ''' selected option button.
    ''' </summary>
    Private Sub sMostraLocais()

        On Error GoTo Err_sMostraLocais

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

        Dim sErro As Short
        Dim loNodeX As VBLibrary.VB6Node

        With TWLocais

            ' The tree is rebuilt from scratch after every add, edit, delete and order change.
            ' Clearing first keeps node keys from repeating.
            .Nodes.Clear()

            .Style = VBLibrary.MSComctlLib.TreeStyleConstants.tvwTreelinesPlusMinusPictureText

            .Indentation = 2

            .LabelEdit = VBLibrary.MSComctlLib.LabelEditConstants.tvwManual

            .ImageList = MDITrein.ImageList1

            loNodeX = .Nodes.Add(Nothing, VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwNext, "Root", "Locais Existentes", 0, 0)
            loNodeX.Image = 24
            loNodeX.Expanded = True

        End With

        With oLocal

            .TotalSet = True
            ' The first option button is "Código" and the second is "Título". True sorts by code
            ' and False sorts by title.
            .OrdemSet = optOrdem(0).Value
            .MontaSet()

            ' Rows are read until Retorno is no longer 0. An empty table leaves only the root
            ' node.
            Do While .Retorno = 0

                ' Each location is a child of "Root", so the root node must be added first. Code
                ' 12 gives the key "L12" and the text "12 - <title>".
                loNodeX = TWLocais.Nodes.Add("Root", VBLibrary.MSComctlLib.TreeRelationshipConstants.tvwChild, "L" & .CodLocal, .CodLocal & " - " & .Denominacao, 0, 0)
                loNodeX.Tag = .CodLocal
                loNodeX.Image = 17
                loNodeX.Expanded = True

                .LeProximo()

            Loop

        End With

        ' Node indexes start at 1 and node 1 is the root, so node 2 is the first location. It is
        ' selected only when at least one location exists.
        If TWLocais.Nodes.Count > 1 Then

            TWLocais.SelectedItem = TWLocais.Nodes.Item(2)

        End If

        TWLocais.SetFocus()

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Err_sMostraLocais:

        sErro = CR77Lib.oErr.CR_TrataErros(Err.Number, ErrorToString(), 0, "Exibição da Tela")

        ' vbIgnore continues with the next statement. Any other answer restores the cursor and
        ' leaves the tree as far as it was built.
        If sErro = vbIgnore Then
            Resume Next
        End If


        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Err_CRTBAR1_Clicado

        Dim ssSql As String = ""
        Select Case button.Key

            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub

            Case "INCLUI"

                ' Adding needs privilege 2 and deleting needs privilege 3. Printing needs
                ' privilege 4.
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CType(2, CRSegMgr80.crEnumPrivilegios), 0) Then
                    Exit Sub
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' fLocalEdita reads this value when it opens. The add path sets 1 and the edit
                ' path sets 0.
                T_locModoAbre = 1

                ' Show(1) is modal, so the tree is reloaded only after the editor closes.
                fLocalEdita.Show(1)

                VBLibrary.VB6Methods.DoEvents6()

                sMostraLocais()

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

            Case "EDITA"

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                T_locModoAbre = 0

                fLocalEdita.Show(1)

                VBLibrary.VB6Methods.DoEvents6()

                sMostraLocais()

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

                CRTBAR1.CR_ClicaBotao(CType(7, CRToolBar80.crEnumTBBotoes))

            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CType(3, CRSegMgr80.crEnumPrivilegios), 0) Then
                    Exit Sub
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Deletion is refused while any event still points at this location. Doubling the
                ' quote keeps a code containing an apostrophe from breaking the SQL literal.
                ssSql = "SELECT eveCodLocal FROM TRN_EVENTO"
                ssSql = ssSql & " WHERE eveCodLocal='" & Replace(T_locCodLocal, "'", "''") & "'"
                If oModObj.CR_fNaoPodeExcluir(ssSql, "Eventos") Then
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If

                ' No is the default button, so pressing Enter cancels the deletion.
                If oErr.CR_Msg(12, vbYesNo + vbQuestion + vbDefaultButton2, "Confirmação") <> vbYes Then
                    MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault
                    Exit Sub
                End If

                With oLocal

                    .CodLocal = T_locCodLocal
                    .Exclui()

                    ' The deletion is audited and the tree is refreshed only when Exclui returns
                    ' 0. The audit text carries the code of the deleted location.
                    If .Retorno = 0 Then
                        oAudit.CR_Registra("Locais de Treinamento/Exclui/Cód.:" & T_locCodLocal)
                        sMostraLocais()
                    End If

                End With

                CRTBAR1.CR_ClicaBotao(CType(7, CRToolBar80.crEnumTBBotoes))

            Case "CANCELA"

                CRTBAR1.CR_SetBotao(CType(5, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))

                CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))

                CRTBAR1.CR_SetBotao(CType(4, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))

                CRTBAR1.CR_SetBotao(CType(3, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))

            Case "IMPRIME"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, CType(4, CRSegMgr80.crEnumPrivilegios), 0) Then
                    Exit Sub
                End If

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbHourglass

                ' Show(0) is modeless, so this handler returns while the print form stays open.
                f76LocalImprime.Show(0)

                VBLibrary.VB6Methods.DoEvents6()

                Me.Refresh()

                MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        End Select

err_Exit1:

        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Err_CRTBAR1_Clicado:

            Dim hErroinResponde As Short
            ' Any failure in a toolbar action is shown to the user. Control then goes to
            ' err_Exit1, so the hourglass cursor never stays on.
            hErroinResponde = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, vbCritical, "Operação", 0)

        Resume err_Exit1

    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        Call setaHelpContextID(Me)

        Me.Icon = CType(fMDI, VBLibrary.VB6Form).Icon

        ' The privilege string is read once at load. Later checks for add, delete and print use
        ' this copy.
        lsUsrPrivInd = T_Priv.CadLocais

        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("1222201")

        ' The connection must be set before any call to sMostraLocais reads locations.
        oLocal.BD = HSIS.BDConexao

        lblLocal.Caption = ""

        ' The list opens sorted by code.
        optOrdem(0).Value = True

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        On Error Resume Next

    End Sub

    Private Sub optOrdem_Click(ByRef Index As Short)

        sMostraLocais()

    End Sub

    Private Sub TWLocais_NodeClick(ByVal Node As VBLibrary.VB6Node) Handles TWLocais.NodeClick
        ' The root node is the only one without a parent. Choosing it greys out buttons 4 to 7 and
        ' clears T_locCodLocal and the label, so no location code stays selected.
        If Node.Parent Is Nothing Then
            CRTBAR1.CR_SetBotao(CType(4, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))

            CRTBAR1.CR_SetBotao(CType(5, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))

            CRTBAR1.CR_SetBotao(CType(6, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))

            CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))
            T_locCodLocal = ""

            lblLocal.Caption = ""
        Else
            ' The tag holds the bare location code set in sMostraLocais. Edit and delete act on
            ' this value, not on the node text.
            T_locCodLocal = Node.Tag

            lblLocal.Caption = Node.Text


            CRTBAR1.CR_SetBotao(CType(4, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))

            CRTBAR1.CR_SetBotao(CType(5, CRToolBar80.crEnumTBBotoes), CType(1, CRToolBar80.crEnumTBBotaoStatus))

            CRTBAR1.CR_SetBotao(CType(7, CRToolBar80.crEnumTBBotoes), CType(2, CRToolBar80.crEnumTBBotaoStatus))

        End If


    End Sub
End Class

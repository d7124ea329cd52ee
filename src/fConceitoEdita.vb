''' <summary>
''' Edits or creates a grade concept in a dialog that trades all its data through T_TRN fields.
''' Form_Load fills the controls from T_TRN or clears them, depending on T_ModoOperacao. The toolbar
''' handler checks the input and closes the form. Form_Unload then writes the result back. The
''' lfCancela flag links these steps: when it is set, Form_Unload only sets T_Retorno to False;
''' otherwise it copies the fields and builds a range text, so T_TRN must be loaded before the form
''' opens and read after it closes.
''' </summary>
Friend Class fConceitoEdita
	Inherits VBLibrary.VB6Form

    '-----------------------------------------------------------------
    '
    ' Cadastro de Conceitos
    '
    '-----------------------------------------------------------------

    ' Declaração de variáveis
    Dim lfCancela As Short


	Private Sub cbConc_Click() Handles cbConc.Click
        ' The category is stored as the combo's position, so 0 means the first item added in
        ' Form_Load.
        T_TRN.T_conCateg = cbConc.ListIndex
	End Sub

	Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_Erro

        Select Case button.Key
            Case "SAI"

                lfCancela = True
                VBLibrary.VB6Methods.Unload6(Me)

            Case "INCLUI", "EDITA", "EXCLUI"
                ' Nada

            Case "SALVA"

                If VBLibrary.VB6Methods.Len6(txDesc.Text) = 0 Then
                    CR77Lib.oErr.CR_Msg(24, 16, "Crítica")
                    txDesc.SetFocus()
                    Exit Sub
                End If

                If Not VBLibrary.VB6Methods.IsNumeric6(txNMin.Text) Then
                    CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txNMin.SetFocus()
                    Exit Sub
                End If


                If Not VBLibrary.VB6Methods.IsNumeric6(txNMax.Text) Then
                    CR77Lib.oErr.CR_Msg(168, 16, "Crítica")
                    txNMax.SetFocus()
                    Exit Sub
                End If

                ' A zero bound means that side of the range is open, so at least one bound must be
                ' nonzero for Form_Unload to build a range text.
                If CSng(txNMin.Text) = 0 And CSng(txNMax.Text) = 0 Then
                    CR77Lib.oErr.CR_Msg(427, 16, "Crítica")
                    txNMin.SetFocus()
                    Exit Sub
                End If

                ' This unload comes from code with lfCancela still False, so Form_QueryUnload
                ' leaves it alone and Form_Unload saves the fields.
                VBLibrary.VB6Methods.Unload6(Me)

            Case "CANCELA"
                lfCancela = True
                VBLibrary.VB6Methods.Unload6(Me)

            Case Else

        End Select

Sai_Rotina:
        MousePointer = VBLibrary.VBRUN.MousePointerConstants.vbDefault

        Exit Sub

Trata_Erro:

        Dim ErrorCode As Short
        ' The error is only shown and the returned code is not used; control then resumes at
        ' Sai_Rotina.
        ErrorCode = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Sai_Rotina

	End Sub

	Private Sub Form_Load() Handles MyBase.Load


        ' Tratamento de help
        CR77Lib.setaHelpContextID(Me)

        Icon = CR77LibView.FMDI.Icon

        ' centraliza o form
        Top = (VisualBasic6_Support.Screen6.Height - Height) / 2
        Left = (VisualBasic6_Support.Screen6.Width - Width) / 2

        ' Adds buttons do toolbar compatível
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("0001100")

        ' Adds itens ao combo box de conceitos
        With cbConc
            .AddItem("APRV-Aproveitamento", -1)
            .AddItem("AVAL-Avaliação ", -1)
            .AddItem("AVL1-Avaliação (1)", -1)
            .AddItem("AVL2-Avaliação (2)", -1)
            .AddItem("AVL3-Avaliação (3)", -1)
            .AddItem("DIAG-Diagnóstico", -1)
        End With


        ' inicializa variaveis
        lfCancela = False

        ' Inclui
        If T_TRN.T_ModoOperacao <> 0 Then

            Caption = "Inclui Conceito"

            txCdConc.Enabled = True

            ' Any nonzero T_ModoOperacao means inclusion, and a new concept starts on the first
            ' category. txNMin and txNMax are not cleared here.
            cbConc.ListIndex = 0
            cbConc.Enabled = True

            txCdConc.Text = ""
            txDesc.Text = ""


        Else
            ' EDITAR
            ' edita
            Caption = "Edita Conceito"
            ' In edit mode the code and category form the key, so both are locked and loaded from
            ' T_TRN.
            txCdConc.Enabled = False

            txCdConc.Text = T_TRN.T_conCodConceito

            cbConc.ListIndex = T_TRN.T_conCateg

            'Torna desabilitado, porque a chave não pode ser editada.
            cbConc.Enabled = False

            txDesc.Text = T_TRN.T_conDenominacao

            ' Values are shown with two decimals and thousands grouping, the same format the
            ' LostFocus handlers apply.
            txNMin.Text = VBLibrary.VB6Methods.Format6(T_TRN.T_conMinimo, "#,##0.00", 0, 0)
            txNMax.Text = VBLibrary.VB6Methods.Format6(T_TRN.T_conMaximo, "#,##0.00", 0, 0)

        End If


	End Sub

	Private Sub Form_QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short) Handles MyBase.QueryUnload
		' Closing from any source other than code, such as the window's close box, counts as a
		' cancel.
		If UnloadMode <> VBLibrary.VBRUN.QueryUnloadConstants.vbFormCode Then lfCancela = True
	End Sub

	Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

        If lfCancela Then
            T_TRN.T_Retorno = False
        Else

            T_TRN.T_Retorno = True


            T_TRN.T_conCodConceito = txCdConc.Text
            T_TRN.T_conDenominacao = txDesc.Text

            T_TRN.T_conMinimo = CSng(txNMin.Text)
            T_TRN.T_conMaximo = CSng(txNMax.Text)

            ' Example: min 0 and max 5,00 gives "< 5,00"; min 6,00 and max 0 gives ">= 6,00"; min
            ' 6,00 and max 8,00 gives ">= 6,00 e < 8,00". The text is taken as displayed, not from
            ' the converted numbers.
            If CSng(txNMin.Text) = 0 Then
                T_TRN.T_conIntervalo = "< " & txNMax.Text

            ElseIf CSng(txNMax.Text) = 0 Then
                T_TRN.T_conIntervalo = ">= " & txNMin.Text

            Else
                T_TRN.T_conIntervalo = ">= " & txNMin.Text & " e < " & txNMax.Text
            End If

        End If

	End Sub

	Private Sub txNMax_LostFocus() Handles txNMax.LostFocus

        ' Non-numeric text is left unchanged so that the SALVA check can reject it and return
        ' focus here.
        If VBLibrary.VB6Methods.IsNumeric6(txNMax.Text) Then
            txNMax.Text = VBLibrary.VB6Methods.Format6(txNMax.Text, "#,##0.00", 0, 0)
        End If


	End Sub

	Private Sub txNMin_LostFocus() Handles txNMin.LostFocus

        If VBLibrary.VB6Methods.IsNumeric6(txNMin.Text) Then
            txNMin.Text = VBLibrary.VB6Methods.Format6(txNMin.Text, "#,##0.00", 0, 0)
        End If


	End Sub
End Class

' Lists library works by code and title in a two-column grid and routes the toolbar's include,
' edit, delete and cancel buttons, plus the search and print buttons. Form_Load sets the privilege
' string and the oAcervo connection, then fills the grid through sMontaGrid. A grid click stores
' the chosen code in the shared T_bibCodObra, which delete and the search highlight both read.
' Include and edit set the shared T_bibModoAbre to 0 or 1 before opening the edit form modally,
' then press the toolbar's refresh button.
Imports CRSegMgr80
Imports CRToolBar80
Imports VBLibrary.VBRUN.MousePointerConstants

Friend Class f77BibliotecaAcervo
    Inherits VBLibrary.VB6Form
	

    ''' <summary>
    ''' Holds the works data object used for the grid fill and for delete; its BD connection must be
    ''' set before sMontaGrid runs.
    ''' </summary>
    Dim oAcervo As New oBibAcervo
    ''' <summary>
    ''' Stays empty until Form_Load copies T_Priv.BibAcervo; every privilege check in this form
    ''' passes it.
    ''' </summary>
    Dim lsUsrPrivInd As String = ""


    Private Sub cmdImprime_Click() Handles cmdImprime.Click

        'Somente pessoas com a opção X de menu podem entrar nessa opção
        If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.Consulta_, 0) Then
            Exit Sub
        End If

        Me.MousePointer = vbHourglass
        ' The print form opens modally, so the lines below run only after it closes, letting
        ' pending events run before the repaint.
        f76AcervoImprime.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        VBLibrary.VB6Methods.DoEvents6()

        Me.Refresh()
        Me.MousePointer = vbDefault
    End Sub

    Private Sub cmdPesquisa_Click() Handles cmdPesquisa.Click
        Me.MousePointer = vbHourglass
        f77BibliotecaAcervoPesquisa.Show(1, Nothing)
        VBLibrary.VB6Methods.DoEvents6()
        ' The grid is scanned for T_bibCodObra only when T_Retorno is true once the search form
        ' closes.
        If T_Retorno Then
            Call sBuscaObra()
        End If
        Me.MousePointer = vbDefault
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        ' Any error shows a message and resumes at Err_, and a normal pass also falls through to
        ' Err_, so the cursor is always reset to default.
        On Error GoTo Err_Renamed
        Select Case button.Key
            Case "SAI"
                VBLibrary.VB6Methods.Unload6(Me)
                Exit Sub
            Case "INCLUI"
                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.Inclui_, 0) Then
                    Exit Sub
                End If
                Me.MousePointer = vbHourglass
                ' 0 opens the edit form for a new work; EDITA below uses 1 for the selected one.
                T_bibModoAbre = 0
                f77BibliotecaAcervoEdita.Show(1, Nothing)
                ' Presses the refresh button in code so the list shows the change.
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbRefresh_)
            Case "EDITA"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.Inclui_, 0) Then
                    Exit Sub
                End If
                Me.MousePointer = vbHourglass
                T_bibModoAbre = 1
                f77BibliotecaAcervoEdita.Show(1, Nothing)
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbRefresh_)
            Case "EXCLUI"

                If Not CR_f76ChecaUsrPriv(lsUsrPrivInd, crEnumPrivilegios.Exclui_, 0) Then
                    Exit Sub
                End If
                ' Delete needs the privilege and a Yes answer; any other answer leaves the record.
                If oErr.CR_Msg(12, 292, "Confirmação") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                With oAcervo
                    .CodObra = T_bibCodObra
                    .Exclui()
                    ' The list is refreshed only on a zero return; otherwise the grid is left as
                    ' it was.
                    If .Retorno = 0 Then
                        CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbRefresh_)
                    End If
                End With
            Case "CANCELA"
                T_bibModoAbre = 0
                sMontaGrid()
                Me.MousePointer = vbDefault
                ' Puts the toolbar back into the same state Form_Load sets.
                CRTBAR1.CR_SetBarra("12202")

        End Select
Err_:
        Me.MousePointer = vbDefault
        Exit Sub

Err_Renamed:

        Dim lErrNum As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        Resume Err_
    End Sub

    Private Sub Form_Load() Handles MyBase.Load

        setaHelpContextID(Me)

        Me.Icon = FMDI.Icon
        lsUsrPrivInd = T_Priv.BibAcervo

        Me.Top = 45
        Me.Left = 45

        CRTBAR1.CR_MostraTitulo(HSIS.MostraTituloTBar)
        CRTBAR1.CR_SetBarra("12202")
        oAcervo.BD = HSIS.BDConexao
        With Grid1
            ' Rows fill the visible height at 235 per row: a height of 2350 gives 10 rows, a
            ' header plus 9 data rows.
            .Rows = CInt(Grid1.Height / 235)
            .Cols = 2
            .set_ColWidth(0, 850)
            ' The description column takes the remaining width, e.g. 6000 - 1200 = 4800.
            .set_ColWidth(1, CInt(.Width - 1200))
            .set_FixedAlignment(0, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .set_FixedAlignment(1, VBLibrary.MSFlexGridLib.AlignmentSettings.flexAlignLeftBottom)
            .Row = 0
            .Col = 0
            .Text = "Código"
            .Col = 1
            .Text = "Descrição"
        End With

        Call sMontaGrid()

    End Sub

    Private Sub sBuscaObra()

        On Error GoTo Err_Renamed
        Dim i As Short
        With Grid1
            ' Setting Row and Col makes the match the current cell; ColSel then stretches the
            ' selection across the row, and the loop stops at the first match.
            For i = 1 To Grid1.Rows - 1
                .Row = i
                .Col = 0
                If CDbl(.Text) = T_bibCodObra Then
                    .ColSel = .Cols - 1
                    Exit For
                End If
            Next i
        End With
Err_:
        Me.MousePointer = vbDefault
        Exit Sub
Err_Renamed:
        Dim lErrNum As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Pesquisa", 0)
        Resume Err_

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload
        On Error Resume Next
    End Sub


    Private Sub sMontaGrid()

        On Error GoTo Err_Renamed
        Me.MousePointer = vbHourglass
        With Grid1
            ' Shrinking to one row drops the old data before regrowing to blank height-based rows.
            .Rows = 1
            .Rows = CInt(.Height / 235)
            Dim liLinha As Short
            With oAcervo
                .TotalSet = True
                .MontaSet()
                liLinha = 1
                ' MontaSet loads the first record and LeProximo the next; a nonzero Retorno ends
                ' the loop, so an empty set leaves only blank rows.
                While .Retorno = 0
                    Grid1.Row = liLinha
                    Grid1.Col = 0
                    Grid1.Text = CStr(.CodObra)
                    Grid1.Col = 1
                    Grid1.Text = .Titulo
                    liLinha = liLinha + 1
                    ' Adds a row when the next line would pass the last: with 10 rows, after row 9
                    ' liLinha is 10, so Rows becomes 11.
                    If liLinha > Grid1.Rows - 1 Then
                        Grid1.Rows = liLinha + 1
                    End If
                    .LeProximo()
                    VBLibrary.VB6Methods.DoEvents6()
                End While
            End With
        End With
Err_:
        Me.MousePointer = vbDefault
        Exit Sub
Err_Renamed:

        Dim lErrNum As Short = oErr.CR_ExibeErros(Err.Number, Err.Description, 0, "Exibição da Tela", 0)
        Resume Err_

    End Sub

    Private Sub Grid1_Click() Handles Grid1.Click
        With Grid1
            .Col = 0
            ' A blank code cell is a padding row, so the list is refreshed instead of selecting.
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbRefresh_)
                Exit Sub
            End If
            ' Records the clicked code for the other actions and switches the toolbar to its
            ' selected-row state.
            T_bibCodObra = CInt(.Text)
            CRTBAR1.CR_SetBarra("21101")
            .ColSel = .Cols - 1

        End With
    End Sub

    Private Sub Grid1_DblClick() Handles Grid1.DblClick
        With Grid1
            .Col = 0
            If .Text = "" Then
                CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbRefresh_)
                Exit Sub
            End If
            T_bibCodObra = CInt(.Text)
            ' A double-click records the code, then presses the alter button in code.
            CRTBAR1.CR_ClicaBotao(crEnumTBBotoes.tbAlterar_)
            .ColSel = .Cols - 1
        End With
    End Sub

End Class

Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System
Imports ADODB

Partial Friend Class f76RelatColabNaoTreinadosDP
    Inherits VBLibrary.VB6Form

    ''' <summary>
    ''' Adds one entry per course row, in ascending course code, as code, a hyphen, then title; for
    ''' example, code 15 with title "Safety" becomes "15-Safety". Rows are kept only when
    ''' crsHabilitado is 0 or null.
    ''' </summary>
    Private Sub sCarregaCursos(ByRef pLstCurso As VBLibrary.VB6CheckedListBox)
		
		Dim wSQL As String = ""
		Dim rs As ADODB.Recordset
		
		On Error GoTo TrataErro
		
        wSQL = "SELECT crsCodCurso, crsTituloCurso FROM TRN_CURSO"
		' Single quotes in the company code are doubled so they stay inside the SQL string
		' literal; for example, O'X is sent as O''X.
		wSQL = wSQL & " WHERE crsCodEmpresa='" & Replace(CR77Lib.P_EmpCurso, "'", "''") & "'"
        wSQL = wSQL & " AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
        wSQL = wSQL & " ORDER BY crsCodCurso ASC"
		
        rs = CR77LibLogin.HSIS.BDConexao.Execute(wSQL, , 0)
		
		' The list is cleared only after the query returns. If Execute raises, control jumps to
		' TrataErro with the old entries still in the list.
		pLstCurso.Clear()
		
		While Not rs.EOF
            pLstCurso.AddItem(CStr(rs.Fields("crsCodCurso").Value & "-" & rs.Fields("crsTituloCurso").Value), -1)
            rs.MoveNext()
        End While
		
' Reached both after a normal load and from the error handler. The recordset is closed only if the
' query got far enough to assign it.
Finaliza:
		If Not rs Is Nothing Then
			rs.Close()
		End If
		rs = Nothing
		wSQL = ""
		
		Exit Sub
TrataErro: 
		Dim wRetorno As Short
		wRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Cursos")
        ' A handler result of 5 resumes at the statement after the one that failed, unless the
        ' query itself failed and left no recordset. Any other result jumps to Finaliza.
        If wRetorno = 5 AndAlso Not rs Is Nothing Then
            Resume Next
        End If
		Resume Finaliza
	End Sub
	
    ''' <summary>
    ''' Lists job positions for the company code in CR77Lib.P_EmpCargo, in ascending code order.
    ''' Unlike the course query, the test is Habilitado=0 alone, so rows where Habilitado is null do
    ''' not match and are left out.
    ''' </summary>
    Private Sub sCarregaCargos(ByRef pLstCargo As VBLibrary.VB6CheckedListBox)
		
		Dim wSQL As String
		Dim rs As ADODB.Recordset
		
        On Error GoTo TrataErro
		
		wSQL = "SELECT CodCargo, Denominacao From CES_CARGO"
		wSQL = wSQL & " WHERE CodEmpresa = '" & Replace(CR77Lib.P_EmpCargo, "'", "''") & "' AND Habilitado=0"
		wSQL = wSQL & " Order by CodCargo ASC"
		
		rs = CR77LibLogin.HSIS.BDConexao.Execute(wSQL, , 0)
		
		pLstCargo.Clear()
		
		While Not rs.EOF
			' The code is trimmed, padded with eight spaces and cut to eight characters, so every
			' entry's code fills exactly eight columns before " - ". For example, "A12" gives "A12
			' - Name". A code longer than eight characters loses its tail.
			pLstCargo.AddItem(VB.Left(VB.Trim(rs.Fields("CodCargo").Value) & VB.Space(8), 8) & " - " & rs.Fields("Denominacao").Value, -1)
			rs.MoveNext()
		End While 
		
Finaliza:
        If Not rs Is Nothing Then
            rs.Close()
        End If
		rs = Nothing
		
		Exit Sub
TrataErro: 
		Dim wRetorno As Short
		wRetorno = CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Carrega Cargos")
        ' Uses the same resume rule as the course loader, with "Carrega Cargos" passed as the
        ' context text.
        If wRetorno = 5 AndAlso Not rs Is Nothing Then
            Resume Next
        End If
		Resume Finaliza
	End Sub

    ''' <summary>
    ''' Clears every selection in one list chosen by Index: 1 courses, 2 positions, 3 LstLotacao, 4
    ''' LstFilial, 5 LstSituacao, 6 LstTpPes, 7 lstSitCurso. Any other Index does nothing.
    ''' </summary>
    Private Sub cmdDesmarca_Click(ByRef Index As Short)

        Dim intCount As Short

        Select Case Index
            Case 7
                ' On an empty list the upper bound is -1, so the loop body does not run.
                For intCount = 0 To lstSitCurso.ListCount - 1
                    lstSitCurso.Selected(intCount) = False
                Next
                ' After the selections change, the current item is moved back to the first entry.
                lstSitCurso.ListIndex = 0
            Case 6
                For intCount = 0 To LstTpPes.ListCount - 1
                    LstTpPes.Selected(intCount) = False
                Next
                LstTpPes.ListIndex = 0
            Case 5
                For intCount = 0 To LstSituacao.ListCount - 1
                    LstSituacao.Selected(intCount) = False
                Next
                LstSituacao.ListIndex = 0
            Case 4
                For intCount = 0 To LstFilial.ListCount - 1
                    LstFilial.Selected(intCount) = False
                Next
                LstFilial.ListIndex = 0
            Case 3
                For intCount = 0 To LstLotacao.ListCount - 1
                    LstLotacao.Selected(intCount) = False
                Next
                LstLotacao.ListIndex = 0
            Case 2
                For intCount = 0 To LstCargo.ListCount - 1
                    LstCargo.Selected(intCount) = False
                Next
                LstCargo.ListIndex = 0
            Case 1
                For intCount = 0 To LstCurso.ListCount - 1
                    LstCurso.Selected(intCount) = False
                Next
                LstCurso.ListIndex = 0
        End Select

    End Sub

    ''' <summary>
    ''' Clears every selection in one of nine lists, Index 0 to 8. Unlike cmdDesmarca_Click, it
    ''' leaves ListIndex where it was.
    ''' </summary>
    Private Sub cmdDesmarcaTodos_Click(ByRef Index As Short)

        Dim intCount As Short

        Select Case Index
            Case 0
                For intCount = 0 To lstAreas.ListCount - 1
                    lstAreas.Selected(intCount) = False
                Next
            Case 1
                For intCount = 0 To lstGrupoCurso.ListCount - 1
                    lstGrupoCurso.Selected(intCount) = False
                Next
            Case 2
                For intCount = 0 To lstLocais.ListCount - 1
                    lstLocais.Selected(intCount) = False
                Next
            Case 3
                For intCount = 0 To lstCentroCustos.ListCount - 1
                    lstCentroCustos.Selected(intCount) = False
                Next
            Case 4
                For intCount = 0 To lstInstrutores.ListCount - 1
                    lstInstrutores.Selected(intCount) = False
                Next
            Case 5
                For intCount = 0 To lstTipos.ListCount - 1
                    lstTipos.Selected(intCount) = False
                Next
            Case 6
                For intCount = 0 To lstFormasTreinamentos.ListCount - 1
                    lstFormasTreinamentos.Selected(intCount) = False
                Next
            Case 7
                For intCount = 0 To lstFornecedores.ListCount - 1
                    lstFornecedores.Selected(intCount) = False
                Next
            Case 8
                For intCount = 0 To lstAgEventos.ListCount - 1
                    lstAgEventos.Selected(intCount) = False
                Next
                ' Only Index 8 goes on to call sCarregaFiltros, and it does so after every item in
                ' lstAgEventos has been unselected. That routine therefore receives the list fully
                ' cleared.
                sCarregaFiltros(hTipoItem.h9AgTreinamentos, lstAgEventos)
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors cmdDesmarca_Click with the same Index mapping, selecting every item instead of
    ''' clearing it and then resetting ListIndex to 0.
    ''' </summary>
    Private Sub cmdMarca_Click(ByRef Index As Short)

        Dim intCount As Short

        Select Case Index
            Case 7
                For intCount = 0 To lstSitCurso.ListCount - 1
                    lstSitCurso.Selected(intCount) = True
                Next
                lstSitCurso.ListIndex = 0
            Case 6
                For intCount = 0 To LstTpPes.ListCount - 1
                    LstTpPes.Selected(intCount) = True
                Next
                LstTpPes.ListIndex = 0
            Case 5
                For intCount = 0 To LstSituacao.ListCount - 1
                    LstSituacao.Selected(intCount) = True
                Next
                LstSituacao.ListIndex = 0
            Case 4
                For intCount = 0 To LstFilial.ListCount - 1
                    LstFilial.Selected(intCount) = True
                Next
                LstFilial.ListIndex = 0
            Case 3
                For intCount = 0 To LstLotacao.ListCount - 1
                    LstLotacao.Selected(intCount) = True
                Next
                LstLotacao.ListIndex = 0
            Case 2
                For intCount = 0 To LstCargo.ListCount - 1
                    LstCargo.Selected(intCount) = True
                Next
                LstCargo.ListIndex = 0
            Case 1
                For intCount = 0 To LstCurso.ListCount - 1
                    LstCurso.Selected(intCount) = True
                Next
                LstCurso.ListIndex = 0
        End Select

    End Sub

    ''' <summary>
    ''' Mirrors cmdDesmarcaTodos_Click for Index 0 to 8, selecting every item. For Index 8 it calls
    ''' sCarregaFiltros only after all of lstAgEventos is selected.
    ''' </summary>
    Private Sub cmdMarcaTodos_Click(ByRef Index As Short)

        Dim intCount As Short

        Select Case Index
            Case 0
                For intCount = 0 To lstAreas.ListCount - 1
                    lstAreas.Selected(intCount) = True
                Next
            Case 1
                For intCount = 0 To lstGrupoCurso.ListCount - 1
                    lstGrupoCurso.Selected(intCount) = True
                Next
            Case 2
                For intCount = 0 To lstLocais.ListCount - 1
                    lstLocais.Selected(intCount) = True
                Next
            Case 3
                For intCount = 0 To lstCentroCustos.ListCount - 1
                    lstCentroCustos.Selected(intCount) = True
                Next
            Case 4
                For intCount = 0 To lstInstrutores.ListCount - 1
                    lstInstrutores.Selected(intCount) = True
                Next
            Case 5
                For intCount = 0 To lstTipos.ListCount - 1
                    lstTipos.Selected(intCount) = True
                Next
            Case 6
                For intCount = 0 To lstFormasTreinamentos.ListCount - 1
                    lstFormasTreinamentos.Selected(intCount) = True
                Next
            Case 7
                For intCount = 0 To lstFornecedores.ListCount - 1
                    lstFornecedores.Selected(intCount) = True
                Next
            Case 8
                For intCount = 0 To lstAgEventos.ListCount - 1
                    lstAgEventos.Selected(intCount) = True
                Next
                sCarregaFiltros(hTipoItem.h9AgTreinamentos, lstAgEventos)
        End Select

    End Sub

    ''' <summary>
    ''' Sends the control's error code, description and type to CR_ExibeErros with 16 and a fixed
    ''' caption. The returned value is stored but never read.
    ''' </summary>
    Private Sub CRMATR1_Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short) Handles CRMATR1.Erro
        Dim mRet As Short
        mRet = CR77Lib.oErr.CR_ExibeErros(CodErro, Descricao, 16, "Seleção de Matrícula", Tipo)
    End Sub

    ''' <summary>
    ''' A true Status copies the control's CR_oCodPessoa into wCodPessoa. A false one sets it to 0,
    ''' so a code from an earlier answer never survives a failed one.
    ''' </summary>
    Private Sub CRMATR1_Resposta(ByVal Status As Boolean) Handles CRMATR1.Resposta
        If Status Then
            wCodPessoa = CRMATR1.CR_oCodPessoa
        Else
            wCodPessoa = 0
        End If
        ' Restores the default mouse pointer whatever the outcome.
        Me.MousePointer = 0
    End Sub

End Class

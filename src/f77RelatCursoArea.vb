' Shows the knowledge areas read from the AREA table in a list, lets the user mark or clear them,
' and prints a course report filtered to the current company and the marked areas. Form_Load fills
' the list and creates the report manager Report1, which every print reuses. Toolbar clicks either
' unload the form or call sImprime, which builds the selection formula from the marked items and
' runs the report. Report1 is released on unload.
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
Imports System.Windows.Forms
Imports System.Drawing.Color
Imports System

Partial Friend Class f77RelatCursoArea
    Inherits VB6Form

    Dim Report1 As New CRRelMgr80.CRGerenciadorRelatorios

    Private Sub sImprime()
        On Error GoTo L1

        Dim Selecao As String = ""
        Dim I As Short
        Dim Formula As String = ""

        Me.MousePointer = CType(VBRUN.MousePointerConstants.vbHourglass, VBRUN.MousePointerConstants)

        Report1.SubreportToChange = ""

        Report1.LogOnServer(CR77Lib.CR_oRegConexao.FonteDados, CR77Lib.CR_oRegConexao.UserID, CR77Lib.CR_oRegConexao.UserPWD)

        ' Only items the user has marked contribute a code to the IN list.
        For I = 0 To lstAreas.ListCount - 1
            If lstAreas.Selected(I) Then
                ' Items are added as "code - name", so the code is the trimmed text before the
                ' first hyphen, quoted; "12 - Finance" adds "'12',".
                Selecao = Selecao & "'" & (VB.Left(lstAreas.List(I), InStr(lstAreas.List(I), "-") - 1).Trim()) & "',"
            End If
        Next

        Formula = "{TRN_CURSO.crsCodEmpresa} = '" & CR77Lib.P_EmpCurso & "'"

        If Trim(Selecao) <> "" Then
            ' Drops the trailing comma, turning "'12','15'," into "'12','15'"; with nothing marked
            ' no area clause is added and every area of the company prints.
            Selecao = VB.Left(Selecao, (VB6Methods.Len6(Selecao) - 1))
            Formula = Formula & " AND {TRN_CURSO.crsArea} IN [" & Selecao & "]"
        End If

        '* Formula de selecao
        Report1.SelectionFormula = Formula

        '* Empresa corrente
        Report1.SetFormula("NomEmpr= '" & Replace(CR77LibLogin.HSIS.NomeEmpresa, "'", "''") & "'", 0)

        '* Nome do arquivo
        Report1.ReportFileName = CR77Lib.CR_f76MontaNomeExterno("rtcrar", False, 0)

        ' A False return from Action is reported with the manager's own error code and message,
        ' since no runtime error is raised.
        If Report1.Action(1) = False Then
            I = CR77Lib.oErr.CR_ExibeErros(Report1.CodErro, Report1.MsgErro, 16, "Impressão", 0)
        End If

' Reached both after a normal run and after the handler at L1 resumes, so the default pointer
' always comes back.
L0:
        Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
        Exit Sub
L1:
        I = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Impressão", 0)
        Resume L0
    End Sub

    Private Sub cmdDesmarcaTodos_Click() Handles cmdDesmarcaTodos.Click
        Dim I As Short
        For I = 0 To lstAreas.ListCount - 1
            lstAreas.Selected(I) = False
        Next
    End Sub

    Private Sub cmdMarcaTodos_Click() Handles cmdMarcaTodos.Click
        Dim I As Short
        For I = 0 To lstAreas.ListCount - 1
            lstAreas.Selected(I) = True
        Next
    End Sub

    Private Sub CRTBAR1_Clicado(ByVal button As VB6Button) Handles CRTBAR1.Clicado
        On Error GoTo L1

        Select Case button.Key
            Case "SAI" : VB6Methods.Unload6(Me)
            Case "IMPRIME" : Call sImprime()
        End Select

        Exit Sub
L1:
        Dim I As Short
        I = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        CR77Lib.setaHelpContextID(Me)


        Me.Top = 50
        Me.Left = 50

        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)

        CRTBAR1.CR_SetBarra("0000001")

        '*Carrega Áreas
        sCarregaAreasConhecimento(lstAreas)
        '*Inicializações do form
        Report1 = New CRRelMgr80.CRGerenciadorRelatorios
        ' Preview settings are applied to the newly created manager, using the form title.
        CR77LibRelats.CR_s77SetRPreviewDim(Report1, lblTitulo.Caption)
    End Sub

    Private Sub sCarregaAreasConhecimento(ByVal pAreas As VB6ListBox)
        On Error GoTo L0
        Dim SQL As String
        Dim rs As ADODB.Recordset

        SQL = "SELECT * FROM AREA"
        rs = CR77LibLogin.HSIS.BDConexao.Execute(SQL, , 0)

        Do While Not rs.EOF


            ' This "code - name" format is what sImprime parses back.
            pAreas.AddItem(rs("cadCodDetAssunto").Value & " - " & rs("cadDenominacao").Value, -1)

            rs.MoveNext()
        Loop
        rs.Close()
        Exit Sub

L0:     Dim I As Short
        I = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)
        ' rs stays Nothing if Execute failed, so it is checked before closing.
        If Not rs Is Nothing Then
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
        End If
    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload


        On Error Resume Next
        Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass

        Report1 = Nothing

    End Sub
End Class

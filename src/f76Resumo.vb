' Shows a summary log read from a per-station temporary file in a text box, and can print it. On
' load the form fills the font combo with the printer's fonts and selects Courier New, adding it
' to the list when the printer lacks it. It then uses T_TRN.F_iTipoResumo to choose the caption
' and the file prefix, and appends the file line by line to txMsg. The toolbar handler either
' closes the form or prints txMsg in the chosen font at size 8, and sends any error to
' CR77Lib.oErr.CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports CRToolBar80
Imports VBLibrary
Partial Friend Class f76Resumo
	Inherits VB6Form
	
	''' <summary>
	''' File number from FreeFile6; it is used only while Form_Load reads the summary file.
	''' </summary>
	Private fStHdl As Short
	
	Private Sub sImprime()

		' Printer errors are passed on to the error message in
		' CRTBAR1_Clicado.
		On Error GoTo 0
        VB6Support.FontChangeName6(Printer6.Font, cbFonte.Text)
        Printer6.FontSize = 8
        Printer6.PrintLine(txMsg)
        Printer6.EndDoc()

	End Sub
	
    Private Sub CRTBAR1_Clicado(Button As Object) Handles CRTBAR1.Clicado
        ''' <summary>
        ''' a click event to "give" some action to the button that was pressed
        ''' </summary>
        On Error GoTo Trata_Erro

        Select Case Button.Key
            Case "SAI"
                VB6Methods.Unload6(Me)
            Case "IMPRIME"
                sImprime()
        End Select
        Exit Sub
Trata_Erro:

        Dim iRetorno As Short
        iRetorno = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub
	
	Private Sub Form_Load() Handles MyBase.Load
        Dim sStr As String
        Dim sFilename As String
        Dim i As Integer

        CR77Lib.setaHelpContextID(Me)

		' Set after setaHelpContextID, so a failure in that call is not covered. From here on, a
		' failed step is skipped and the form still opens.
		On Error Resume Next
		
		sStr = ""
		sFilename = ""
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbHourglass
		
		Me.Icon = CR77LibView.FMDI.Icon
		
		Me.Top = 1750
		Me.Left = 240
		
		CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)
		CRTBAR1.CR_SetBarra("0000001")

        ' This title stays only when F_iTipoResumo is outside 0 to 4, because each of those
        ' branches sets its own caption.
        If T_TRN.F_sTitResumo <> "" Then
            Me.Caption = T_TRN.F_sTitResumo
        End If

        cbFonte.Clear()
        cbFonte.AddItem("<Selecione uma Fonte de Letras>", -1)
        For i = 0 To Printer6.FontCount - 1
            Call cbFonte.AddItem(Printer6.Fonts(i), -1)
            VB6Methods.DoEvents6()
        Next
        cbFonte.ListIndex = -1
        For i = 0 To Printer6.FontCount - 1
            If cbFonte.List(i) = "Courier New" Then
                cbFonte.ListIndex = i
                Exit For
            End If
        Next
        ' If no entry matched, Courier New is added to the list and selected.
        If cbFonte.ListIndex = -1 Then
            Call cbFonte.AddItem("Courier New", -1)
            ' Index 0 holds the placeholder, so the appended entry lands at FontCount + 1, the
            ' loop's last index. With 3 fonts, for example, it sits at index 4.
            For i = 0 To Printer6.FontCount + 1
                If cbFonte.List(i) = "Courier New" Then
                    cbFonte.ListIndex = i
                    Exit For
                End If
            Next
        End If

        txMsg.Text = ""
		
        If T_TRN.F_iTipoResumo = 0 Then

            Me.Caption = "Resumo do Processo"
            ' A station number of 7 formats as "00007", which gives CID00007.TXT in the temp
            ' directory.
            sFilename = CR77LibLogin.HSIS.DiretorioTemp & "CID" & VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0000#", 0, 0) & ".TXT"

        ElseIf T_TRN.F_iTipoResumo = 1 Then

            Me.Caption = "Resumo da Importação de Movimentos"
            sFilename = CR77LibLogin.HSIS.DiretorioTemp & "IMP" & VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0000#", 0, 0) & ".LOG"

        ElseIf T_TRN.F_iTipoResumo = 2 Then

            Me.Caption = "Resumo da Importação de Movimentos"
            sFilename = CR77LibLogin.HSIS.DiretorioTemp & "RSC" & VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0000#", 0, 0) & ".LOG"

        ElseIf T_TRN.F_iTipoResumo = 3 Then

            Me.Caption = "Programação de Férias em Massa"
            sFilename = CR77LibLogin.HSIS.DiretorioTemp & "PRF" & VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0000#", 0, 0) & ".LOG"

        ElseIf T_TRN.F_iTipoResumo = 4 Then

            Me.Caption = "Inclusão Coletiva de Participantes de Treinamento"
            sFilename = CR77LibLogin.HSIS.DiretorioTemp & "PRT" & VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0000#", 0, 0) & ".LOG"

        End If

		' When no file exists, txMsg stays empty.
		If VB6Methods.Dir6(sFilename, FileAttribute.Normal) <> "" Then
			
			fStHdl = VB6FileMethods.FreeFile6(0)
			VB6FileMethods.FileOpen6(fStHdl, sFilename, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
			
			Do While Not VB6FileMethods.EOF6(fStHdl)
				
				VB6Methods.DoEvents6()
                sStr = VB6FileMethods.FileLineInput6(fStHdl)
                ' FileLineInput6 returns the line without its ending, so CR LF is added to keep
                ' one text line per file line.
                txMsg.AppendText(sStr & Chr(13) + Chr(10))
				
			Loop 
			
			VB6FileMethods.FileClose6(fStHdl)
			
		End If		
		
		Me.MousePointer = VBRUN.MousePointerConstants.vbDefault
		
	End Sub
End Class

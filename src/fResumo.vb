' Shows a summary log, either of a driver training import or of a capacitation plan update, and
' can print it. On load it fills a font list from the printer's fonts and selects "Courier New".
' It then builds the log file name from T_TRN.T_ModoResumo and the station number and reads that
' file line by line into List1. The toolbar's "IMPRIME" key prints those lines in the chosen font,
' and "SAI" closes the form.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VBLibrary.VB6Support
Friend Class fResumo
    Inherits VBLibrary.VB6Form
    '--------------------------------------------------------------------------------
    ' fResumo - Resumo da Importação de Treinamento de Condutores do Plano de Capacitação
    '--------------------------------------------------------------------------------
    Dim fStHdl As Short

    Private Sub sImprime()

        ' Errors here are not handled locally, so they go up to the toolbar handler, which reports
        ' them through CR_ExibeErros.
        On Error GoTo 0

        Dim fContador As Short
        Dim vMax As Short

        With VisualBasic6_Support.Printer6

            FontChangeName6(.Font, Me.cbFonte.Text)

        End With
        'Cabecalho do relatorio
        With VisualBasic6_Support.Printer6
            .FontSize = 8
        End With


        vMax = Me.List1.ListCount
        With VisualBasic6_Support.Printer6
            For fContador = 0 To vMax - 1
                ' Each line is selected in turn before it is printed, so the selection moves down
                ' the list while printing.
                Me.List1.ListIndex = fContador
                .PrintLine(Me.List1.List(Me.List1.ListIndex))
            Next
            ' Ends the print job so the printed lines are sent to the printer.
            .EndDoc()
        End With

    End Sub

    Private Sub cmdOK_Click()
        VB6Methods.Unload6(Me)
    End Sub


    Private Sub CRTBAR1_Clicado(ByVal button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado

        On Error GoTo Trata_erro


        ' Keys other than "SAI" and "IMPRIME" do nothing.
        Select Case button.Key

            Case "SAI"
                VB6Methods.Unload6(Me)

            Case "IMPRIME"

                Call sImprime()

        End Select

        Exit Sub

Trata_erro:
        Dim vErro As Short
        vErro = CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Operação", 0)

    End Sub


    Private Sub Form_Load() Handles MyBase.Load
        Dim fContador As Integer
        Dim Ctr As String
        Dim fArquivo As String

        CR77Lib.setaHelpContextID(Me)
        Me.Icon = CR77LibView.FMDI.Icon

        Ctr = ""
        fArquivo = ""

        Me.Top = 1750
        Me.Left = 240
        Me.Width = MDITrein.Width * 0.95
        Me.Height = 5000

        ' Errors after this point are ignored, so a failure to open the file must be checked
        ' through Err.
        On Error Resume Next

        'Carrega titulo da barra de ferramentas
        'SE PARAMETRO = SIM, VERIFICA TITULOS DE MODULO E UNIVERSAL
        CRTBAR1.CR_MostraTitulo(CR77LibLogin.HSIS.MostraTituloTBar)


        'Seta Botoes da barra de ferramentas
        CRTBAR1.CR_SetBarra("0000001")


        With Me.cbFonte

            .Clear()

            For fContador = 0 To VisualBasic6_Support.Printer6.FontCount - 1
                .AddItem(VisualBasic6_Support.Printer6.Fonts(fContador), -1)
            Next

            .ListIndex = -1

            For fContador = 0 To VisualBasic6_Support.Printer6.FontCount - 1

                If .List(fContador) = "Courier New" Then

                    .ListIndex = fContador

                    Exit For

                End If

            Next

            ' If the printer has no "Courier New", the warning is shown and the routine stops, so
            ' the summary file is never read and the list stays empty.
            If .ListIndex = -1 Then
                VB6Methods.MsgBox6("Uma Fonte deve ser selecionada!", MsgBoxStyle.Question, Nothing)
                Exit Sub
            End If

        End With

        With Me.List1

            .Clear()

            If T_TRN.T_ModoResumo = 0 Then
                Me.Caption = "Resumo Importação Treinamentos"
                ' With station 3 and the "0#" format, the name is IMPERR03.LOG.
                fArquivo = "IMPERR" & VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0#", 0, 0) & ".LOG"
            Else
                Me.Caption = "Resumo da Atualização do Plano de Capacitação"
                fArquivo = "Resumo" & VB6Methods.Format6(CR77LibLogin.HSIS.NroEstacao, "0#", 0, 0) & ".txt"
            End If


            fStHdl = CShort(VB6FileMethods.FreeFile6(0))

            Err.Clear()
            VB6FileMethods.FileOpen6(fStHdl, CR77LibLogin.HSIS.DiretorioTemp & fArquivo, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            ' A missing or unreadable file leaves the list empty with no message.
            If Err.Number <> 0 Then
                Exit Sub
            End If

            Do While Not VB6FileMethods.EOF6(fStHdl)
                Ctr = VB6FileMethods.FileLineInput6(fStHdl)
                .AddItem(Ctr, -1)
            Loop

            VB6FileMethods.FileClose6(fStHdl)

        End With
    End Sub

    Private Sub Form_Resize() Handles MyBase.Resize

        If Me.WindowState <> System.Windows.Forms.FormWindowState.Minimized Then

            ' The list is sized to the form's inner area, leaving 120 units at the side and 1000
            ' units at the bottom.
            Me.List1.Width = Me.ScaleWidth - 120
            Me.List1.Height = Me.ScaleHeight - 1000

        End If

    End Sub

    Private Sub Form_Unload(ByRef Cancel As Short) Handles MyBase.Unload

    End Sub
End Class

Imports System.Windows.Forms
Imports Xunit

Public Class HarnessTests
    <Fact>
    Public Sub MessageBoxIsAnsweredOnTheUiThread()
        Dim r As MsgBoxResult
        UI.Run(Sub()
                   UI.AnswerMsgBox(DialogResult.No)
                   r = MsgBox("pergunta", MsgBoxStyle.YesNo, "Titulo")
               End Sub)
        Assert.Equal(MsgBoxResult.No, r)
        Assert.Contains("Titulo | pergunta", UI.Messages)
        UI.Run(Sub() Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(f) f.Text = "UI"))
    End Sub
End Class

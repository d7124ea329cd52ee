' Plain data holder for one server entry: code, description, scope, company, branch, enabled flag,
' and SMTP host, port and SSL flag.
Imports VB = Microsoft.VisualBasic

Public Class o77Servidor

    Const ctObj As String = "o77Servidor"

    Property CodServidor As String = ""
    Property Descricao As String = ""
    Property Abrangencia As Short
    Property CodEmpresa As String = ""
    Property NroFilial As Short
    Property Habilitado As Short

    Property SMTP As String = ""
    Property Porta As String = ""
    Property SSL As Short

End Class

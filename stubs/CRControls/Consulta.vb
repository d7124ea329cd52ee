' Part of the replacements of the maker's controls and managers (stubs/CRControls): runs the SQL
' these replacements write themselves, its values passed as parameters ("?" placeholders)
' through ADODB.Command.
Namespace CRControls
    Friend Module Consulta
        ''' <summary>Runs texto on cn with one "?" per value; a query returns its rows.</summary>
        Friend Function Executa(ByVal cn As ADODB.Connection, ByVal texto As String, ByVal ParamArray valores() As Object) As ADODB.Recordset
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = cn
            cmd.CommandText = texto
            For Each v As Object In valores
                Dim s As String = CStr(v)
                cmd.Parameters.Append(cmd.CreateParameter("p", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(s)), s))
            Next
            Return cmd.Execute()
        End Function

        ''' <summary>A field's value as text; NULL gives "".</summary>
        Friend Function Texto(ByVal valor As Object) As String
            If valor Is Nothing OrElse IsDBNull(valor) Then Return ""
            Return CStr(valor)
        End Function
    End Module
End Namespace

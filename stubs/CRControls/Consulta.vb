' Part of the replacements of the maker's libraries (stubs/CRControls, stubs/CR77Lib): runs the SQL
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
                ' adVarChar 200, adInteger 3, adBigInt 20, adSmallInt 2, adDouble 5, adDate 7.
                Dim tipo = If(TypeOf v Is Date, 7, If(TypeOf v Is Short, 2, If(TypeOf v Is Integer, 3, If(TypeOf v Is Long, 20, If(TypeOf v Is Double, 5, 200)))))
                cmd.Parameters.Append(cmd.CreateParameter("p", CType(tipo, ADODB.DataTypeEnum), ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, (v & "").Length), v))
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

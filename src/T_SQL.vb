Option Strict Off
Option Explicit On
''' <summary>
''' Runs a statement whose values travel as ? parameters, in the order given, so no value is
''' pasted into the SQL text. Numbers go as invariant text, which the database converts.
''' </summary>
Module T_SQL
    Public Function T_fExecutaSQL(ByVal pCn As ADODB.Connection, ByVal pSQL As String, ByVal ParamArray pValores() As Object) As ADODB.Recordset
        Dim oCmd As New ADODB.Command
        Dim lsValor As String
        Dim i As Short
        oCmd.ActiveConnection = pCn
        oCmd.CommandText = pSQL
        For i = 0 To UBound(pValores)
            lsValor = Convert.ToString(pValores(i), Globalization.CultureInfo.InvariantCulture)
            ' A zero size is refused for a text parameter, so an empty value is sent with size 1.
            oCmd.Parameters.Append(oCmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(lsValor)), lsValor))
        Next i
        T_fExecutaSQL = oCmd.Execute()
    End Function
End Module

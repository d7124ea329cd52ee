''' <summary>
''' The tests' own rows in MariaDB (people, positions and other data kept by other modules, and the
''' checks of what a job saved), through the connection the program opened; values as parameters.
''' </summary>
Friend Module Banco
    Private Function Comando(ByVal sql As String, ByVal valores() As Object) As ADODB.Command
        If CR77LibLogin.HSIS.BDConexao Is Nothing OrElse CR77LibLogin.HSIS.BDConexao.State = 0 Then
            CR77LibConfig.CR_f77BuscaConfiguracao()
            CR77Lib.CR_f77AbreConexao(CR77Lib.RTuser_nivel.RTP_USUARIO_ANONIMO, False, 0, False, "", "")
        End If
        Dim cmd As New ADODB.Command With {.ActiveConnection = CR77LibLogin.HSIS.BDConexao, .CommandText = sql}
        For Each v In valores
            ' Sent as text MariaDB reads whatever the culture: dates as yyyy-MM-dd HH:mm:ss.
            Dim s = If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToString(v, Globalization.CultureInfo.InvariantCulture))
            cmd.Parameters.Append(cmd.CreateParameter("p", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), s))
        Next
        Return cmd
    End Function

    ''' <summary>Runs a statement with one "?" per value.</summary>
    Public Sub Executa(ByVal sql As String, ByVal ParamArray valores() As Object)
        Comando(sql, valores).Execute()
    End Sub

    ''' <summary>The rows of a query, each as its column values.</summary>
    Public Function Linhas(ByVal sql As String, ByVal ParamArray valores() As Object) As List(Of Object())
        Dim rs = Comando(sql, valores).Execute()
        Dim r As New List(Of Object())
        Do While Not rs.EOF
            r.Add(Enumerable.Range(0, rs.Fields.Count).Select(Function(i) rs.Fields(i).Value).ToArray())
            rs.MoveNext()
        Loop
        Return r
    End Function

    ''' <summary>The first column of the first row, or Nothing when there is none.</summary>
    Public Function Valor(ByVal sql As String, ByVal ParamArray valores() As Object) As Object
        Dim r = Linhas(sql, valores)
        Return If(r.Count = 0, Nothing, r(0)(0))
    End Function
End Module

' Replaces the maker's CR77Lib family (session, configuration, errors, formatting, look-ups).
' SKELETON: the members other stub folders rely on; to be replaced by the CR77Lib issue.
Namespace CR77LibLogin
    ''' <summary>The session record: company, user, database connection and class, folders.</summary>
    Public Module HSIS
        Public BDConexao As ADODB.Connection
        Public BDClasse As Short
        Public CodEmpresa As String = ""
        Public NomeEmpresa As String = ""
        Public UsrNome As String = ""
        Public NroModulo As Short
        ''' <summary>The program's root folder (ends with the path separator).</summary>
        Public DiretorioRoot As String = ""
        ''' <summary>Folder for temporary files (ends with the path separator).</summary>
        Public DiretorioTemp As String = ""
    End Module
End Namespace
Namespace CR77Lib
    Public Module CR77LibGlobals
        ''' <summary>Full path of a report file: the reports folder from the settings plus name and ".rpt".</summary>
        Public Function CR_f76MontaNomeExterno(ByVal Nome As String, Optional ByVal a As Object = Nothing, Optional ByVal b As Object = Nothing) As String
            Throw New NotImplementedException()
        End Function
    End Module
End Namespace

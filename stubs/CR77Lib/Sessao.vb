' Replaces the maker's CR77LibLogin and CR77LibConfig libraries: the session record, the
' settings file and the sign-in. Sign-in is a plain stand-in: it accepts the user named on the
' command line or in the settings when that user is registered in SIS_USUARIO; no password is kept.
Imports System.IO
Imports System.Windows.Forms
Imports VBLibrary.VB6Methods

Namespace CR77LibLogin
    ''' <summary>The session record: company, user, database connection and class, folders.</summary>
    Public Module HSIS
        Public Property BDConexao As ADODB.Connection
        ''' <summary>0 Access, 1 Oracle, 2 to 4 SQL Server syntax (MariaDB here uses 2).</summary>
        Public BDClasse As Short
        Public CodEmpresa As String = ""
        Public NomeEmpresa As String = ""
        Public UsrNome As String = ""
        Public UsrNivel As Short
        Public UsrNomeNivel As String = ""
        ''' <summary>The user's general privilege string (see CR77Lib.CR_f76ChecaUsrPriv).</summary>
        Public UsrPrivilegioNivel As String = ""
        Public NroModulo As Short
        Public NroChaveModKey As Integer
        Public NroEstacao As Short
        Public NomeEstacao As String = Environment.MachineName
        Public VERSAO As String = ""
        Public CustomID As String = ""
        Public Property MostraTituloTBar As Boolean = True
        ''' <summary>Audit rows are written while this is True.</summary>
        Public GeraTrilha As Boolean = True
        ''' <summary>The program's root folder (ends with the path separator).</summary>
        Public DiretorioRoot As String = ""
        ''' <summary>Folder for temporary files (ends with the path separator).</summary>
        Public DiretorioTemp As String = ""
        ''' <summary>The drive of the root folder ("C:"), empty where paths have no drive.</summary>
        Public Drive As String = ""

        ''' <summary>The session keeps one connection, which stays open for the rest of the program;
        ''' there are no extra databases to close.</summary>
        Public Sub CloseBDs()
        End Sub
    End Module

    ''' <summary>The same session seen under the name other modules use.</summary>
    Public Module ZENTATRA
        Public ReadOnly Property BDConexao As ADODB.Connection
            Get
                Return HSIS.BDConexao
            End Get
        End Property
        Public ReadOnly Property BDClasse As Short
            Get
                Return HSIS.BDClasse
            End Get
        End Property
        Public ReadOnly Property CodEmpresa As String
            Get
                Return HSIS.CodEmpresa
            End Get
        End Property
        Public ReadOnly Property NomeEmpresa As String
            Get
                Return HSIS.NomeEmpresa
            End Get
        End Property
        Public ReadOnly Property UsrNome As String
            Get
                Return HSIS.UsrNome
            End Get
        End Property
        Public ReadOnly Property UsrNivel As Short
            Get
                Return HSIS.UsrNivel
            End Get
        End Property
        Public ReadOnly Property MostraTituloTBar As Boolean
            Get
                Return HSIS.MostraTituloTBar
            End Get
        End Property
    End Module

    ''' <summary>What the command line asked for: \source\station\user\level.</summary>
    Public Class TD_ConexLogin
        Public FonteDados As String = ""
        Public NroEstacao As Short
        Public UserID As String = ""
        Public UsrNivel As Short
    End Class

    ''' <summary>Database classes (HSIS.BDClasse).</summary>
    Public Enum crEnumDBClasse As Short
        ACCESS = 0
        ORACLE = 1
        SQLSERVER = 2
    End Enum

    Public Module CR77LibLoginGlobals
        Public HConexLoginAtivo As New TD_ConexLogin

        ''' <summary>Signs in the user named on the command line, else the settings' [Login] UserID,
        ''' when SIS_USUARIO holds that user, and fills HSIS. No password is asked or kept.</summary>
        Public Function CR_f77Login(ByRef UserIdModificado As Boolean, ByRef ValidaLogin As Boolean, ByRef Password As String) As Boolean
            Dim usuario As String = HConexLoginAtivo.UserID
            UserIdModificado = usuario <> ""
            If usuario = "" Then usuario = CR77LibConfig.Configuracao("Login", "UserID")
            Dim perfil = oLogin.CR_BuscaPerfil(usuario)
            If perfil Is Nothing Then
                MsgBox6("Usuário '" & usuario & "' não cadastrado.", MsgBoxStyle.Critical, "Login")
                Return False
            End If
            oLogin.CR_AssumePerfil(perfil)
            HSIS.NroEstacao = HConexLoginAtivo.NroEstacao
            ValidaLogin = True
            Password = ""
            Return True
        End Function
    End Module

    ''' <summary>Second sign-in (unlocking the module, borrowing another user's privileges) and the
    ''' password change: plain stand-ins, as the sign-in.</summary>
    Public Module oLogin
        ''' <summary>Asks to confirm the signed-in user again; the profile, or Nothing when cancelled.</summary>
        Public Function CR_LoginInterno(ByVal Usuario As String) As CRLgnMgr80.CRPerfil
            Return PedeUsuario(Usuario, False)
        End Function

        ''' <summary>Asks for a user name (any registered user); an empty profile when the name is not registered.</summary>
        Public Function CR_LoginInternoFlexivel(ByVal Usuario As String) As CRLgnMgr80.CRPerfil
            Return PedeUsuario(Usuario, True)
        End Function

        ''' <summary>The password change dialog: the new password typed twice. Sign-in is a plain
        ''' stand-in that keeps no passwords, so nothing is stored; True when the two match and the
        ''' user confirms, as the caller then audits the change.</summary>
        Public Function CR_TrocaSenha(ByVal Usuario As String) As Boolean
            Using f As New Form With {.Text = "Troca de Senha - " & Usuario, .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                      .ClientSize = New Drawing.Size(300, 110), .MinimizeBox = False, .MaximizeBox = False}
                Dim nova As New TextBox With {.Name = "txNova", .Left = 10, .Top = 10, .Width = 280, .UseSystemPasswordChar = True}
                Dim confirma As New TextBox With {.Name = "txConfirma", .Left = 10, .Top = 40, .Width = 280, .UseSystemPasswordChar = True}
                Dim ok As New Button With {.Name = "cmdOK", .Text = "OK", .Left = 130, .Top = 75, .DialogResult = DialogResult.OK}
                Dim cancela As New Button With {.Name = "cmdCancela", .Text = "Cancela", .Left = 210, .Top = 75, .DialogResult = DialogResult.Cancel}
                f.Controls.AddRange(New Control() {nova, confirma, ok, cancela})
                f.AcceptButton = ok
                f.CancelButton = cancela
                If f.ShowDialog() <> DialogResult.OK Then Return False
                If nova.Text = "" OrElse nova.Text <> confirma.Text Then
                    MsgBox6("A confirmação não confere com a nova senha.", MsgBoxStyle.Critical, "Troca de Senha")
                    Return False
                End If
                Return True
            End Using
        End Function

        Private Function PedeUsuario(ByVal usuario As String, ByVal podeTrocar As Boolean) As CRLgnMgr80.CRPerfil
            Using f As New Form With {.Text = "Login", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterScreen,
                                      .ClientSize = New Drawing.Size(300, 90), .MinimizeBox = False, .MaximizeBox = False}
                Dim tx As New TextBox With {.Name = "txUsuario", .Text = usuario, .Left = 10, .Top = 15, .Width = 280, .ReadOnly = Not podeTrocar}
                Dim ok As New Button With {.Name = "cmdOK", .Text = "OK", .Left = 130, .Top = 50, .DialogResult = DialogResult.OK}
                Dim cancela As New Button With {.Name = "cmdCancela", .Text = "Cancela", .Left = 210, .Top = 50, .DialogResult = DialogResult.Cancel}
                f.Controls.AddRange(New Control() {tx, ok, cancela})
                f.AcceptButton = ok
                f.CancelButton = cancela
                If f.ShowDialog() <> DialogResult.OK Then Return Nothing
                Return If(CR_BuscaPerfil(tx.Text), New CRLgnMgr80.CRPerfil)
            End Using
        End Function

        ''' <summary>The registered user's profile from SIS_USUARIO, or Nothing.</summary>
        Friend Function CR_BuscaPerfil(ByVal usuario As String) As CRLgnMgr80.CRPerfil
            Dim rs = CR77Lib.BD.Consulta("SELECT CodUsuario, Nivel, NomeNivel, PrivilegioNivel FROM SIS_USUARIO WHERE CodUsuario = ?", UCase(Trim(usuario)))
            If rs.EOF Then Return Nothing
            Return New CRLgnMgr80.CRPerfil With {.CR_UserID = CStr(rs.Fields("CodUsuario").Value), .CR_UserNivel = CShort(rs.Fields("Nivel").Value),
                                                .CR_UserNomeNivel = rs.Fields("NomeNivel").Value & "", .CR_UserPrivilegioNivel = rs.Fields("PrivilegioNivel").Value & ""}
        End Function

        Friend Sub CR_AssumePerfil(ByVal perfil As CRLgnMgr80.CRPerfil)
            HSIS.UsrNome = perfil.CR_UserID
            HSIS.UsrNivel = perfil.CR_UserNivel
            HSIS.UsrNomeNivel = perfil.CR_UserNomeNivel
            HSIS.UsrPrivilegioNivel = perfil.CR_UserPrivilegioNivel
            CR77Lib.oAudit.CR_aUserID = UCase(perfil.CR_UserID)
        End Sub
    End Module
End Namespace

Namespace CRLgnMgr80
    ''' <summary>A user's profile as a sign-in returns it.</summary>
    Public Class CRPerfil
        Public CR_UserID As String = ""
        Public CR_UserNivel As Short
        Public CR_UserNomeNivel As String = ""
        Public CR_UserPrivilegioNivel As String = ""
    End Class
End Namespace

Namespace CR77LibConfig
    ''' <summary>The program's settings file: src/NorlaVia.ini next to the program, or the file the
    ''' environment variable NORLAVIA_INI names.</summary>
    Public Module CR77LibConfigGlobals
        Private ReadOnly Valores As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>The reports folder (ends with the path separator).</summary>
        Friend DiretorioRelatorios As String = ""

        ''' <summary>Reads the settings into the session: connection data, database class, user,
        ''' folders (created when missing). False, after a message, when the file cannot be read.</summary>
        Public Function CR_f77BuscaConfiguracao() As Boolean
            Dim arquivo = Environment.GetEnvironmentVariable("NORLAVIA_INI")
            If String.IsNullOrEmpty(arquivo) Then arquivo = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "NorlaVia.ini")
            If Not File.Exists(arquivo) Then
                MsgBox6("Arquivo de configuração não encontrado: " & arquivo, MsgBoxStyle.Critical, "Configuração")
                Return False
            End If
            Valores.Clear()
            Dim secao = ""
            For Each linha In File.ReadAllLines(arquivo)
                linha = linha.Trim()
                If linha.StartsWith("[") AndAlso linha.EndsWith("]") Then
                    secao = linha.Substring(1, linha.Length - 2)
                ElseIf linha <> "" AndAlso Not linha.StartsWith(";") AndAlso linha.Contains("=") Then
                    Dim i = linha.IndexOf("="c)
                    Valores(secao & "\" & linha.Substring(0, i).Trim()) = linha.Substring(i + 1).Trim()
                End If
            Next
            CR77LibLogin.HSIS.BDClasse = CShort(Val(Configuracao("Conexao", "ClasseBD")))
            CR77LibLogin.HSIS.CustomID = Configuracao("Sistema", "CustomID")
            CR77Lib.CR_oRegConexao.Servidor = Configuracao("Conexao", "Servidor")
            CR77Lib.CR_oRegConexao.Porta = Configuracao("Conexao", "Porta")
            CR77Lib.CR_oRegConexao.FonteDados = Configuracao("Conexao", "BancoDados")
            CR77Lib.CR_oRegConexao.UserID = Configuracao("Conexao", "Usuario")
            CR77Lib.CR_oRegConexao.UserPWD = Configuracao("Conexao", "Senha")
            Dim raiz = Configuracao("Diretorios", "Raiz")
            If raiz = "" Then raiz = AppDomain.CurrentDomain.BaseDirectory
            CR77LibLogin.HSIS.DiretorioRoot = Pasta(raiz, "")
            CR77LibLogin.HSIS.Drive = If(CR77LibLogin.HSIS.DiretorioRoot Like "?:*", Left(CR77LibLogin.HSIS.DiretorioRoot, 2), "")
            DiretorioRelatorios = Pasta(CR77LibLogin.HSIS.DiretorioRoot, Configuracao("Diretorios", "Relatorios"))
            CR77LibLogin.HSIS.DiretorioTemp = Pasta(CR77LibLogin.HSIS.DiretorioRoot, Configuracao("Diretorios", "Temp"))
            Return True
        End Function

        ''' <summary>A value of the settings file ("" when absent).</summary>
        Friend Function Configuracao(ByVal secao As String, ByVal chave As String) As String
            Dim v As String = Nothing
            Return If(Valores.TryGetValue(secao & "\" & chave, v), v, "")
        End Function

        ''' <summary>The folder, under raiz unless absolute, created when missing, with the separator at its end.</summary>
        Private Function Pasta(ByVal raiz As String, ByVal nome As String) As String
            Dim p = Path.GetFullPath(Path.Combine(raiz, nome))
            Directory.CreateDirectory(p)
            Return If(p.EndsWith(Path.DirectorySeparatorChar), p, p & Path.DirectorySeparatorChar)
        End Function
    End Module
End Namespace

Option Strict Off
Option Explicit On
Imports System
Imports System.Windows.Forms
Module T_Main

    Public oTRNObj As New oTRNLib

    Sub Main()

        'just in case of hard error
        On Error Resume Next

        CR77LibLogin.HSIS.NroModulo = 8
        CR77LibLogin.HSIS.NroChaveModKey = 120100008
        CR77LibLogin.HSIS.VERSAO = VisualBasic6_Support.App6.Major & "." & VisualBasic6_Support.App6.Minor

        VisualBasic6_Support.EnsureVB6LibraryInitialization()

        'fornece estilo XP para os formularios
        Application.EnableVisualStyles()
        'bloco de inicialização do módulo 77, comum às chaves 73,500,77,80,90 e CM

        If (Not CR77LibConfig.CR_f77BuscaConfiguracao()) Then
            Exit Sub
        End If

        'passagem de parametros 77
        'string de comando de linha de parametros 
        Dim paramLine(0) As String
        CR77Lib.gsCommand = Command()
        ' A backslash takes precedence over a slash. Element 0, the text before the first
        ' separator, is not used.
        If InStr(CR77Lib.gsCommand, "\", CompareMethod.Binary) > 0 Then
            paramLine = CR77Lib.gsCommand.Split("\"c)
        ElseIf InStr(CR77Lib.gsCommand, "/", CompareMethod.Binary) > 0 Then
            paramLine = CR77Lib.gsCommand.Split("/"c)
        End If
        ' A missing separator leaves the single-element array, so UBound is 0 and the login values
        ' are left as set by the configuration.
        If Not (IsNothing(paramLine)) Then
            If UBound(paramLine) > 0 Then
                ' Appending "" turns Nothing into an empty string.
                CR77LibLogin.HConexLoginAtivo.FonteDados = paramLine(1) & ""
                ' The "0" prefix turns an empty part into 0 instead of a conversion error: ""
                ' becomes "0", giving 0, and "12" becomes "012", giving 12.
                CR77LibLogin.HConexLoginAtivo.NroEstacao = CShort("0" & paramLine(2))
                CR77LibLogin.HConexLoginAtivo.UserID = paramLine(3) & ""
                CR77LibLogin.HConexLoginAtivo.UsrNivel = CShort("0" & paramLine(4))
            End If
        End If

        'logon de conexao
        If Not CR77Lib.CR_f77AbreConexao(RTuser_nivel.RTP_USUARIO_ANONIMO, False, 0, False, "", "") Then
            ' Each step returns on failure, so the main window opens only after every step
            ' succeeds.
            Exit Sub
        End If

        'carrega telas de login 
        Dim UserIdModificado As Boolean = False
        Dim ValidaLogin As Boolean = False
        Dim Password As String = ""
        If Not CR77LibLogin.CR_f77Login(UserIdModificado, ValidaLogin, Password) Then
            Exit Sub
        End If

        'entrada e verificação de licença 
        If Not CR77Lib.CR_f77VerificaLicenca(0, 0) Then
            Exit Sub
        End If


        'boot up de módulo 
        If Not CR77Lib.CR_f77BootUp() Then
            Exit Sub
        End If


        'fim da inicialização 77

        VBLibrary.VB6Methods.Load6(My.Forms.MDITrein)

    End Sub


End Module


Class TD_SuplHCTitulo
    ''' <summary>
    ''' A class, so each record holds its own fixed-length fields.
    ''' </summary>
    Public CodLotacao As New FixedString(19)
    Public Denominacao As String
End Class
Class TD_suplHCValores
    Public offSet As New FixedString(19)
    Public OrcAprov As New FixedString(16)
    Public OrcGasto As New FixedString(16)
    Public SupAprov As New FixedString(16)
    Public SupGasto As New FixedString(16)
End Class

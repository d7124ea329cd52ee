' Replaces the maker's smaller libraries the program calls: CR2080 and CR77BD (constants), CR77Email
' (e-mail is sent to no server here: a stand-in that writes each message to a file in the temporary
' folder), CRLibMatric (settings of the registration picker), CRObsoletas (company lists) and
' xARComents (comment reading results).
Imports System.IO
Imports CR77LibLogin
Imports VBLibrary.VB6Methods

Namespace CR2080
    ''' <summary>Toolbar buttons (position in the bar) and their states, for CRTBAR.CR_SetBotao.</summary>
    Public Module CR2080Globals
        ' The one screen that names it (f77AvalEficFichaHeader) turns it on with a sheet chosen and
        ' off once none is, and nothing else there turns its Exclui on: it acts as the delete button.
        Public Const crtbIncluir As Integer = CRToolBar80.crEnumTBBotoes.crTBExclui
        Public Const crtbSalvarItem As Integer = CRToolBar80.crEnumTBBotoes.crTBSalva
        Public Const crtbDesfazer As Integer = CRToolBar80.crEnumTBBotoes.crTBCancela
        Public Const crtbBotaoStatusDisabled As Integer = CRToolBar80.crEnumTBBotaoStatus.crTBDesabilitado
        Public Const crtbBotaoStatusEnabled As Integer = CRToolBar80.crEnumTBBotaoStatus.crTBHabilitado
    End Module
End Namespace

Namespace CR77BD
    Public Module CR77BDGlobals
        Public Const crFALSO As Short = 0, crVERDADEIRO As Short = 1
    End Module
End Namespace

Namespace CR77Email
    Public Module CR77EmailGlobals
        Public CodEmpresa As String = ""
        Public CodCurso As String = ""
        Public CodEvento As String = ""
        ''' <summary>"Convite" or "Convocação": what the message calls the participants to.</summary>
        Public sConvite As String = ""

        ''' <summary>Writes the invitation of the event's participants to EMAIL_course_event.txt in the
        ''' temporary folder (no mail server here) and tells the user where it is.</summary>
        Public Sub CR_s77EnviaEmail(ByVal Origem As Object, ByVal Modo As Short, ByVal Opcao As Short, ByVal Prazo As Short, ByVal Confirma As Boolean, ByVal Assunto As String, ByVal Texto As String)
            Dim rs = CR77Lib.BD.Consulta("SELECT P.evpCodPessoa, S.pesNomeExtenso, E.eveTituloEvento, E.eveDataInicio FROM TRN_EVENTO_PARTICIP P" &
                                         " JOIN TRN_EVENTO E ON E.eveCodEmpresa = P.evpCodEmpresa AND E.eveCodCurso = P.evpCodCurso AND E.eveCodEvento = P.evpCodEvento" &
                                         " LEFT JOIN PESSOA_PESS S ON S.pesCodPessoa = P.evpCodPessoa" &
                                         " WHERE P.evpCodEmpresa = ? AND P.evpCodCurso = ? AND P.evpCodEvento = ? ORDER BY S.pesNomeExtenso", CodEmpresa, CodCurso, CodEvento)
            Dim linhas As New List(Of String) From {"Assunto: " & If(Assunto = "", sConvite & " - curso " & CodCurso & ", evento " & CodEvento, Assunto)}
            Do While Not rs.EOF
                linhas.Add("Para: " & rs.Fields("pesNomeExtenso").Value & " (" & rs.Fields("evpCodPessoa").Value & ")")
                If linhas.Count = 2 Then linhas.Add("Evento: " & rs.Fields("eveTituloEvento").Value & If(IsDBNull(rs.Fields("eveDataInicio").Value), "", ", início " & Format(rs.Fields("eveDataInicio").Value, "dd/MM/yyyy")))
                rs.MoveNext()
            Loop
            If Texto <> "" Then linhas.Add(Texto)
            Dim arquivo = HSIS.DiretorioTemp & "EMAIL_" & CodCurso & "_" & CodEvento & ".txt"
            File.WriteAllLines(arquivo, linhas)
            MsgBox6("Mensagem gravada em " & arquivo & " (não há servidor de correio neste ambiente).", MsgBoxStyle.Information, sConvite)
        End Sub
    End Module
End Namespace

Namespace CRLibMatric
    ''' <summary>What the registration picker offers: candidates, register, person kind, situation.</summary>
    Public Class TD_Matric
        Public Candidato As Short
        Public Cadastro As Short
        Public Pessoa As Short
        Public Situacao As Short
        Public PermiteSelecao As Boolean
        ''' <summary>Title the picker shows.</summary>
        Public TituloQuadro As String = ""
    End Class

    Public Module CRLibMatricGlobals
        ''' <summary>The settings CR_fStartMATRIC hands to a registration picker.</summary>
        Public MATRIC As New TD_Matric

        ''' <summary>Starts a registration picker (CRSelMat80.CRMATR) for the selected company with the
        ''' settings of MATRIC. False, after the error, when it cannot start.</summary>
        Public Function CR_fStartMATRIC(ByVal Seletor As Object) As Boolean
            Try
                Seletor.CR_iCodEmpresa = HSIS.CodEmpresa
                Seletor.CR_iCandidato = MATRIC.Candidato
                If MATRIC.TituloQuadro <> "" Then Seletor.Text = MATRIC.TituloQuadro
                Seletor.CR_Inicializa()
                Return True
            Catch ex As Exception
                CR77Lib.oErr.CR_ExibeErros(Err.Number, ex.Message, 16, "Seleção de Matrícula", CR77Lib.CR_TrataErr.CR_TrataErr_Continue)
                Return False
            End Try
        End Function
    End Module
End Namespace

Namespace CRObsoletas
    Public Module CRObsoletasGlobals
        ''' <summary>Fills a combo with "code - name" of the companies the user may use (all for level 0,
        ''' else SIS_USUARIO_EMPRESA's) and selects CodEmpresa when given.</summary>
        Public Sub CR_sCarregaEmpresas(ByVal Lista As Object, ByVal Usuario As String, ByVal Nivel As Short, ByVal CodEmpresa As String)
            Preenche(Lista, Usuario, Nivel)
            If CodEmpresa <> "" Then CR_sSetCbEmpresa(CodEmpresa, Lista)
        End Sub

        ''' <summary>The same in a list with check boxes, with CodEmpresa ticked.</summary>
        Public Sub CR_sCarregaEmpresasLstBox(ByVal Lista As Object, ByVal Usuario As String, ByVal Nivel As Short, ByVal CodEmpresa As String)
            Preenche(Lista, Usuario, Nivel)
            Dim i = Indice(CodEmpresa, Lista)
            If i >= 0 Then Lista.Selected(i) = True
        End Sub

        Private Sub Preenche(ByVal lista As Object, ByVal usuario As String, ByVal nivel As Short)
            Dim rs = If(nivel = 0,
                        CR77Lib.BD.Consulta("SELECT empCodEmpresa, empRazaoSocial FROM EMPRESA WHERE (empReserva IS NULL OR empReserva <> '1') ORDER BY empCodEmpresa"),
                        CR77Lib.BD.Consulta("SELECT E.empCodEmpresa, E.empRazaoSocial FROM EMPRESA E JOIN SIS_USUARIO_EMPRESA U ON U.CodEmpresa = E.empCodEmpresa" &
                                            " WHERE U.CodUsuario = ? AND (E.empReserva IS NULL OR E.empReserva <> '1') ORDER BY E.empCodEmpresa", UCase(usuario)))
            lista.Clear()
            Do While Not rs.EOF
                lista.AddItem(rs.Fields("empCodEmpresa").Value & " - " & rs.Fields("empRazaoSocial").Value)
                rs.MoveNext()
            Loop
        End Sub

        Private Function Indice(ByVal codEmpresa As String, ByVal lista As Object) As Integer
            For i = 0 To lista.ListCount - 1
                If Trim(Split(CStr(lista.List(i)), "-")(0)) = Trim(codEmpresa) Then Return i
            Next
            Return -1
        End Function

        ''' <summary>Selects the "code - name" item of the company.</summary>
        Public Sub CR_sSetCbEmpresa(ByVal CodEmpresa As String, ByVal Lista As Object)
            Dim i = Indice(CodEmpresa, Lista)
            If i >= 0 Then Lista.ListIndex = i
        End Sub
    End Module
End Namespace

Namespace xARComents
    Public Class ARComentarios
        ''' <summary>Result of reading the comments: Normal while a comment was read.</summary>
        Public Enum Retornos
            Normal = 0
        End Enum
    End Class
End Namespace

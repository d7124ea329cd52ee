' Replaces the maker's person selector CRSelMat80 (CRMATR and its enums): the person is chosen by
' registration number in MATRICULA_EXTERNA, with the lotação from PESSOA_FUNC.
Imports System.ComponentModel
Imports System.Linq
Imports System.Windows.Forms

Namespace CRSelMat80

    ' Settings the screens hand to CRLibMatric.MATRIC before CR_fStartMATRIC starts the selector;
    ' the screens write the same choices as numbers (Cadastro 0 employees, Situacao 2 all).
    Public Enum crEnumTipoCadastro
        tpEmpregado = 0 : cadAmbos = 1 : cTodosCadastros = 1 : eCadTodos = 1
    End Enum

    Public Enum crEnumTipoPessoa
        tpFisica = 0 : pesFuncionario = 0 : ePessoaColaborador = 0 : cTodosTiposPessoa = 0
    End Enum

    Public Enum crEnumUltimaSituacao
        cAtivosAfastados = 0 : eUltimaAtual = 0 : tpTodasSituacoes = 2 : ultNenhuma = 2
    End Enum

    ''' <summary>
    ''' The person selector: a registration number typed (Enter or leaving the box) is looked up
    ''' in company CR_iCodEmpresa (the session's company when empty) among employees or, with
    ''' CR_iCandidato, candidates. Found: CR_o* are set and Resposta(True) is raised; not found or
    ''' emptied: Resposta(False); a database error: Erro.
    ''' </summary>
    Public Class CRMATR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Resposta(ByVal Status As Boolean)
        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal Onde As String, ByVal Tipo As Short)

        Public Property CR_iCodEmpresa As String = ""
        Public Property CR_iCandidato As Boolean
        Public Property CR_oCodPessoa As Integer
        Public Property CR_oNomePessoa As String = ""
        Public Property CR_oMatricula As Integer
        Public Property CR_oNroFilial As Short
        Public Property CR_oCodLotacao As String = ""
        Public Property BackStyle As Integer
        Public Property ScaleMode As Integer

        Private ReadOnly quadro As New GroupBox
        Private ReadOnly txMatricula As New TextBox
        Private ReadOnly lblNome As New Label
        Private procurada As String = ""

        Public Sub New()
            quadro.Text = "Matrícula"
            quadro.Dock = DockStyle.Fill
            Dim rotulo As New Label With {.Text = "Matrícula:", .AutoSize = True, .Location = New Drawing.Point(8, 24)}
            txMatricula.SetBounds(76, 20, 90, 20)
            txMatricula.Name = "txMatricula"
            lblNome.SetBounds(176, 23, 400, 18)
            lblNome.Name = "lblNome"
            quadro.Controls.AddRange(New Control() {rotulo, txMatricula, lblNome})
            Controls.Add(quadro)
            AddHandler txMatricula.KeyDown, Sub(s, e) If e.KeyCode = Keys.Enter Then Procura()
            AddHandler txMatricula.Leave, Sub() Procura()
        End Sub

        ''' <summary>The frame's caption (CRLibMatric.MATRIC's TituloQuadro).</summary>
        Public Overrides Property Text As String
            Get
                Return quadro.Text
            End Get
            Set(ByVal value As String)
                quadro.Text = value
            End Set
        End Property

        ''' <summary>True locks the registration box.</summary>
        Public Property CR_iBloqueado As Boolean
            Get
                Return txMatricula.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                txMatricula.ReadOnly = value
            End Set
        End Property

        Public Sub CR_Inicializa()
            CR_Reset()
        End Sub

        ''' <summary>Clears the box and the person chosen.</summary>
        Public Sub CR_Reset()
            txMatricula.Text = ""
            procurada = ""
            Limpa()
        End Sub

        ''' <summary>Shows the person with this code (as if chosen); False when there is none.</summary>
        Public Function CR_SetPessoa(ByVal codPessoa As Integer) As Boolean
            Return Busca("M.mteCodPessoa = ?", "CRMATR.CR_SetPessoa", codPessoa)
        End Function

        Public Sub SetFocus()
            txMatricula.Focus()
        End Sub

        Private Sub Procura()
            Dim texto As String = txMatricula.Text.Trim()
            If texto = procurada Then Exit Sub
            procurada = texto
            If texto = "" OrElse Not IsNumeric(texto) Then
                Limpa()
                RaiseEvent Resposta(False)
            Else
                Busca("M.mteNroMatrExterno = ? AND M.mteCandidato = ?", "CRMATR.Matricula", CLng(texto), If(CR_iCandidato, 1, 0))
            End If
        End Sub

        ''' <summary>Looks the person up in the company; raises Resposta with the outcome.</summary>
        Private Function Busca(ByVal condicao As String, ByVal onde As String, ByVal ParamArray valores() As Object) As Boolean
            Limpa()
            Dim empresa As String = If(CR_iCodEmpresa = "", CR77LibLogin.HSIS.CodEmpresa, CR_iCodEmpresa)
            Dim rs As ADODB.Recordset
            Try
                rs = CRControls.Executa(CR77LibLogin.HSIS.BDConexao,
                    "SELECT M.mteCodPessoa, M.mteNomeExtenso, M.mteNroMatrExterno, M.mteNroFilial, F.pfuCodLotacao" &
                    " FROM MATRICULA_EXTERNA M LEFT JOIN PESSOA_FUNC F ON F.pfuCodPessoa = M.mteCodPessoa" &
                    " WHERE M.mteCodEmpresa = ? AND " & condicao & " ORDER BY M.mteCandidato, M.mteNroFilial",
                    New Object() {empresa}.Concat(valores).ToArray())
            Catch ex As Exception
                RaiseEvent Erro(Err.Number, ex.Message, onde, 0)
                Return False
            End Try
            Dim achou As Boolean = Not rs.EOF
            If achou Then
                CR_oCodPessoa = CInt(rs.Fields(0).Value)
                CR_oNomePessoa = CRControls.Texto(rs.Fields(1).Value)
                CR_oMatricula = CInt(rs.Fields(2).Value)
                CR_oNroFilial = CShort(rs.Fields(3).Value)
                CR_oCodLotacao = CRControls.Texto(rs.Fields(4).Value)
                txMatricula.Text = CStr(CR_oMatricula)
                procurada = txMatricula.Text
                lblNome.Text = CR_oNomePessoa
            End If
            rs.Close()
            RaiseEvent Resposta(achou)
            Return achou
        End Function

        Private Sub Limpa()
            CR_oCodPessoa = 0 : CR_oNomePessoa = "" : CR_oMatricula = 0 : CR_oNroFilial = 0 : CR_oCodLotacao = ""
            lblNome.Text = ""
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

' Replaces the maker's toolbar control CRToolBar80 (CRTBAR and its enums): the screens' bar of
' buttons SAI, INCLUI, EDITA, EXCLUI, SALVA, CANCELA, IMPRIME, ORDCOD, ORDNOME.
' Written from the screens' calls: every spelling they use names one of these buttons or states.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace CRToolBar80

    ''' <summary>
    ''' A button of the bar. The value is its place in the bar counting the gaps between groups
    ''' (2, 8, 11): SAI 1, INCLUI 3, EDITA 4, EXCLUI 5, SALVA 6, CANCELA 7, IMPRIME 10 — the numbers
    ''' the screens pass themselves (fRecursos, fLocalGuia, fPlanoCapCusto) — then ORDCOD 12 and
    ''' ORDNOME 13. Place 9 has no button: no screen handles a key for it.
    ''' Each screen names the buttons its own way; the name is the button its calls act as.
    ''' </summary>
    Public Enum crEnumTBBotoes
        crToolBarbtnSai = 1

        crTBInclui = 3 : crTBIncluir = 3 : TBB_INCLUIR = 3 : tbInclui = 3 : btINCLUI = 3
        crTBBotaoInclui = 3 : crTBI = 3 : IndiceBINCLUI = 3 : CR_tbINCLUSAO = 3
        crSaida = 3 : crTBSaiTab = 3

        crTBEdita = 4 : crTBAlterar = 4 : crTBBotaoEdita = 4 : crToolBarbtnEdita = 4 : crtbrEditar = 4
        T_Alterar = 4 : tbAlterar_ = 4 : TBALTERA = 4 : TB_ALTERACAO = 4 : IndiceBEDITA = 4
        crOpEditar = 4 : CR_BTN_EDITAR_FORM = 4 : crTBBOTAbrir = 4 : crTBA = 4 : CR_tbEDICAO = 4
        btEXCLUI = 4 : TBB_SAVAR = 4 : crInclui = 4 : crTBIncluiTab = 4

        crTBExclui = 5 : crTBExcluir = 5 : TBB_EXCLUIR = 5 : tbEXCLUI = 5 : tbExcluir = 5
        crTBBotaoExclui = 5 : crToolBarbtnExclui = 5 : Exclui = 5 : IndiceBEXCLUI = 5 : crTBE = 5
        crTBExcluiTab = 5 : CR_tbEXCLUSAO = 5 : crTBFind = 5 : TB_PROCURAR = 5 : crExecuta = 5
        btEDITA = 5

        crTBSalva = 6 : tbSalva = 6 : crBotSalva = 6 : TBBOTAOSALVA = 6 : eSalva = 6 : crTBSalvar = 6
        TBBOTAO_SALVA = 6 : crTBGRAVA = 6 : BT_SALVA = 6 : crTBBotaoSalva = 6 : ctbSalva = 6
        CRTBOTGravar = 6 : Salva = 6 : TB_SALVAR = 6 : tbGravar = 6 : btSALVA = 6 : crTBS = 6
        tbSalvar = 6 : crgridSalvaLinha = 6 : crTBSalvaTab = 6 : CR_BTN_PAGAR_FORM = 6
        IndiceBGRAVA = 6 : crtbrCancelar = 6 : crTBSAIR = 6 : crEdita = 6

        crTBCancela = 7 : TBB_CANCELAR = 7 : tbCancela = 7 : crToolBarbtnCancela = 7
        IndiceBCANCELA = 7 : tbCancelar = 7 : crTBCancelar = 7 : BT_CANCELA = 7 : crTBBotaoCancela = 7
        Cancela = 7 : btCANCELA = 7 : crTBC = 7 : TBBOTAO_CANCELA = 7 : CR_BTN_CANCELAR_FORM = 7
        CR_tbCANCELA = 7 : crTBCancelaTab = 7 : TB_DESFAZER = 7 : crTBClear = 7 : crTBLimpar = 7
        crtbrFechar = 7 : T_Refresh = 7 : tbRefresh_ = 7 : tbConsulta = 7 : crtbRetorna = 7
        crtbSeleciona = 7 : crOpIncluir = 7 : crTB_Incluir = 7 : crTBDELETE = 7 : crTBSalvaSair = 7
        ePassivo = 7 : crExclui = 7

        crTBIMPRIME = 10 : TBBTN_imprime = 10 : CR_TBAR_Imprime = 10 : Imprime = 10
        TBB_ANTERIOR = 10 : ENABLE_BTN = 10
    End Enum

    ''' <summary>A button's state, as a digit of CR_SetBarra's mask: 0 hidden, 1 enabled, 2 shown disabled.</summary>
    Public Enum crEnumTBBotaoStatus
        TBSTATBOTOCULTO = 0

        crTBHabilitado = 1 : eFoco = 1 : crHabilitado = 1 : crStatHabilitado = 1 : TBSTATBOTEMUSO = 1
        crEnabled = 1 : BOTAO_HABILITADO = 1 : LIBERADO = 1 : crHABILITA = 1 : TBS_HABILITADO = 1
        crBotaoHab = 1 : crTBBAtivado = 1 : btENABLED = 1 : crBotaoHabilita = 1 : crStatusAbilitado = 1
        crtbstEnabled = 1 : Enable = 1 : tbDisponivel = 1 : crBotaoAtivo = 1 : Habilitado = 1
        Normal = 1 : TBATIVO = 1 : crAtivado = 1 : TBBOTST_HABILITADO = 1 : crBotaoHabilitado = 1
        crToolBarbtnStatus_Habilitado = 1 : CR_TB_BTN_ENABLED = 1 : crgridLigar = 1 : crTBBtFixo = 1
        TBBTNIS_normal = 1 : tbHabilitado = 1 : crEstadoBtnEnab = 1 : CR_tbBotaoAtivo = 1
        crBotaoHabOff = 1

        crDisabled = 2 : crTBDesabilitado = 2 : Desativado = 2 : crDESABILIT = 2 : crTBBDesativado = 2
        TBS_DESABILITADO = 2 : btDISABLED = 2 : crBotaoInd = 2 : eDesabilitado = 2
        crToolBarbtnStatus_Desabilitado = 2 : TBINATIVO = 2 : crDesabilitado = 2 : DESABILITADO = 2
        TBBOTST_DESABILITADO = 2 : tbIndisponivel = 2 : BOTAO_DESABILITADO = 2 : crStatusDesabilitado = 2
        crTBInabilitado = 2 : crBotaoDesabilita = 2 : crStatDesabilitado = 2 : Disable = 2
        TBBTNIS_desabilitado = 2 : crTBSTDisabled = 2 : crDesativado = 2 : crEstadoPadrao = 2
        TB_STAT_INATIVO = 2 : tbAtivoNao = 2 : crEstadoBtnDesab = 2 : CR_tbBotaoNaoExecutavel = 2
        crBotaoInabilitado = 2 : CR_BOT_BLOQ = 2
    End Enum

    ''' <summary>
    ''' The screens' toolbar. SAI is always there; CR_SetBarra's mask gives, one digit per place,
    ''' the state of INCLUI, EDITA, EXCLUI, SALVA, CANCELA, (place 9, no button), IMPRIME, ORDCOD,
    ''' ORDNOME — a shorter mask hides the places it leaves out. A click raises Clicado with the
    ''' button, whose Key the screen's handler reads.
    ''' </summary>
    Public Class CRTBAR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Clicado(ByVal button As VBLibrary.VB6Button)

        ' Buttons by their value; the mask places, in order.
        Private ReadOnly botoes As New Dictionary(Of Integer, VBLibrary.VB6Button)
        Private Shared ReadOnly lugaresMascara() As Integer = {3, 4, 5, 6, 7, 9, 10, 12, 13}
        Private ReadOnly estado As New Dictionary(Of Integer, crEnumTBBotaoStatus)
        Private ReadOnly barra As New FlowLayoutPanel
        Private ReadOnly dicas As New ToolTip

        Public Sub New()
            barra.Dock = DockStyle.Fill
            barra.WrapContents = False
            Controls.Add(barra)
            Adiciona(1, "SAI", "Sai")
            Adiciona(3, "INCLUI", "Inclui")
            Adiciona(4, "EDITA", "Edita")
            Adiciona(5, "EXCLUI", "Exclui")
            Adiciona(6, "SALVA", "Salva")
            Adiciona(7, "CANCELA", "Cancela")
            Adiciona(10, "IMPRIME", "Imprime")
            Adiciona(12, "ORDCOD", "Ord. Código")
            Adiciona(13, "ORDNOME", "Ord. Nome")
            Height = 39
            Dock = DockStyle.Top
        End Sub

        Private Sub Adiciona(ByVal valor As Integer, ByVal chave As String, ByVal titulo As String)
            Dim b As New VBLibrary.VB6Button
            b.Key = chave
            b.Name = "btn" & chave
            b.Tag = titulo
            b.Text = titulo
            ' As narrow as its title allows (AutoSize alone keeps the 75 px default), 30 px high.
            b.AutoSize = True
            b.AutoSizeMode = AutoSizeMode.GrowAndShrink
            b.MinimumSize = New Drawing.Size(0, 30)
            ' A gap before each group, where the bar has places 2, 8 and 11.
            If valor = 3 OrElse valor = 10 OrElse valor = 12 Then b.Margin = New Padding(12, 3, 3, 3)
            dicas.SetToolTip(b, titulo)
            AddHandler b.Click, AddressOf BotaoClicado
            botoes(valor) = b
            barra.Controls.Add(b)
            Define(valor, crEnumTBBotaoStatus.crTBHabilitado)
        End Sub

        Private Sub BotaoClicado(ByVal sender As Object, ByVal e As EventArgs)
            Dim b As VBLibrary.VB6Button = CType(sender, VBLibrary.VB6Button)
            If b.Enabled Then RaiseEvent Clicado(b)
        End Sub

        Private Sub Define(ByVal valor As Integer, ByVal status As crEnumTBBotaoStatus)
            Dim b As VBLibrary.VB6Button = Nothing
            If Not botoes.TryGetValue(valor, b) Then Exit Sub
            estado(valor) = status
            b.Visible = (status <> crEnumTBBotaoStatus.TBSTATBOTOCULTO)
            b.Enabled = (status = crEnumTBBotaoStatus.crTBHabilitado)
        End Sub

        ''' <summary>Sets every place of the bar from the mask, one digit (0, 1, 2) per place.</summary>
        Public Sub CR_SetBarra(ByVal mascara As String)
            For i As Integer = 0 To lugaresMascara.Length - 1
                Dim digito As String = If(i < Len(mascara), Mid(mascara, i + 1, 1), "0")
                Define(lugaresMascara(i), CType(Val(digito), crEnumTBBotaoStatus))
            Next
        End Sub

        Public Sub CR_SetBotao(ByVal botao As crEnumTBBotoes, ByVal status As crEnumTBBotaoStatus)
            Define(botao, status)
        End Sub

        ''' <summary>True when the button is shown and enabled.</summary>
        Public Function CR_BotaoAtivo(ByVal botao As crEnumTBBotoes) As Boolean
            Dim s As crEnumTBBotaoStatus
            Return estado.TryGetValue(botao, s) AndAlso s = crEnumTBBotaoStatus.crTBHabilitado
        End Function

        ''' <summary>
        ''' Raises Clicado for the button as a click would, whatever its state: the screens click
        ''' CANCELA and SALVA from code while those are disabled or hidden (e.g. after a delete).
        ''' </summary>
        Public Sub CR_ClicaBotao(ByVal botao As crEnumTBBotoes)
            Dim b As VBLibrary.VB6Button = Nothing
            If botoes.TryGetValue(botao, b) Then RaiseEvent Clicado(b)
        End Sub

        ''' <summary>Shows the buttons' captions, or leaves only their tooltips.</summary>
        Public Sub CR_MostraTitulo(ByVal MostraTituloTBar As Boolean)
            For Each b As VBLibrary.VB6Button In botoes.Values
                b.Text = If(MostraTituloTBar, CStr(b.Tag), "")
            Next
        End Sub

        ''' <summary>VB6 Align (VBRUN.AlignConstants): 0 none, 1 top, 2 bottom, 3 left, 4 right.</summary>
        Public Property Align As Integer
            Get
                Return Array.IndexOf(alinhamentos, Dock)
            End Get
            Set(ByVal value As Integer)
                Dock = alinhamentos(value)
            End Set
        End Property
        Private Shared ReadOnly alinhamentos() As DockStyle = {DockStyle.None, DockStyle.Top, DockStyle.Bottom, DockStyle.Left, DockStyle.Right}

        Public Property AutoRedraw As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace CRToolBar80
    ''' <summary>
    ''' The library's button and state names as globals (a type library's enum members were global
    ''' names in VB6): the few screens that write them bare reach them through the project Import of
    ''' CRToolBar80 (importing the enums themselves would hide Visual Basic's Format).
    ''' </summary>
    Public Module CRToolBar80Globals
        Public Const crInclui As crEnumTBBotoes = crEnumTBBotoes.crInclui, crExclui As crEnumTBBotoes = crEnumTBBotoes.crExclui
        Public Const crEdita As crEnumTBBotoes = crEnumTBBotoes.crEdita, crSaida As crEnumTBBotoes = crEnumTBBotoes.crSaida
        Public Const crExecuta As crEnumTBBotoes = crEnumTBBotoes.crExecuta, crTBCancela As crEnumTBBotoes = crEnumTBBotoes.crTBCancela
        Public Const CR_tbCANCELA As crEnumTBBotoes = crEnumTBBotoes.CR_tbCANCELA, CR_tbEDICAO As crEnumTBBotoes = crEnumTBBotoes.CR_tbEDICAO
        Public Const CR_tbINCLUSAO As crEnumTBBotoes = crEnumTBBotoes.CR_tbINCLUSAO, CR_tbEXCLUSAO As crEnumTBBotoes = crEnumTBBotoes.CR_tbEXCLUSAO
        Public Const crTBIncluiTab As crEnumTBBotoes = crEnumTBBotoes.crTBIncluiTab, crTBExcluiTab As crEnumTBBotoes = crEnumTBBotoes.crTBExcluiTab
        Public Const crTBSalvaTab As crEnumTBBotoes = crEnumTBBotoes.crTBSalvaTab, crTBCancelaTab As crEnumTBBotoes = crEnumTBBotoes.crTBCancelaTab
        Public Const crTBSaiTab As crEnumTBBotoes = crEnumTBBotoes.crTBSaiTab, ENABLE_BTN As crEnumTBBotoes = crEnumTBBotoes.ENABLE_BTN
        Public Const crEstadoBtnEnab As crEnumTBBotaoStatus = crEnumTBBotaoStatus.crEstadoBtnEnab, crEstadoBtnDesab As crEnumTBBotaoStatus = crEnumTBBotaoStatus.crEstadoBtnDesab
        Public Const CR_tbBotaoAtivo As crEnumTBBotaoStatus = crEnumTBBotaoStatus.CR_tbBotaoAtivo, CR_tbBotaoNaoExecutavel As crEnumTBBotaoStatus = crEnumTBBotaoStatus.CR_tbBotaoNaoExecutavel
        Public Const crBotaoHabOff As crEnumTBBotaoStatus = crEnumTBBotaoStatus.crBotaoHabOff, crBotaoInabilitado As crEnumTBBotaoStatus = crEnumTBBotaoStatus.crBotaoInabilitado
        Public Const CR_BOT_BLOQ As crEnumTBBotaoStatus = crEnumTBBotaoStatus.CR_BOT_BLOQ
    End Module
End Namespace

Imports VB = Microsoft.VisualBasic
Imports VB6 = VBLibrary.VB6Methods

''' <summary>
''' Reads, filters and writes rows of SELECAO_RESCISAO, one row per person keyed by rscCodPessoa,
''' and mirrors each column in an mrsc field that callers read and set through properties. The
''' caller first assigns an open ADO connection through BD. It then either opens a cursor with
''' MontaSet and walks it with LeProximo, with each row copied into the fields by sMoveDados, or
''' builds a list of employees with MontaSetSelColet or MontaSetSelColetRescCompl and walks it with
''' LeProximoSelColet, where sMoveDadosSelColet copies only mteNroMatrExterno, mteNomeExtenso,
''' mteUltSituacao and mteCodPessoa. Salva inserts or updates the current field values, Exclui and
''' ExcluiColet delete rows, and BuscaInfFolhaResc and SalvaInfFolhaResc read and write three
''' PESSOA_FUNC columns. All operations share one connection and one recordset, and most report
''' their outcome in Retorno rather than by raising: 0 success, 1 nothing found or end of cursor, 2
''' error, and 15 or 45 from Salva's mode checks.
''' </summary>
Friend Class o77SelecRescisaoNew
    Implements System.IDisposable
    ''' <summary>
    ''' Connection supplied by the caller through BD, and every statement in the class runs on it.
    ''' Dispose closes only the recordset and never this connection, so the connection's lifetime
    ''' stays with whoever assigned it.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Single cursor shared by both walking paths. MontaSet fills it with SELECAO_RESCISAO joined
    ''' to MATRICULA_EXTERNA, for sMoveDados. The two MontaSetSelColet variants fill it with
    ''' MATRICULA_EXTERNA columns only, for sMoveDadosSelColet. The LeProximo variant a caller uses
    ''' must therefore match the MontaSet variant that opened the cursor. Each MontaSet variant
    ''' closes the previous cursor before replacing it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome code read through Retorno. It is 0 after a successful load, save or delete, and 1
    ''' when a query returns no rows or a walk passes the last row. It is 2 after an error handler
    ''' ran, 15 when Salva is asked to insert a person already present, and 45 when Salva is asked
    ''' to update a person who is missing. A method that does not assign it leaves the previous
    ''' value in place.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' Chooses the shape of MontaSet. False restricts the query to the current CodPessoa with no
    ''' ordering, and True enables the competence filters and the ORDER BY. The BD setter forces it
    ''' to True, so the single-person form needs TotalSet assigned after BD.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Database kind handed to the CR77Lib date formatters, so that every date literal embedded in
    ''' the statements is produced for the kind declared through TipoBanco.
    ''' </summary>
    Private mvarTipoBanco As Short

    ''' <summary>
    ''' The mrsc fields from here on mirror the SELECAO_RESCISAO columns of the same name with the
    ''' rsc prefix. sMoveDados fills them from the current row, turning NULL into an empty string or
    ''' zero, and Salva writes them back. Date columns are held as strings. On save they become NULL
    ''' when blank (insert) or when not a valid date (update).
    ''' </summary>
    Private mrscCodPessoa As Integer
    Private mrscInicAvisoPrevio As String
    Private mrscFimAvisoPrevio As String
    ''' <summary>
    ''' Single fields such as this one pass through CR_fFormataValor when loaded, and through CStr
    ''' followed by CR_DesformatVlr when saved, instead of being assigned or concatenated directly.
    ''' </summary>
    Private mrscNroDiasAviso As Single
    Private mrscAvisoIndenizado As Short
    Private mrscDataRescisao As String
    Private mrscDataPagamento As String
    Private mrscTempoServico As Single
    Private mrscAvosFeriasVenc As Single
    Private mrscAvosFeriasProp As Single
    Private mrscAvos13Salario As Single
    ''' <summary>
    ''' Besides being saved, this value filters MontaSet in collective mode: equality when CodPessoa
    ''' is 0, at-least when a person is given. It also filters MontaSetSelColetRescCompl by
    ''' equality. Each row loaded by sMoveDados overwrites it.
    ''' </summary>
    Private mrscCompetRescisao As Integer
    ''' <summary>
    ''' Filled by sMoveDados from rscNroMatrExterno and by sMoveDadosSelColet from
    ''' mteNroMatrExterno. mteNroMatrExterno is also the sort key of every ordered query in the
    ''' class.
    ''' </summary>
    Private mrscNroMatrExterno As Integer
    ''' <summary>
    ''' Branch filter for MontaSet and both SelColet queries, applied only when greater than zero.
    ''' It is also saved and loaded as rscNroFilial, so loading a row changes the filter the next
    ''' MontaSet will use.
    ''' </summary>
    Private mrscNroFilial As Short
    Private mrscDataAdmissao As String
    Private mrscDtInicPerAquisitivo As String
    Private mrscCausaRescisao As String = ""
    Private mrscDiasAteFimContrato As Integer
    Private mrscCausaRscRAIS As String = ""
    Private mrscCausaRscFGTS As String = ""
    Private mrscCausaRscCAGED As String = ""
    Private mrscCodMotivoSaida As String = ""
    Private mrscComplementar As Short
    Private mrscIdRecMesAnt As Short
    ''' <summary>
    ''' Stored in SELECAO_RESCISAO as rscIdRecMesAtu. The similarly named pfuIdRecMesAtu of
    ''' PESSOA_FUNC is handled separately, through PartFolEsp.
    ''' </summary>
    Private mrscIdRecMesAtu As Short
    Private mrscIdRefDissidio As Short
    ''' <summary>
    ''' Selection identifier. When non-empty it filters MontaSet, and it is the key of the delete in
    ''' ExcluiColet. Each row loaded by sMoveDados overwrites it with that row's rscIdSelecao.
    ''' </summary>
    Private mrscIdSelecao As String = ""
    Private mrscReposVaga As Short
    Private mrscDtHomologDissidio As String
    Private mrscCodigoSaque As String = ""

    ''' <summary>
    ''' Filled from mteNomeExtenso by both sMoveDados and sMoveDadosSelColet and exposed read-only.
    ''' No statement in the class writes it back.
    ''' </summary>
    Private mvarNomeExtenso As String = ""
    ''' <summary>
    ''' Grouping code set through CodAgrupMatric. When non-empty it narrows MontaSet and both
    ''' SelColet queries to rows with that mteCodAgrupMatr.
    ''' </summary>
    Private mvarCodAgrupMatr As String = ""

    ''' <summary>
    ''' Comparison selector for the admission-date filter of the SelColet queries: 0 means =, 1
    ''' means &gt;, 2 means &lt;, 3 means &gt;=, 4 means &lt;= and 5 means &lt;&gt;. It takes effect
    ''' only when DtAdmissaoCol has been given a non-empty value.
    ''' </summary>
    Private mvarCondicao As Short
    ''' <summary>
    ''' Date compared with pfuDtInicioContrato by the SelColet queries, set through DtAdmissaoCol.
    ''' It is separate from mrscDataAdmissao, which is the saved rscDataAdmissao column.
    ''' </summary>
    Private mvarDtAdmissao As String
    Private mvarTpContrato As String = ""
    ''' <summary>
    ''' Lotation range bounds. The BETWEEN applies when LotacI is non-empty, and LotacF is then used
    ''' exactly as given, so the two need to be set together.
    ''' </summary>
    Private mvarLotacI As String = ""
    Private mvarLotacF As String = ""
    ''' <summary>
    ''' Cargo range bounds on pffCodCargo. The SelColet queries skip this range only when CargoI is
    ''' exactly "0". Its initial empty value still adds a BETWEEN '' AND '' condition, so a list
    ''' without a cargo filter needs CargoI set to "0".
    ''' </summary>
    Private mvarCargoI As String = ""
    Private mvarCargoF As String = ""
    ''' <summary>
    ''' Set only by sMoveDadosSelColet, from mteUltSituacao. sMoveDados leaves it unchanged.
    ''' </summary>
    Private mvarUltSituacao As String = ""
    ''' <summary>
    ''' Filter on pfuCodGRPS for the SelColet queries, applied whenever it is non-zero.
    ''' </summary>
    Private mvarCodGPS As Short
    ''' <summary>
    ''' When non-empty, the SelColet queries add CAD_AREA_LOTACAO to the FROM list and keep only
    ''' lotations of this area within the company held in CR77Lib.P_EmpLotac.
    ''' </summary>
    Private mvarCodArea As String = ""

    ''' <summary>
    ''' These three values belong to PESSOA_FUNC rather than SELECAO_RESCISAO. PartFolEsp holds
    ''' pfuIdRecMesAtu, and the two dates hold pfuDtIniCalcDesligado and pfuDtFimCalcDesligado.
    ''' BuscaInfFolhaResc loads them and SalvaInfFolhaResc writes them.
    ''' </summary>
    Private mvarPartFolEsp As Short
    Private mvarDtIniCalcDesligado As String
    Private mvarDtFimCalcDesligado As String

    ''' <summary>
    ''' The twelve Short settings of this group are saved with CStr and loaded one-to-one from the
    ''' rsc column with the same suffix, with NULL loading as 0.
    ''' </summary>
    Private mrscForCalcMed13 As Short
    Private mrscForApurBase13 As Short
    Private mrscQtdeMeses13 As Short
    Private mrscMaioresMeses13 As Short
    Private mrscForCalcMedFer As Short
    Private mrscForApurBaseFer As Short
    Private mrscQtdeMesesFer As Short
    Private mrscMaioresMesesFer As Short
    Private mrscForCalcMedAvPrv As Short
    Private mrscForApurBaseAvPrv As Short
    Private mrscQtdeMesesAvPrv As Short
    Private mrscMaioresMesesAvPrv As Short

    ''' <summary>
    ''' Short values with the same save and load rules as the previous group; the insert and the
    ''' update list them in different orders, which is harmless because each is named.
    ''' </summary>
    Private mrscJorSemAfastCumpr As Short
    Private mrscJorSabCumprSemAfast As Short
    Private mrscComprovNovoEmpr As Short
    Private mrscDispCumprAvPrevio As Short
    Private mrscContrTempoParcial As Short
    Private mrscTipoTrabUrbanoRural As Short
    Private mrscSalMesAntPago As Short

    ''' <summary>
    ''' Text codes quoted and escaped with fTextoSql on both insert and update.
    ''' </summary>
    Private mrscCausaRscHomologNet As String = ""
    Private mrscTipoContrTRCT As String = ""

    '-- Alterações eSocial ---------------
    Private mrscESCausaRscESocial As String = ""
    ''' <summary>
    ''' eSocial Short values load NULL as 0, with the exception of mrscESIndCumprAvPrevio. The
    ''' eSocial dates follow the same blank or invalid becomes NULL rules as the other date fields.
    ''' </summary>
    Private mrscESTpAvisoPrevio As Short
    Private mrscESTpAvisoPrevioObs As String = ""
    Private mrscESNrReciboDeslig As String = ""
    Private mrscESDtReciboAviso As String
    Private mrscESNrProcTrabalhista As String = ""
    Private mrscESNrAtestadoObito As String = ""
    Private mrscESDiretorNaoEmpregado As Short
    Private mrscESMotivoCancelamento As Short
    Private mrscESDtCancelamento As String
    Private mrscESMotivoCancelamentoObs As String = ""
    Private mrscESNrInscricaoSucessao As String = ""
    Private mrscESSucessaoObs As String = ""
    Private mrscESDtFimQuarentena As String
    ''' <summary>
    ''' True when the connected database has the column rscESDtFimQuarentena, probed once by the BD
    ''' setter. Only when it is True does Salva add that column to its statements and sMoveDados
    ''' read it. When the column is absent, ESDtFimQuarentena is neither saved nor refreshed from
    ''' rows.
    ''' </summary>
    Private IdCampoQuarentena As Boolean
    ''' <summary>
    ''' Unlike the other Short fields, a NULL in rscESIndCumprAvPrevio loads as 9 rather than 0.
    ''' </summary>
    Private mrscESIndCumprAvPrevio As Short

    Private mvarIdEmprConsig As Short
    '-------------------------------------

    '-- Alterado em 20/01/2010
    Private mrscConsIdConsig As String = ""
    ''' <summary>
    ''' Consignment data consists of an identifier plus four institution and contract pairs: the
    ''' unsuffixed pair, then pairs 1, 2 and 3. Each value is saved as quoted text escaped by
    ''' fTextoSql and loaded with NULL as an empty string.
    ''' </summary>
    Private mrscConsInsConsig As String = ""
    Private mrscConsNrContr As String = ""

    Private mrscConsInsConsig1 As String = ""
    Private mrscConsNrContr1 As String = ""

    Private mrscConsInsConsig2 As String = ""
    Private mrscConsNrContr2 As String = ""

    Private mrscConsInsConsig3 As String = ""
    Private mrscConsNrContr3 As String = ""
    '---------------------------------------

    Public Property ConsInsConsig() As String
        Get
            ConsInsConsig = mrscConsInsConsig
        End Get
        Set(ByVal vNewValue As String)
            mrscConsInsConsig = vNewValue
        End Set
    End Property

    Public Property ConsInsConsig1() As String
        Get
            ConsInsConsig1 = mrscConsInsConsig1
        End Get
        Set(ByVal vNewValue As String)
            mrscConsInsConsig1 = vNewValue
        End Set
    End Property

    Public Property ConsInsConsig2() As String
        Get
            ConsInsConsig2 = mrscConsInsConsig2
        End Get
        Set(ByVal vNewValue As String)
            mrscConsInsConsig2 = vNewValue
        End Set
    End Property

    Public Property ConsInsConsig3() As String
        Get
            ConsInsConsig3 = mrscConsInsConsig3
        End Get
        Set(ByVal vNewValue As String)
            mrscConsInsConsig3 = vNewValue
        End Set
    End Property

    Public Property ConsNrContr() As String
        Get
            ConsNrContr = mrscConsNrContr
        End Get
        Set(ByVal vNewValue As String)
            mrscConsNrContr = vNewValue
        End Set
    End Property

    Public Property ConsNrContr1() As String
        Get
            ConsNrContr1 = mrscConsNrContr1
        End Get
        Set(ByVal vNewValue As String)
            mrscConsNrContr1 = vNewValue
        End Set
    End Property

    Public Property ConsNrContr2() As String
        Get
            ConsNrContr2 = mrscConsNrContr2
        End Get
        Set(ByVal vNewValue As String)
            mrscConsNrContr2 = vNewValue
        End Set
    End Property

    Public Property ConsNrContr3() As String
        Get
            ConsNrContr3 = mrscConsNrContr3
        End Get
        Set(ByVal vNewValue As String)
            mrscConsNrContr3 = vNewValue
        End Set
    End Property

    Public Property ConsIdConsig() As String
        Get
            ConsIdConsig = mrscConsIdConsig
        End Get
        Set(ByVal vNewValue As String)
            mrscConsIdConsig = vNewValue
        End Set
    End Property

    Public Property ESTpAvisoPrevioObs() As String
        Get
            ESTpAvisoPrevioObs = mrscESTpAvisoPrevioObs
        End Get
        Set(ByVal vNewValue As String)
            mrscESTpAvisoPrevioObs = vNewValue
        End Set
    End Property

    Public Property ESNrReciboDeslig() As String
        Get
            ESNrReciboDeslig = mrscESNrReciboDeslig
        End Get
        Set(ByVal vNewValue As String)
            mrscESNrReciboDeslig = vNewValue
        End Set
    End Property

    Public Property ESNrProcTrabalhista() As String
        Get
            ESNrProcTrabalhista = mrscESNrProcTrabalhista
        End Get
        Set(ByVal vNewValue As String)
            mrscESNrProcTrabalhista = vNewValue
        End Set
    End Property

    Public Property ESNrAtestadoObito() As String
        Get
            ESNrAtestadoObito = mrscESNrAtestadoObito
        End Get
        Set(ByVal vNewValue As String)
            mrscESNrAtestadoObito = vNewValue
        End Set
    End Property

    Public Property ESMotivoCancelamentoObs() As String
        Get
            ESMotivoCancelamentoObs = mrscESMotivoCancelamentoObs
        End Get
        Set(ByVal vNewValue As String)
            mrscESMotivoCancelamentoObs = vNewValue
        End Set
    End Property

    Public Property ESNrInscricaoSucessao() As String
        Get
            ESNrInscricaoSucessao = mrscESNrInscricaoSucessao
        End Get
        Set(ByVal vNewValue As String)
            mrscESNrInscricaoSucessao = vNewValue
        End Set
    End Property

    Public Property ESSucessaoObs() As String
        Get
            ESSucessaoObs = mrscESSucessaoObs
        End Get
        Set(ByVal vNewValue As String)
            mrscESSucessaoObs = vNewValue
        End Set
    End Property

    Public Property ForCalcMed13() As Short
        Get
            ForCalcMed13 = mrscForCalcMed13
        End Get
        Set(ByVal vNewValue As Short)
            mrscForCalcMed13 = vNewValue
        End Set
    End Property

    Public Property ForApurBase13() As Short
        Get
            ForApurBase13 = mrscForApurBase13
        End Get
        Set(ByVal vNewValue As Short)
            mrscForApurBase13 = vNewValue
        End Set
    End Property

    Public Property JorSemAfastCumpr() As Short
        Get
            JorSemAfastCumpr = mrscJorSemAfastCumpr
        End Get
        Set(ByVal vNewValue As Short)
            mrscJorSemAfastCumpr = vNewValue
        End Set
    End Property

    Public Property JorSabCumprSemAfast() As Short
        Get
            JorSabCumprSemAfast = mrscJorSabCumprSemAfast
        End Get
        Set(ByVal vNewValue As Short)
            mrscJorSabCumprSemAfast = vNewValue
        End Set
    End Property

    Public Property ComprovNovoEmpr() As Short
        Get
            ComprovNovoEmpr = mrscComprovNovoEmpr
        End Get
        Set(ByVal vNewValue As Short)
            mrscComprovNovoEmpr = vNewValue
        End Set
    End Property

    Public Property DispCumprAvPrevio() As Short
        Get
            DispCumprAvPrevio = mrscDispCumprAvPrevio
        End Get
        Set(ByVal vNewValue As Short)
            mrscDispCumprAvPrevio = vNewValue
        End Set
    End Property

    Public Property ContrTempoParcial() As Short
        Get
            ContrTempoParcial = mrscContrTempoParcial
        End Get
        Set(ByVal vNewValue As Short)
            mrscContrTempoParcial = vNewValue
        End Set
    End Property

    Public Property TipoTrabUrbanoRural() As Short
        Get
            TipoTrabUrbanoRural = mrscTipoTrabUrbanoRural
        End Get
        Set(ByVal vNewValue As Short)
            mrscTipoTrabUrbanoRural = vNewValue
        End Set
    End Property

    Public Property SalMesAntPago() As Short
        Get
            SalMesAntPago = mrscSalMesAntPago
        End Get
        Set(ByVal vNewValue As Short)
            mrscSalMesAntPago = vNewValue
        End Set
    End Property

    Public Property QtdeMeses13() As Short
        Get
            QtdeMeses13 = mrscQtdeMeses13
        End Get
        Set(ByVal vNewValue As Short)
            mrscQtdeMeses13 = vNewValue
        End Set
    End Property

    Public Property MaioresMeses13() As Short
        Get
            MaioresMeses13 = mrscMaioresMeses13
        End Get
        Set(ByVal vNewValue As Short)
            mrscMaioresMeses13 = vNewValue
        End Set
    End Property

    Public Property ForCalcMedFer() As Short
        Get
            ForCalcMedFer = mrscForCalcMedFer
        End Get
        Set(ByVal vNewValue As Short)
            mrscForCalcMedFer = vNewValue
        End Set
    End Property

    Public Property ForApurBaseFer() As Short
        Get
            ForApurBaseFer = mrscForApurBaseFer
        End Get
        Set(ByVal vNewValue As Short)
            mrscForApurBaseFer = vNewValue
        End Set
    End Property

    Public Property QtdeMesesFer() As Short
        Get
            QtdeMesesFer = mrscQtdeMesesFer
        End Get
        Set(ByVal vNewValue As Short)
            mrscQtdeMesesFer = vNewValue
        End Set
    End Property

    Public Property MaioresMesesFer() As Short
        Get
            MaioresMesesFer = mrscMaioresMesesFer
        End Get
        Set(ByVal vNewValue As Short)
            mrscMaioresMesesFer = vNewValue
        End Set
    End Property

    Public Property ForCalcMedAvPrv() As Short
        Get
            ForCalcMedAvPrv = mrscForCalcMedAvPrv
        End Get
        Set(ByVal vNewValue As Short)
            mrscForCalcMedAvPrv = vNewValue
        End Set
    End Property

    Public Property ForApurBaseAvPrv() As Short
        Get
            ForApurBaseAvPrv = mrscForApurBaseAvPrv
        End Get
        Set(ByVal vNewValue As Short)
            mrscForApurBaseAvPrv = vNewValue
        End Set
    End Property

    Public Property QtdeMesesAvPrv() As Short
        Get
            QtdeMesesAvPrv = mrscQtdeMesesAvPrv
        End Get
        Set(ByVal vNewValue As Short)
            mrscQtdeMesesAvPrv = vNewValue
        End Set
    End Property

    Public Property MaioresMesesAvPrv() As Short
        Get
            MaioresMesesAvPrv = mrscMaioresMesesAvPrv
        End Get
        Set(ByVal vNewValue As Short)
            mrscMaioresMesesAvPrv = vNewValue
        End Set
    End Property

    Public Property PartFolEsp() As Short
        Get
            PartFolEsp = mvarPartFolEsp
        End Get
        Set(ByVal vNewValue As Short)
            mvarPartFolEsp = vNewValue
        End Set
    End Property

    Public Property DtIniCalcDesligado() As String
        Get
            DtIniCalcDesligado = mvarDtIniCalcDesligado
        End Get
        Set(ByVal vNewValue As String)
            mvarDtIniCalcDesligado = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Loads the PESSOA_FUNC values of the current CodPessoa into PartFolEsp and the two
    ''' calculation dates. The values are reset first, so a person without a row ends with 0 and
    ''' empty dates. Errors go to CR_TrataErros and the recordset is still closed. This method never
    ''' assigns Retorno, so Retorno cannot be used to tell whether it succeeded.
    ''' </summary>
    Public Sub BuscaInfFolhaResc()
        Dim Sql As String
        Dim ADORec As ADODB.Recordset

        On Error GoTo Err_BuscaInfFolhaResc

        ' Resetting before the query keeps a missing row, or a failing query, from leaving the
        ' previous person's values in place.
        mvarPartFolEsp = 0
        mvarDtIniCalcDesligado = ""
        mvarDtFimCalcDesligado = ""

        Sql = "SELECT pfuIdRecMesAtu,pfuDtIniCalcDesligado, pfuDtFimCalcDesligado "
        mvarPartFolEsp = 0


        Sql = Sql & " FROM PESSOA_FUNC"
        ' CodPessoa is embedded as a bare number, so it has to hold the intended person, normally
        ' from a load or the CodPessoa property, before this call.
        Sql = Sql & " WHERE pfuCodPessoa = " & CStr(mrscCodPessoa)

        ADORec = mvarCn.Execute(Sql, , 0)

        If Not ADORec.EOF Then

            ' Prefixing "0" turns a NULL into "0" and a value such as 1 into "01". Both convert to
            ' the Short field, as 0 and 1 respectively, so no IsDBNull test is needed here.
            mvarPartFolEsp = (0 & ADORec.Fields!pfuIdRecMesAtu.Value)

            ' A NULL date becomes an empty string; a non-NULL value is converted to text by the
            ' assignment to the String field.
            If IsDBNull(ADORec.Fields!pfuDtIniCalcDesligado.Value) Then
                mvarDtIniCalcDesligado = ""
            Else
                mvarDtIniCalcDesligado = ADORec.Fields!pfuDtIniCalcDesligado.Value
            End If
            If IsDBNull(ADORec.Fields!pfuDtFimCalcDesligado.Value) Then
                mvarDtFimCalcDesligado = ""
            Else
                mvarDtFimCalcDesligado = ADORec.Fields!pfuDtFimCalcDesligado.Value
            End If

        End If

Fim_BuscaInfFolhaResc:
        ' Reached both on the normal path and, through Resume, from the error handler. ADORec is
        ' still Nothing when Execute itself failed, hence the check before Close.
        If Not ADORec Is Nothing Then ADORec.Close()
        ADORec = Nothing

        Exit Sub

Err_BuscaInfFolhaResc:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaInfFolhaResc")

        Resume Fim_BuscaInfFolhaResc
    End Sub

    Public Property DtFimCalcDesligado() As String
        Get
            DtFimCalcDesligado = mvarDtFimCalcDesligado
        End Get
        Set(ByVal vNewValue As String)
            mvarDtFimCalcDesligado = vNewValue
        End Set
    End Property

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mrscCodPessoa
        End Get
        Set(ByVal vNewValue As Integer)
            mrscCodPessoa = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Deletes every SELECAO_RESCISAO row carrying the current IdSelecao, whatever person it
    ''' belongs to, so a whole selection is removed in one statement. Retorno is 0 on success and 2
    ''' after the handler.
    ''' </summary>
    Public Sub ExcluiColet()
        Dim Sql As String

        Sql = ""

        On Error GoTo Err_ExcluiColet

        Sql = "DELETE FROM SELECAO_RESCISAO"
        ' fTextoSql doubles single quotes, so an identifier such as a'b is written as 'a''b'
        ' inside the literal.
        Sql = Sql & " WHERE rscIdSelecao='" & fTextoSql(mrscIdSelecao) & "'"
        mvarCn.Execute(Sql, -1)

        mvarRetorno = 0

Fim_ExcluiColet:
        Exit Sub

Err_ExcluiColet:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclusão Coletiva")

        mvarRetorno = 2
        GoTo Fim_ExcluiColet
    End Sub

    Public Property InicAvisoPrevio() As String
        Get
            InicAvisoPrevio = mrscInicAvisoPrevio
        End Get
        Set(ByVal vNewValue As String)
            mrscInicAvisoPrevio = vNewValue
        End Set
    End Property

    Public Property FimAvisoPrevio() As String
        Get
            FimAvisoPrevio = mrscFimAvisoPrevio
        End Get
        Set(ByVal vNewValue As String)
            mrscFimAvisoPrevio = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Advances the cursor opened by MontaSetSelColet or MontaSetSelColetRescCompl and loads the
    ''' next row with sMoveDadosSelColet. Callers loop while Retorno is 0 and stop when it becomes
    ''' 1.
    ''' </summary>
    Public Sub LeProximoSelColet()

        ' Errors in MoveNext or in the EOF test are skipped and never go through CR_TrataErros.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else

            mvarDset.MoveNext()

            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDadosSelColet()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds the list of employees of company pEmp that match the filters set through the
    ''' write-only properties, then positions on the first one. MATRICULA_EXTERNA, PESSOA_FUNC and
    ''' PESSOA_FIS_FUNC are joined on the person code, each optional filter is appended only when
    ''' its property is set, and the result is ordered by mteNroMatrExterno. Retorno is 1 when
    ''' nothing matches; otherwise sMoveDadosSelColet loads the first row.
    ''' </summary>
    Public Sub MontaSetSelColet(ByVal pEmp As String)

        Dim sSql As String

        Dim sFROM As String
        Dim sWHERE As String
        Dim sORDERBY As String

        sSql = ""

        ' Checked before the error handler is installed, so a missing connection is reported with
        ' a message box and Retorno 2 instead of through CR_TrataErros.
        If mvarCn Is Nothing Then
            VB6.MsgBox6("oSelecRescisao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_MontaSet

        ' Closes the cursor left by any earlier MontaSet call, of either kind, before the new
        ' query replaces it.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        ' Only MATRICULA_EXTERNA columns are selected, which is why this cursor is read with
        ' sMoveDadosSelColet and LeProximoSelColet rather than sMoveDados.
        sFROM = "SELECT MATRICULA_EXTERNA.* "
        sFROM = sFROM & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_FIS_FUNC "

        If VB.Trim(mvarCodArea) <> "" Then
            sFROM = sFROM & " ,CAD_AREA_LOTACAO "
        End If

        ' The tables are listed in FROM without JOIN syntax, so these equalities on the person
        ' code are what tie them together. Without them every row of one table would pair with
        ' every row of the others.
        sWHERE = " WHERE mtecodPessoa = pfuCodPessoa"
        sWHERE = sWHERE & " AND mtecodPessoa = pffCodPessoa"
        ' The area filter needs both the extra table in FROM and these three conditions. The FROM
        ' test trims CodArea and this test does not, so both tests should be kept in step when
        ' either changes.
        If mvarCodArea <> "" Then
            sWHERE = sWHERE & " AND CAD_AREA_LOTACAO.CodLotacao = pfuCodLotacao"
            sWHERE = sWHERE & " AND CAD_AREA_LOTACAO.CodEmpresa ='" & fTextoSql(CR77Lib.P_EmpLotac) & "'"
            sWHERE = sWHERE & " AND CAD_AREA_LOTACAO.CodArea = '" & fTextoSql(mvarCodArea) & "'"
        End If
        sWHERE = sWHERE & " AND mteCodEmpresa='" & fTextoSql(pEmp) & "'"

        If mrscNroFilial > 0 Then
            sWHERE = sWHERE & " AND mteNroFilial=" & CStr(mrscNroFilial)
        End If

        If mvarCodAgrupMatr <> "" Then
            sWHERE = sWHERE & " AND mteCodAgrupMatr='" & fTextoSql(mvarCodAgrupMatr) & "'"
        End If

        If mvarDtAdmissao <> "" Then
            sWHERE = sWHERE & " AND pfuDtInicioContrato "
            ' Worked example: with DtAdmissaoCol set and Condicao 3, the clause becomes AND
            ' pfuDtInicioContrato >= followed by the literal from CR_FormatData. A Condicao
            ' outside 0 to 5 appends no operator, the statement then fails at Execute, and the
            ' handler sets Retorno to 2.
            Select Case mvarCondicao
                Case 0
                    sWHERE = sWHERE & " = "
                Case 1
                    sWHERE = sWHERE & " > "
                Case 2
                    sWHERE = sWHERE & " < "
                Case 3
                    sWHERE = sWHERE & " >= "
                Case 4
                    sWHERE = sWHERE & " <= "
                Case 5
                    sWHERE = sWHERE & " <> "
            End Select
            sWHERE = sWHERE & CR77Lib.oLib.CR_FormatData(mvarDtAdmissao, mvarTipoBanco)
        End If

        If mvarTpContrato <> "" Then
            sWHERE = sWHERE & " AND pfuTipoContrato = '" & fTextoSql(mvarTpContrato) & "'"
        End If

        If mvarLotacI <> "" Then
            sWHERE = sWHERE & " AND pfuCodLotacao BETWEEN '" & fTextoSql(mvarLotacI) & "' AND '" & fTextoSql(mvarLotacF) & "'"
        End If

        ' The range is skipped only for CargoI equal to "0"; any other value, including empty,
        ' adds the BETWEEN with CargoF as the upper bound.
        If mvarCargoI <> "0" Then
            sWHERE = sWHERE & " AND pffCodCargo BETWEEN '" & fTextoSql(mvarCargoI) & "' AND '" & fTextoSql(mvarCargoF) & "'"
        End If

        If mvarCodGPS <> 0 Then
            sWHERE = sWHERE & " AND pfuCodGRPS = " & CStr(mvarCodGPS)
        End If

        sWHERE = sWHERE & " AND mteCandidato=0"
        'excluir FUNCIONÁRIOS DEMITIDOS ANTERIORMENTE 
        sWHERE = sWHERE & " AND mteUltSituacao<>'3'"

        ' Ordering by registration number gives LeProximoSelColet a stable sequence for the list.
        sORDERBY = " ORDER BY mteNroMatrExterno ASC"

        sSql = sFROM & sWHERE & sORDERBY


        mvarDset = mvarCn.Execute(sSql, , 0)

        ' An empty result sets only Retorno to 1 and leaves every field with the values of the
        ' last loaded row.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Loads the first row, which also sets Retorno to 0 on success.
        sMoveDadosSelColet()
        Exit Sub

Err_MontaSet:
        ' Any failure while closing, building or executing lands here. It is reported through
        ' CR_TrataErros, Retorno becomes 2, and no row is loaded.
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetSelColet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Uses the same filter building as MontaSetSelColet, but SELECAO_RESCISAO is also joined, so
    ''' only people with a rescission row of competence CompetRescisao and a non-NULL pffDtRescisao
    ''' appear. Unlike MontaSetSelColet, it does not exclude mteUltSituacao '3'. A person with
    ''' several rescission rows of that competence appears once per row, because each joined row
    ''' yields one result row.
    ''' </summary>
    Public Sub MontaSetSelColetRescCompl(ByVal pEmp As String)

        Dim sSql As String

        Dim sFROM As String
        Dim sWHERE As String
        Dim sORDERBY As String

        sSql = ""

        If mvarCn Is Nothing Then
            VB6.MsgBox6("oSelecRescisao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_MontaSetColetRescCompl

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        sFROM = "SELECT MATRICULA_EXTERNA.* "
        sFROM = sFROM & " FROM MATRICULA_EXTERNA, PESSOA_FUNC, PESSOA_FIS_FUNC, SELECAO_RESCISAO"

        If VB.Trim(mvarCodArea) <> "" Then
            sFROM = sFROM & " ,CAD_AREA_LOTACAO "
        End If

        sWHERE = " WHERE mtecodPessoa = pfuCodPessoa"
        sWHERE = sWHERE & " AND mtecodPessoa = pffCodPessoa"
        ' This equality ties SELECAO_RESCISAO to the person. Without it, every employee would pair
        ' with every rescission row.
        sWHERE = sWHERE & " AND mteCodPessoa=rscCodPessoa"
        If mvarCodArea <> "" Then
            sWHERE = sWHERE & " AND CAD_AREA_LOTACAO.CodLotacao = pfuCodLotacao"
            sWHERE = sWHERE & " AND CAD_AREA_LOTACAO.CodEmpresa ='" & fTextoSql(CR77Lib.P_EmpLotac) & "'"
            sWHERE = sWHERE & " AND CAD_AREA_LOTACAO.CodArea = '" & fTextoSql(mvarCodArea) & "'"
        End If
        sWHERE = sWHERE & " AND mteCodEmpresa='" & fTextoSql(pEmp) & "'"

        If mrscNroFilial > 0 Then
            sWHERE = sWHERE & " AND mteNroFilial=" & CStr(mrscNroFilial)
        End If

        If mvarCodAgrupMatr <> "" Then
            sWHERE = sWHERE & " AND mteCodAgrupMatr='" & fTextoSql(mvarCodAgrupMatr) & "'"
        End If

        If mvarDtAdmissao <> "" Then
            sWHERE = sWHERE & " AND pfuDtInicioContrato "
            Select Case mvarCondicao
                Case 0
                    sWHERE = sWHERE & " = "
                Case 1
                    sWHERE = sWHERE & " > "
                Case 2
                    sWHERE = sWHERE & " < "
                Case 3
                    sWHERE = sWHERE & " >= "
                Case 4
                    sWHERE = sWHERE & " <= "
                Case 5
                    sWHERE = sWHERE & " <> "
            End Select
            sWHERE = sWHERE & CR77Lib.oLib.CR_FormatData(mvarDtAdmissao, mvarTipoBanco)
        End If

        If mvarTpContrato <> "" Then
            sWHERE = sWHERE & " AND pfuTipoContrato = '" & fTextoSql(mvarTpContrato) & "'"
        End If

        If mvarLotacI <> "" Then
            sWHERE = sWHERE & " AND pfuCodLotacao BETWEEN '" & fTextoSql(mvarLotacI) & "' AND '" & fTextoSql(mvarLotacF) & "'"
        End If

        ' Same cargo rule as in MontaSetSelColet: only CargoI "0" suppresses the range.
        If mvarCargoI <> "0" Then
            sWHERE = sWHERE & " AND pffCodCargo BETWEEN '" & fTextoSql(mvarCargoI) & "' AND '" & fTextoSql(mvarCargoF) & "'"
        End If

        If mvarCodGPS <> 0 Then
            sWHERE = sWHERE & " AND pfuCodGRPS = " & CStr(mvarCodGPS)
        End If

        sWHERE = sWHERE & " AND mteCandidato=0"

        'Incluso cláusula where p/ filtrar pela competência, pois podem haver mais de um rescisório
        'com a mesma matriricula no grid.
        sWHERE = sWHERE & " AND rscCompetRescisao = " & mrscCompetRescisao

        'Limitar SelColet de Recis.Compl. apenas para quem possui data de rescisão.
        'quando apuração de rescisão é processada, não é registrada a data de demissão.
        sWHERE = sWHERE & " AND Not pffDtRescisao Is Null"

        sORDERBY = " ORDER BY mteNroMatrExterno ASC"

        sSql = sFROM & sWHERE & sORDERBY


        ' Only MATRICULA_EXTERNA columns come back here as well, so this list is also walked with
        ' LeProximoSelColet.
        mvarDset = mvarCn.Execute(sSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDadosSelColet()
        Exit Sub

Err_MontaSetColetRescCompl:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSetSelColet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    Public Property NroDiasAviso() As Single
        Get
            NroDiasAviso = mrscNroDiasAviso
        End Get
        Set(ByVal vNewValue As Single)
            mrscNroDiasAviso = vNewValue
        End Set
    End Property

    Public Property ESTpAvisoPrevio() As Short
        Get
            ESTpAvisoPrevio = mrscESTpAvisoPrevio
        End Get
        Set(ByVal vNewValue As Short)
            mrscESTpAvisoPrevio = vNewValue
        End Set
    End Property

    Public Property ESMotivoCancelamento() As Short
        Get
            ESMotivoCancelamento = mrscESMotivoCancelamento
        End Get
        Set(ByVal vNewValue As Short)
            mrscESMotivoCancelamento = vNewValue
        End Set
    End Property

    Public Property ESDiretorNaoEmpregado() As Short
        Get
            ESDiretorNaoEmpregado = mrscESDiretorNaoEmpregado
        End Get
        Set(ByVal vNewValue As Short)
            mrscESDiretorNaoEmpregado = vNewValue
        End Set
    End Property

    Public WriteOnly Property CargoI() As String
        Set(ByVal vNewValue As String)
            mvarCargoI = vNewValue
        End Set
    End Property

    Public WriteOnly Property CargoF() As String
        Set(ByVal vNewValue As String)
            mvarCargoF = vNewValue
        End Set
    End Property

    Public WriteOnly Property Condicao() As Short
        Set(ByVal vNewValue As Short)
            mvarCondicao = vNewValue
        End Set
    End Property

    Public Property AvisoIndenizado() As Short
        Get
            AvisoIndenizado = mrscAvisoIndenizado
        End Get
        Set(ByVal vNewValue As Short)
            mrscAvisoIndenizado = vNewValue
        End Set
    End Property

    Public Property ESindCumprAvPrevio() As Short
        Get
            ESindCumprAvPrevio = mrscESIndCumprAvPrevio
        End Get
        Set(ByVal vNewValue As Short)
            mrscESIndCumprAvPrevio = vNewValue
        End Set
    End Property

    Public Property CodGPS() As Short
        Get
            CodGPS = mvarCodGPS
        End Get
        Set(ByVal vNewValue As Short)
            mvarCodGPS = vNewValue
        End Set
    End Property

    Public Property ReposVaga() As Short
        Get
            ReposVaga = mrscReposVaga
        End Get
        Set(ByVal vNewValue As Short)
            mrscReposVaga = vNewValue
        End Set
    End Property

    Public Property DataRescisao() As String
        Get
            DataRescisao = mrscDataRescisao
        End Get
        Set(ByVal vNewValue As String)
            mrscDataRescisao = vNewValue
        End Set
    End Property

    Public Property DataPagamento() As String
        Get
            DataPagamento = mrscDataPagamento
        End Get
        Set(ByVal vNewValue As String)
            mrscDataPagamento = vNewValue
        End Set
    End Property

    Public Property ESDtReciboAviso() As String
        Get
            ESDtReciboAviso = mrscESDtReciboAviso
        End Get
        Set(ByVal vNewValue As String)
            mrscESDtReciboAviso = vNewValue
        End Set
    End Property

    Public Property ESDtFimQuarentena() As String
        Get
            ESDtFimQuarentena = mrscESDtFimQuarentena
        End Get
        Set(ByVal vNewValue As String)
            mrscESDtFimQuarentena = vNewValue
        End Set
    End Property

    Public Property ESDtCancelamento() As String
        Get
            ESDtCancelamento = mrscESDtCancelamento
        End Get
        Set(ByVal vNewValue As String)
            mrscESDtCancelamento = vNewValue
        End Set
    End Property

    Public Property CodArea() As String
        Get
            CodArea = mvarCodArea
        End Get
        Set(ByVal vNewValue As String)
            mvarCodArea = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Copies the four MATRICULA_EXTERNA values the list needs (mteNroMatrExterno, mteNomeExtenso,
    ''' mteUltSituacao and mteCodPessoa) from the current row, with NULL becoming 0 or an empty
    ''' string. All other fields keep their previous values. Retorno is 0 on success, 1 with no
    ''' cursor or at the end, and 2 when a column read fails.
    ''' </summary>
    Private Sub sMoveDadosSelColet()

        On Error GoTo Err_MoveDadosSelColet

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields!mteNroMatrExterno.Value) Then
            mrscNroMatrExterno = 0
        Else
            mrscNroMatrExterno = mvarDset.Fields!mteNroMatrExterno.Value
        End If

        If IsDBNull(mvarDset.Fields!mteNomeExtenso.Value) Then
            mvarNomeExtenso = ""
        Else
            mvarNomeExtenso = mvarDset.Fields!mteNomeExtenso.Value
        End If

        If IsDBNull(mvarDset.Fields!mteUltSituacao.Value) Then
            mvarUltSituacao = ""
        Else
            mvarUltSituacao = mvarDset.Fields!mteUltSituacao.Value
        End If

        If IsDBNull(mvarDset.Fields!mteCodPessoa.Value) Then
            mrscCodPessoa = 0
        Else
            ' Setting CodPessoa lets the caller follow each listed employee with Salva, Exclui or
            ' BuscaInfFolhaResc for that person.
            mrscCodPessoa = mvarDset.Fields!mteCodPessoa.Value
        End If
        mvarRetorno = 0

Fim_MoveDadosSelColet:
        Exit Sub

Err_MoveDadosSelColet:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDadosSelColet")

        mvarRetorno = 2
        GoTo Fim_MoveDadosSelColet
    End Sub

    Public Property TempoServico() As Single
        Get
            TempoServico = mrscTempoServico
        End Get
        Set(ByVal vNewValue As Single)
            mrscTempoServico = vNewValue
        End Set
    End Property

    Public Property AvosFeriasVenc() As Single
        Get
            AvosFeriasVenc = mrscAvosFeriasVenc
        End Get
        Set(ByVal vNewValue As Single)
            mrscAvosFeriasVenc = vNewValue
        End Set
    End Property

    Public Property AvosFeriasProp() As Single
        Get
            AvosFeriasProp = mrscAvosFeriasProp
        End Get
        Set(ByVal vNewValue As Single)
            mrscAvosFeriasProp = vNewValue
        End Set
    End Property

    Public Property Avos13Salario() As Single
        Get
            Avos13Salario = mrscAvos13Salario
        End Get
        Set(ByVal vNewValue As Single)
            mrscAvos13Salario = vNewValue
        End Set
    End Property

    Public Property CompetRescisao() As Integer
        Get
            CompetRescisao = mrscCompetRescisao
        End Get
        Set(ByVal vNewValue As Integer)
            mrscCompetRescisao = vNewValue
        End Set
    End Property

    Public Property NroMatrExterno() As Integer
        Get
            NroMatrExterno = mrscNroMatrExterno
        End Get
        Set(ByVal vNewValue As Integer)
            mrscNroMatrExterno = vNewValue
        End Set
    End Property

    Public Property NroFilial() As Short
        Get
            NroFilial = mrscNroFilial
        End Get
        Set(ByVal vNewValue As Short)
            mrscNroFilial = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Feeds the admission-date filter of the SelColet queries only; the saved admission date is
    ''' set through DataAdmissao.
    ''' </summary>
    Public WriteOnly Property DtAdmissaoCol() As String
        Set(ByVal vNewValue As String)
            mvarDtAdmissao = vNewValue
        End Set
    End Property

    Public Property DataAdmissao() As String
        Get
            DataAdmissao = mrscDataAdmissao
        End Get
        Set(ByVal vNewValue As String)
            mrscDataAdmissao = vNewValue
        End Set
    End Property

    Public Property DtHomologDissidio() As String
        Get
            DtHomologDissidio = mrscDtHomologDissidio
        End Get
        Set(ByVal vNewValue As String)
            mrscDtHomologDissidio = vNewValue
        End Set
    End Property

    Public Property DtInicPerAquisitivo() As String
        Get
            DtInicPerAquisitivo = mrscDtInicPerAquisitivo
        End Get
        Set(ByVal vNewValue As String)
            mrscDtInicPerAquisitivo = vNewValue
        End Set
    End Property

    Public WriteOnly Property TpContrato() As String
        Set(ByVal vNewValue As String)
            mvarTpContrato = vNewValue
        End Set
    End Property

    Public WriteOnly Property LotacI() As String
        Set(ByVal vNewValue As String)
            mvarLotacI = vNewValue
        End Set
    End Property

    Public WriteOnly Property LotacF() As String
        Set(ByVal vNewValue As String)
            mvarLotacF = vNewValue
        End Set
    End Property

    Public Property CausaRescisao() As String
        Get
            CausaRescisao = mrscCausaRescisao
        End Get
        Set(ByVal vNewValue As String)
            mrscCausaRescisao = vNewValue
        End Set
    End Property

    Public Property TipoContrTRCT() As String
        Get
            TipoContrTRCT = mrscTipoContrTRCT
        End Get
        Set(ByVal vNewValue As String)
            mrscTipoContrTRCT = vNewValue
        End Set
    End Property

    Public Property CodigoSaque() As String
        Get
            CodigoSaque = mrscCodigoSaque
        End Get
        Set(ByVal vNewValue As String)
            mrscCodigoSaque = vNewValue
        End Set
    End Property

    Public Property IdSelecao() As String
        Get
            IdSelecao = mrscIdSelecao
        End Get
        Set(ByVal vNewValue As String)
            mrscIdSelecao = vNewValue
        End Set
    End Property

    Public ReadOnly Property UltSituacao() As String
        Get
            UltSituacao = mvarUltSituacao
        End Get
    End Property

    Public Property DiasAteFimContrato() As Integer
        Get
            DiasAteFimContrato = mrscDiasAteFimContrato
        End Get
        Set(ByVal vNewValue As Integer)
            mrscDiasAteFimContrato = vNewValue
        End Set
    End Property

    Public Property CausaRscRAIS() As String
        Get
            CausaRscRAIS = mrscCausaRscRAIS
        End Get
        Set(ByVal vNewValue As String)
            mrscCausaRscRAIS = vNewValue
        End Set
    End Property

    Public Property CausaRscFGTS() As String
        Get
            CausaRscFGTS = mrscCausaRscFGTS
        End Get
        Set(ByVal vNewValue As String)
            mrscCausaRscFGTS = vNewValue
        End Set
    End Property

    Public Property CausaRscCAGED() As String
        Get
            CausaRscCAGED = mrscCausaRscCAGED
        End Get
        Set(ByVal vNewValue As String)
            mrscCausaRscCAGED = vNewValue
        End Set
    End Property

    Public Property CausaRscHomologNet() As String
        Get
            CausaRscHomologNet = mrscCausaRscHomologNet
        End Get
        Set(ByVal vNewValue As String)
            mrscCausaRscHomologNet = vNewValue
        End Set
    End Property

    Public Property ESCausaRscESocial() As String
        Get
            ESCausaRscESocial = mrscESCausaRscESocial
        End Get
        Set(ByVal vNewValue As String)
            mrscESCausaRscESocial = vNewValue
        End Set
    End Property

    Public Property CodMotivoSaida() As String
        Get
            CodMotivoSaida = mrscCodMotivoSaida
        End Get
        Set(ByVal vNewValue As String)
            mrscCodMotivoSaida = vNewValue
        End Set
    End Property

    Public Property Complementar() As Short
        Get
            Complementar = mrscComplementar
        End Get
        Set(ByVal vNewValue As Short)
            mrscComplementar = vNewValue
        End Set
    End Property

    Public Property IdRecMesAnt() As Short
        Get
            IdRecMesAnt = mrscIdRecMesAnt
        End Get
        Set(ByVal vNewValue As Short)
            mrscIdRecMesAnt = vNewValue
        End Set
    End Property

    Public Property IdEmprConsig() As Short
        Get
            IdEmprConsig = mvarIdEmprConsig
        End Get
        Set(ByVal vNewValue As Short)
            mvarIdEmprConsig = vNewValue
        End Set
    End Property

    Public Property IdRecMesAtu() As Short
        Get
            IdRecMesAtu = mrscIdRecMesAtu
        End Get
        Set(ByVal vNewValue As Short)
            mrscIdRecMesAtu = vNewValue
        End Set
    End Property

    Public Property IdRefDissidio() As Short
        Get
            IdRefDissidio = mrscIdRefDissidio
        End Get
        Set(ByVal vNewValue As Short)
            mrscIdRefDissidio = vNewValue
        End Set
    End Property

    Public ReadOnly Property NomeExtenso() As String
        Get
            NomeExtenso = mvarNomeExtenso
        End Get
    End Property

    Public WriteOnly Property CodAgrupMatric() As String
        Set(ByVal vNewValue As String)
            mvarCodAgrupMatr = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Setting it stores the connection and switches MontaSet to collective mode by forcing
    ''' TotalSet to True. It also probes whether SELECAO_RESCISAO has rscESDtFimQuarentena. It
    ''' therefore has to be assigned before any load or save, and assigned again if the table's
    ''' columns may have changed.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vNewValue As ADODB.Connection)
            mvarCn = vNewValue

            ' Assigning a connection always selects the collective form of MontaSet; TotalSet set
            ' to False afterwards gives the single-person form.
            mvarTotalSet = True


            ' The probe takes only the table and column names; which connection it consults is
            ' decided inside CR77Lib.
            If Not (CR77Lib.oModObj.CR_f77ExisteColunaTabela("SELECAO_RESCISAO", "rscESDtFimQuarentena")) Then
                IdCampoQuarentena = False
            Else
                IdCampoQuarentena = True
            End If

        End Set
    End Property
    ''' <summary>
    ''' Read after each call to learn its outcome; the codes are listed on mvarRetorno.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    ''' <summary>
    ''' Needs to be assigned after BD, because assigning BD resets it to True.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal vNewValue As Boolean)
            mvarTotalSet = vNewValue
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal vNewValue As Short)
            mvarTipoBanco = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Opens the SELECAO_RESCISAO cursor for company pEmp, joined to MATRICULA_EXTERNA on the
    ''' person code. Rows are filtered by grouping, selection and branch when set, and by the person
    ''' and competence rule that depends on TotalSet. The first row is loaded with sMoveDados and
    ''' the rest are walked with LeProximo. Retorno is 1 for an empty result and 2 on error.
    ''' </summary>
    Public Sub MontaSet(ByVal pEmp As String)
        Dim sSql As String

        sSql = ""
        If mvarCn Is Nothing Then
            VB6.MsgBox6("oSelecRescisao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Err_MontaSet
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        ' SELECT * returns the columns of both tables; sMoveDados reads the rsc columns and
        ' mteNomeExtenso by name.
        sSql = "SELECT * FROM SELECAO_RESCISAO, MATRICULA_EXTERNA "
        sSql = sSql & " WHERE mteCodEmpresa='" & fTextoSql(pEmp) & "'"
        If mvarCodAgrupMatr <> "" Then
            sSql = sSql & " AND mteCodAgrupMatr='" & fTextoSql(mvarCodAgrupMatr) & "'"
        End If

        ' An empty IdSelecao adds no selection condition, so rows of every selection are included.
        If mrscIdSelecao <> "" Then
            sSql = sSql & " AND rscIdSelecao='" & fTextoSql(mrscIdSelecao) & "'"
        End If

        sSql = sSql & " AND mteCandidato=0"

        If mrscNroFilial > 0 Then
            sSql = sSql & " AND mteNroFilial=" & CStr(mrscNroFilial)
        End If

        sSql = sSql & " AND mteCodPessoa=rscCodPessoa"

        ' Worked cases: with TotalSet False and CodPessoa 7, only person 7's rows come back, in
        ' any competence and unordered. With TotalSet True and CodPessoa 7, person 7's rows come
        ' back where rscCompetRescisao is at least CompetRescisao. With TotalSet True and
        ' CodPessoa 0, every person's rows come back for exactly CompetRescisao.
        If Not mvarTotalSet Then
            sSql = sSql & " AND rscCodPessoa=" & CStr(mrscCodPessoa)
        Else
            If mrscCodPessoa > 0 Then
                sSql = sSql & " AND rscCodPessoa=" & CStr(mrscCodPessoa)
                sSql = sSql & " AND rscCompetRescisao >= " & mrscCompetRescisao
            Else
                sSql = sSql & " AND rscCompetRescisao = " & mrscCompetRescisao
            End If

            ' Ordering is only added in collective mode; the single-person form has no ORDER BY.
            sSql = sSql & " ORDER BY mteNroMatrExterno ASC"
        End If

        mvarDset = mvarCn.Execute(sSql, , 0)

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Loads the first row, which overwrites CodPessoa, IdSelecao, NroFilial and CompetRescisao
        ' with that row's values.
        sMoveDados()

        Exit Sub

Err_MontaSet:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes the current field values for CodPessoa into SELECAO_RESCISAO. pModo 1 inserts and any
    ''' other value updates, after a lookup that rejects an insert over an existing person (Retorno
    ''' 15) or an update of a missing one (Retorno 45). Success sets Retorno to 0 and any error sets
    ''' it to 2. The lookup recordset is closed on every path.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim sSql As String
        Dim AdoRs As ADODB.Recordset
        Dim mModo As Short

        sSql = ""

        On Error GoTo Err_PadraoSalva

        ' Existence is checked by person code alone, not by competence or selection, and the
        ' UPDATE below is keyed the same way.
        sSql = "SELECT * FROM SELECAO_RESCISAO"
        sSql = sSql & " WHERE "
        sSql = sSql & " rscCodPessoa = " & CStr(mrscCodPessoa)

        AdoRs = mvarCn.Execute(sSql, , 0)

        ' Decision table: no row with pModo 1 inserts, no row with any other pModo gives 45, an
        ' existing row with pModo 1 gives 15, and an existing row with any other pModo updates.
        If AdoRs.EOF Then
            If pModo = 1 Then
                mModo = 1
            Else
                mvarRetorno = 45
                ' Jumps to the cleanup label rather than exiting, so the lookup recordset is still
                ' closed.
                GoTo Fim_PadraoSalva
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Fim_PadraoSalva
            Else
                mModo = 0
            End If
        End If

        If mModo = 1 Then

            ' The column list and the VALUES list are built in parallel and must keep the same
            ' order and count. A new column needs a value at the matching position in both lists,
            ' including inside the IdCampoQuarentena branch.
            sSql = "INSERT INTO SELECAO_RESCISAO("

            sSql = sSql & " rscCodPessoa,"
            sSql = sSql & " rscInicAvisoPrevio,"
            sSql = sSql & " rscFimAvisoPrevio,"
            sSql = sSql & " rscNroDiasAviso,"
            sSql = sSql & " rscAvisoIndenizado,"
            sSql = sSql & " rscDataRescisao,"
            sSql = sSql & " rscDataPagamento,"
            sSql = sSql & " rscTempoServico,"
            sSql = sSql & " rscAvosFeriasVenc,"
            sSql = sSql & " rscAvosFeriasProp,"
            sSql = sSql & " rscAvos13Salario,"
            sSql = sSql & " rscCompetRescisao,"
            sSql = sSql & " rscNroMatrExterno,"
            sSql = sSql & " rscNroFilial,"
            sSql = sSql & " rscDataAdmissao,"
            sSql = sSql & " rscDtInicPerAquisitivo,"
            sSql = sSql & " rscCausaRescisao,"
            sSql = sSql & " rscDiasAteFimContrato,"
            sSql = sSql & " rscCausaRscRAIS,"
            sSql = sSql & " rscCausaRscFGTS,"
            sSql = sSql & " rscCausaRscCAGED,"
            sSql = sSql & " rscCodMotivoSaida,"
            sSql = sSql & " rscComplementar,"
            sSql = sSql & " rscIdRecMesAnt,"
            sSql = sSql & " rscIdRecMesAtu,"
            sSql = sSql & " rscIdRefDissidio,"
            sSql = sSql & " rscIdSelecao, rscReposVaga, rscDtHomologDissidio, rscCodigoSaque,"

            sSql = sSql & " rscForCalcMed13, rscForApurBase13, rscQtdeMeses13, rscMaioresMeses13,"
            sSql = sSql & " rscForCalcMedFer, rscForApurBaseFer, rscQtdeMesesFer, rscMaioresMesesFer,"
            sSql = sSql & " rscForCalcMedAvPrv, rscForApurBaseAvPrv, rscQtdeMesesAvPrv, rscMaioresMesesAvPrv,"

            'Campos inseridos a partir da versão 3.0.3 
            sSql = sSql & " rscJorSemAfastCumpr, rscJorSabCumprSemAfast, rscComprovNovoEmpr,"
            sSql = sSql & " rscDispCumprAvPrevio, rscContrTempoParcial, rscTipoTrabUrbanoRural,"
            sSql = sSql & " rscSalMesAntPago, rscCausaRscHomologNet, rscTipoContrTRCT,"

            sSql = sSql & " rscESCausaRscESocial,"
            sSql = sSql & " rscESTpAvisoPrevio,"
            sSql = sSql & " rscESTpAvisoPrevioObs,"
            sSql = sSql & " rscESNrReciboDeslig,"
            sSql = sSql & " rscESDtReciboAviso,"
            sSql = sSql & " rscESNrProcTrabalhista,"
            sSql = sSql & " rscESNrAtestadoObito,"
            sSql = sSql & " rscESDiretorNaoEmpregado,"
            sSql = sSql & " rscESMotivoCancelamento,"
            sSql = sSql & " rscESDtCancelamento,"
            sSql = sSql & " rscESMotivoCancelamentoObs,"
            sSql = sSql & " rscESNrInscricaoSucessao,"
            ' rscESDtFimQuarentena is listed only when the BD probe found it, so the insert stays
            ' valid on databases without that column.
            If Not IdCampoQuarentena Then
                sSql = sSql & " rscESSucessaoObs,"
            Else
                sSql = sSql & " rscESSucessaoObs, rscESDtFimQuarentena,"
            End If
            sSql = sSql & " rscESIndCumprAvPrevio"
            ' These consignment columns come after the last eSocial column, and each value below
            ' supplies its own leading comma to match.
            sSql = sSql & ",rscConsIdConsig, rscConsInsConsig, rscConsNrContr" 'Consignado - Rescisão
            sSql = sSql & ", rscConsInsConsig1, rscConsNrContr1" 'Consignado - Rescisão
            sSql = sSql & ", rscConsInsConsig2, rscConsNrContr2" 'Consignado - Rescisão
            sSql = sSql & ", rscConsInsConsig3, rscConsNrContr3" 'Consignado - Rescisão
            sSql = sSql & ")"

            sSql = sSql & " VALUES ("

            sSql = sSql & CStr(mrscCodPessoa) & ","
            ' In the insert, a date is NULL only when blank after Trim; any other text goes to
            ' CR_FormatDataEdit unchanged. The update branch applies IsDate6 instead.
            If VB.Trim(mrscInicAvisoPrevio) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscInicAvisoPrevio, mvarTipoBanco, "") & ","
            End If
            If VB.Trim(mrscFimAvisoPrevio) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscFimAvisoPrevio, mvarTipoBanco, "") & ","
            End If
            ' Single values are converted with CStr and passed through CR_DesformatVlr before
            ' being embedded unquoted.
            sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscNroDiasAviso)) & ","
            sSql = sSql & CStr(mrscAvisoIndenizado) & ","
            If VB.Trim(mrscDataRescisao) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscDataRescisao, mvarTipoBanco, "") & ","
            End If
            If VB.Trim(mrscDataPagamento) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscDataPagamento, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscTempoServico)) & ","
            sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscAvosFeriasVenc)) & ","
            sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscAvosFeriasProp)) & ","
            sSql = sSql & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscAvos13Salario)) & ","
            sSql = sSql & CStr(mrscCompetRescisao) & ","
            sSql = sSql & CStr(mrscNroMatrExterno) & ","
            sSql = sSql & CStr(mrscNroFilial) & ","
            If VB.Trim(mrscDataAdmissao) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscDataAdmissao, mvarTipoBanco, "") & ","
            End If
            If VB.Trim(mrscDtInicPerAquisitivo) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscDtInicPerAquisitivo, mvarTipoBanco, "") & ","
            End If
            ' Text columns are quoted and escaped with fTextoSql; for example, the value a'b is
            ' written as 'a''b'.
            sSql = sSql & "'" & fTextoSql(mrscCausaRescisao) & "',"
            sSql = sSql & CStr(mrscDiasAteFimContrato) & ","
            sSql = sSql & "'" & fTextoSql(mrscCausaRscRAIS) & "',"
            sSql = sSql & "'" & fTextoSql(mrscCausaRscFGTS) & "',"
            sSql = sSql & "'" & fTextoSql(mrscCausaRscCAGED) & "',"
            sSql = sSql & "'" & fTextoSql(mrscCodMotivoSaida) & "',"
            sSql = sSql & CStr(mrscComplementar) & ","
            sSql = sSql & CStr(mrscIdRecMesAnt) & ","
            sSql = sSql & CStr(mrscIdRecMesAtu) & ","
            sSql = sSql & CStr(mrscIdRefDissidio) & ","
            ' IdSelecao, ESTpAvisoPrevioObs and ESSucessaoObs go through CR_fCheckTexto instead of
            ' fTextoSql, in both the insert and the update.
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mrscIdSelecao) & "',"
            sSql = sSql & CStr(mrscReposVaga) & ","

            If VB.Trim(mrscDtHomologDissidio) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscDtHomologDissidio, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "'" & fTextoSql(mrscCodigoSaque) & "',"

            '@@@@@@ Alterações a partir da versão 3.01 @@@@@@
            sSql = sSql & CStr(mrscForCalcMed13) & ","
            sSql = sSql & CStr(mrscForApurBase13) & ","
            sSql = sSql & CStr(mrscQtdeMeses13) & ","
            sSql = sSql & CStr(mrscMaioresMeses13) & ","
            sSql = sSql & CStr(mrscForCalcMedFer) & ","
            sSql = sSql & CStr(mrscForApurBaseFer) & ","
            sSql = sSql & CStr(mrscQtdeMesesFer) & ","
            sSql = sSql & CStr(mrscMaioresMesesFer) & ","
            sSql = sSql & CStr(mrscForCalcMedAvPrv) & ","
            sSql = sSql & CStr(mrscForApurBaseAvPrv) & ","
            sSql = sSql & CStr(mrscQtdeMesesAvPrv) & ","
            sSql = sSql & CStr(mrscMaioresMesesAvPrv) & ","
            '@@@@@@ Alterações a partir da versão 3.0.3 @@@@@@
            sSql = sSql & CStr(mrscJorSemAfastCumpr) & ","
            sSql = sSql & CStr(mrscJorSabCumprSemAfast) & ","
            sSql = sSql & CStr(mrscComprovNovoEmpr) & ","
            sSql = sSql & CStr(mrscDispCumprAvPrevio) & ","
            sSql = sSql & CStr(mrscContrTempoParcial) & ","
            sSql = sSql & CStr(mrscTipoTrabUrbanoRural) & ","
            sSql = sSql & CStr(mrscSalMesAntPago) & ","
            sSql = sSql & "'" & fTextoSql(mrscCausaRscHomologNet) & "',"
            sSql = sSql & "'" & fTextoSql(mrscTipoContrTRCT) & "',"


            sSql = sSql & "'" & fTextoSql(mrscESCausaRscESocial) & "',"
            sSql = sSql & CStr(mrscESTpAvisoPrevio) & ","
            sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mrscESTpAvisoPrevioObs) & "',"
            sSql = sSql & "'" & fTextoSql(mrscESNrReciboDeslig) & "',"
            If VB.Trim(mrscESDtReciboAviso) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscESDtReciboAviso, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "'" & fTextoSql(mrscESNrProcTrabalhista) & "',"
            sSql = sSql & "'" & fTextoSql(mrscESNrAtestadoObito) & "',"
            sSql = sSql & CStr(mrscESDiretorNaoEmpregado) & ","
            sSql = sSql & CStr(mrscESMotivoCancelamento) & ","
            If VB.Trim(mrscESDtCancelamento) = "" Then
                sSql = sSql & "NULL,"
            Else
                sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscESDtCancelamento, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "'" & fTextoSql(mrscESMotivoCancelamentoObs) & "',"
            sSql = sSql & "'" & fTextoSql(mrscESNrInscricaoSucessao) & "',"
            ' Both branches write the succession note; only the True branch also adds the
            ' quarantine date, matching the column list above.
            If Not IdCampoQuarentena Then
                sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mrscESSucessaoObs) & "',"
            Else
                sSql = sSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mrscESSucessaoObs) & "',"
                If VB.Trim(mrscESDtFimQuarentena) = "" Then
                    sSql = sSql & "NULL,"
                Else
                    sSql = sSql & CR77Lib.oLib.CR_FormatDataEdit(mrscESDtFimQuarentena, mvarTipoBanco, "") & ","
                End If
            End If
            ' This is the last value written without a trailing comma; the consignment values
            ' after it each begin with a comma.
            sSql = sSql & CStr(mrscESIndCumprAvPrevio)
            sSql = sSql & ",'" & fTextoSql(mrscConsIdConsig) & "'" 'Consignado - Rescisão
            sSql = sSql & ",'" & fTextoSql(mrscConsInsConsig) & "'" 'Consignado - Rescisão
            sSql = sSql & ",'" & fTextoSql(mrscConsNrContr) & "'" 'Consignado - Rescisão
            sSql = sSql & ",'" & fTextoSql(mrscConsInsConsig1) & "'" 'Consignado - Rescisão
            sSql = sSql & ",'" & fTextoSql(mrscConsNrContr1) & "'" 'Consignado - Rescisão
            sSql = sSql & ",'" & fTextoSql(mrscConsInsConsig2) & "'" 'Consignado - Rescisão
            sSql = sSql & ",'" & fTextoSql(mrscConsNrContr2) & "'" 'Consignado - Rescisão
            sSql = sSql & ",'" & fTextoSql(mrscConsInsConsig3) & "'" 'Consignado - Rescisão
            sSql = sSql & ",'" & fTextoSql(mrscConsNrContr3) & "'" 'Consignado - Rescisão
            sSql = sSql & ")"
        Else
            ' Every SET item ends with a comma except rscESIndCumprAvPrevio. The consignment items
            ' after it begin with a comma, so the list is well formed when WHERE is appended.
            sSql = "UPDATE SELECAO_RESCISAO SET "

            ' In the update, a date becomes NULL whenever IsDate6 rejects it, so blank and
            ' unparseable strings both clear the column; for example, InicAvisoPrevio holding
            ' "abc" writes NULL.
            If Not VB6.IsDate6(mrscInicAvisoPrevio) Then
                sSql = sSql & "rscInicAvisoPrevio = NULL,"
            Else
                sSql = sSql & "rscInicAvisoPrevio = " & CR77Lib.oLib.CR_FormatDataEdit(mrscInicAvisoPrevio, mvarTipoBanco, "") & ","
            End If
            If Not VB6.IsDate6(mrscFimAvisoPrevio) Then
                sSql = sSql & "rscFimAvisoPrevio = NULL,"
            Else
                sSql = sSql & "rscFimAvisoPrevio = " & CR77Lib.oLib.CR_FormatDataEdit(mrscFimAvisoPrevio, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "rscNroDiasAviso = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscNroDiasAviso)) & ","
            sSql = sSql & "rscAvisoIndenizado = " & CStr(mrscAvisoIndenizado) & ","
            If Not VB6.IsDate6(mrscDataRescisao) Then
                sSql = sSql & "rscDataRescisao = NULL,"
            Else
                sSql = sSql & "rscDataRescisao = " & CR77Lib.oLib.CR_FormatDataEdit(mrscDataRescisao, mvarTipoBanco, "") & ","
            End If
            If Not VB6.IsDate6(mrscDataPagamento) Then
                sSql = sSql & "rscDataPagamento = NULL,"
            Else
                sSql = sSql & "rscDataPagamento = " & CR77Lib.oLib.CR_FormatDataEdit(mrscDataPagamento, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "rscTempoServico = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscTempoServico)) & ","
            sSql = sSql & "rscAvosFeriasVenc = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscAvosFeriasVenc)) & ","
            sSql = sSql & "rscAvosFeriasProp = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscAvosFeriasProp)) & ","
            sSql = sSql & "rscAvos13Salario = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mrscAvos13Salario)) & ","
            sSql = sSql & "rscCompetRescisao = " & CStr(mrscCompetRescisao) & ","
            sSql = sSql & "rscNroMatrExterno = " & CStr(mrscNroMatrExterno) & ","
            sSql = sSql & "rscNroFilial = " & CStr(mrscNroFilial) & ","
            If Not VB6.IsDate6(mrscDataAdmissao) Then
                sSql = sSql & "rscDataAdmissao = NULL,"
            Else
                sSql = sSql & "rscDataAdmissao = " & CR77Lib.oLib.CR_FormatDataEdit(mrscDataAdmissao, mvarTipoBanco, "") & ","
            End If
            If Not VB6.IsDate6(mrscDtInicPerAquisitivo) Then
                sSql = sSql & "rscDtInicPerAquisitivo = NULL,"
            Else
                sSql = sSql & "rscDtInicPerAquisitivo = " & CR77Lib.oLib.CR_FormatDataEdit(mrscDtInicPerAquisitivo, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "rscCausaRescisao ='" & fTextoSql(mrscCausaRescisao) & "',"
            sSql = sSql & "rscDiasAteFimContrato = " & CStr(mrscDiasAteFimContrato) & ","
            sSql = sSql & "rscCausaRscRAIS ='" & fTextoSql(mrscCausaRscRAIS) & "',"
            sSql = sSql & "rscCausaRscFGTS ='" & fTextoSql(mrscCausaRscFGTS) & "',"
            sSql = sSql & "rscCausaRscCAGED ='" & fTextoSql(mrscCausaRscCAGED) & "',"
            sSql = sSql & "rscCodMotivoSaida ='" & fTextoSql(mrscCodMotivoSaida) & "',"
            sSql = sSql & "rscComplementar = " & CStr(mrscComplementar) & ","
            sSql = sSql & "rscIdRecMesAnt = " & CStr(mrscIdRecMesAnt) & ","
            sSql = sSql & "rscIdRecMesAtu = " & CStr(mrscIdRecMesAtu) & ","
            sSql = sSql & "rscIdRefDissidio = " & CStr(mrscIdRefDissidio) & ","
            sSql = sSql & "rscIdSelecao ='" & CR77Lib.oLib.CR_fCheckTexto(mrscIdSelecao) & "',"

            sSql = sSql & "rscReposVaga = " & CStr(mrscReposVaga) & ","

            If Not VB6.IsDate6(mrscDtHomologDissidio) Then
                sSql = sSql & "rscDtHomologDissidio = NULL,"
            Else
                sSql = sSql & "rscDtHomologDissidio = " & CR77Lib.oLib.CR_FormatDataEdit(mrscDtHomologDissidio, mvarTipoBanco, "") & ","
            End If

            sSql = sSql & "rscCodigoSaque ='" & fTextoSql(mrscCodigoSaque) & "',"

            '@@@@@ Alterações a partir da versão 3.01 @@@@
            sSql = sSql & "rscForCalcMed13 =" & CStr(mrscForCalcMed13) & ","
            sSql = sSql & "rscForApurBase13 =" & CStr(mrscForApurBase13) & ","
            sSql = sSql & "rscQtdeMeses13 =" & CStr(mrscQtdeMeses13) & ","
            sSql = sSql & "rscMaioresMeses13 =" & CStr(mrscMaioresMeses13) & ","
            sSql = sSql & "rscForCalcMedFer =" & CStr(mrscForCalcMedFer) & ","
            sSql = sSql & "rscForApurBaseFer =" & CStr(mrscForApurBaseFer) & ","
            sSql = sSql & "rscQtdeMesesFer =" & CStr(mrscQtdeMesesFer) & ","
            sSql = sSql & "rscMaioresMesesFer =" & CStr(mrscMaioresMesesFer) & ","
            sSql = sSql & "rscForCalcMedAvPrv =" & CStr(mrscForCalcMedAvPrv) & ","
            sSql = sSql & "rscForApurBaseAvPrv =" & CStr(mrscForApurBaseAvPrv) & ","
            sSql = sSql & "rscQtdeMesesAvPrv =" & CStr(mrscQtdeMesesAvPrv) & ","
            sSql = sSql & "rscMaioresMesesAvPrv =" & CStr(mrscMaioresMesesAvPrv) & ","
            '@@@@@ Alterações a partir da versão 3.0.3 @@@@
            sSql = sSql & "rscJorSemAfastCumpr =" & CStr(mrscJorSemAfastCumpr) & ","
            sSql = sSql & "rscJorSabCumprSemAfast =" & CStr(mrscJorSabCumprSemAfast) & ","
            sSql = sSql & "rscComprovNovoEmpr =" & CStr(mrscComprovNovoEmpr) & ","
            sSql = sSql & "rscContrTempoParcial =" & CStr(mrscContrTempoParcial) & ","
            sSql = sSql & "rscDispCumprAvPrevio =" & CStr(mrscDispCumprAvPrevio) & ","
            sSql = sSql & "rscTipoTrabUrbanoRural =" & CStr(mrscTipoTrabUrbanoRural) & ","
            sSql = sSql & "rscSalMesAntPago =" & CStr(mrscSalMesAntPago) & ","
            sSql = sSql & "rscCausaRscHomologNet ='" & fTextoSql(mrscCausaRscHomologNet) & "',"
            sSql = sSql & "rscTipoContrTRCT ='" & fTextoSql(mrscTipoContrTRCT) & "',"
            '@@@@ Alterações eSocial @@@@
            sSql = sSql & "rscESCausaRscESocial ='" & fTextoSql(mrscESCausaRscESocial) & "',"
            sSql = sSql & "rscESTpAvisoPrevio =" & CStr(mrscESTpAvisoPrevio) & ","
            sSql = sSql & "rscESTpAvisoPrevioObs ='" & CR77Lib.oLib.CR_fCheckTexto(mrscESTpAvisoPrevioObs) & "',"
            sSql = sSql & "rscESNrReciboDeslig ='" & fTextoSql(mrscESNrReciboDeslig) & "',"
            If Not VB6.IsDate6(mrscESDtReciboAviso) Then
                sSql = sSql & "rscESDtReciboAviso = NULL,"
            Else
                sSql = sSql & "rscESDtReciboAviso = " & CR77Lib.oLib.CR_FormatDataEdit(mrscESDtReciboAviso, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "rscESNrProcTrabalhista ='" & fTextoSql(mrscESNrProcTrabalhista) & "',"
            sSql = sSql & "rscESNrAtestadoObito ='" & fTextoSql(mrscESNrAtestadoObito) & "',"
            sSql = sSql & "rscESDiretorNaoEmpregado =" & CStr(mrscESDiretorNaoEmpregado) & ","
            sSql = sSql & "rscESMotivoCancelamento =" & CStr(mrscESMotivoCancelamento) & ","
            If Not VB6.IsDate6(mrscESDtCancelamento) Then
                sSql = sSql & "rscESDtCancelamento = NULL,"
            Else
                sSql = sSql & "rscESDtCancelamento = " & CR77Lib.oLib.CR_FormatDataEdit(mrscESDtCancelamento, mvarTipoBanco, "") & ","
            End If
            sSql = sSql & "rscESMotivoCancelamentoObs ='" & fTextoSql(mrscESMotivoCancelamentoObs) & "',"
            sSql = sSql & "rscESNrInscricaoSucessao ='" & fTextoSql(mrscESNrInscricaoSucessao) & "',"
            ' The quarantine assignment is added only when the column exists, as in the insert;
            ' the succession note is written either way.
            If Not IdCampoQuarentena Then
                sSql = sSql & "rscESSucessaoObs ='" & CR77Lib.oLib.CR_fCheckTexto(mrscESSucessaoObs) & "',"
            Else
                sSql = sSql & "rscESSucessaoObs ='" & CR77Lib.oLib.CR_fCheckTexto(mrscESSucessaoObs) & "',"
                If Not VB6.IsDate6(mrscESDtFimQuarentena) Then
                    sSql = sSql & "rscESDtFimQuarentena = NULL,"
                Else
                    sSql = sSql & "rscESDtFimQuarentena = " & CR77Lib.oLib.CR_FormatDataEdit(mrscESDtFimQuarentena, mvarTipoBanco, "") & ","
                End If
            End If
            sSql = sSql & "rscESIndCumprAvPrevio = " & CStr(mrscESIndCumprAvPrevio)
            sSql = sSql & ",rscConsIdConsig ='" & fTextoSql(mrscConsIdConsig) & "'" 'Consignado - Rescisão
            sSql = sSql & ",rscConsInsConsig ='" & fTextoSql(mrscConsInsConsig) & "'" 'Consignado - Rescisão
            sSql = sSql & ",rscConsNrContr ='" & fTextoSql(mrscConsNrContr) & "'" 'Consignado - Rescisão
            sSql = sSql & ",rscConsInsConsig1 ='" & fTextoSql(mrscConsInsConsig1) & "'" 'Consignado - Rescisão
            sSql = sSql & ",rscConsNrContr1 ='" & fTextoSql(mrscConsNrContr1) & "'" 'Consignado - Rescisão
            sSql = sSql & ",rscConsInsConsig2 ='" & fTextoSql(mrscConsInsConsig2) & "'" 'Consignado - Rescisão
            sSql = sSql & ",rscConsNrContr2 ='" & fTextoSql(mrscConsNrContr2) & "'" 'Consignado - Rescisão
            sSql = sSql & ",rscConsInsConsig3 ='" & fTextoSql(mrscConsInsConsig3) & "'" 'Consignado - Rescisão
            sSql = sSql & ",rscConsNrContr3 ='" & fTextoSql(mrscConsNrContr3) & "'" 'Consignado - Rescisão

            sSql = sSql & " WHERE "
            ' Keyed by person only, so every row of that person receives these values,
            ' CompetRescisao and IdSelecao included.
            sSql = sSql & " rscCodPessoa = " & CStr(mrscCodPessoa)
        End If

        ' Runs whichever statement was built; reaching this point means the mode checks passed.
        mvarCn.Execute(sSql, -1)
        mvarRetorno = 0

Fim_PadraoSalva:
        ' Shared exit for success, for the 15 and 45 early exits and, through Resume, for the
        ' error handler. AdoRs is Nothing only when the lookup itself failed.
        If Not AdoRs Is Nothing Then AdoRs.Close()
        AdoRs = Nothing
        Exit Sub

Err_PadraoSalva:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")

        mvarRetorno = 2

        Resume Fim_PadraoSalva
    End Sub

    ''' <summary>
    ''' Writes PartFolEsp and the two calculation dates back to the PESSOA_FUNC row of CodPessoa,
    ''' normally after BuscaInfFolhaResc loaded them and the caller changed them. Retorno is 0 on
    ''' success and 2 after the handler.
    ''' </summary>
    Public Sub SalvaInfFolhaResc()
        Dim Sql As String

        Sql = ""

        On Error GoTo Err_SalvaInfFolhaResc

        Sql = "UPDATE PESSOA_FUNC "
        Sql = Sql & " SET pfuIdRecMesAtu =" & CStr(mvarPartFolEsp) & ","
        ' Unlike Salva, the dates reach CR_FormatDataEdit without a blank check, so the literal
        ' produced for an empty date is whatever that function returns.
        Sql = Sql & " pfuDtIniCalcDesligado =" & CR77Lib.oLib.CR_FormatDataEdit(mvarDtIniCalcDesligado, mvarTipoBanco, "") & ","
        Sql = Sql & " pfuDtFimCalcDesligado =" & CR77Lib.oLib.CR_FormatDataEdit(mvarDtFimCalcDesligado, mvarTipoBanco, "")
        Sql = Sql & " WHERE pfuCodPessoa=" & CStr(mrscCodPessoa)

        mvarCn.Execute(Sql, -1)

        mvarRetorno = 0

Fim_SalvaInfFolhaResc:
        Exit Sub

Err_SalvaInfFolhaResc:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SalvaInfFolhaResc")

        mvarRetorno = 2

        Resume Fim_SalvaInfFolhaResc
        Resume
    End Sub
    ''' <summary>
    ''' Copies the current row of the MontaSet cursor into every mrsc field plus the name, turning
    ''' NULL into an empty string, into 0 or, for ESIndCumprAvPrevio, into 9. Retorno becomes 0, or
    ''' 1 with no cursor or at the end. It becomes 2 when a column read fails; fields copied before
    ''' the failure then hold the new row and the rest keep the old one.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo Err_MoveDados

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        If IsDBNull(mvarDset.Fields!mteNomeExtenso.Value) Then
            mvarNomeExtenso = ""
        Else
            mvarNomeExtenso = mvarDset.Fields!mteNomeExtenso.Value
        End If

        ' Overwrites CodPessoa, so a later Salva, Exclui, BuscaInfFolhaResc or single-person
        ' MontaSet acts on the loaded person.
        If IsDBNull(mvarDset.Fields!rscCodPessoa.Value) Then
            mrscCodPessoa = 0
        Else
            mrscCodPessoa = mvarDset.Fields!rscCodPessoa.Value
        End If

        If IsDBNull(mvarDset.Fields!rscInicAvisoPrevio.Value) Then
            mrscInicAvisoPrevio = ""
        Else
            mrscInicAvisoPrevio = mvarDset.Fields!rscInicAvisoPrevio.Value
        End If
        If IsDBNull(mvarDset.Fields!rscFimAvisoPrevio.Value) Then
            mrscFimAvisoPrevio = ""
        Else
            mrscFimAvisoPrevio = mvarDset.Fields!rscFimAvisoPrevio.Value
        End If
        If IsDBNull(mvarDset.Fields!rscNroDiasAviso.Value) Then
            mrscNroDiasAviso = 0
        Else
            ' Numeric columns stored in Single fields pass through CR_fFormataValor rather than a
            ' direct assignment.
            mrscNroDiasAviso = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields!rscNroDiasAviso.Value)
        End If
        If IsDBNull(mvarDset.Fields!rscAvisoIndenizado.Value) Then
            mrscAvisoIndenizado = 0
        Else
            mrscAvisoIndenizado = mvarDset.Fields!rscAvisoIndenizado.Value
        End If
        If IsDBNull(mvarDset.Fields!rscDataRescisao.Value) Then
            mrscDataRescisao = ""
        Else
            mrscDataRescisao = mvarDset.Fields!rscDataRescisao.Value
        End If
        If IsDBNull(mvarDset.Fields!rscDataPagamento.Value) Then
            mrscDataPagamento = ""
        Else
            mrscDataPagamento = mvarDset.Fields!rscDataPagamento.Value
        End If
        If IsDBNull(mvarDset.Fields!rscTempoServico.Value) Then
            mrscTempoServico = 0
        Else
            mrscTempoServico = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields!rscTempoServico.Value)
        End If
        If IsDBNull(mvarDset.Fields!rscAvosFeriasVenc.Value) Then
            mrscAvosFeriasVenc = 0
        Else
            mrscAvosFeriasVenc = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields!rscAvosFeriasVenc.Value)
        End If
        If IsDBNull(mvarDset.Fields!rscAvosFeriasProp.Value) Then
            mrscAvosFeriasProp = 0
        Else
            mrscAvosFeriasProp = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields!rscAvosFeriasProp.Value)
        End If
        If IsDBNull(mvarDset.Fields!rscAvos13Salario.Value) Then
            mrscAvos13Salario = 0
        Else
            mrscAvos13Salario = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields!rscAvos13Salario.Value)
        End If
        If IsDBNull(mvarDset.Fields!rscCompetRescisao.Value) Then
            mrscCompetRescisao = 0
        Else
            mrscCompetRescisao = mvarDset.Fields!rscCompetRescisao.Value
        End If
        If IsDBNull(mvarDset.Fields!rscNroMatrExterno.Value) Then
            mrscNroMatrExterno = 0
        Else
            mrscNroMatrExterno = mvarDset.Fields!rscNroMatrExterno.Value
        End If
        ' Loading also overwrites NroFilial, which MontaSet and the SelColet queries use as a
        ' filter. It needs resetting before a new query if the loaded branch should not restrict
        ' it.
        If IsDBNull(mvarDset.Fields!rscNroFilial.Value) Then
            mrscNroFilial = 0
        Else
            mrscNroFilial = mvarDset.Fields!rscNroFilial.Value
        End If
        If IsDBNull(mvarDset.Fields!rscDataAdmissao.Value) Then
            mrscDataAdmissao = ""
        Else
            mrscDataAdmissao = mvarDset.Fields!rscDataAdmissao.Value
        End If
        If IsDBNull(mvarDset.Fields!rscDtInicPerAquisitivo.Value) Then
            mrscDtInicPerAquisitivo = ""
        Else
            mrscDtInicPerAquisitivo = mvarDset.Fields!rscDtInicPerAquisitivo.Value
        End If
        If IsDBNull(mvarDset.Fields!rscCausaRescisao.Value) Then
            mrscCausaRescisao = ""
        Else
            mrscCausaRescisao = mvarDset.Fields!rscCausaRescisao.Value
        End If
        If IsDBNull(mvarDset.Fields!rscDiasAteFimContrato.Value) Then
            mrscDiasAteFimContrato = 0
        Else
            mrscDiasAteFimContrato = mvarDset.Fields!rscDiasAteFimContrato.Value
        End If
        If IsDBNull(mvarDset.Fields!rscCausaRscRAIS.Value) Then
            mrscCausaRscRAIS = ""
        Else
            mrscCausaRscRAIS = mvarDset.Fields!rscCausaRscRAIS.Value
        End If
        If IsDBNull(mvarDset.Fields!rscCausaRscFGTS.Value) Then
            mrscCausaRscFGTS = ""
        Else
            mrscCausaRscFGTS = mvarDset.Fields!rscCausaRscFGTS.Value
        End If
        If IsDBNull(mvarDset.Fields!rscCausaRscCAGED.Value) Then
            mrscCausaRscCAGED = ""
        Else
            mrscCausaRscCAGED = mvarDset.Fields!rscCausaRscCAGED.Value
        End If
        If IsDBNull(mvarDset.Fields!rscCodMotivoSaida.Value) Then
            mrscCodMotivoSaida = ""
        Else
            mrscCodMotivoSaida = mvarDset.Fields!rscCodMotivoSaida.Value
        End If
        If IsDBNull(mvarDset.Fields!rscComplementar.Value) Then
            mrscComplementar = 0
        Else
            mrscComplementar = mvarDset.Fields!rscComplementar.Value
        End If
        If IsDBNull(mvarDset.Fields!rscIdRecMesAnt.Value) Then
            mrscIdRecMesAnt = 0
        Else
            mrscIdRecMesAnt = mvarDset.Fields!rscIdRecMesAnt.Value
        End If
        If IsDBNull(mvarDset.Fields!rscIdRecMesAtu.Value) Then
            mrscIdRecMesAtu = 0
        Else
            mrscIdRecMesAtu = mvarDset.Fields!rscIdRecMesAtu.Value
        End If
        If IsDBNull(mvarDset.Fields!rscIdRefDissidio.Value) Then
            mrscIdRefDissidio = 0
        Else
            mrscIdRefDissidio = mvarDset.Fields!rscIdRefDissidio.Value
        End If
        ' Overwrites IdSelecao, which MontaSet filters on and ExcluiColet deletes by.
        If IsDBNull(mvarDset.Fields!rscIdSelecao.Value) Then
            mrscIdSelecao = ""
        Else
            mrscIdSelecao = mvarDset.Fields!rscIdSelecao.Value
        End If
        If IsDBNull(mvarDset.Fields!rscReposVaga.Value) Then
            mrscReposVaga = 0
        Else
            mrscReposVaga = mvarDset.Fields!rscReposVaga.Value
        End If
        If IsDBNull(mvarDset.Fields!rscDtHomologDissidio.Value) Then
            mrscDtHomologDissidio = ""
        Else
            mrscDtHomologDissidio = mvarDset.Fields!rscDtHomologDissidio.Value
        End If
        If IsDBNull(mvarDset.Fields!rscCodigoSaque.Value) Then
            mrscCodigoSaque = ""
        Else
            mrscCodigoSaque = mvarDset.Fields!rscCodigoSaque.Value
        End If
        '@@@@ Alterações a partir da versão 3.01 @@@@
        If IsDBNull(mvarDset.Fields!rscForCalcMed13.Value) Then
            mrscForCalcMed13 = 0
        Else
            mrscForCalcMed13 = mvarDset.Fields!rscForCalcMed13.Value
        End If
        If IsDBNull(mvarDset.Fields!rscForApurBase13.Value) Then
            mrscForApurBase13 = 0
        Else
            mrscForApurBase13 = mvarDset.Fields!rscForApurBase13.Value
        End If
        If IsDBNull(mvarDset.Fields!rscQtdeMeses13.Value) Then
            mrscQtdeMeses13 = 0
        Else
            mrscQtdeMeses13 = mvarDset.Fields!rscQtdeMeses13.Value
        End If
        If IsDBNull(mvarDset.Fields!rscMaioresMeses13.Value) Then
            mrscMaioresMeses13 = 0
        Else
            mrscMaioresMeses13 = mvarDset.Fields!rscMaioresMeses13.Value
        End If
        If IsDBNull(mvarDset.Fields!rscForCalcMedFer.Value) Then
            mrscForCalcMedFer = 0
        Else
            mrscForCalcMedFer = mvarDset.Fields!rscForCalcMedFer.Value
        End If
        If IsDBNull(mvarDset.Fields!rscForApurBaseFer.Value) Then
            mrscForApurBaseFer = 0
        Else
            mrscForApurBaseFer = mvarDset.Fields!rscForApurBaseFer.Value
        End If
        If IsDBNull(mvarDset.Fields!rscQtdeMesesFer.Value) Then
            mrscQtdeMesesFer = 0
        Else
            mrscQtdeMesesFer = mvarDset.Fields!rscQtdeMesesFer.Value
        End If
        If IsDBNull(mvarDset.Fields!rscMaioresMesesFer.Value) Then
            mrscMaioresMesesFer = 0
        Else
            mrscMaioresMesesFer = mvarDset.Fields!rscMaioresMesesFer.Value
        End If
        If IsDBNull(mvarDset.Fields!rscForCalcMedAvPrv.Value) Then
            mrscForCalcMedAvPrv = 0
        Else
            mrscForCalcMedAvPrv = mvarDset.Fields!rscForCalcMedAvPrv.Value
        End If
        If IsDBNull(mvarDset.Fields!rscForApurBaseAvPrv.Value) Then
            mrscForApurBaseAvPrv = 0
        Else
            mrscForApurBaseAvPrv = mvarDset.Fields!rscForApurBaseAvPrv.Value
        End If
        If IsDBNull(mvarDset.Fields!rscQtdeMesesAvPrv.Value) Then
            mrscQtdeMesesAvPrv = 0
        Else
            mrscQtdeMesesAvPrv = mvarDset.Fields!rscQtdeMesesAvPrv.Value
        End If
        If IsDBNull(mvarDset.Fields!rscMaioresMesesAvPrv.Value) Then
            mrscMaioresMesesAvPrv = 0
        Else
            mrscMaioresMesesAvPrv = mvarDset.Fields!rscMaioresMesesAvPrv.Value
        End If
        '@@@@ Alterações a partir da versão 3.0.3 @@@@
        If IsDBNull(mvarDset.Fields!rscJorSemAfastCumpr.Value) Then
            mrscJorSemAfastCumpr = 0
        Else
            mrscJorSemAfastCumpr = mvarDset.Fields!rscJorSemAfastCumpr.Value
        End If
        If IsDBNull(mvarDset.Fields!rscJorSabCumprSemAfast.Value) Then
            mrscJorSabCumprSemAfast = 0
        Else
            mrscJorSabCumprSemAfast = mvarDset.Fields!rscJorSabCumprSemAfast.Value
        End If
        If IsDBNull(mvarDset.Fields!rscComprovNovoEmpr.Value) Then
            mrscComprovNovoEmpr = 0
        Else
            mrscComprovNovoEmpr = mvarDset.Fields!rscComprovNovoEmpr.Value
        End If
        If IsDBNull(mvarDset.Fields!rscDispCumprAvPrevio.Value) Then
            mrscDispCumprAvPrevio = 0
        Else
            mrscDispCumprAvPrevio = mvarDset.Fields!rscDispCumprAvPrevio.Value
        End If
        If IsDBNull(mvarDset.Fields!rscContrTempoParcial.Value) Then
            mrscContrTempoParcial = 0
        Else
            mrscContrTempoParcial = mvarDset.Fields!rscContrTempoParcial.Value
        End If
        If IsDBNull(mvarDset.Fields!rscTipoTrabUrbanoRural.Value) Then
            mrscTipoTrabUrbanoRural = 0
        Else
            mrscTipoTrabUrbanoRural = mvarDset.Fields!rscTipoTrabUrbanoRural.Value
        End If
        If IsDBNull(mvarDset.Fields!rscSalMesAntPago.Value) Then
            mrscSalMesAntPago = 0
        Else
            mrscSalMesAntPago = mvarDset.Fields!rscSalMesAntPago.Value
        End If
        If IsDBNull(mvarDset.Fields!rscCausaRscHomologNet.Value) Then
            mrscCausaRscHomologNet = ""
        Else
            mrscCausaRscHomologNet = mvarDset.Fields!rscCausaRscHomologNet.Value
        End If
        If IsDBNull(mvarDset.Fields!rscTipoContrTRCT.Value) Then
            mrscTipoContrTRCT = ""
        Else
            mrscTipoContrTRCT = mvarDset.Fields!rscTipoContrTRCT.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESCausaRscESocial.Value) Then
            mrscESCausaRscESocial = ""
        Else
            mrscESCausaRscESocial = mvarDset.Fields!rscESCausaRscESocial.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESTpAvisoPrevio.Value) Then
            mrscESTpAvisoPrevio = 0
        Else
            mrscESTpAvisoPrevio = mvarDset.Fields!rscESTpAvisoPrevio.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESTpAvisoPrevioObs.Value) Then
            mrscESTpAvisoPrevioObs = ""
        Else
            mrscESTpAvisoPrevioObs = mvarDset.Fields!rscESTpAvisoPrevioObs.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESNrReciboDeslig.Value) Then
            mrscESNrReciboDeslig = ""
        Else
            mrscESNrReciboDeslig = mvarDset.Fields!rscESNrReciboDeslig.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESDtReciboAviso.Value) Then
            mrscESDtReciboAviso = ""
        Else
            mrscESDtReciboAviso = mvarDset.Fields!rscESDtReciboAviso.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESNrProcTrabalhista.Value) Then
            mrscESNrProcTrabalhista = ""
        Else
            mrscESNrProcTrabalhista = mvarDset.Fields!rscESNrProcTrabalhista.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESDiretorNaoEmpregado.Value) Then
            mrscESDiretorNaoEmpregado = 0
        Else
            mrscESDiretorNaoEmpregado = mvarDset.Fields!rscESDiretorNaoEmpregado.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESMotivoCancelamento.Value) Then
            mrscESMotivoCancelamento = 0
        Else
            mrscESMotivoCancelamento = mvarDset.Fields!rscESMotivoCancelamento.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESDtCancelamento.Value) Then
            mrscESDtCancelamento = ""
        Else
            mrscESDtCancelamento = mvarDset.Fields!rscESDtCancelamento.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESMotivoCancelamentoObs.Value) Then
            mrscESMotivoCancelamentoObs = ""
        Else
            mrscESMotivoCancelamentoObs = mvarDset.Fields!rscESMotivoCancelamentoObs.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESNrInscricaoSucessao.Value) Then
            mrscESNrInscricaoSucessao = ""
        Else
            mrscESNrInscricaoSucessao = mvarDset.Fields!rscESNrInscricaoSucessao.Value
        End If
        If IsDBNull(mvarDset.Fields!rscESSucessaoObs.Value) Then
            mrscESSucessaoObs = ""
        Else
            mrscESSucessaoObs = mvarDset.Fields!rscESSucessaoObs.Value
        End If
        ' The column is read only when it exists. Otherwise the field keeps its previous value, so
        ' a quarantine date set by the caller, or left by an earlier row, persists.
        If IdCampoQuarentena Then
            If IsDBNull(mvarDset.Fields!rscESDtFimQuarentena.Value) Then
                mrscESDtFimQuarentena = ""
            Else
                mrscESDtFimQuarentena = mvarDset.Fields!rscESDtFimQuarentena.Value
            End If
        End If
        ' NULL maps to 9 here, unlike the 0 used for the other Short columns.
        If IsDBNull(mvarDset.Fields!rscESIndCumprAvPrevio.Value) Then
            mrscESIndCumprAvPrevio = 9
        Else
            mrscESIndCumprAvPrevio = mvarDset.Fields!rscESIndCumprAvPrevio.Value
        End If

        If IsDBNull(mvarDset.Fields!rscConsIdConsig.Value) Then
            mrscConsIdConsig = ""
        Else
            mrscConsIdConsig = mvarDset.Fields!rscConsIdConsig.Value
        End If


        If IsDBNull(mvarDset.Fields!rscConsInsConsig.Value) Then
            mrscConsInsConsig = ""
        Else
            mrscConsInsConsig = mvarDset.Fields!rscConsInsConsig.Value
        End If

        If IsDBNull(mvarDset.Fields!rscConsNrContr.Value) Then
            mrscConsNrContr = ""
        Else
            mrscConsNrContr = mvarDset.Fields!rscConsNrContr.Value
        End If

        If IsDBNull(mvarDset.Fields!rscConsInsConsig1.Value) Then
            mrscConsInsConsig1 = ""
        Else
            mrscConsInsConsig1 = mvarDset.Fields!rscConsInsConsig1.Value
        End If

        If IsDBNull(mvarDset.Fields!rscConsNrContr1.Value) Then
            mrscConsNrContr1 = ""
        Else
            mrscConsNrContr1 = mvarDset.Fields!rscConsNrContr1.Value
        End If

        If IsDBNull(mvarDset.Fields!rscConsInsConsig2.Value) Then
            mrscConsInsConsig2 = ""
        Else
            mrscConsInsConsig2 = mvarDset.Fields!rscConsInsConsig2.Value
        End If

        If IsDBNull(mvarDset.Fields!rscConsNrContr2.Value) Then
            mrscConsNrContr2 = ""
        Else
            mrscConsNrContr2 = mvarDset.Fields!rscConsNrContr2.Value
        End If

        If IsDBNull(mvarDset.Fields!rscConsInsConsig3.Value) Then
            mrscConsInsConsig3 = ""
        Else
            mrscConsInsConsig3 = mvarDset.Fields!rscConsInsConsig3.Value
        End If

        If IsDBNull(mvarDset.Fields!rscConsNrContr3.Value) Then
            mrscConsNrContr3 = ""
        Else
            mrscConsNrContr3 = mvarDset.Fields!rscConsNrContr3.Value
        End If

        ' Reached only when every column read succeeded.
        mvarRetorno = 0
        Exit Sub

Err_MoveDados:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")

        mvarRetorno = 2

        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes every SELECAO_RESCISAO row of the current CodPessoa, across all competences and
    ''' selections. Retorno is 0 on success and 2 after the handler.
    ''' </summary>
    Public Sub Exclui()
        Dim Sql As String

        Sql = ""

        On Error GoTo Err_Exclui

        Sql = "DELETE FROM SELECAO_RESCISAO"
        Sql = Sql & " WHERE rscCodPessoa=" & CStr(mrscCodPessoa)
        mvarCn.Execute(Sql, -1)

        mvarRetorno = 0

Fim_Exclui:
        Exit Sub

Err_Exclui:
        Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")

        mvarRetorno = 2
        GoTo Fim_Exclui
    End Sub

    ''' <summary>
    ''' Advances the MontaSet cursor and loads the next row through sMoveDados; callers loop while
    ''' Retorno is 0. Errors are skipped by Resume Next rather than reported through CR_TrataErros.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else

            mvarDset.MoveNext()

            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                sMoveDados()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a quoted SQL literal: a'b becomes a''b.
    ''' No other character is altered.
    ''' </summary>
    Private Function fTextoSql(ByVal vTexto As String) As String
        fTextoSql = Replace(vTexto, "'", "''")
    End Function

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Runs the empty initialization hook, so every field starts at its declared default until the
    ''' caller assigns BD and the other properties.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Closes the cursor and releases it; Resume Next keeps a failure in Close, for instance on an
    ''' already closed cursor, from escaping.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Closes the recordset through Dispose(False) and suppresses finalization; the connection
    ''' assigned through BD is left open for its owner.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(False)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Ignores the disposing flag and always runs Class_Terminate_VB6, so both Dispose paths close
    ''' only the cursor.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class

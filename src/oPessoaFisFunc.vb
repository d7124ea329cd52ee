''' <summary>
''' Holds one PESSOA_FIS_FUNC row, plus name, branch, admission date, lotacao and supervisor read
''' through a join. Retorno codes: 0 ok, 1 no row or end of rows, 2 error, 15 insert with an
''' existing key, 45 update with a missing key.
''' </summary>
Class oPessoaFisFunc
    Implements IDisposable

    '--- Variaveis Default
    Private mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True only when a BuscaChave query runs without error, whether or not it finds a row,
    ''' and Salva refuses to run while it is False. It works together with mvarChaveExiste, which
    ''' holds what that query found, and neither flag is cleared by any later call.
    ''' </summary>
    Private mvarBuscaChave As Boolean = False
    ''' <summary>
    ''' This connection is supplied through BD, and every query in the class is executed on it. Only
    ''' MontaSet checks it for Nothing. In BuscaChave, Salva and Exclui a missing connection raises
    ''' an error at Execute, which their handlers turn into False or Retorno 2.
    ''' </summary>
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Stays open between MontaSet and the LeProximo calls, and sMoveDados reads its current row.
    ''' Only MontaSet (before it runs a new query) and Class_Terminate_VB6 close it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Written by MontaSet, Salva, Exclui, sMoveDados and LeProximo, but not by BuscaChave. So
    ''' after BuscaChave, Retorno still shows the outcome of whichever call came before it.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    Private mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not set. MontaSet and BuscaChave refuse to run until TipoBanco is given, because
    ''' dates are formatted per database type.
    ''' </summary>
    Private mvarTipoBanco As Short = -1
    ''' <summary>
    ''' Prepended verbatim to every table name, so a non-empty value must end with its own
    ''' separator.
    ''' </summary>
    Private mvarBDEsquema As String = ""

    '--- Variaveis Campos Tabela
    Private mpffCodPessoa As Integer
    ''' <summary>
    ''' The text fields start as "". An INSERT for a record whose text fields were never set writes
    ''' quoted empty strings ('') for them, not NULL.
    ''' </summary>
    Private mpffCodSindicato As String = ""
    Private mpffCodCargo As String = ""
    Private mpffCodTabSalarial As String = ""
    ''' <summary>
    ''' Date fields are Object so they can hold either a date from the database or "" for a NULL.
    ''' </summary>
    Private mpffDtVigTabSal As Object
    ''' <summary>
    ''' The numeric fields start at 0, and Salva appends them to the SQL as bare numbers, so an
    ''' unset value is written as 0.
    ''' </summary>
    Private mpffNivelSalarial As Short
    Private mpffCodClasse As String = ""
    ''' <summary>
    ''' Salva passes this through oLib.CR_DesformatVlr before appending it unquoted. When sMoveDados
    ''' loads it, the value has gone through oLib.CR_fFormataValor and been converted to Double.
    ''' </summary>
    Private mpffValorSalario As Double
    Private mpffVlrSalDissidio As Double
    Private mpffCodHorario As String = ""
    Private mpffNroRegistro As Integer
    Private mpffNroChapeira As String = ""
    ''' <summary>
    ''' An Object date field left unset holds Nothing. On INSERT, Trim(Nothing) gives "", so the
    ''' column is written as NULL.
    ''' </summary>
    Private mpffPerAquisitivo As Object
    Private mpffDataInicioATS As Object
    Private mpffDtRescisao As Object
    Private mpffAvisoIndenizado As Short
    Private mpffDtAvisoPrevio As Object
    Private mpffCausaResc As String = ""
    Private mpffCodMotivoSaida As String = ""
    Private mpffMultiContrato As Short
    Private mpffNroMltContr As Integer
    Private mpffIdDirigSindic As Short
    Private mpffCodCargoSindic As String = ""
    Private mpffIdIntegrCipa As Short
    Private mpffTipoBeneficiario As String = ""
    Private mpffRAISComissao As Short
    Private mpffRAISTpVinculo As String = ""
    Private mpffRAISTpAdmissao As String = ""
    Private mpffRAISCausaResc As String = ""
    Private mpffRAISTpSalario As String = ""
    Private mpffRAISMes13Sal As Short
    Private mpffRAISMesAdt13Sal As Short
    Private mpffRAISNroMeses As Short
    Private mpffRAISPartcipa As Short
    Private mpffFGTSTpAdmissao As String = ""
    Private mpffFGTSCausaResc As String = ""
    Private mpffFGTSCodBanco As String = ""
    Private mpffFGTSContaVinc As String = ""
    Private mpffFGTSContaDigito As String = ""
    Private mpffFGTSDtOpcao As Object
    Private mpffCAGEDTpAdmissao As String = ""
    Private mpffCAGEDCausaResc As String = ""
    Private mpffDiasVlTransp As Short
    Private mpffReserva As String = ""
    Private mpffNroPontosBeneficio As Short
    ''' <summary>
    ''' These joined fields are read-only and are filled only by sMoveDados.
    ''' </summary>
    Private mpfuDtInicioContrato As Object
    ''' <summary>
    ''' Filled by concatenating the column with "" in sMoveDados, so this field holds "" and never
    ''' DBNull when the column is NULL.
    ''' </summary>
    Private mpfuCodLotacao As String = ""
    ''' <summary>
    ''' Read without a NULL check in sMoveDados, so a NULL branch number makes that load fail with
    ''' Retorno 2.
    ''' </summary>
    Private mpesNroFilial As Short
    Private mpesNomeExtenso As String = ""
    ''' <summary>
    ''' A value of 0 here means either that the supervisor column was NULL or that no row has been
    ''' loaded yet.
    ''' </summary>
    Private mpfuCodPessoaSuperv As Integer
    ''' <summary>
    ''' Filled through the "0" prefix in sMoveDados, so a NULL external number reads as 0.
    ''' </summary>
    Private mpesMatrExterna As Integer

    ''' <summary>
    ''' CodPessoa is the only input that MontaSet, BuscaChave, Salva (on UPDATE) and Exclui use to
    ''' pick the row, so it must be set before any of them is called.
    ''' </summary>
    Property CodPessoa() As Integer
        Get
            CodPessoa = mpffCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mpffCodPessoa = Value
        End Set
    End Property
    Property CodSindicato() As String
        Get
            CodSindicato = mpffCodSindicato
        End Get
        Set(ByVal Value As String)
            mpffCodSindicato = Value
        End Set
    End Property
    Property CodCargo() As String
        Get
            CodCargo = mpffCodCargo
        End Get
        Set(ByVal Value As String)
            mpffCodCargo = Value
        End Set
    End Property
    Property CodTabSalarial() As String
        Get
            CodTabSalarial = mpffCodTabSalarial
        End Get
        Set(ByVal Value As String)
            mpffCodTabSalarial = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter accepts any object without checking it. Whether the value is written as NULL is
    ''' decided only later in Salva, with a Trim test on INSERT and an IsDate6 test on UPDATE.
    ''' </summary>
    Property DtVigTabSal() As Object
        Get
            DtVigTabSal = mpffDtVigTabSal
        End Get
        Set(ByVal Value As Object)
            mpffDtVigTabSal = Value
        End Set
    End Property
    Property NivelSalarial() As Short
        Get
            NivelSalarial = mpffNivelSalarial
        End Get
        Set(ByVal Value As Short)
            mpffNivelSalarial = Value
        End Set
    End Property
    Property CodClasse() As String
        Get
            CodClasse = mpffCodClasse
        End Get
        Set(ByVal Value As String)
            mpffCodClasse = Value
        End Set
    End Property
    ''' <summary>
    ''' Holds a Double, so any display formatting applied by CR_fFormataValor on read survives only
    ''' as far as the conversion to Double allows.
    ''' </summary>
    Property ValorSalario() As Double
        Get
            ValorSalario = mpffValorSalario
        End Get
        Set(ByVal Value As Double)
            mpffValorSalario = Value
        End Set
    End Property
    Property VlrSalDissidio() As Double
        Get
            VlrSalDissidio = mpffVlrSalDissidio
        End Get
        Set(ByVal Value As Double)
            mpffVlrSalDissidio = Value
        End Set
    End Property
    Property CodHorario() As String
        Get
            CodHorario = mpffCodHorario
        End Get
        Set(ByVal Value As String)
            mpffCodHorario = Value
        End Set
    End Property
    Property NroRegistro() As Integer
        Get
            NroRegistro = mpffNroRegistro
        End Get
        Set(ByVal Value As Integer)
            mpffNroRegistro = Value
        End Set
    End Property
    Property NroChapeira() As String
        Get
            NroChapeira = mpffNroChapeira
        End Get
        Set(ByVal Value As String)
            mpffNroChapeira = Value
        End Set
    End Property
    Property PerAquisitivo() As Object
        Get
            PerAquisitivo = mpffPerAquisitivo
        End Get
        Set(ByVal Value As Object)
            mpffPerAquisitivo = Value
        End Set
    End Property
    Property DataInicioATS() As Object
        Get
            DataInicioATS = mpffDataInicioATS
        End Get
        Set(ByVal Value As Object)
            mpffDataInicioATS = Value
        End Set
    End Property
    Property DtRescisao() As Object
        Get
            DtRescisao = mpffDtRescisao
        End Get
        Set(ByVal Value As Object)
            mpffDtRescisao = Value
        End Set
    End Property
    Property AvisoIndenizado() As Short
        Get
            AvisoIndenizado = mpffAvisoIndenizado
        End Get
        Set(ByVal Value As Short)
            mpffAvisoIndenizado = Value
        End Set
    End Property
    Property DtAvisoPrevio() As Object
        Get
            DtAvisoPrevio = mpffDtAvisoPrevio
        End Get
        Set(ByVal Value As Object)
            mpffDtAvisoPrevio = Value
        End Set
    End Property
    Property CausaResc() As String
        Get
            CausaResc = mpffCausaResc
        End Get
        Set(ByVal Value As String)
            mpffCausaResc = Value
        End Set
    End Property
    Property CodMotivoSaida() As String
        Get
            CodMotivoSaida = mpffCodMotivoSaida
        End Get
        Set(ByVal Value As String)
            mpffCodMotivoSaida = Value
        End Set
    End Property
    Property MultiContrato() As Short
        Get
            MultiContrato = mpffMultiContrato
        End Get
        Set(ByVal Value As Short)
            mpffMultiContrato = Value
        End Set
    End Property
    Property NroMltContr() As Integer
        Get
            NroMltContr = mpffNroMltContr
        End Get
        Set(ByVal Value As Integer)
            mpffNroMltContr = Value
        End Set
    End Property
    Property IdDirigSindic() As Short
        Get
            IdDirigSindic = mpffIdDirigSindic
        End Get
        Set(ByVal Value As Short)
            mpffIdDirigSindic = Value
        End Set
    End Property
    Property CodCargoSindic() As String
        Get
            CodCargoSindic = mpffCodCargoSindic
        End Get
        Set(ByVal Value As String)
            mpffCodCargoSindic = Value
        End Set
    End Property
    Property IdIntegrCipa() As Short
        Get
            IdIntegrCipa = mpffIdIntegrCipa
        End Get
        Set(ByVal Value As Short)
            mpffIdIntegrCipa = Value
        End Set
    End Property
    Property TipoBeneficiario() As String
        Get
            TipoBeneficiario = mpffTipoBeneficiario
        End Get
        Set(ByVal Value As String)
            mpffTipoBeneficiario = Value
        End Set
    End Property
    Property RAISComissao() As Short
        Get
            RAISComissao = mpffRAISComissao
        End Get
        Set(ByVal Value As Short)
            mpffRAISComissao = Value
        End Set
    End Property
    Property RAISTpVinculo() As String
        Get
            RAISTpVinculo = mpffRAISTpVinculo
        End Get
        Set(ByVal Value As String)
            mpffRAISTpVinculo = Value
        End Set
    End Property
    Property RAISTpAdmissao() As String
        Get
            RAISTpAdmissao = mpffRAISTpAdmissao
        End Get
        Set(ByVal Value As String)
            mpffRAISTpAdmissao = Value
        End Set
    End Property
    Property RAISCausaResc() As String
        Get
            RAISCausaResc = mpffRAISCausaResc
        End Get
        Set(ByVal Value As String)
            mpffRAISCausaResc = Value
        End Set
    End Property
    Property RAISTpSalario() As String
        Get
            RAISTpSalario = mpffRAISTpSalario
        End Get
        Set(ByVal Value As String)
            mpffRAISTpSalario = Value
        End Set
    End Property
    Property RAISMes13Sal() As Short
        Get
            RAISMes13Sal = mpffRAISMes13Sal
        End Get
        Set(ByVal Value As Short)
            mpffRAISMes13Sal = Value
        End Set
    End Property
    Property RAISMesAdt13Sal() As Short
        Get
            RAISMesAdt13Sal = mpffRAISMesAdt13Sal
        End Get
        Set(ByVal Value As Short)
            mpffRAISMesAdt13Sal = Value
        End Set
    End Property
    Property RAISNroMeses() As Short
        Get
            RAISNroMeses = mpffRAISNroMeses
        End Get
        Set(ByVal Value As Short)
            mpffRAISNroMeses = Value
        End Set
    End Property
    Property RAISPartcipa() As Short
        Get
            RAISPartcipa = mpffRAISPartcipa
        End Get
        Set(ByVal Value As Short)
            mpffRAISPartcipa = Value
        End Set
    End Property
    Property FGTSTpAdmissao() As String
        Get
            FGTSTpAdmissao = mpffFGTSTpAdmissao
        End Get
        Set(ByVal Value As String)
            mpffFGTSTpAdmissao = Value
        End Set
    End Property
    Property FGTSCausaResc() As String
        Get
            FGTSCausaResc = mpffFGTSCausaResc
        End Get
        Set(ByVal Value As String)
            mpffFGTSCausaResc = Value
        End Set
    End Property
    Property FGTSCodBanco() As String
        Get
            FGTSCodBanco = mpffFGTSCodBanco
        End Get
        Set(ByVal Value As String)
            mpffFGTSCodBanco = Value
        End Set
    End Property
    Property FGTSContaVinc() As String
        Get
            FGTSContaVinc = mpffFGTSContaVinc
        End Get
        Set(ByVal Value As String)
            mpffFGTSContaVinc = Value
        End Set
    End Property
    Property FGTSContaDigito() As String
        Get
            FGTSContaDigito = mpffFGTSContaDigito
        End Get
        Set(ByVal Value As String)
            mpffFGTSContaDigito = Value
        End Set
    End Property
    Property FGTSDtOpcao() As Object
        Get
            FGTSDtOpcao = mpffFGTSDtOpcao
        End Get
        Set(ByVal Value As Object)
            mpffFGTSDtOpcao = Value
        End Set
    End Property
    Property CAGEDTpAdmissao() As String
        Get
            CAGEDTpAdmissao = mpffCAGEDTpAdmissao
        End Get
        Set(ByVal Value As String)
            mpffCAGEDTpAdmissao = Value
        End Set
    End Property
    Property CAGEDCausaResc() As String
        Get
            CAGEDCausaResc = mpffCAGEDCausaResc
        End Get
        Set(ByVal Value As String)
            mpffCAGEDCausaResc = Value
        End Set
    End Property
    Property DiasVlTransp() As Short
        Get
            DiasVlTransp = mpffDiasVlTransp
        End Get
        Set(ByVal Value As Short)
            mpffDiasVlTransp = Value
        End Set
    End Property
    Property Reserva() As String
        Get
            Reserva = mpffReserva
        End Get
        Set(ByVal Value As String)
            mpffReserva = Value
        End Set
    End Property
    Property NroPontosBeneficio() As Short
        Get
            NroPontosBeneficio = mpffNroPontosBeneficio
        End Get
        Set(ByVal Value As Short)
            mpffNroPontosBeneficio = Value
        End Set
    End Property
    ''' <summary>
    ''' This joined field and the ones below change only when sMoveDados loads a row. Before any
    ''' successful MontaSet they hold their initial values: "", 0 or Nothing.
    ''' </summary>
    ReadOnly Property NomeExtenso() As String
        Get
            NomeExtenso = mpesNomeExtenso
        End Get
    End Property
    ReadOnly Property CodLotacao() As String
        Get
            CodLotacao = mpfuCodLotacao
        End Get
    End Property
    Public ReadOnly Property NroFilial() As Short
        Get
            NroFilial = mpesNroFilial
        End Get
    End Property
    ''' <summary>
    ''' Can return DBNull, Nothing or a date, as explained in sMoveDados. A caller converting this
    ''' value to a date has to allow for the first two.
    ''' </summary>
    Public ReadOnly Property DataAdmissao() As Object
        Get
            DataAdmissao = mpfuDtInicioContrato
        End Get
    End Property
    ''' <summary>
    ''' Returns 0 both for a NULL supervisor column and for an instance that has never loaded a row.
    ''' </summary>
    ReadOnly Property CodigoSupervisor() As Integer
        Get
            CodigoSupervisor = mpfuCodPessoaSuperv
        End Get
    End Property
    ''' <summary>
    ''' Returns the external number converted through the "0" prefix in sMoveDados, so 0 can mean
    ''' NULL.
    ''' </summary>
    ReadOnly Property Matricula() As Integer
        Get
            Matricula = mpesMatrExterna
        End Get
    End Property
    ''' <summary>
    ''' The connection is stored by reference and never closed by this class. Setting BD also forces
    ''' mvarTotalSet to True, overriding any earlier TotalSet value.
    ''' </summary>
    Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Setting the connection also sets mvarTotalSet to True.
            mvarTotalSet = True
        End Set
    End Property
    ''' <summary>
    ''' Read this after each call. The meaning of each code is given in the class summary, and
    ''' BuscaChave leaves the value unchanged.
    ''' </summary>
    ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    ''' <summary>
    ''' Only stores the flag. Setting BD afterwards replaces the stored value with True, so the
    ''' order of these two calls matters.
    ''' </summary>
    WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Must be set before MontaSet or BuscaChave. Salva does not test it directly, but it only runs
    ''' after a successful BuscaChave, which requires this value, and it passes the value to
    ''' oLib.CR_FormatDataEdit for every date.
    ''' </summary>
    WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    ''' <summary>
    ''' Stores the value in mvarOrdemSet. The SELECT built in MontaSet has no ORDER BY, so the
    ''' database decides the order of rows that LeProximo walks.
    ''' </summary>
    WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property
    ''' <summary>
    ''' Loads the row for CodPessoa. The method checks its prerequisites, closes any earlier
    ''' recordset, and runs a three-table join filtered by CodPessoa. The first row is then copied
    ''' in through sMoveDados, whose Retorno (0 or 2) becomes the result. Later rows are reached
    ''' through LeProximo.
    ''' </summary>
    Public Sub MontaSet()

        Dim vSQL As String

        vSQL = ""

        ' Both checks run before On Error, so a failure shows its own message box and returns
        ' Retorno 2.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oPessoaFisFunc:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oPessoaFisFunc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' The error handler is installed only after the two checks, so those failures never reach
        ' oErr.CR_TrataErros.
        On Error GoTo Trata_Erro

        ' Closes the previous recordset before the new query, so LeProximo walks only the rows of
        ' this query.
        If Not mvarDset Is Nothing Then
            ' If Close raises an error, control jumps to Trata_Erro with mvarDset still set, and
            ' the method returns Retorno 2 without running the query.
            mvarDset.Close()
            mvarDset = Nothing
        End If

        '-> Parte Fixa do SQL

        vSQL = "SELECT PESSOA_FIS_FUNC.*,pesMatrExterna,pesNomeExtenso,pesNroFilial, "
        ' The joined columns are named without a table prefix, so each name must exist in only one
        ' of the three tables. All pff columns come from PESSOA_FIS_FUNC.*.
        vSQL = vSQL & "pfuDtInicioContrato,pfuCodLotacao,pfuCodPessoaSuperv"
        vSQL = vSQL & " FROM "
        ' The schema prefix goes in front of every table name. With the default empty prefix, the
        ' bare table names are used.
        vSQL = vSQL & mvarBDEsquema & "PESSOA_FIS_FUNC,"
        vSQL = vSQL & mvarBDEsquema & "PESSOA_FUNC,"
        ' Listing the tables with commas, together with the WHERE conditions, acts as an inner
        ' join. A person who has a PESSOA_FIS_FUNC row but no PESSOA_FUNC or PESSOA_PESS row
        ' therefore gives no rows and Retorno 1.
        vSQL = vSQL & mvarBDEsquema & "PESSOA_PESS"

        '-> Parte Variável do SQL
        vSQL = vSQL & " WHERE pffCodPessoa = pfuCodPessoa"
        ' These two conditions tie the three tables to one person. The next condition restricts
        ' them to CodPessoa.
        vSQL = vSQL & " AND pffCodPessoa = pesCodPessoa"
        ' CodPessoa is an Integer, so it is appended unquoted.
        vSQL = vSQL & " AND pffCodPessoa = " & mpffCodPessoa

        ' The recordset returned here is kept in mvarDset and left open, so that LeProximo can
        ' later move through the rest of the result.
        mvarDset = mvarCn.Execute(vSQL, , 0)

        ' When no row matches, the fields keep whatever values they held before.
        If mvarDset.EOF Then
            ' The empty recordset stays open in mvarDset. A later LeProximo call on it still ends
            ' with Retorno 1, because the MoveNext error is skipped and EOF is still True.
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados sets Retorno to 0 after copying every field, or to 2 if a field fails, and
        ' MontaSet passes that value on unchanged.
        Call sMoveDados()

        Exit Sub

Trata_Erro:

        ' Reached when Close, Execute or the EOF test fails. mvarDset may then be Nothing, the old
        ' recordset, or the new one, depending on which step failed.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Records whether a PESSOA_FIS_FUNC row exists for CodPessoa and sets the flags that Salva
    ''' relies on. If TipoBanco is still -1 it returns False and leaves mvarBuscaChave as it was
    ''' before. If the query fails, mvarBuscaChave becomes False and Salva will refuse to run.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        ' Starts as Nothing. If Execute fails, the cleanup block sees Nothing and skips Close.
        Dim rdoChave As ADODB.Recordset
        Dim vSQL As String

        vSQL = ""

        ' Only TipoBanco is checked here. A missing connection is caught instead by the error
        ' handler, which leaves mvarBuscaChave False.
        If mvarTipoBanco = -1 Then
            VBLibrary.VB6Methods.MsgBox6("oPessoaFisFunc:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            ' Leaving at this point returns the default value False, skips the cleanup block, and
            ' leaves both flags as they were.
            Exit Function
        End If

        On Error GoTo Trata_Erro

        ' The row content is never read; only EOF is tested.
        vSQL = "SELECT * FROM " & mvarBDEsquema & "PESSOA_FIS_FUNC"
        vSQL = vSQL & " WHERE "
        ' This uses the same key filter as MontaSet but without the joins. So BuscaChave can
        ' return True for a CodPessoa for which MontaSet returns Retorno 1.
        vSQL = vSQL & " pffCodPessoa = " & mpffCodPessoa

        rdoChave = mvarCn.Execute(vSQL, , 0)

        If rdoChave.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If

        ' Set only after the query succeeded, whether or not a row was found. This allows Salva to
        ' trust mvarChaveExiste.
        mvarBuscaChave = True

Trata_Erro_Retorno:

        ' Reached on both paths, because the error handler resumes here, so the recordset is
        ' always closed.
        If Not rdoChave Is Nothing Then
            ' Close runs after the handler has resumed, so an error raised here is not caught by
            ' Trata_Erro.
            rdoChave.Close()
        End If

        rdoChave = Nothing
        Exit Function

Trata_Erro:

        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaChave")
        ' Clearing the flag makes Salva refuse to run until BuscaChave succeeds again.
        ' mvarChaveExiste keeps the value it had before this call.
        mvarBuscaChave = False
        BuscaChave = False
        Resume Trata_Erro_Retorno

    End Function
    ''' <summary>
    ''' Saves this record. A pModo of 1 asks for an INSERT and any other value asks for an UPDATE.
    ''' The request is checked against the last BuscaChave result: a key that exists with pModo 1
    ''' gives Retorno 15 and a key that is missing with any other pModo gives Retorno 45, with no
    ''' SQL sent in either case.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        ' Ends up as 1 for INSERT and 0 for UPDATE, and is set only on the paths that go on to
        ' build SQL.
        Dim vSQL As String
        Dim mModo As Short

        vSQL = ""

        ' BuscaChave must have run and succeeded first, because mvarChaveExiste decides between
        ' INSERT and UPDATE. The CodPessoa setter does not reset these flags, so after a key
        ' change BuscaChave has to be called again.
        If Not mvarBuscaChave Then
            VBLibrary.VB6Methods.MsgBox6("oPessoaFisFunc:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Worked cases: key exists and pModo 2 gives UPDATE; key exists and pModo 1 gives Retorno
        ' 15; key missing and pModo 1 gives INSERT; key missing and pModo 0 gives Retorno 45.
        If mvarChaveExiste Then
            If pModo = 1 Then
                ' Leaves before any SQL is built, so the error handler never runs and the database
                ' is not touched.
                mvarRetorno = 15
                Exit Sub
            Else
                mModo = 0
            End If
        Else
            If pModo = 1 Then
                mModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        End If
        ' Both branches send every column. An UPDATE therefore rewrites the whole row from the
        ' current fields, including any fields that were never loaded or set.
        If mModo = 1 Then
            '-> Parte Fixa do SQL
            vSQL = "INSERT INTO " & mvarBDEsquema & "PESSOA_FIS_FUNC("

            '-> Parte Variável do SQL
            vSQL = vSQL & "pffCodPessoa,"
            ' Each column name carries its own trailing comma, and the last one closes the list
            ' with ")".
            vSQL = vSQL & "pffCodSindicato,"
            vSQL = vSQL & "pffCodCargo,"
            vSQL = vSQL & "pffCodTabSalarial,"
            vSQL = vSQL & "pffDtVigTabSal,"
            vSQL = vSQL & "pffNivelSalarial,"
            vSQL = vSQL & "pffCodClasse,"
            vSQL = vSQL & "pffValorSalario,"
            vSQL = vSQL & "pffVlrSalDissidio,"
            vSQL = vSQL & "pffCodHorario,"
            vSQL = vSQL & "pffNroRegistro,"
            vSQL = vSQL & "pffNroChapeira,"
            vSQL = vSQL & "pffPerAquisitivo,"
            vSQL = vSQL & "pffDataInicioATS,"
            vSQL = vSQL & "pffDtRescisao,"
            vSQL = vSQL & "pffAvisoIndenizado,"
            vSQL = vSQL & "pffDtAvisoPrevio,"
            vSQL = vSQL & "pffCausaResc,"
            vSQL = vSQL & "pffCodMotivoSaida,"
            vSQL = vSQL & "pffMultiContrato,"
            vSQL = vSQL & "pffNroMltContr,"
            vSQL = vSQL & "pffIdDirigSindic,"
            vSQL = vSQL & "pffCodCargoSindic,"
            vSQL = vSQL & "pffIdIntegrCipa,"
            vSQL = vSQL & "pffTipoBeneficiario,"
            vSQL = vSQL & "pffRAISComissao,"
            vSQL = vSQL & "pffRAISTpVinculo,"
            vSQL = vSQL & "pffRAISTpAdmissao,"
            vSQL = vSQL & "pffRAISCausaResc,"
            vSQL = vSQL & "pffRAISTpSalario,"
            vSQL = vSQL & "pffRAISMes13Sal,"
            vSQL = vSQL & "pffRAISMesAdt13Sal,"
            vSQL = vSQL & "pffRAISNroMeses,"
            vSQL = vSQL & "pffRAISPartcipa,"
            vSQL = vSQL & "pffFGTSTpAdmissao,"
            vSQL = vSQL & "pffFGTSCausaResc,"
            vSQL = vSQL & "pffFGTSCodBanco,"
            vSQL = vSQL & "pffFGTSContaVinc,"
            vSQL = vSQL & "pffFGTSContaDigito,"
            vSQL = vSQL & "pffFGTSDtOpcao,"
            vSQL = vSQL & "pffCAGEDTpAdmissao,"
            vSQL = vSQL & "pffCAGEDCausaResc,"
            vSQL = vSQL & "pffDiasVlTransp,"
            vSQL = vSQL & "pffReserva,"
            ' The column list must stay in the same order as the VALUES built below, 45 entries in
            ' each, because values are matched by position.
            vSQL = vSQL & "pffNroPontosBeneficio)"
            vSQL = vSQL & " VALUES ("
            ' Values follow the column order above. Text is quoted and numbers and dates are left
            ' unquoted.
            vSQL = vSQL & mpffCodPessoa & ","
            ' Each text value is escaped by fSQLTexto and then wrapped in single quotes. For
            ' example, a code of O'X becomes 'O''X' in the statement.
            vSQL = vSQL & "'" & fSQLTexto(mpffCodSindicato) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffCodCargo) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffCodTabSalarial) & "',"
            ' On INSERT a date column becomes NULL only when Trim gives "". The UPDATE branch
            ' tests IsDate6 instead, so a non-empty value that is not a date becomes NULL there
            ' but is passed to CR_FormatDataEdit here. Keep this in mind before changing either
            ' test.
            If Trim(mpffDtVigTabSal) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                ' The result of CR_FormatDataEdit is appended without quotes, so it has to be a
                ' complete SQL date expression for mvarTipoBanco.
                vSQL = vSQL & oLib.CR_FormatDataEdit(mpffDtVigTabSal, mvarTipoBanco) & ","
            End If
            vSQL = vSQL & mpffNivelSalarial & ","
            vSQL = vSQL & "'" & fSQLTexto(mpffCodClasse) & "',"
            ' The money value is appended unquoted, so CR_DesformatVlr has to give text that the
            ' database accepts as a number.
            vSQL = vSQL & oLib.CR_DesformatVlr(mpffValorSalario) & ","
            vSQL = vSQL & oLib.CR_DesformatVlr(mpffVlrSalDissidio) & ","
            vSQL = vSQL & "'" & fSQLTexto(mpffCodHorario) & "',"
            vSQL = vSQL & mpffNroRegistro & ","
            vSQL = vSQL & "'" & fSQLTexto(mpffNroChapeira) & "',"
            If Trim(mpffPerAquisitivo) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(mpffPerAquisitivo, mvarTipoBanco) & ","
            End If
            If Trim(mpffDataInicioATS) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(mpffDataInicioATS, mvarTipoBanco) & ","
            End If
            If Trim(mpffDtRescisao) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(mpffDtRescisao, mvarTipoBanco) & ","
            End If
            ' Short and Integer fields are converted by string concatenation and carry no decimal
            ' part.
            vSQL = vSQL & mpffAvisoIndenizado & ","
            If Trim(mpffDtAvisoPrevio) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(mpffDtAvisoPrevio, mvarTipoBanco) & ","
            End If
            vSQL = vSQL & "'" & fSQLTexto(mpffCausaResc) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffCodMotivoSaida) & "',"
            vSQL = vSQL & mpffMultiContrato & ","
            vSQL = vSQL & mpffNroMltContr & ","
            vSQL = vSQL & mpffIdDirigSindic & ","
            vSQL = vSQL & "'" & fSQLTexto(mpffCodCargoSindic) & "',"
            vSQL = vSQL & mpffIdIntegrCipa & ","
            vSQL = vSQL & "'" & fSQLTexto(mpffTipoBeneficiario) & "',"
            vSQL = vSQL & mpffRAISComissao & ","
            vSQL = vSQL & "'" & fSQLTexto(mpffRAISTpVinculo) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffRAISTpAdmissao) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffRAISCausaResc) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffRAISTpSalario) & "',"
            vSQL = vSQL & mpffRAISMes13Sal & ","
            vSQL = vSQL & mpffRAISMesAdt13Sal & ","
            vSQL = vSQL & mpffRAISNroMeses & ","
            vSQL = vSQL & mpffRAISPartcipa & ","
            vSQL = vSQL & "'" & fSQLTexto(mpffFGTSTpAdmissao) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffFGTSCausaResc) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffFGTSCodBanco) & "',"
            ' FGTSContaVinc and Reserva go through oLib.CR_fCheckTexto rather than fSQLTexto, and
            ' the UPDATE branch does the same; keep the two branches alike.
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mpffFGTSContaVinc) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffFGTSContaDigito) & "',"
            If Trim(mpffFGTSDtOpcao) = "" Then
                vSQL = vSQL & "NULL,"
            Else
                vSQL = vSQL & oLib.CR_FormatDataEdit(mpffFGTSDtOpcao, mvarTipoBanco) & ","
            End If
            vSQL = vSQL & "'" & fSQLTexto(mpffCAGEDTpAdmissao) & "',"
            vSQL = vSQL & "'" & fSQLTexto(mpffCAGEDCausaResc) & "',"
            vSQL = vSQL & mpffDiasVlTransp & ","
            vSQL = vSQL & "'" & oLib.CR_fCheckTexto(mpffReserva) & "',"
            ' The last value closes the VALUES list. Adding a column means adding an entry here
            ' and in the column list at the same position.
            vSQL = vSQL & mpffNroPontosBeneficio & ")"
        Else
            '-> Parte Fixa do SQL
            vSQL = "UPDATE " & mvarBDEsquema & "PESSOA_FIS_FUNC SET "

            '-> Parte Variável do SQL
            vSQL = vSQL & "pffCodSindicato ='" & fSQLTexto(mpffCodSindicato) & "',"
            ' The SET items follow the same order as the INSERT columns, which makes it easier to
            ' compare the two branches field by field.
            vSQL = vSQL & "pffCodCargo = '" & fSQLTexto(mpffCodCargo) & "',"
            vSQL = vSQL & "pffCodTabSalarial ='" & fSQLTexto(mpffCodTabSalarial) & "',"
            ' On UPDATE, anything that IsDate6 rejects is written as NULL, and that includes the
            ' "" which sMoveDados stores for a NULL date.
            If Not VBLibrary.VB6Methods.IsDate6(mpffDtVigTabSal) Then
                vSQL = vSQL & "pffDtVigTabSal = NULL,"
            Else
                vSQL = vSQL & "pffDtVigTabSal = " & oLib.CR_FormatDataEdit(mpffDtVigTabSal, mvarTipoBanco) & ","
            End If
            vSQL = vSQL & "pffNivelSalarial = " & mpffNivelSalarial & ","
            vSQL = vSQL & "pffCodClasse = '" & fSQLTexto(mpffCodClasse) & "',"
            vSQL = vSQL & "pffValorSalario = " & oLib.CR_DesformatVlr(mpffValorSalario) & ","
            vSQL = vSQL & "pffVlrSalDissidio = " & oLib.CR_DesformatVlr(mpffVlrSalDissidio) & ","
            vSQL = vSQL & "pffCodHorario = '" & fSQLTexto(mpffCodHorario) & "',"
            vSQL = vSQL & "pffNroRegistro = " & mpffNroRegistro & ","
            vSQL = vSQL & "pffNroChapeira ='" & fSQLTexto(mpffNroChapeira) & "',"
            If Not VBLibrary.VB6Methods.IsDate6(mpffPerAquisitivo) Then
                vSQL = vSQL & "pffPerAquisitivo = NULL,"
            Else
                vSQL = vSQL & "pffPerAquisitivo = " & oLib.CR_FormatDataEdit(mpffPerAquisitivo, mvarTipoBanco) & ","
            End If
            If Not VBLibrary.VB6Methods.IsDate6(mpffDataInicioATS) Then
                vSQL = vSQL & "pffDataInicioATS = NULL,"
            Else
                vSQL = vSQL & "pffDataInicioATS = " & oLib.CR_FormatDataEdit(mpffDataInicioATS, mvarTipoBanco) & ","
            End If
            If Not VBLibrary.VB6Methods.IsDate6(mpffDtRescisao) Then
                vSQL = vSQL & "pffDtRescisao = NULL,"
            Else
                vSQL = vSQL & "pffDtRescisao = " & oLib.CR_FormatDataEdit(mpffDtRescisao, mvarTipoBanco) & ","
            End If
            vSQL = vSQL & "pffAvisoIndenizado = " & mpffAvisoIndenizado & ","
            If Not VBLibrary.VB6Methods.IsDate6(mpffDtAvisoPrevio) Then
                vSQL = vSQL & "pffDtAvisoPrevio = NULL,"
            Else
                vSQL = vSQL & "pffDtAvisoPrevio = " & oLib.CR_FormatDataEdit(mpffDtAvisoPrevio, mvarTipoBanco) & ","
            End If
            vSQL = vSQL & "pffCausaResc ='" & fSQLTexto(mpffCausaResc) & "',"
            vSQL = vSQL & "pffCodMotivoSaida ='" & fSQLTexto(mpffCodMotivoSaida) & "',"
            vSQL = vSQL & "pffMultiContrato = " & mpffMultiContrato & ","
            vSQL = vSQL & "pffNroMltContr = " & mpffNroMltContr & ","
            vSQL = vSQL & "pffIdDirigSindic = " & mpffIdDirigSindic & ","
            vSQL = vSQL & "pffCodCargoSindic ='" & fSQLTexto(mpffCodCargoSindic) & "',"
            vSQL = vSQL & "pffIdIntegrCipa = " & mpffIdIntegrCipa & ","
            vSQL = vSQL & "pffTipoBeneficiario ='" & fSQLTexto(mpffTipoBeneficiario) & "',"
            vSQL = vSQL & "pffRAISComissao = " & mpffRAISComissao & ","
            vSQL = vSQL & "pffRAISTpVinculo ='" & fSQLTexto(mpffRAISTpVinculo) & "',"
            vSQL = vSQL & "pffRAISTpAdmissao ='" & fSQLTexto(mpffRAISTpAdmissao) & "',"
            vSQL = vSQL & "pffRAISCausaResc ='" & fSQLTexto(mpffRAISCausaResc) & "',"
            vSQL = vSQL & "pffRAISTpSalario ='" & fSQLTexto(mpffRAISTpSalario) & "',"
            vSQL = vSQL & "pffRAISMes13Sal = " & mpffRAISMes13Sal & ","
            vSQL = vSQL & "pffRAISMesAdt13Sal = " & mpffRAISMesAdt13Sal & ","
            vSQL = vSQL & "pffRAISNroMeses = " & mpffRAISNroMeses & ","
            vSQL = vSQL & "pffRAISPartcipa = " & mpffRAISPartcipa & ","
            vSQL = vSQL & "pffFGTSTpAdmissao ='" & fSQLTexto(mpffFGTSTpAdmissao) & "',"
            vSQL = vSQL & "pffFGTSCausaResc ='" & fSQLTexto(mpffFGTSCausaResc) & "',"
            vSQL = vSQL & "pffFGTSCodBanco ='" & fSQLTexto(mpffFGTSCodBanco) & "',"
            vSQL = vSQL & "pffFGTSContaVinc ='" & oLib.CR_fCheckTexto(mpffFGTSContaVinc) & "',"
            vSQL = vSQL & "pffFGTSContaDigito ='" & fSQLTexto(mpffFGTSContaDigito) & "',"
            If Not VBLibrary.VB6Methods.IsDate6(mpffFGTSDtOpcao) Then
                vSQL = vSQL & "pffFGTSDtOpcao = NULL,"
            Else
                vSQL = vSQL & "pffFGTSDtOpcao = " & oLib.CR_FormatDataEdit(mpffFGTSDtOpcao, mvarTipoBanco) & ","
            End If
            vSQL = vSQL & "pffCAGEDTpAdmissao ='" & fSQLTexto(mpffCAGEDTpAdmissao) & "',"
            vSQL = vSQL & "pffCAGEDCausaResc ='" & fSQLTexto(mpffCAGEDCausaResc) & "',"
            vSQL = vSQL & "pffDiasVlTransp = " & mpffDiasVlTransp & ","
            vSQL = vSQL & "pffReserva ='" & oLib.CR_fCheckTexto(mpffReserva) & "',"
            ' This is the last SET item, so it takes no trailing comma before the WHERE.
            vSQL = vSQL & "pffNroPontosBeneficio = " & mpffNroPontosBeneficio
            '-> Parte Variável do SQL para o Where
            vSQL = vSQL & " WHERE "
            ' pffCodPessoa is not in the SET list, so Salva can never change the key of an
            ' existing row.
            vSQL = vSQL & " pffCodPessoa = " & mpffCodPessoa
        End If

        ' The number of rows affected is not checked. If the row was deleted after BuscaChave, the
        ' UPDATE changes nothing and Retorno still becomes 0.
        mvarCn.Execute(vSQL)

        ' Retorno becomes 0 only when Execute returns without raising an error.
        mvarRetorno = 0

Trata_Erro_Retorno:

        ' Both the success path and the resumed error path leave through this point.
        Exit Sub

Trata_Erro:

        ' Reached when building the SQL or running Execute fails. The record fields are left
        ' exactly as the caller set them.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
        mvarRetorno = 2
        Resume Trata_Erro_Retorno

    End Sub
    ''' <summary>
    ''' Copies the current row of mvarDset into the fields. A NULL becomes "" for text and for the
    ''' Object date fields, and 0 for numbers, so that Salva can write those date fields back as
    ''' NULL.
    ''' </summary>
    Private Sub sMoveDados()

10000:
10005:
        ' Installed before the numbered labels, so Erl() in the handler can report which field was
        ' being read when the error happened.
        On Error GoTo Trata_Erro

10010:
        ' Guards the case where LeProximo or MontaSet reaches this method with no recordset. The
        ' Retorno 1 here matches MontaSet's code for no row.
        If mvarDset Is Nothing Then
10015:
            mvarRetorno = 1
10020:
            Exit Sub
        End If

10030:
        ' Checked so that reading fields at end of file does not raise an error. An empty result
        ' reports Retorno 1 rather than 2.
        If mvarDset.EOF Then
10035:
            mvarRetorno = 1
10040:
            Exit Sub
        End If

10050:
        If IsDBNull(mvarDset.Fields("pffCodPessoa").Value) Then
10055:
            mpffCodPessoa = 0
10060:
        Else
10065:
            ' The field value is converted implicitly to Integer. A value that does not fit raises
            ' an error and gives Retorno 2.
            mpffCodPessoa = mvarDset.Fields("pffCodPessoa").Value
10070:
        End If

10075:
        If IsDBNull(mvarDset.Fields("pffCodSindicato").Value) Then
10080:
            mpffCodSindicato = ""
10085:
        Else
10090:
            mpffCodSindicato = mvarDset.Fields("pffCodSindicato").Value
10095:
        End If

10100:
        If IsDBNull(mvarDset.Fields("pffCodCargo").Value) Then
10105:
            mpffCodCargo = ""
10110:
        Else
10115:
            mpffCodCargo = mvarDset.Fields("pffCodCargo").Value
10120:
        End If

10125:
        If IsDBNull(mvarDset.Fields("pffCodTabSalarial").Value) Then
10130:
            mpffCodTabSalarial = ""
10135:
        Else
10140:
            mpffCodTabSalarial = mvarDset.Fields("pffCodTabSalarial").Value
10145:
        End If

10150:
        If IsDBNull(mvarDset.Fields("pffDtVigTabSal").Value) Then
10155:
            ' Storing "" rather than DBNull lets Salva's Trim and IsDate6 tests see an empty value
            ' and write NULL back.
            mpffDtVigTabSal = ""
10160:
        Else
10165:
            ' A non-NULL date is stored as the value ADO returns. The Object field keeps that
            ' value for CR_FormatDataEdit in Salva.
            mpffDtVigTabSal = mvarDset.Fields("pffDtVigTabSal").Value
10170:
        End If

10175:
        If IsDBNull(mvarDset.Fields("pffNivelSalarial").Value) Then
10180:
            mpffNivelSalarial = 0
10185:
        Else
10190:
            mpffNivelSalarial = mvarDset.Fields("pffNivelSalarial").Value
10195:
        End If

10200:
        If IsDBNull(mvarDset.Fields("pffCodClasse").Value) Then
10205:
            mpffCodClasse = ""
10210:
        Else
10215:
            mpffCodClasse = mvarDset.Fields("pffCodClasse").Value
10220:
        End If

10225:
        If IsDBNull(mvarDset.Fields("pffValorSalario").Value) Then
10230:
            ' A NULL money value becomes 0, so a later UPDATE writes 0 rather than NULL for this
            ' column.
            mpffValorSalario = 0
10235:
        Else
10240:
            ' Money columns pass through CR_fFormataValor on read and through CR_DesformatVlr on
            ' write in Salva.
            mpffValorSalario = oLib.CR_fFormataValor(mvarDset.Fields("pffValorSalario").Value)
10245:
        End If

10250:
        If IsDBNull(mvarDset.Fields("pffVlrSalDissidio").Value) Then
10255:
            mpffVlrSalDissidio = 0
10260:
        Else
10265:
            mpffVlrSalDissidio = oLib.CR_fFormataValor(mvarDset.Fields("pffVlrSalDissidio").Value)
10270:
        End If

10275:
        If IsDBNull(mvarDset.Fields("pffCodHorario").Value) Then
10280:
            mpffCodHorario = ""
10285:
        Else
10290:
            mpffCodHorario = mvarDset.Fields("pffCodHorario").Value
10295:
        End If

10300:
        If IsDBNull(mvarDset.Fields("pffNroRegistro").Value) Then
10305:
            mpffNroRegistro = 0
10310:
        Else
10315:
            ' Like the other numeric columns, a NULL registration number is stored as 0 and
            ' written back as 0 by Salva.
            mpffNroRegistro = mvarDset.Fields("pffNroRegistro").Value
10320:
        End If

10325:
        If IsDBNull(mvarDset.Fields("pffNroChapeira").Value) Then
10330:
            mpffNroChapeira = ""
10335:
        Else
10340:
            mpffNroChapeira = mvarDset.Fields("pffNroChapeira").Value
10345:
        End If

10350:
        If IsDBNull(mvarDset.Fields("pffPerAquisitivo").Value) Then
10355:
            mpffPerAquisitivo = ""
10360:
        Else
10365:
            mpffPerAquisitivo = mvarDset.Fields("pffPerAquisitivo").Value
10370:
        End If

10375:
        If IsDBNull(mvarDset.Fields("pffDataInicioATS").Value) Then
10380:
            mpffDataInicioATS = ""
10385:
        Else
10390:
            mpffDataInicioATS = mvarDset.Fields("pffDataInicioATS").Value
10395:
        End If

10400:
        If IsDBNull(mvarDset.Fields("pffDtRescisao").Value) Then
10405:
            mpffDtRescisao = ""
10410:
        Else
10415:
            mpffDtRescisao = mvarDset.Fields("pffDtRescisao").Value
10420:
        End If

10425:
        If IsDBNull(mvarDset.Fields("pffAvisoIndenizado").Value) Then
10430:
            mpffAvisoIndenizado = 0
10435:
        Else
10440:
            mpffAvisoIndenizado = mvarDset.Fields("pffAvisoIndenizado").Value
10445:
        End If

10450:
        If IsDBNull(mvarDset.Fields("pffDtAvisoPrevio").Value) Then
10455:
            mpffDtAvisoPrevio = ""
10460:
        Else
10465:
            mpffDtAvisoPrevio = mvarDset.Fields("pffDtAvisoPrevio").Value
10470:
        End If

10475:
        If IsDBNull(mvarDset.Fields("pffCausaResc").Value) Then
10480:
            mpffCausaResc = ""
10485:
        Else
10490:
            mpffCausaResc = mvarDset.Fields("pffCausaResc").Value
10495:
        End If

10500:
        If IsDBNull(mvarDset.Fields("pffCodMotivoSaida").Value) Then
10505:
            mpffCodMotivoSaida = ""
10510:
        Else
10515:
            mpffCodMotivoSaida = mvarDset.Fields("pffCodMotivoSaida").Value
10520:
        End If

10525:
        If IsDBNull(mvarDset.Fields("pffMultiContrato").Value) Then
10530:
            mpffMultiContrato = 0
10535:
        Else
10540:
            mpffMultiContrato = mvarDset.Fields("pffMultiContrato").Value
10545:
        End If

10550:
        If IsDBNull(mvarDset.Fields("pffNroMltContr").Value) Then
10555:
            mpffNroMltContr = 0
10560:
        Else
10565:
            mpffNroMltContr = mvarDset.Fields("pffNroMltContr").Value
10570:
        End If

10575:
        If IsDBNull(mvarDset.Fields("pffIdDirigSindic").Value) Then
10580:
            mpffIdDirigSindic = 0
10585:
        Else
10590:
            mpffIdDirigSindic = mvarDset.Fields("pffIdDirigSindic").Value
10595:
        End If

10600:
        If IsDBNull(mvarDset.Fields("pffCodCargoSindic").Value) Then
10605:
            mpffCodCargoSindic = ""
10610:
        Else
10615:
            mpffCodCargoSindic = mvarDset.Fields("pffCodCargoSindic").Value
10620:
        End If

10625:
        If IsDBNull(mvarDset.Fields("pffIdIntegrCipa").Value) Then
10630:
            mpffIdIntegrCipa = 0
10635:
        Else
10640:
            mpffIdIntegrCipa = mvarDset.Fields("pffIdIntegrCipa").Value
10645:
        End If

10650:
        If IsDBNull(mvarDset.Fields("pffTipoBeneficiario").Value) Then
10655:
            mpffTipoBeneficiario = ""
10660:
        Else
10665:
            mpffTipoBeneficiario = mvarDset.Fields("pffTipoBeneficiario").Value
10670:
        End If

10675:
        If IsDBNull(mvarDset.Fields("pffRAISComissao").Value) Then
10680:
            mpffRAISComissao = 0
10685:
        Else
10690:
            mpffRAISComissao = mvarDset.Fields("pffRAISComissao").Value
10695:
        End If

10700:
        If IsDBNull(mvarDset.Fields("pffRAISTpVinculo").Value) Then
10705:
            mpffRAISTpVinculo = ""
10710:
        Else
10715:
            mpffRAISTpVinculo = mvarDset.Fields("pffRAISTpVinculo").Value
10720:
        End If

10725:
        If IsDBNull(mvarDset.Fields("pffRAISTpAdmissao").Value) Then
10730:
            mpffRAISTpAdmissao = ""
10735:
        Else
10740:
            mpffRAISTpAdmissao = mvarDset.Fields("pffRAISTpAdmissao").Value
10745:
        End If

10750:
        If IsDBNull(mvarDset.Fields("pffRAISCausaResc").Value) Then
10755:
            mpffRAISCausaResc = ""
10760:
        Else
10765:
            mpffRAISCausaResc = mvarDset.Fields("pffRAISCausaResc").Value
10770:
        End If

10775:
        If IsDBNull(mvarDset.Fields("pffRAISTpSalario").Value) Then
10780:
            mpffRAISTpSalario = ""
10785:
        Else
10790:
            mpffRAISTpSalario = mvarDset.Fields("pffRAISTpSalario").Value
10795:
        End If

10800:
        If IsDBNull(mvarDset.Fields("pffRAISMes13Sal").Value) Then
10805:
            mpffRAISMes13Sal = 0
10810:
        Else
10815:
            mpffRAISMes13Sal = mvarDset.Fields("pffRAISMes13Sal").Value
10820:
        End If

10825:
        If IsDBNull(mvarDset.Fields("pffRAISMesAdt13Sal").Value) Then
10830:
            mpffRAISMesAdt13Sal = 0
10835:
        Else
10840:
            mpffRAISMesAdt13Sal = mvarDset.Fields("pffRAISMesAdt13Sal").Value
10845:
        End If

10850:
        If IsDBNull(mvarDset.Fields("pffRAISNroMeses").Value) Then
10855:
            mpffRAISNroMeses = 0
10860:
        Else
10865:
            mpffRAISNroMeses = mvarDset.Fields("pffRAISNroMeses").Value
10870:
        End If

10875:
        If IsDBNull(mvarDset.Fields("pffRAISPartcipa").Value) Then
10880:
            mpffRAISPartcipa = 0
10885:
        Else
10890:
            mpffRAISPartcipa = mvarDset.Fields("pffRAISPartcipa").Value
10895:
        End If

10900:
        If IsDBNull(mvarDset.Fields("pffFGTSTpAdmissao").Value) Then
10905:
            mpffFGTSTpAdmissao = ""
10910:
        Else
10915:
            mpffFGTSTpAdmissao = mvarDset.Fields("pffFGTSTpAdmissao").Value
10920:
        End If

10925:
        If IsDBNull(mvarDset.Fields("pffFGTSCausaResc").Value) Then
10930:
            mpffFGTSCausaResc = ""
10935:
        Else
10940:
            mpffFGTSCausaResc = mvarDset.Fields("pffFGTSCausaResc").Value
10945:
        End If

10950:
        If IsDBNull(mvarDset.Fields("pffFGTSCodBanco").Value) Then
10955:
            mpffFGTSCodBanco = ""
10960:
        Else
10965:
            mpffFGTSCodBanco = mvarDset.Fields("pffFGTSCodBanco").Value
10970:
        End If

10975:
        If IsDBNull(mvarDset.Fields("pffFGTSContaVinc").Value) Then
10980:
            mpffFGTSContaVinc = ""
10985:
        Else
10990:
            ' This field goes back out through CR_fCheckTexto in Salva, not through fSQLTexto.
            mpffFGTSContaVinc = mvarDset.Fields("pffFGTSContaVinc").Value
10995:
        End If

11000:
        If IsDBNull(mvarDset.Fields("pffFGTSContaDigito").Value) Then
11005:
            mpffFGTSContaDigito = ""
11010:
        Else
11015:
            mpffFGTSContaDigito = mvarDset.Fields("pffFGTSContaDigito").Value
11020:
        End If

11025:
        If IsDBNull(mvarDset.Fields("pffFGTSDtOpcao").Value) Then
11030:
            mpffFGTSDtOpcao = ""
11035:
        Else
11040:
            mpffFGTSDtOpcao = mvarDset.Fields("pffFGTSDtOpcao").Value
11045:
        End If

11050:
        If IsDBNull(mvarDset.Fields("pffCAGEDTpAdmissao").Value) Then
11055:
            mpffCAGEDTpAdmissao = ""
11060:
        Else
11065:
            mpffCAGEDTpAdmissao = mvarDset.Fields("pffCAGEDTpAdmissao").Value
11070:
        End If

11075:
        If IsDBNull(mvarDset.Fields("pffCAGEDCausaResc").Value) Then
11080:
            mpffCAGEDCausaResc = ""
11085:
        Else
11090:
            mpffCAGEDCausaResc = mvarDset.Fields("pffCAGEDCausaResc").Value
11095:
        End If

11100:
        If IsDBNull(mvarDset.Fields("pffDiasVlTransp").Value) Then
11105:
            mpffDiasVlTransp = 0
11110:
        Else
11115:
            mpffDiasVlTransp = mvarDset.Fields("pffDiasVlTransp").Value
11120:
        End If

11125:
        If IsDBNull(mvarDset.Fields("pffReserva").Value) Then
11130:
            mpffReserva = ""
11135:
        Else
11140:
            ' Reserva is also written back through CR_fCheckTexto in both Salva branches.
            mpffReserva = mvarDset.Fields("pffReserva").Value
11145:
        End If

11150:
        If IsDBNull(mvarDset.Fields("pffNroPontosBeneficio").Value) Then
11155:
            mpffNroPontosBeneficio = 0
11160:
        Else
11165:
            mpffNroPontosBeneficio = mvarDset.Fields("pffNroPontosBeneficio").Value
11170:
        End If

11175:
        ' Only pfuCodPessoaSuperv and the two fields handled by concatenation are NULL-checked. A
        ' NULL admission date is stored as DBNull, and a NULL name or branch raises a conversion
        ' error, which ends in Retorno 2.
        mpfuDtInicioContrato = mvarDset.Fields("pfuDtInicioContrato").Value
11180:
        ' Concatenating with "" turns a NULL lotacao into "" rather than DBNull.
        mpfuCodLotacao = "" & mvarDset.Fields("pfuCodLotacao").Value
11185:
        ' No NULL test is made here, so a NULL name stops the load with Retorno 2 after the pff
        ' fields have already been updated.
        mpesNomeExtenso = mvarDset.Fields("pesNomeExtenso").Value
11190:
        ' No NULL test is made here either, so a NULL branch number also ends the load with
        ' Retorno 2.
        mpesNroFilial = mvarDset.Fields("pesnroFilial").Value

11191:
        ' A missing supervisor is stored as 0.
        If IsDBNull(mvarDset.Fields("pfuCodPessoaSuperv").Value) Then
11195:
            mpfuCodPessoaSuperv = 0
11196:
        Else
11197:
            mpfuCodPessoaSuperv = mvarDset.Fields("pfuCodPessoaSuperv").Value
11198:
        End If

11200:
        ' Prefixing "0" turns a NULL into "0" and so into 0. Any other value still converts to the
        ' same number, for example 1234 becomes "01234" and then 1234.
        mpesMatrExterna = 0 & mvarDset.Fields("pesMatrExterna").Value

11205:
        ' Reached only after every field above was copied without error.
        mvarRetorno = 0
11210:
        Exit Sub

' Jumped to by any failure from the first label onward, including a field name missing from the
' recordset.
Trata_Erro:

11220:
        ' Erl() reports the last numeric label passed before the error, for example 10240 when
        ' reading pffValorSalario fails. Those labels exist so this report can point at the
        ' failing field.
        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados    Linha: " & Erl())

11225:
        ' After an error, fields read before the failure hold the new row's values and the later
        ' fields keep their earlier values.
        mvarRetorno = 2
11230:

    End Sub

    ''' <summary>
    ''' Deletes by CodPessoa without needing BuscaChave. If no row matches, no error is raised and
    ''' Retorno is still 0.
    ''' </summary>
    Public Sub Exclui()

        Dim vSQL As String

        vSQL = ""

        ' Neither mvarCn nor TipoBanco is checked first. Any failure, including a missing
        ' connection, ends in Retorno 2.
        On Error GoTo Trata_Erro

        '-> Parte Fixa do SQL
        vSQL = "DELETE FROM " & mvarBDEsquema & "PESSOA_FIS_FUNC"

        '-> Parte Variável do SQL
        vSQL = vSQL & " WHERE "
        ' Uses the same key filter as BuscaChave, so all PESSOA_FIS_FUNC rows for this CodPessoa
        ' are removed.
        vSQL = vSQL & " pffCodPessoa = " & mpffCodPessoa

        ' Neither the fields nor the BuscaChave flags are cleared. After a delete, mvarChaveExiste
        ' can still be True, so Salva with pModo 1 gives Retorno 15 until BuscaChave runs again.
        mvarCn.Execute(vSQL)

        ' Zero rows deleted still counts as success.
        mvarRetorno = 0

        Exit Sub

Trata_Erro:

        Call oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        ' The handler falls through to End Sub, which ends the method with Retorno 2.
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Moves to the next joined row. The MontaSet query filters on one pffCodPessoa, so further
    ''' rows exist only when the join gives more than one.
    ''' </summary>
    Public Sub LeProximo()

        ' Errors are skipped here, so a failed MoveNext still reaches the EOF test, and Retorno
        ' may keep its previous value.
        On Error Resume Next

        ' Without a prior MontaSet there is no recordset to move through, so the call reports the
        ' end of rows.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' If the recordset is already at EOF, MoveNext raises an error that is skipped. The EOF
        ' test below then still reports Retorno 1.
        mvarDset.MoveNext()

        ' If the EOF test itself raises an error, execution continues into the Else branch and
        ' sMoveDados, which performs its own EOF check.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            ' sMoveDados overwrites the fields with the next row and sets Retorno to 0 or 2.
            Call sMoveDados()
        End If

    End Sub
    ''' <summary>
    ''' Used for text values that Salva wraps in single quotes. It changes only single quotes and
    ''' leaves all other characters as they are.
    ''' </summary>
    Private Function fSQLTexto(ByVal pTexto As String) As String
        ' Doubles each single quote so the text fits inside a quoted literal, for example O'Brien
        ' becomes O''Brien.
        fSQLTexto = Replace(pTexto, "'", "''")
    End Function
    ''' <summary>
    ''' Called from New and contains no statements, so all initial state comes from the field
    ''' initializers.
    ''' </summary>
    Private Sub Class_Initialize_VB6()

    End Sub
    ''' <summary>
    ''' Closes only the recordset. mvarCn is supplied through BD and is never closed here, so the
    ''' caller keeps ownership of it. Errors are ignored, for example when the recordset is already
    ''' closed.
    ''' </summary>
    Private Sub Class_Terminate_VB6()

        ' Errors are skipped so that cleanup always reaches the line that releases mvarDset.
        On Error Resume Next

        ' The recordset may be open or already closed here. Closing an already closed one raises
        ' an error that is skipped.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If

        ' Setting the field to Nothing makes a second Dispose call find no recordset and do
        ' nothing.
        mvarDset = Nothing

    End Sub

    ''' <summary>
    ''' Construction only runs the empty Class_Initialize_VB6. BD and TipoBanco must then be set
    ''' before the data methods are used.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' Disposing closes the recordset through Class_Terminate_VB6 and leaves the connection open
    ''' for its owner.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' Runs Class_Terminate_VB6 for either value of disposing.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The disposing argument is not tested, so the same recordset cleanup runs on every path.
        Class_Terminate_VB6()
    End Sub
End Class

' Loads and updates training requests stored in TRN_SOLIC_TREIN, each joined to its
' MATRICULA_EXTERNA row through CodSolicitante = mteCodPessoa. The caller sets BDConexao and
' CodEmpresa, then either NroSolicitacao (TotalSet False) or TotalSet True, and calls MontaSet.
' MontaSet opens a recordset and copies its first row into the private fields through sMoveDados.
' LeProximo moves to the next row and copies it the same way. After each of these calls the caller
' reads Retorno: 0 means a row was loaded, 1 means no row, 2 means an error. SetaStatus writes a
' new Status for the request held in the fields, and Dispose closes the recordset.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class o77TRNSolicTrein
    Implements IDisposable

    'DECLARACOES DAS VARIAVEIS DAS PROPRIEDADES
    Private mvarCn As ADODB.Connection = Nothing 'local copy
    ''' <summary>
    ''' Cursor shared by MontaSet, LeProximo and sMoveDados; it is replaced on each MontaSet call
    ''' and closed by Class_Terminate_VB6.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing 'local copy
    Private mvarClasseBD As Short = -1
    ''' <summary>
    ''' Result code of the last load or update: 0 for a loaded row, 1 for none, 2 for an error.
    ''' SetaStatus sets it only on error, so after a successful update it keeps its earlier value.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet lists all of the company's requests, optionally filtered by status; when
    ''' False, it fetches only the request numbered mNroSolicitacao.
    ''' </summary>
    Private mvarTotalSet As Boolean

    Private mCodEmpresa As String = ""
    Private mNroSolicitacao As Integer
    ''' <summary>
    ''' Built by sMoveDados from the four CodPessoasSel columns joined end to end, with no
    ''' separator.
    ''' </summary>
    Private mCodPessoasSel As String = ""
    Private mOrigemSolicitacao As crOrigemSolicitacao
    Private mCodSolicitante As Integer
    Private mNomeTreinamento As String = ""
    Private mJustificativa As String = ""
    Private mObjetivo As String = ""
    Private mObservacaoAprov As String = ""
    Private mTipoProva As Short
    Private mTipoFichaAvalEfic As Short
    Private mTipoMiniAudit As Short
    Private mTipoResultIndicador As Short
    Private mTipoOutro As Short
    Private mTipoOutroDescricao As String = ""
    Private mTipoSemNecessidade As Short
    Private mPrazoAval As Short
    Private mTipoPrazoAval As Short
    Private mValorTreinamento As Double
    Private mCentrosCustosDescontados As String = ""
    Private mReservaSala As Short
    Private mCoffeBreak As Short
    Private mDatasTreinamento As String = ""
    Private mCargaHoraria As String = ""
    Private mLocalTreinamento As String = ""
    Private mHorarioRealizacao As String = ""
    Private mResponsavelInstrutor As String = ""
    Private mIdioma As String = ""
    Private mDataEnvio As String = ""
    Private mCodPessoaAprov As Integer
    Private mDataAprov As String = ""
    Private mStatus As Short

    'DECLARACOES DAS PROPRIEDADES DO OBJETO
    Public Property CodEmpresa() As String
        Get
            Return mCodEmpresa
        End Get
        Set(ByVal value As String)
            mCodEmpresa = value
        End Set
    End Property
    Public Property NroSolicitacao() As Integer
        Get
            Return mNroSolicitacao
        End Get
        Set(ByVal value As Integer)
            mNroSolicitacao = value
        End Set
    End Property
    Public Property CodPessoasSel() As String
        Get
            Return mCodPessoasSel
        End Get
        Set(ByVal value As String)
            mCodPessoasSel = value
        End Set
    End Property
    Public Property OrigemSolicitacao() As crOrigemSolicitacao
        Get
            Return mOrigemSolicitacao
        End Get
        Set(ByVal value As crOrigemSolicitacao)
            mOrigemSolicitacao = value
        End Set
    End Property
    Public Property CodSolicitante() As Integer
        Get
            Return mCodSolicitante
        End Get
        Set(ByVal value As Integer)
            mCodSolicitante = value
        End Set
    End Property
    Public Property NomeTreinamento() As String
        Get
            Return mNomeTreinamento
        End Get
        Set(ByVal value As String)
            mNomeTreinamento = value
        End Set
    End Property
    Public Property Justificativa() As String
        Get
            Return mJustificativa
        End Get
        Set(ByVal value As String)
            mJustificativa = value
        End Set
    End Property
    Public Property Objetivo() As String
        Get
            Return mObjetivo
        End Get
        Set(ByVal value As String)
            mObjetivo = value
        End Set
    End Property
    Public Property ObservacaoAprov() As String
        Get
            Return mObservacaoAprov
        End Get
        Set(ByVal value As String)
            mObservacaoAprov = value
        End Set
    End Property
    Public Property TipoProva() As Short
        Get
            Return mTipoProva
        End Get
        Set(ByVal value As Short)
            mTipoProva = value
        End Set
    End Property
    Public Property TipoFichaAvalEfic() As Short
        Get
            Return mTipoFichaAvalEfic
        End Get
        Set(ByVal value As Short)
            mTipoFichaAvalEfic = value
        End Set
    End Property
    Public Property TipoMiniAudit() As Short
        Get
            Return mTipoMiniAudit
        End Get
        Set(ByVal value As Short)
            mTipoMiniAudit = value
        End Set
    End Property
    Public Property TipoResultIndicador() As Short
        Get
            Return mTipoResultIndicador
        End Get
        Set(ByVal value As Short)
            mTipoResultIndicador = value
        End Set
    End Property
    Public Property TipoOutro() As Short
        Get
            Return mTipoOutro
        End Get
        Set(ByVal value As Short)
            mTipoOutro = value
        End Set
    End Property
    Public Property TipoOutroDescricao() As String
        Get
            Return mTipoOutroDescricao
        End Get
        Set(ByVal value As String)
            mTipoOutroDescricao = value
        End Set
    End Property
    Public Property TipoSemNecessidade() As Short
        Get
            Return mTipoSemNecessidade
        End Get
        Set(ByVal value As Short)
            mTipoSemNecessidade = value
        End Set
    End Property
    Public Property PrazoAval() As Short
        Get
            Return mPrazoAval
        End Get
        Set(ByVal value As Short)
            mPrazoAval = value
        End Set
    End Property
    Public Property TipoPrazoAval() As Short
        Get
            Return mTipoPrazoAval
        End Get
        Set(ByVal value As Short)
            mTipoPrazoAval = value
        End Set
    End Property
    Public Property ValorTreinamento() As Double
        Get
            Return mValorTreinamento
        End Get
        Set(ByVal value As Double)
            mValorTreinamento = value
        End Set
    End Property
    Public Property CentrosCustosDescontados() As String
        Get
            Return mCentrosCustosDescontados
        End Get
        Set(ByVal value As String)
            mCentrosCustosDescontados = value
        End Set
    End Property
    Public Property ReservaSala() As Short
        Get
            Return mReservaSala
        End Get
        Set(ByVal value As Short)
            mReservaSala = value
        End Set
    End Property
    Public Property CoffeBreak() As Short
        Get
            Return mCoffeBreak
        End Get
        Set(ByVal value As Short)
            mCoffeBreak = value
        End Set
    End Property
    Public Property DatasTreinamento() As String
        Get
            Return mDatasTreinamento
        End Get
        Set(ByVal value As String)
            mDatasTreinamento = value
        End Set
    End Property
    Public Property CargaHoraria() As String
        Get
            Return mCargaHoraria
        End Get
        Set(ByVal value As String)
            mCargaHoraria = value
        End Set
    End Property
    Public Property LocalTreinamento() As String
        Get
            Return mLocalTreinamento
        End Get
        Set(ByVal value As String)
            mLocalTreinamento = value
        End Set
    End Property
    Public Property HorarioRealizacao() As String
        Get
            Return mHorarioRealizacao
        End Get
        Set(ByVal value As String)
            mHorarioRealizacao = value
        End Set
    End Property
    Public Property ResponsavelInstrutor() As String
        Get
            Return mResponsavelInstrutor
        End Get
        Set(ByVal value As String)
            mResponsavelInstrutor = value
        End Set
    End Property
    Public Property Idioma() As String
        Get
            Return mIdioma
        End Get
        Set(ByVal value As String)
            mIdioma = value
        End Set
    End Property
    Public Property DataEnvio() As String
        Get
            Return mDataEnvio
        End Get
        Set(ByVal value As String)
            mDataEnvio = value
        End Set
    End Property
    Public Property CodPessoaAprov() As Integer
        Get
            Return mCodPessoaAprov
        End Get
        Set(ByVal value As Integer)
            mCodPessoaAprov = value
        End Set
    End Property
    Public Property DataAprov() As String
        Get
            Return mDataAprov
        End Get
        Set(ByVal value As String)
            mDataAprov = value
        End Set
    End Property
    Public Property Status() As Short
        Get
            Return mStatus
        End Get
        Set(ByVal value As Short)
            mStatus = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before MontaSet or SetaStatus is called; MontaSet stops with error 1002 when it
    ''' is Nothing.
    ''' </summary>
    WriteOnly Property BDConexao() As ADODB.Connection
        Set(ByVal vData As ADODB.Connection)
            mvarCn = vData
        End Set
    End Property
    WriteOnly Property BDClasse() As Short
        Set(ByVal vData As Short)
            mvarClasseBD = vData
        End Set
    End Property
    ''' <summary>
    ''' Read it after MontaSet, LeProximo or SetaStatus to learn whether a row is loaded (0), none
    ''' was found (1) or an error was reported (2).
    ''' </summary>
    ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Property TotalSet() As Boolean
        Get
            TotalSet = mvarTotalSet
        End Get
        Set(ByVal vData As Boolean)
            mvarTotalSet = vData
        End Set
    End Property

    ''' <summary>
    ''' Builds the query from CodEmpresa plus either the status filter or NroSolicitacao, runs it,
    ''' and loads the first row. Calling it again discards the previous cursor.
    ''' </summary>
    Sub MontaSet(ByVal pStatus As crStatus)
        On Error GoTo Trata_Erro
        Dim pSql As String = ""

        If mvarCn Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        ' The State bit test closes the old recordset only if it is still open, because ADO raises
        ' an error when Close is called on a closed recordset.
        If Not mvarDset Is Nothing Then
            If (mvarDset.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mvarDset.Close()
        End If
        mvarDset = Nothing

        pSql = "SELECT *"
        pSql = pSql & " FROM TRN_SOLIC_TREIN INNER JOIN MATRICULA_EXTERNA ON "
        pSql = pSql & " (CodSolicitante = mteCodPessoa)"
        ' Quotes are doubled, so a company code such as A'B becomes the literal 'A''B'.
        pSql = pSql & " WHERE CodEmpresa='" & Replace(mCodEmpresa, "'", "''") & "'"
        ' With TotalSet True and pStatus cr3Todos, no status filter is added. Any other pStatus
        ' adds its numeric enum value, for example " AND Status = 2". With TotalSet False, pStatus
        ' is ignored.
        If mvarTotalSet Then
            If pStatus <> crStatus.cr3Todos Then
                pSql = pSql & " AND Status = " & pStatus
            End If
        Else
            pSql = pSql & " AND NroSolicitacao = " & mNroSolicitacao
        End If
        ' The ascending order is what LeProximo walks through, one request number after another.
        pSql = pSql & " ORDER BY NroSolicitacao ASC"
        ' Execute with default options returns a forward-only recordset, which is why rows are
        ' only read forward through LeProximo.
        mvarDset = mvarCn.Execute(pSql, , 0)

        ' With no match, Retorno becomes 1 and the fields keep whatever the previous load left in
        ' them.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' sMoveDados sets Retorno to 0 on success, so a normal return from MontaSet leaves Retorno
        ' at 0.
        Call sMoveDados()
Exit Sub
Trata_Erro:
    ' Any runtime error in the query or the load is reported with its number and description, and
    ' Retorno becomes 2.
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
    mvarRetorno = 2
End Sub
''' <summary>
''' Updates only the row matching the current mNroSolicitacao and mCodEmpresa. Since sMoveDados
''' overwrites both, the row changed is the one last loaded or the values last set. mStatus in
''' memory is not changed.
''' </summary>
Sub SetaStatus(ByVal pStatus As crStatus)
    On Error GoTo Trata_Erro
    Dim pSql As String
        
    pSql = "UPDATE TRN_SOLIC_TREIN Set Status = " & pStatus
    pSql = pSql & " WHERE NroSolicitacao = " & mNroSolicitacao
    pSql = pSql & " AND CodEmpresa='" & Replace(mCodEmpresa, "'", "''") & "'"

    mvarCn.Execute(pSql)
Sai:
Exit Sub
Trata_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: SetaStatus", 0)
    mvarRetorno = 2
    ' Resume clears the error state before leaving through Sai.
    Resume Sai

End Sub

''' <summary>
''' Copies every column of the current row into the matching field. Text columns are prefixed with
''' "" and numeric ones with 0, so a Null becomes "" or 0. For example, NroSolicitacao 12 gives
''' "012", which converts to 12.
''' </summary>
Private Sub sMoveDados()
    On Error GoTo Trata_Erro
    
    ' Both guards return 1, so LeProximo and MontaSet report "no row" the same way whether the
    ' cursor is missing or exhausted.
    If mvarDset Is Nothing Then
        mvarRetorno = 1
        Exit Sub
    End If
    
    If mvarDset.EOF Then
        mvarRetorno = 1
        Exit Sub
    End If
    
    mCodEmpresa = "" & mvarDset.Fields("CodEmpresa").Value
    mNroSolicitacao = 0 & mvarDset.Fields("NroSolicitacao").Value
    mCodPessoasSel = "" & mvarDset.Fields("CodPessoasSel1").Value & mvarDset.Fields("CodPessoasSel2").Value & mvarDset.Fields("CodPessoasSel3").Value & mvarDset.Fields("CodPessoasSel4").Value
    mOrigemSolicitacao = 0 & mvarDset.Fields("OrigemSolicitacao").Value
    mCodSolicitante = 0 & mvarDset.Fields("CodSolicitante").Value
    mNomeTreinamento = "" & mvarDset.Fields("NomeTreinamento").Value
    ' Justificativa, Objetivo and ObservacaoAprov each span four columns, which are joined
    ' directly in column order.
    mJustificativa = "" & mvarDset.Fields("Justificativa1").Value & mvarDset.Fields("Justificativa2").Value & mvarDset.Fields("Justificativa3").Value & mvarDset.Fields("Justificativa4").Value
    mObjetivo = "" & mvarDset.Fields("Objetivo1").Value & mvarDset.Fields("Objetivo2").Value & mvarDset.Fields("Objetivo3").Value & mvarDset.Fields("Objetivo4").Value
    mObservacaoAprov = "" & mvarDset.Fields("ObservacaoAprov1").Value & mvarDset.Fields("ObservacaoAprov2").Value & mvarDset.Fields("ObservacaoAprov3").Value & mvarDset.Fields("ObservacaoAprov4").Value
    mTipoProva = 0 & mvarDset.Fields("TipoProva").Value
    mTipoFichaAvalEfic = 0 & mvarDset.Fields("TipoFichaAvalEfic").Value
    mTipoMiniAudit = 0 & mvarDset.Fields("TipoMiniAudit").Value
    mTipoResultIndicador = 0 & mvarDset.Fields("TipoResultIndicador").Value
    mTipoOutro = 0 & mvarDset.Fields("TipoOutro").Value
    mTipoOutroDescricao = "" & mvarDset.Fields("TipoOutroDescricao").Value
    mTipoSemNecessidade = 0 & mvarDset.Fields("TipoSemNecessidade").Value
    mPrazoAval = 0 & mvarDset.Fields("PrazoAval").Value
    mTipoPrazoAval = 0 & mvarDset.Fields("TipoPrazoAval").Value
    ' "0" & value turns a Null into 0 and keeps the decimals, which CR_fFormataValor reads in the machine's number format.
    mValorTreinamento = CR77Lib.oLib.CR_fFormataValor(0 & mvarDset.Fields("ValorTreinamento").Value)
    mCentrosCustosDescontados = "" & mvarDset.Fields("CentrosCustosDescontados").Value
    mReservaSala = 0 & mvarDset.Fields("ReservaSala").Value
    mCoffeBreak = 0 & mvarDset.Fields("CoffeBreak").Value
    mDatasTreinamento = "" & mvarDset.Fields("DatasTreinamento").Value
    mCargaHoraria = "" & mvarDset.Fields("CargaHoraria").Value
    mLocalTreinamento = "" & mvarDset.Fields("LocalTreinamento").Value
    mHorarioRealizacao = "" & mvarDset.Fields("HorarioRealizacao").Value
    mResponsavelInstrutor = "" & mvarDset.Fields("ResponsavelInstrutor").Value
    mIdioma = "" & mvarDset.Fields("Idioma").Value
    mDataEnvio = "" & mvarDset.Fields("DataEnvio").Value
    mCodPessoaAprov = 0 & mvarDset.Fields("CodPessoaAprov").Value
    ' Cleared first so that a Null DataAprov leaves an empty string rather than the previous row's
    ' date. A non-null value is converted to a string by late binding.
    mDataAprov = ""
    If Not VBLibrary.VB6VariantMethods.IsNull6(mvarDset.Fields("DataAprov").Value) Then
        mDataAprov = mvarDset.Fields("DataAprov").Value
    End If
    mStatus = 0 & mvarDset.Fields("Status").Value

    ' Set only after every field is copied. An error partway through leaves some fields from the
    ' new row and Retorno at 2.
    mvarRetorno = 0
    Exit Sub
Trata_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
    mvarRetorno = 2
End Sub
''' <summary>
''' Advances the cursor and loads the next row. The usual loop calls MontaSet, then repeats
''' LeProximo while Retorno is 0. At the end Retorno becomes 1, and the fields keep the last row.
''' </summary>
Sub LeProximo()
    ' Errors from MoveNext are ignored here; sMoveDados has its own handler, which still sets
    ' Retorno to 2.
    On Error Resume Next
    
    If mvarDset Is Nothing Then
        mvarRetorno = 1
        Exit Sub
    End If
    
    mvarDset.MoveNext()
    If mvarDset.EOF Then
        mvarRetorno = 1
        Exit Sub
    End If

    Call sMoveDados()
End Sub
Private Sub Class_Initialize_VB6()
End Sub
Private Sub Class_Terminate_VB6()
    ' Errors are ignored so that running it again, or with a recordset already closed, does
    ' nothing harmful.
    On Error Resume Next
    ' Only the result set is closed and released; the connection belongs to whoever set BDConexao.
    If Not mvarDset Is Nothing Then mvarDset.Close()
    mvarDset = Nothing
End Sub
Sub New()
    MyBase.New()
    Class_Initialize_VB6()
End Sub

    ''' <summary>
    ''' Releases the recordset, then stops finalization, since the class holds no other resource to
    ''' free.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not checked; the recordset is released the same way in both cases.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

Option Strict Off
Option Explicit On

''' <summary>
''' Holds one performance evaluation row, keyed by person code plus evaluation date, together with
''' the external enrollment fields that MontaSet reads. The query and write methods report their
''' outcome through Retorno: 0 means success, 1 means no row or the end of the data, and 2 means an
''' error was already shown.
''' </summary>
Friend Class o76AvalDesemp
  Implements System.IDisposable


  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    VARIAVEIS IMPLEMENTANDO AS PROPRIEDADES DA CLASSE
  Private mvarCn As ADODB.Connection 'local copy
  ''' <summary>
  ''' Shared cursor. BuscaAvaliacao and MontaSet replace it, LeProximo advances it, and sMoveDados
  ''' copies its current row into the fields below.
  ''' </summary>
  Private mvarDset As ADODB.Recordset 'local copy
  ''' <summary>
  ''' Status read through Retorno: 0 for success, 1 for no row or end of cursor, 2 for error.
  ''' </summary>
  Private mvarRetorno As Short 'local copy
  ''' <summary>
  ''' Set to True whenever a connection is assigned through BDConexao; it can also be written
  ''' through TotalSet.
  ''' </summary>
  Private mvarTotalSet As Boolean 'local copy
  Private mvarTipoBanco As Short 'local copy
  ''' <summary>
  ''' mavdCodPessoa and mavdDataAvaliacao together form the key used by BuscaAvaliacao, Salva and
  ''' Exclui.
  ''' </summary>
  Private mavdCodPessoa As Integer 'local copy
  Private mavdCodConceito As String 'local copy
  Private mavdCategoria As Short 'local copy
  Private mavdObservacao As String 'local copy
  Private mavdDataAvaliacao As String 'local copy
  ''' <summary>
  ''' These mmte fields supply the MontaSet filter values. NroMatrExterno, MCodPessoa and
  ''' NomeExtenso are filled only when sMoveDados runs in mode 0.
  ''' </summary>
  Private mmteCodEmpresa As String
  Private mmteCodAgrupMatr As String
  Private mmteCandidato As Short
  Private mmteNroMatrExterno As Integer
  Private mmteCodPessoa As Integer
  Private mmteNomeExtenso As String
  Private mmteNroFilial As Short
  Private mmteUltSituacao As String
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    DEFINICAO DAS PROPRIEDADES DA CLASSE

  Public Property CodPessoa() As Integer
    Set(ByVal Value As Integer)
      mavdCodPessoa = Value
    End Set
    Get
      CodPessoa = mavdCodPessoa
    End Get
  End Property

  Public Property CodConceito() As String
    Set(ByVal Value As String)
      mavdCodConceito = Value
    End Set
    Get
      CodConceito = mavdCodConceito
    End Get
  End Property

  Public Property Categoria() As Short
    Set(ByVal Value As Short)
      mavdCategoria = Value
    End Set
    Get
      Categoria = mavdCategoria
    End Get
  End Property

  Public Property Observacao() As String
    Set(ByVal Value As String)
      mavdObservacao = Value
    End Set
    Get
      Observacao = mavdObservacao
    End Get
  End Property

  Public Property DataAvaliacao() As String
    Set(ByVal Value As String)
      mavdDataAvaliacao = Value
    End Set
    Get
      DataAvaliacao = mavdDataAvaliacao
    End Get
  End Property

  'codigo da empresa
  Public WriteOnly Property CodEmpresa() As String
    Set(ByVal Value As String)
      mmteCodEmpresa = Value
    End Set
  End Property

  'codigo da agrupordem de matrícula
  Public WriteOnly Property CodAgrupMatr() As String
    Set(ByVal Value As String)
      mmteCodAgrupMatr = Value
    End Set
  End Property

  '0 - candidato; 1 - treinando
  Public WriteOnly Property Candidato() As Short
    Set(ByVal Value As Short)
      mmteCandidato = Value
    End Set
  End Property

  'numero da matricula externa
  Public ReadOnly Property NroMatrExterno() As Integer
    Get
      NroMatrExterno = mmteNroMatrExterno
    End Get
  End Property

  'codigo externo é utilizado para criar código da pessoa no caso de candidato
  Public ReadOnly Property MCodPessoa() As Integer
    Get
      MCodPessoa = mmteCodPessoa
    End Get
  End Property

  Public ReadOnly Property NomeExtenso() As String
    Get
      NomeExtenso = mmteNomeExtenso
    End Get
  End Property

  'número da filial
  Public Property NroFilial() As Short
    Set(ByVal Value As Short)
      mmteNroFilial = Value
    End Set
    Get
      NroFilial = mmteNroFilial
    End Get
  End Property


  'última situação
  Public WriteOnly Property UltSituacao() As String
    Set(ByVal Value As String)
      mmteUltSituacao = Value
    End Set
  End Property

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    IMPLEMENTACAO DAS PROPICIEDADES DA CLASSE
  Public Property BDConexao() As ADODB.Connection
    Set(ByVal Value As ADODB.Connection)
      mvarCn = Value
      ' Assigning a connection also sets mvarTotalSet to True.
      mvarTotalSet = True
    End Set
    Get
      BDConexao = mvarCn
    End Get
  End Property

  Public ReadOnly Property Retorno() As Short
    Get
      Retorno = mvarRetorno
    End Get
  End Property

  Public WriteOnly Property TotalSet() As Boolean
    Set(ByVal Value As Boolean)
      mvarTotalSet = Value
    End Set
  End Property

  Public WriteOnly Property BDClasse() As Short
    Set(ByVal Value As Short)
      mvarTipoBanco = Value
    End Set
  End Property

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    IMPLEMENTACAO DOS METODOS DA CLASSE


  '   BUSCA AVALIAÇÃO
  Public Sub BuscaAvaliacao()
    Dim wSql As String

    On Error GoTo BuscaAvaliacao_Erro

    wSql = "SELECT * FROM TRN_AVAL_DESEMP"
    ' The previous cursor is dropped before querying. If translation then fails, mvarDset stays
    ' Nothing and LeProximo reports 1.
    mvarDset = Nothing

    'concatena a condição
    wSql = wSql & " WHERE avdCodPessoa=%" & mavdCodPessoa
    ' The key values are appended after their markers exactly as stored. CR_Traduz receives this
    ' marked text, and the statement actually executed is its CR_SQLGerado output.
    wSql = wSql & " AND avdDataAvaliacao=@" & mavdDataAvaliacao

    'troca os caracteres
    With CR77Lib.oSQL
      If .CR_Traduz(wSql, False) = True Then
        mvarDset = mvarCn.Execute(.CR_SQLGerado, , 0)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: BuscaAvaliação", 0)
        mvarRetorno = 2
        Exit Sub
      End If
    End With

    'registro não encontrado ?
    If mvarDset.EOF Then
      ' No evaluation exists for this person and date, so the fields keep their previous values.
      mvarRetorno = 1
      Exit Sub
    End If

    'carrega as variaveis de ambiente
    sMoveDados(1)
    Exit Sub

BuscaAvaliacao_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaAvaliação", 0)
    mvarRetorno = 2
  End Sub

  'MONTA SET PARA TODOS OS CANDIDATOS COM/SEM AVALIAÇÃO DE DESEMP
  Public Sub MontaSet()
    Dim wSql As String

    On Error GoTo MontaSet_Erro
    ' Without a connection the method stops before building any SQL and leaves mvarDset untouched.
    If mvarCn Is Nothing Then
      Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mvarRetorno = 2
      Exit Sub
    End If

    'limpa dataset
    mvarDset = Nothing

    'monta a sql
    wSql = "SELECT * "
    ' The left join keeps every enrollment row even when it has no evaluation; for those rows the
    ' avd columns come back null. A person with several evaluations appears once per evaluation,
    ' newest first within the same enrollment number.
    wSql = wSql & " FROM (MATRICULA_EXTERNA M LEFT JOIN TRN_AVAL_DESEMP A"
    wSql = wSql & "  ON M.mteCodPessoa=A.avdCodPessoa@)"
    wSql = wSql & " WHERE M.mteCodEmpresa = $[" & mmteCodEmpresa & "]"
    wSql = wSql & " AND M.mteNroFilial = %" & CStr(mmteNroFilial)
    wSql = wSql & " AND M.mteCodAgrupMatr = $[" & mmteCodAgrupMatr & "]"
    wSql = wSql & " AND M.mteCandidato = %" & CStr(mmteCandidato)
    'não traz os cancelados/canxs... e processos seletivos descartados
    wSql = wSql & " AND M.mteUltSituacao <> $[" & mmteUltSituacao & "]"
    'ordena
    wSql = wSql & " ORDER BY M.mteNroMatrExterno ASC, A.avdDataAvaliacao DESC"

    'troca os caracteres
    With CR77Lib.oSQL
      If .CR_Traduz(wSql, False) = True Then
        mvarDset = mvarCn.Execute(.CR_SQLGerado, , 0)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
        Exit Sub
      End If
    End With

    'registro não encontrado ?
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    ' Mode 0 also loads the mte columns, which only this join supplies.
    sMoveDados(0)

    Exit Sub

MontaSet_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
    mvarRetorno = 2
  End Sub

  ' SALVA AVALIAÇÃO (INCLUI OU ALTERA)
  Public Sub Salva(ByVal pModo As Short)
    Dim wFlTem As Short, wSql As String
    Dim dso As ADODB.Recordset

    On Error GoTo Salva_Erro
    ' The current key is read first to choose between insert and update. When pModo is 1, the row
    ' must be absent; any other pModo requires it to exist. For example, pModo 1 with an existing
    ' row shows an error, sets Retorno to 2 and writes nothing.
    wSql = "SELECT A.* FROM TRN_AVAL_DESEMP A"
    'concatena a condição
    wSql = wSql & " WHERE A.avdCodPessoa=%" & mavdCodPessoa
    wSql = wSql & " AND A.avdDataAvaliacao=@" & mavdDataAvaliacao

    'troca os caracteres
    With CR77Lib.oSQL
      If .CR_Traduz(wSql, False) = True Then
        dso = mvarCn.Execute(.CR_SQLGerado, , 0)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: Salva", 0)
        mvarRetorno = 2
        Exit Sub
      End If
    End With

    'registro já cadastrado ?
    If dso.EOF Then
      'insere
      If pModo = 1 Then
        ' wFlTem 1 selects the INSERT branch and 0 selects the UPDATE branch below.
        wFlTem = 1
      Else
        Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
        mvarRetorno = 2
        GoTo Salva_Fim
      End If
    Else
      'altera
      If pModo = 1 Then
        Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
        mvarRetorno = 2
        GoTo Salva_Fim
      Else
        wFlTem = 0
      End If
    End If

    'cria proc. do insert ou update
    If wFlTem = 1 Then
      'insert
      wSql = "INSERT INTO TRN_AVAL_DESEMP"
      ' The column list and the VALUES list must stay in the same order: person, date, concept,
      ' category, observation.
      wSql = wSql & "(avdCodPessoa,avdDataAvaliacao,avdCodConceito,"
      wSql = wSql & "avdCategoria,avdObservacao) VALUES ("
      wSql = wSql & "%" & mavdCodPessoa
      wSql = wSql & ",@" & mavdDataAvaliacao
      wSql = wSql & ",$[" & mavdCodConceito
      wSql = wSql & "],%" & mavdCategoria
      wSql = wSql & ",$[" & mavdObservacao
      wSql = wSql & "])"
    Else
      'update
      wSql = "UPDATE TRN_AVAL_DESEMP"
      ' Only concept, category and observation change; the key columns identify the row and are
      ' never updated.
      wSql = wSql & " SET avdCodConceito=$[" & mavdCodConceito
      wSql = wSql & "],avdCategoria=%" & mavdCategoria
      wSql = wSql & ",avdObservacao=$[" & mavdObservacao
      wSql = wSql & "] WHERE avdCodPessoa=%" & mavdCodPessoa
      wSql = wSql & " AND avdDataAvaliacao=@" & mavdDataAvaliacao
    End If

    'troca os caracteres
    With CR77Lib.oSQL
      If .CR_Traduz(wSql, False) = True Then
        mvarCn.Execute(.CR_SQLGerado, , -1)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: Salva", 0)
        mvarRetorno = 2
        GoTo Salva_Fim
      End If
    End With

    ' Retorno becomes 0 only after the write statement ran without raising.
    mvarRetorno = 0

Salva_Fim:
    ' Every exit after the lookup passes through here, including errors through Resume. The lookup
    ' recordset is closed only when it exists and is open.
    If Not dso Is Nothing Then
      If dso.State = ADODB.ObjectStateEnum.adStateOpen Then dso.Close()
    End If
    dso = Nothing
    Exit Sub

Salva_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
    mvarRetorno = 2
    ' Resume clears the pending error and continues at the cleanup block, so dso is still
    ' released.
    Resume Salva_Fim
  End Sub

  '   MOVIMENTA DADOS DO RECORDSET NAS PROPRIEDADES
  Private Sub sMoveDados(ByVal pModo As Short)

    On Error GoTo MoveDados_Erro

    ' Mode 0 is for the MontaSet cursor, whose join holds the mte columns.
    If pModo = 0 Then
      'esta informação está no recordset global
      mmteNroMatrExterno = mvarDset.Fields("mteNroMatrExterno").Value
      mmteCodPessoa = mvarDset.Fields("MteCodPessoa").Value
      mmteNomeExtenso = mvarDset.Fields("mteNomeExtenso").Value
    End If

    ' Null columns, such as those from the left join for enrollments without an evaluation, become
    ' 0 or an empty string. For example, an enrollment with no evaluation leaves CodPessoa at 0
    ' and DataAvaliacao empty.
    If IsDBNull(mvarDset.Fields("avdCodPessoa").Value) = True Then
      mavdCodPessoa = 0
    Else
      mavdCodPessoa = mvarDset.Fields("avdCodPessoa").Value
    End If

    If IsDBNull(mvarDset.Fields("avdCodConceito").Value) = True Then
      mavdCodConceito = ""
    Else
      mavdCodConceito = mvarDset.Fields("avdCodConceito").Value
    End If

    If IsDBNull(mvarDset.Fields("avdCategoria").Value) = True Then
      mavdCategoria = 0
    Else
      mavdCategoria = mvarDset.Fields("avdCategoria").Value
    End If

    If IsDBNull(mvarDset.Fields("avdObservacao").Value) = True Then
      mavdObservacao = ""
    Else
      mavdObservacao = mvarDset.Fields("avdObservacao").Value
    End If

    If IsDBNull(mvarDset.Fields("avdDataAvaliacao").Value) = True Then
      mavdDataAvaliacao = ""
    Else
      mavdDataAvaliacao = mvarDset.Fields("avdDataAvaliacao").Value
    End If

    ' Success is reported only after all five avd columns were copied.
    mvarRetorno = 0

    Exit Sub

MoveDados_Erro:
    ' Any failure while reading, such as a column absent from the current cursor, is reported as
    ' 2.
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
    mvarRetorno = 2
  End Sub

  'remove avaliação
  Public Sub Exclui()
    Dim wSql As String

    On Error GoTo Exclui_Erro
    ' Deletes by the same person and date key. Retorno is 0 whether or not a row matched, because
    ' the affected count is not read.
    wSql = "DELETE FROM TRN_AVAL_DESEMP"
    'concatena a condição
    wSql = wSql & " WHERE avdCodPessoa=%" & mavdCodPessoa
    wSql = wSql & " AND avdDataAvaliacao=@" & mavdDataAvaliacao

    'troca os caracteres
    With CR77Lib.oSQL
      If .CR_Traduz(wSql, False) = True Then
        mvarCn.Execute(.CR_SQLGerado, , -1)
      Else
        Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & Chr(13) & Chr(10) & .CR_SQLGerado, 16, "Método: Exclui", 0)
        mvarRetorno = 2
        Exit Sub
      End If
    End With
    mvarRetorno = 0
    Exit Sub
Exclui_Erro:
    Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
    mvarRetorno = 2
  End Sub

  ' LE PROXIMO REGISTRO NO DATASET
  Public Sub LeProximo(ByVal pModo As Short)
    ' ##VERSAO DO CR_VB VRS170
    On Error Resume Next

    ' Without a cursor, for example after a failed translation, the result is simply 1.
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If
    ' Under On Error Resume Next a failed move does not raise, and the EOF check still runs.
    mvarDset.MoveNext()

    If mvarDset.EOF Then
      mvarRetorno = 1
    Else
      ' pModo should match the opening query: 0 after MontaSet, whose join supplies the mte
      ' columns, and 1 after BuscaAvaliacao.
      sMoveDados(pModo)
    End If
  End Sub

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

  'CODIGO PADRAO PARA VB6
  Private Sub Class_Initialize_VB6()


  End Sub


  '##VERSAO DO CR_VB VRS170
  Private Sub Class_Terminate_VB6()
    ' ##VERSAO DO CR_VB VRS170
    On Error Resume Next

    'limpa objeto dataset
    mvarDset = Nothing

  End Sub

  ''' <summary>
  ''' String fields start empty so their properties never return Nothing before they are assigned.
  ''' Retorno starts at 0.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    mvarCn = Nothing
    mvarDset = Nothing
    mavdCodConceito = Space(0)
    mavdObservacao = Space(0)
    mmteCodEmpresa = Space(0)
    mmteCodAgrupMatr = Space(0)
    mmteNomeExtenso = Space(0)
    mmteUltSituacao = Space(0)
    Class_Initialize_VB6()
  End Sub

  '##VERSAO DO CR_VB VRS170
  Public Sub Dispose() Implements System.IDisposable.Dispose
    ' Cleanup releases only the recordset reference. The connection belongs to the caller and is
    ' not closed here.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub

End Class

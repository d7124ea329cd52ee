Option Strict Off
Option Explicit On

''' <summary>
''' Reads the pending rows of TRN_MOVIM_TREINAM, those with mtrSituacao 1, one at a time into its
''' properties. It can also count those rows and mark all of them as 9 in a single update. Retorno
''' uses 0 for success, 1 for no row or end of cursor, and 2 for error.
''' </summary>
Friend Class oTrnImpMovim
  Implements System.IDisposable


  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    VARIAVEIS DE TRABALHO (Nao possuem PROPERTIES)
  Private mvarChaveExiste As Boolean 'local copy
  Private mvarBuscaChave As Boolean 'local copy
  '    -----------------------------------------------------------------------
  '    VARIAVEIS IMPLEMENTANDO AS PROPRIEDADES DA CLASSE
  Private mvarCn As ADODB.Connection 'local copy
  ''' <summary>
  ''' Cursor opened by MontaSet and advanced by LeProximo; sMoveDados copies its current row into
  ''' the mtr fields.
  ''' </summary>
  Private mvarDset As ADODB.Recordset 'local copy
  Private mvarRetorno As Short 'local copy
  Private mvarTotalSet As Boolean 'local copy
  Private mvarOrdemSet As Short 'local copy
  ''' <summary>
  ''' -1, set in the constructor, means the database type was not informed. MontaSet and CalcNroRegs
  ''' refuse to run while it holds that value.
  ''' </summary>
  Private mvarTipoBanco As Short 'local copy
  Private mvarBDEsquema As String 'local copy
  '    -----------------------------------------------------------------------
  '  - INICIALIZACOES DE PROPRIEDADES -- FACULTATIVO(Par. Sql, Colunas, Valores)
  Private mmtrCodEmpresa As String
  Private mmtrCodCurso As String
  Private mmtrCodEvento As String
  Private mmtrNroMatricula As Integer
  Private mmtrSituacao As Short
  Private mmtrTipoPessoa As String
  Private mmtrNroFilial As Short
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    DEFINICAO DAS PROPRIEDADES DA CLASSE
  'codigo da empresa
  Public Property CodEmpresa() As String
    Set(ByVal Value As String)
      mmtrCodEmpresa = Value
    End Set
    Get
      CodEmpresa = mmtrCodEmpresa
    End Get
  End Property
  'codigo do curso
  Public Property CodCurso() As String
    Set(ByVal Value As String)
      mmtrCodCurso = Value
    End Set
    Get
      CodCurso = mmtrCodCurso
    End Get
  End Property
  'codigo do evento
  Public Property CodEvento() As String
    Set(ByVal Value As String)
      mmtrCodEvento = Value
    End Set
    Get
      CodEvento = mmtrCodEvento
    End Get
  End Property
  'numero da matricula
  Public Property NroMatricula() As Integer
    Set(ByVal Value As Integer)
      mmtrNroMatricula = Value
    End Set
    Get
      NroMatricula = mmtrNroMatricula
    End Get
  End Property
  'situacao da importacao: 1-a importar, 9-importada
  Public Property Situacao() As Short
    Set(ByVal Value As Short)
      mmtrSituacao = Value
    End Set
    Get
      Situacao = mmtrSituacao
    End Get
  End Property
  'tipo da pessoa
  Public Property TipoPessoa() As String
    Set(ByVal Value As String)
      mmtrTipoPessoa = Value
    End Set
    Get
      TipoPessoa = mmtrTipoPessoa
    End Get
  End Property
  'número da filial
  Public Property NroFilial() As Short
    Set(ByVal Value As Short)
      mmtrNroFilial = Value
    End Set
    Get
      NroFilial = mmtrNroFilial
    End Get
  End Property
  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    IMPLEMENTACAO DAS PROPICIEDADES DA CLASSE
  Public Property BD() As ADODB.Connection
    Set(ByVal Value As ADODB.Connection)
      mvarCn = Value
      ' Assigning a connection also sets mvarTotalSet to True.
      mvarTotalSet = True
    End Set
    Get
      BD = mvarCn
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

  Public WriteOnly Property TipoBanco() As Short
    Set(ByVal Value As Short)
      mvarTipoBanco = Value
    End Set
  End Property

  Public WriteOnly Property OrdemSet() As Short
    Set(ByVal Value As Short)
      mvarOrdemSet = Value
    End Set
  End Property

  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    IMPLEMENTACAO DOS METODOS DA CLASSE

  '  MONTA DATASET COM TODAS AS IMPORTAÇÕES A REALIZAR
  Public Sub MontaSet()
    Dim wSql As String
    ' These guards run before On Error is installed, so they show a message box directly instead
    ' of going through the error handler.
    If mvarCn Is Nothing Then
      VBLibrary.VB6Methods.MsgBox6("oTrnImpMovim:Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If
    ' TipoBanco must be set even though the query below does not use it.
    If mvarTipoBanco = -1 Then
      VBLibrary.VB6Methods.MsgBox6("oTrnImpMovim:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If
    On Error GoTo MontaSet_Erro

    ' The previous cursor is closed before reopening, so repeated MontaSet calls do not leave
    ' cursors open.
    If Not mvarDset Is Nothing Then 'limpa objeto
      mvarDset.Close()
      mvarDset = Nothing
    End If

    wSql = "SELECT * FROM TRN_MOVIM_TREINAM"
    ' This statement is executed as written, without passing through CR_Traduz.
    wSql = wSql & " WHERE mtrSituacao=1"

    mvarDset = mvarCn.Execute(wSql, , 0)

    ' An empty pending set gives Retorno 1 and leaves the properties unchanged.
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    Else
      sMoveDados()
    End If
    Exit Sub

MontaSet_Erro:
    ' Errors go through CR_TrataErros and are reported as 2.
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
    mvarRetorno = 2
  End Sub

  '  ATUALIZA SITUACAO PARA IMPORTADO
  Public Sub SetMovimLido()

    Dim wSql As String

    On Error GoTo SetMovimLido_Erro

    ' Marks every pending row as imported in one statement, not only the rows read through the
    ' cursor. Rows that become pending between MontaSet and this call are marked as well.
    wSql = "UPDATE TRN_MOVIM_TREINAM"
    wSql = wSql & " SET mtrSituacao=9"
    wSql = wSql & " WHERE mtrSituacao=1"

    mvarCn.Execute(wSql, , -1)

    mvarRetorno = 0

    Exit Sub
SetMovimLido_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: SetMovimLido")
    mvarRetorno = 2
  End Sub

  '  CALCULA E RETORNA NRO DE MATRICULAS A IMPORTAR
  Public Function CalcNroRegs() As Integer
    Dim wSql As String
    Dim dSet As ADODB.Recordset

    ' When the type is not set, the function returns the default 0. CalcNroRegs never changes
    ' Retorno.
    If mvarTipoBanco = -1 Then
      VBLibrary.VB6Methods.MsgBox6("oTrnImpMovim:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Método: CalcNroRegs")
      Exit Function
    End If
    On Error GoTo CalcNroRegs_Erro

    wSql = "SELECT Count(*) as C FROM TRN_MOVIM_TREINAM"
    wSql = wSql & " WHERE mtrSituacao=1"

    dSet = mvarCn.Execute(wSql, , 0)

    If dSet.EOF = True Then
      CalcNroRegs = 0
    Else
      ' Prefixing 0 concatenates a string, so a count of 37 gives "037", which converts back to 37
      ' on return. A null count gives "0", which becomes 0.
      CalcNroRegs = 0 & dSet.Fields("c").Value
    End If
CalcNroRegs_Fim:
    ' The normal path falls through into this cleanup as well. If Execute failed, dSet is Nothing
    ' and the close is skipped.
    If Not dSet Is Nothing Then
      dSet.Close()
    End If
    dSet = Nothing

    Exit Function

CalcNroRegs_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: CalcNroRegs")
    CalcNroRegs = 0
    ' After an error the result is 0 and the recordset is still released.
    Resume CalcNroRegs_Fim

  End Function

  '   MOVIMENTA DADOS DO RECORDSET NAS PROPRIEDADES
  Private Sub sMoveDados()

    On Error GoTo MoveDados_Erro

    ' Both guards let LeProximo and MontaSet call this without their own checks; either case
    ' reports 1.
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    ' Null columns become an empty string or 0, so the properties never hold DBNull.
    If IsDBNull(mvarDset.Fields("mtrCodEmpresa").Value) = True Then
      mmtrCodEmpresa = ""
    Else
      mmtrCodEmpresa = mvarDset.Fields("mtrCodEmpresa").Value
    End If

    If IsDBNull(mvarDset.Fields("mtrCodCurso").Value) = True Then
      mmtrCodCurso = ""
    Else
      mmtrCodCurso = mvarDset.Fields("mtrCodCurso").Value
    End If

    If IsDBNull(mvarDset.Fields("mtrCodEvento").Value) = True Then
      mmtrCodEvento = ""
    Else
      mmtrCodEvento = mvarDset.Fields("mtrCodEvento").Value
    End If

    If IsDBNull(mvarDset.Fields("mtrNroMatricula").Value) = True Then
      mmtrNroMatricula = 0
    Else
      mmtrNroMatricula = mvarDset.Fields("mtrNroMatricula").Value
    End If

    If IsDBNull(mvarDset.Fields("mtrSituacao").Value) = True Then
      mmtrSituacao = 0
    Else
      mmtrSituacao = mvarDset.Fields("mtrSituacao").Value
    End If

    If IsDBNull(mvarDset.Fields("mtrTipoPessoa").Value) = True Then
      mmtrTipoPessoa = ""
    Else
      mmtrTipoPessoa = mvarDset.Fields("mtrTipoPessoa").Value
    End If

    If IsDBNull(mvarDset.Fields("mtrNroFilial").Value) = True Then
      mmtrNroFilial = 0
    Else
      mmtrNroFilial = mvarDset.Fields("mtrNroFilial").Value
    End If

    ' Success is reported only after all seven columns were copied.
    mvarRetorno = 0

    Exit Sub

MoveDados_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
    mvarRetorno = 2
  End Sub

  ' LE PROXIMO REGISTRO NO DATASET
  Public Sub LeProximo()
    ' ##VERSAO DO CR_VB VRS170
    On Error Resume Next

    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If
    ' Under On Error Resume Next a failed move does not raise, and the EOF check still runs.
    mvarDset.MoveNext()

    If mvarDset.EOF Then
      mvarRetorno = 1
    Else
      ' Each successful step overwrites all the mtr fields with the new row.
      sMoveDados()
    End If
  End Sub


  '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
  '    IMPLEMENTACAO DOS EVENTOS DA CLASSE
  'CODIGO PADRAO PARA VB6
  Private Sub Class_Initialize_VB6()


  End Sub


  '##VERSAO DO CR_VB VRS170
  Private Sub Class_Terminate_VB6()
    ' ##VERSAO DO CR_VB VRS170
    On Error Resume Next


    'limpa objeto dataset
    If Not mvarDset Is Nothing Then
      ' The cursor is closed before the reference is dropped. The connection is left open for its
      ' owner.
      mvarDset.Close()
    End If
    mvarDset = Nothing
  End Sub

  '  INICIALIZAR PROPRIEDADES (VARIAVEIS DE TAREFAS E PROPERTIES)
  Public Sub New()
    mvarChaveExiste = False
    mvarBuscaChave = False
    mvarCn = Nothing
    mvarDset = Nothing
    ' -1 marks the database type as not yet informed; TipoBanco must be set before MontaSet or
    ' CalcNroRegs will run.
    mvarTipoBanco = -1
    mvarBDEsquema = Space(0)
    '
    mmtrCodEmpresa = Space(0)
    mmtrCodCurso = Space(0)
    mmtrCodEvento = Space(0)
    mmtrTipoPessoa = Space(0)
    Class_Initialize_VB6()
  End Sub

  '##VERSAO DO CR_VB VRS170
  Public Sub Dispose() Implements System.IDisposable.Dispose
    ' Dispose closes only the cursor, through Class_Terminate_VB6.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub

End Class

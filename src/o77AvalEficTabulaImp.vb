' Holds one tabulated answer row of an effectiveness evaluation and writes it to, or clears it
' from, the TRN_AVALEFIC_TABIMP table through an ADO connection supplied by the caller. A caller
' assigns BD, fills the data properties and calls Inclui once per row. Exclui removes, in one
' statement, every row that shares the current NroEstacao. Each method reports its outcome only
' through Retorno: 0 when the statement ran and 2 after the error was passed to CR_TrataErros. The
' caller must therefore read Retorno after every call.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

''' <summary>
''' Each instance carries the values of exactly one row at a time; Inclui can be called repeatedly
''' on the same instance after changing only the fields that differ between rows.
''' </summary>
Friend Class o77AvalEficTabulaImp
   Implements System.IDisposable
   '---------------------------------------------------------------------------------------
   'Nome            : NorlaVia.o77AvalEficTabulaImp
   'Arquivo         : o77AvalEficTabulaImp.cls
   'Data da Criação : 22/02/2005
   '---------------------------------------------------------------------------------------
   ' OBJETIVO DESTE ARQUIVO
   ' Manipular Dados das Tabelas TRN_AVALEFIC_TABIMP (TRN     )
   '   Tabela com a Tabulação das Respostas de Avaliações de Eficácia
   '---------------------------------------------------------------------------------------
   ' Propriedades                                        | Tipo de Solicitação
   ' ddd ---------------------------------------------------------------------------------
   ' NroEstacao As Integer                               | r/w
   ' CodEmpresa As String                                | r/w
   ' CodRelatorio As String                              | r/w
   ' TipoQuebraRelatorio As Integer                      | r/w
   ' TipoQuebraLotacao As Integer                        | r/w
   ' CodLotacao As String                                | r/w
   ' CodPessoa As Long                                   | r/w
   ' Competencia As Long                                 | r/w
   ' Tipo As Integer                                     | r/w
   ' CodQuestao As Integer                               | r/w
   ' NroQuestao As Integer                               | r/w
   ' NroColunaResp As Integer                            | r/w
   ' TituloColuna As String                              | r/w
   ' NroOrdem As Integer                                 | r/w
   ' FreqResposta As Integer                             | r/w
   ' Percentual As Single                                | r/w
   ' TotalRespostas As Integer                           | r/w
   ' TextoResposta1 As String                            | r/w
   ' TextoResposta2 As String                            | r/w
   ' TextoResposta3 As String                            | r/w
   ' TextoResposta4 As String                            | r/w
   ' TextoResposta5 As String                            | r/w
   ' TextoResposta6 As String                            | r/w
   '---------------------------------------------------------------------------------------
   ' Método                                              | Tipo de Transação
   ' ddd ---------------------------------------------------------------------------------
   ' Inclui                                              | Inserção de um registro
   ' Exclui                                              | Elimina um registro
   ' BD (leitura)                                        | Acerta conexão externa
   ' BD (atribuição)                                     | Acerta conexão externa
   ' Retorno                                             | Consulta último Status
   '---------------------------------------------------------------------------------------

   '---------------------------------------------------------------------------------------
   ' Variáveis de Apoio   [_____________________________________________________________]
   '---------------------------------------------------------------------------------------
   Private mvarChaveExiste As Boolean
   Private mvarBuscaChave As Boolean
   ''' <summary>
   ''' The caller owns this connection. It is assigned through BD, used by Inclui and Exclui, and
   ''' never opened or closed here; until BD is set it is Nothing.
   ''' </summary>
   Private mvarCn As ADODB.Connection
   ''' <summary>
   ''' Starts as Nothing in New and is released by Class_Terminate_VB6 when it has been set.
   ''' </summary>
   Private mvarDset As ADODB.Recordset
   ''' <summary>
   ''' Holds the status of the last Inclui or Exclui: 0 when the statement ran, 2 after an error.
   ''' Before any call it holds the Short default of 0, so a fresh instance reads as success.
   ''' </summary>
   Private mvarRetorno As Short
   ''' <summary>
   ''' Set to True whenever BD is assigned, and also writable through TotalSet.
   ''' </summary>
   Private mvarTotalSet As Boolean
   Private mvarOrdemSet As Short
   ''' <summary>
   ''' Starts at -1 in New and is written only through the TipoBanco property.
   ''' </summary>
   Private mvarTipoBanco As Short

   '---------------------------------------------------------------------------------------
   ' Variáveis de Dados   [-------------------------------------------------------------]
   '---------------------------------------------------------------------------------------
   Private metiNroEstacao As Integer
   ''' <summary>
   ''' The data fields map one to one onto the etiXxx columns. Inclui reads every one of them, so a
   ''' field the caller never sets is written with its starting value: an empty string for text, 0
   ''' for numbers.
   ''' </summary>
   Private metiCodEmpresa As String
   Private metiCodRelatorio As String
   Private metiTipoQuebraRelatorio As Short
   Private metiTipoQuebraLotacao As Short
   ''' <summary>
   ''' Written to etiNroFilial by Inclui; it is settable and readable through NroFilial.
   ''' </summary>
   Private metiNroFilial As Short
   Private metiCodLotacao As String
   Private metiCompetencia As Integer
   Private metiCodPessoa As Integer
   Private metiTipo As Short
   Private metiNroQuestao As Short
   Private metiNroColunaResp As Short
   Private metiCodQuestao As Short
   Private metiTituloColuna As String
   Private metiFreqResposta As Short
   ''' <summary>
   ''' Inclui passes this Single through CR_DesformatVlr and writes the result without quotes.
   ''' </summary>
   Private metiPercentual As Single
   Private metiTotalRespostas As Short
   ''' <summary>
   ''' Inclui passes the six answer texts through CR_fCheckTexto, not through the Replace call that
   ''' it uses for the code fields.
   ''' </summary>
   Private metiTextoResposta1 As String
   Private metiTextoResposta2 As String
   Private metiTextoResposta3 As String
   Private metiTextoResposta4 As String
   Private metiTextoResposta5 As String
   Private metiTextoResposta6 As String
   ''' <summary>
   ''' Settable only; Inclui writes it as the last value of the row.
   ''' </summary>
   Private metiNroOrdem As Short

   '---------------------------------------------------------------------------------------
   ' Método Construtor   [_______________________________________________________________]
   '---------------------------------------------------------------------------------------
   Private Sub Class_Initialize_VB6()
   End Sub

   ''' <summary>
   ''' Sets up the support state and gives every string field an empty string instead of Nothing.
   ''' The numeric fields keep their default of 0, and mvarTipoBanco receives the -1 marker.
   ''' </summary>
   Public Sub New()
      MyBase.New()
      ' Variáveis de Apoio
      mvarChaveExiste = False
      mvarBuscaChave = False
      mvarCn = Nothing
      mvarDset = Nothing
      mvarTipoBanco = -1

      ' Campos Caracteres
      metiCodEmpresa = ""
      metiCodRelatorio = ""
      metiCodLotacao = ""
      metiTituloColuna = ""
      metiTextoResposta1 = ""
      metiTextoResposta2 = ""
      metiTextoResposta3 = ""
      metiTextoResposta4 = ""
      metiTextoResposta5 = ""
      metiTextoResposta6 = ""

      ' Runs after all fields have their starting values; its body is empty.
      Class_Initialize_VB6()
   End Sub

   '---------------------------------------------------------------------------------------
   ' Métodos Públicos   [________________________________________________________________]
   '---------------------------------------------------------------------------------------
   Public Sub Inclui()
      '---------------------------------------------------------------------------------------
      ' OBJETIVO
      ' Insere um registro na tabela TRN_AVALEFIC_TABIMP
      '---------------------------------------------------------------------------------------
      Dim vSQL As String = ""

      ' From here on, any failure jumps to ErrorHandler and leaves Retorno at 2. This includes
      ' Execute on a connection that was never set through BD.
      On Error GoTo ErrorHandler
      ' The column list and the VALUES list each hold 24 entries in the same order. A new column
      ' must go at the matching position in both halves, or values land in the wrong columns.
      vSQL = "INSERT INTO TRN_AVALEFIC_TABIMP("
      vSQL = vSQL & "etiNroEstacao,"
      vSQL = vSQL & "etiCodEmpresa,"
      vSQL = vSQL & "etiCodRelatorio,"
      vSQL = vSQL & "etiTipoQuebraRelatorio,"
      vSQL = vSQL & "etiTipoQuebraLotacao,"
      vSQL = vSQL & "etiNroFilial,"
      vSQL = vSQL & "etiCodLotacao,"
      vSQL = vSQL & "etiCodPessoa,"
      vSQL = vSQL & "etiCompetencia,"
      vSQL = vSQL & "etiTipo,"
      vSQL = vSQL & "etiNroQuestao,"
      vSQL = vSQL & "etiNroColunaResp,"
      vSQL = vSQL & "etiCodQuestao,"
      vSQL = vSQL & "etiTituloColuna,"
      vSQL = vSQL & "etiFreqResposta,"
      vSQL = vSQL & "etiPercentual,"
      vSQL = vSQL & "etiTotalRespostas,"
      vSQL = vSQL & "etiTextoResposta1,"
      vSQL = vSQL & "etiTextoResposta2,"
      vSQL = vSQL & "etiTextoResposta3,"
      vSQL = vSQL & "etiTextoResposta4,"
      vSQL = vSQL & "etiTextoResposta5,"
      vSQL = vSQL & "etiTextoResposta6,"
      vSQL = vSQL & "etiNroOrdem)"
      vSQL = vSQL & " VALUES ("
      ' Numeric fields are concatenated as bare literals with no quotes.
      vSQL = vSQL & metiNroEstacao & ","
      ' Text codes are wrapped in quotes with every single quote doubled, so a code such as O'B
      ' becomes 'O''B' and stays one SQL literal.
      vSQL = vSQL & "'" & Replace(metiCodEmpresa, "'", "''") & "',"
      vSQL = vSQL & "'" & Replace(metiCodRelatorio, "'", "''") & "',"
      vSQL = vSQL & metiTipoQuebraRelatorio & ","
      vSQL = vSQL & metiTipoQuebraLotacao & ","
      vSQL = vSQL & metiNroFilial & ","
      vSQL = vSQL & "'" & Replace(metiCodLotacao, "'", "''") & "',"
      vSQL = vSQL & metiCodPessoa & ","
      vSQL = vSQL & metiCompetencia & ","
      vSQL = vSQL & metiTipo & ","
      vSQL = vSQL & metiNroQuestao & ","
      vSQL = vSQL & metiNroColunaResp & ","
      vSQL = vSQL & metiCodQuestao & ","
      vSQL = vSQL & "'" & Replace(metiTituloColuna, "'", "''") & "',"
      vSQL = vSQL & metiFreqResposta & ","
      ' The percentage is the only value that goes through CR_DesformatVlr before being written
      ' unquoted.
      vSQL = vSQL & CR77Lib.oLib.CR_DesformatVlr(metiPercentual) & ","
      vSQL = vSQL & metiTotalRespostas & ","
      ' The answer texts are wrapped in quotes here, and their content is whatever CR_fCheckTexto
      ' returns.
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(metiTextoResposta1) & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(metiTextoResposta2) & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(metiTextoResposta3) & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(metiTextoResposta4) & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(metiTextoResposta5) & "',"
      vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(metiTextoResposta6) & "',"
      vSQL = vSQL & metiNroOrdem & ")"
      ' Runs the INSERT directly on the connection; no recordset is kept.
      mvarCn.Execute(vSQL)
      ' Reached only when Execute raised no error.
      mvarRetorno = 0

ExitHandler:
      Exit Sub

ErrorHandler:
      ' Sends the error number and description to CR_TrataErros, with the method name as context,
      ' before setting the status to 2.
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Inclui")
      mvarRetorno = 2
      ' Resume ExitHandler clears the error state and leaves through the normal exit.
      Resume ExitHandler
   End Sub

   ''' <summary>
   ''' Deletes by etiNroEstacao alone, so one call removes every row of that station whatever its
   ''' report, company or question. When no row matches, the DELETE still succeeds and Retorno is 0.
   ''' </summary>
   Public Sub Exclui()
      '---------------------------------------------------------------------------------------
      ' OBJETIVO : Elimina um registro na tabela TRN_AVALEFIC_TABIMP
      '---------------------------------------------------------------------------------------
      Dim vSQL As String = ""

      On Error GoTo ErrorHandler
      ' The station number is the only filter and is concatenated as a number.
      vSQL = "DELETE FROM TRN_AVALEFIC_TABIMP WHERE etiNroEstacao = " & metiNroEstacao
      mvarCn.Execute(vSQL)
      mvarRetorno = 0

      Exit Sub

ErrorHandler:
      ' Unlike Inclui, this handler ends the method directly after setting Retorno to 2.
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
      mvarRetorno = 2
   End Sub


   '---------------------------------------------------------------------------------------
   ' Propriedades Públicas   [___________________________________________________________]
   '---------------------------------------------------------------------------------------
   Public Property NroEstacao() As Integer
      Get
         NroEstacao = metiNroEstacao
      End Get
      Set(ByVal Value As Integer)
         metiNroEstacao = Value
      End Set
   End Property
   Public Property NroFilial() As Short
      Get
         NroFilial = metiNroFilial
      End Get
      Set(ByVal Value As Short)
         metiNroFilial = Value
      End Set
   End Property
   Public Property CodEmpresa() As String
      Get
         CodEmpresa = metiCodEmpresa
      End Get
      Set(ByVal Value As String)
         metiCodEmpresa = Value
      End Set
   End Property
   Public Property CodRelatorio() As String
      Get
         CodRelatorio = metiCodRelatorio
      End Get
      Set(ByVal Value As String)
         metiCodRelatorio = Value
      End Set
   End Property
   Public Property TipoQuebraRelatorio() As Short
      Get
         TipoQuebraRelatorio = metiTipoQuebraRelatorio
      End Get
      Set(ByVal Value As Short)
         metiTipoQuebraRelatorio = Value
      End Set
   End Property
   Public Property TipoQuebraLotacao() As Short
      Get
         TipoQuebraLotacao = metiTipoQuebraLotacao
      End Get
      Set(ByVal Value As Short)
         metiTipoQuebraLotacao = Value
      End Set
   End Property
   Public Property CodLotacao() As String
      Get
         CodLotacao = metiCodLotacao
      End Get
      Set(ByVal Value As String)
         metiCodLotacao = Value
      End Set
   End Property
   Public Property Competencia() As Integer
      Get
         Competencia = metiCompetencia
      End Get
      Set(ByVal Value As Integer)
         metiCompetencia = Value
      End Set
   End Property
   Public Property CodPessoa() As Integer
      Get
         CodPessoa = metiCodPessoa
      End Get
      Set(ByVal Value As Integer)
         metiCodPessoa = Value
      End Set
   End Property
   Public Property Tipo() As Short
      Get
         Tipo = metiTipo
      End Get
      Set(ByVal Value As Short)
         metiTipo = Value
      End Set
   End Property
   Public Property NroQuestao() As Short
      Get
         NroQuestao = metiNroQuestao
      End Get
      Set(ByVal Value As Short)
         metiNroQuestao = Value
      End Set
   End Property
   Public Property NroColunaResp() As Short
      Get
         NroColunaResp = metiNroColunaResp
      End Get
      Set(ByVal Value As Short)
         metiNroColunaResp = Value
      End Set
   End Property
   Public Property CodQuestao() As Short
      Get
         CodQuestao = metiCodQuestao
      End Get
      Set(ByVal Value As Short)
         metiCodQuestao = Value
      End Set
   End Property
   Public Property TituloColuna() As String
      Get
         TituloColuna = metiTituloColuna
      End Get
      Set(ByVal Value As String)
         metiTituloColuna = Value
      End Set
   End Property
   Public WriteOnly Property NroOrdem() As Short
      Set(ByVal Value As Short)
         metiNroOrdem = Value
      End Set
   End Property
   Public Property FreqResposta() As Short
      Get
         FreqResposta = metiFreqResposta
      End Get
      Set(ByVal Value As Short)
         metiFreqResposta = Value
      End Set
   End Property
   Public Property Percentual() As Single
      Get
         Percentual = metiPercentual
      End Get
      Set(ByVal Value As Single)
         metiPercentual = Value
      End Set
   End Property
   Public Property TotalRespostas() As Short
      Get
         TotalRespostas = metiTotalRespostas
      End Get
      Set(ByVal Value As Short)
         metiTotalRespostas = Value
      End Set
   End Property
   Public Property TextoResposta1() As String
      Get
         TextoResposta1 = metiTextoResposta1
      End Get
      Set(ByVal Value As String)
         metiTextoResposta1 = Value
      End Set
   End Property
   Public Property TextoResposta2() As String
      Get
         TextoResposta2 = metiTextoResposta2
      End Get
      Set(ByVal Value As String)
         metiTextoResposta2 = Value
      End Set
   End Property
   Public Property TextoResposta3() As String
      Get
         TextoResposta3 = metiTextoResposta3
      End Get
      Set(ByVal Value As String)
         metiTextoResposta3 = Value
      End Set
   End Property
   Public Property TextoResposta4() As String
      Get
         TextoResposta4 = metiTextoResposta4
      End Get
      Set(ByVal Value As String)
         metiTextoResposta4 = Value
      End Set
   End Property
   Public Property TextoResposta5() As String
      Get
         TextoResposta5 = metiTextoResposta5
      End Get
      Set(ByVal Value As String)
         metiTextoResposta5 = Value
      End Set
   End Property
   Public Property TextoResposta6() As String
      Get
         TextoResposta6 = metiTextoResposta6
      End Get
      Set(ByVal Value As String)
         metiTextoResposta6 = Value
      End Set
   End Property
   ''' <summary>
   ''' Assigning a connection also sets mvarTotalSet to True. The getter returns the same object,
   ''' and nothing in this class closes it.
   ''' </summary>
   Public Property BD() As ADODB.Connection
      Set(ByVal Value As ADODB.Connection)
         mvarCn = Value
         mvarTotalSet = True
      End Set
      Get
         BD = mvarCn
      End Get
   End Property
   ''' <summary>
   ''' Read after Inclui or Exclui to learn whether the statement ran (0) or failed (2).
   ''' </summary>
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

   ''' <summary>
   ''' On Error Resume Next makes closing an already closed recordset harmless. The field is cleared
   ''' either way, so a second call does nothing.
   ''' </summary>
   Private Sub Class_Terminate_VB6()
      On Error Resume Next
      If Not mvarDset Is Nothing Then
         mvarDset.Close()
      End If
      mvarDset = Nothing
   End Sub

   ''' <summary>
   ''' Releases only the recordset; the connection given through BD stays open for its owner.
   ''' </summary>
   Public Sub Dispose() Implements System.IDisposable.Dispose
      Dispose(True)
      GC.SuppressFinalize(Me)
   End Sub

   ''' <summary>
   ''' The disposing flag is not consulted; the same cleanup runs on every call.
   ''' </summary>
   Protected Overridable Sub Dispose(ByVal disposing As Boolean)
      Class_Terminate_VB6()
   End Sub
End Class

' Reads, inserts, updates and deletes question types in TRN_AVALEFIC_TPQUESTAO through an ADO
' connection supplied by the caller, and keeps one type's values in fields that act as the current
' record. Reading starts with MontaSet, which loads the first row into the fields; the caller then
' calls LeProximo repeatedly until Retorno becomes 1. Writing requires BuscaChave on the current
' TipoQuestao first, because Salva chooses between INSERT and UPDATE, or refuses, from the
' existence flag that BuscaChave leaves behind. Helper methods return the next free type code and
' the column count from TRN_TPQUESTAOAVAL_TITCOL, and write a stored column count directly. Exclui
' removes a type together with its column titles.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class o77AvalEficTipoQuestao
   Implements System.IDisposable
   '---------------------------------------------------------------------------------------
   'Nome            : NorlaVia.o77AvalEficTipoQuestao
   'Arquivo         : o77AvalEficTipoQuestao.cls
   'Data da Criação : 04/02/2005
   '---------------------------------------------------------------------------------------
   ' OBJETIVO DESTE ARQUIVO
   ' Manipular Dados das Tabelas TRN_AVALEFIC_TPQUESTAO (TRN     )
   '   Tabela com Tipos de Questões Padrão (TRN_TABQUESTAO_PADRAO)
   '---------------------------------------------------------------------------------------
   ' Propriedades                                        | Tipo de Solicitação
   ' ddd ---------------------------------------------------------------------------------
   ' TipoQuestao As Integer                              | r/w
   ' Denominacao As String                               | r/w
   ' TipoResposta As Integer                             | r/w
   ' NroColunas As Integer                               | r/w
   '---------------------------------------------------------------------------------------
   ' Método                                              | Tipo de Transação
   ' ddd ---------------------------------------------------------------------------------
   ' Salva                                               | Salva o registro corrente
   ' MontaSet                                            | Gera recordset principal
   ' AtualizaNroColunas                                  | Atualiza Número de Colunas
   ' BuscaChave                                          | Buscar uma chave específica
   ' TotalColunas                                        | Retorna total de Colunas
   ' ProximoRegistro                                     | Retorna Próxima Ordem 
   ' Exclui                                              | Elimina um registro
   ' LeProximo                                           | Passa ao próximo item
   ' BD (leitura)                                        | Acerta conexão externa
   ' BD (atribuição)                                     | Acerta conexão externa
   ' Retorno                                             | Consulta último Status
   '---------------------------------------------------------------------------------------
   Private mvarChaveExiste As Boolean
   ''' <summary>
   ''' mvarBuscaChave records that BuscaChave completed without error, and mvarChaveExiste holds
   ''' what it found. Salva refuses to run until the first is True, then trusts the second.
   ''' </summary>
   Private mvarBuscaChave As Boolean
   ''' <summary>
   ''' The caller owns this connection and assigns it through BD. Only MontaSet checks it for
   ''' Nothing; the other methods fail into their error handlers instead.
   ''' </summary>
   Private mvarCn As ADODB.Connection
   ''' <summary>
   ''' Built by MontaSet and walked by LeProximo and sMoveDados. Each new MontaSet closes the
   ''' previous recordset first.
   ''' </summary>
   Private mvarDset As ADODB.Recordset
   ''' <summary>
   ''' Status codes: 0 success, 1 no more rows, 2 error or missing setup, 15 insert refused because
   ''' the key exists, 45 update refused because the key is absent.
   ''' </summary>
   Private mvarRetorno As Short
   ''' <summary>
   ''' Every BD assignment sets this to True, which makes MontaSet list all types. MontaSet filters
   ''' by TipoQuestao only after an explicit TotalSet = False.
   ''' </summary>
   Private mvarTotalSet As Boolean
   Private mvarOrdemSet As Short
   ''' <summary>
   ''' Holds -1 until TipoBanco is set. MontaSet, BuscaChave and ProximoRegistro refuse to run while
   ''' it is -1, and no other value is tested.
   ''' </summary>
   Private mvarTipoBanco As Short

   '---------------------------------------------------------------------------------------
   ' Variáveis de Dados   [-------------------------------------------------------------]
   '---------------------------------------------------------------------------------------
   Private metqTipoQuestao As Short
   ''' <summary>
   ''' Stored as text; sMoveDados turns a null column into an empty string.
   ''' </summary>
   Private metqDenominacao As String
   ''' <summary>
   ''' A value of 1 makes TotalColunas answer 1 without querying the database.
   ''' </summary>
   Private metqTipoResposta As Short
   ''' <summary>
   ''' sMoveDados stores 0 here when the column is null or negative.
   ''' </summary>
   Private metqNroColunas As Short

   Private Sub Class_Initialize_VB6()
   End Sub

   ''' <summary>
   ''' Empties the text field and puts the -1 marker in mvarTipoBanco so the guards detect a missing
   ''' TipoBanco; the numeric fields stay 0.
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
      metqDenominacao = ""

      ' Runs after all starting values are in place; its body is empty.
      Class_Initialize_VB6()
   End Sub


   '---------------------------------------------------------------------------------------
   ' Métodos Públicos   [________________________________________________________________]
   '---------------------------------------------------------------------------------------
   Public Sub MontaSet()
      '---------------------------------------------------------------------------------------
      ' OBJETIVO
      ' Instancia um Recordset
      '  permite saber se há registros e navegar entre eles
      '  não permite alterações
      '---------------------------------------------------------------------------------------
      Dim vSQL As String = ""

      ' Both guards report through MsgBox6 with a Critical style and set Retorno to 2 before any
      ' query runs.
      If mvarCn Is Nothing Then
         MsgBox6("oEDTipoQuestao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
         mvarRetorno = 2
         Exit Sub
      End If
      If mvarTipoBanco = -1 Then
         MsgBox6("oEDTipoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
         mvarRetorno = 2
         Exit Sub
      End If

      On Error GoTo ErrorHandler
      ' Closes the previous recordset so that repeated MontaSet calls do not leave earlier ones
      ' open.
      If Not mvarDset Is Nothing Then
         mvarDset.Close()
         mvarDset = Nothing
      End If

      vSQL = "SELECT * FROM TRN_AVALEFIC_TPQUESTAO"
      ' Right after BD is assigned, this branch is skipped and all rows come back ordered by code.
      ' With TotalSet False, only the current type is selected; for example, TipoQuestao 3 adds
      ' WHERE etqTipoQuestao = 3.
      If Not mvarTotalSet Then
         vSQL = vSQL & " WHERE "
         vSQL = vSQL & " etqTipoQuestao = " & metqTipoQuestao
      Else
         vSQL = vSQL & " ORDER BY etqTipoQuestao ASC"
      End If
      ' The SELECT result is kept in mvarDset so LeProximo can continue from it.
      mvarDset = mvarCn.Execute(vSQL, , 0)
      ' An empty result sets Retorno to 1 and leaves the data fields holding their previous
      ' values.
      If mvarDset.EOF Then
         mvarRetorno = 1
         Exit Sub
      End If

      ' Loads the first row into the fields; sMoveDados sets Retorno to 0 or 2.
      Call sMoveDados()
      Exit Sub

ErrorHandler:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
      mvarRetorno = 2
   End Sub

   ''' <summary>
   ''' Checks only whether the current TipoQuestao exists and records the answer for Salva. Its
   ''' recordset is local and is closed before leaving, so mvarDset and the data fields stay
   ''' untouched.
   ''' </summary>
   Public Function BuscaChave() As Boolean
      '---------------------------------------------------------------------------------------
      ' OBJETIVO
      ' Instancia um Recordset
      '  permite verificar a existencia de registros
      '  não permite atualizações
      '---------------------------------------------------------------------------------------
      Dim vSQL As String = ""
      Dim mvReg As ADODB.Recordset = Nothing

      ' When TipoBanco is missing, it returns False without changing mvarBuscaChave or Retorno.
      If mvarTipoBanco = -1 Then
         MsgBox6("oEDTipoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
         Exit Function
      End If

      On Error GoTo ErrorHandler
      vSQL = "SELECT * FROM TRN_AVALEFIC_TPQUESTAO"
      vSQL = vSQL & " WHERE "

      vSQL = vSQL & " etqTipoQuestao = " & metqTipoQuestao
      mvReg = mvarCn.Execute(vSQL, , 0)
      If mvReg.EOF Then
         mvarChaveExiste = False
         BuscaChave = False
      Else
         mvarChaveExiste = True
         BuscaChave = True
      End If
      ' Set only on the normal path, after the existence flag has been updated.
      mvarBuscaChave = True

ExitHandler:
      ' Both the normal path and the error path leave through here, so the local recordset is
      ' always closed.
      If Not mvReg Is Nothing Then
         mvReg.Close()
      End If
      mvReg = Nothing
      Exit Function

ErrorHandler:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
      ' After an error the flag is False, so Salva refuses until a later BuscaChave succeeds.
      mvarBuscaChave = False
      BuscaChave = False
      Resume ExitHandler
   End Function

   ''' <summary>
   ''' Returns 1 for TipoResposta 1 without querying. Otherwise it returns the number of title rows
   ''' stored for the current TipoQuestao, and -1 on error.
   ''' </summary>
   Public Function TotalColunas() As Short
      Dim mvReg As ADODB.Recordset = Nothing
      Dim vSQL As String = ""

      If metqTipoResposta = 1 Then
         'Questoes de Resposta OBJETIVA tem apenas uma coluna
         TotalColunas = 1
      Else
         On Error GoTo ErrorHandler
         vSQL = "SELECT Count(etcNroOrdem) as C FROM TRN_TPQUESTAOAVAL_TITCOL"
         vSQL = vSQL & " WHERE "

         vSQL = vSQL & " etcTipoQuestao = " & metqTipoQuestao
         mvReg = mvarCn.Execute(vSQL, , 0)
         ' A Count query without grouping yields one row, so a type with no titles gives 0, not 1.
         ' The EOF and null branches fall back to 1.
         If mvReg.EOF Then
            TotalColunas = 1
         Else
            If IsDBNull(mvReg.Fields("c").Value) Then
               TotalColunas = 1
            Else
               ' The count is converted to Short implicitly under Option Strict Off.
               TotalColunas = mvReg.Fields("c").Value
            End If
         End If
      End If

ExitHandler:
      If Not mvReg Is Nothing Then
         mvReg.Close()
      End If
      mvReg = Nothing
      Exit Function

ErrorHandler:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: TotalColunas")
      TotalColunas = -1
      Resume ExitHandler
   End Function

   ''' <summary>
   ''' Works from its arguments rather than the current fields, so it can change any type's stored
   ''' count; for example, (4, 3) sets etqNroColunas to 3 where etqTipoQuestao is 4. It never sets
   ''' Retorno, so errors surface only through CR_TrataErros.
   ''' </summary>
   Public Sub AtualizaNroColunas(ByVal pTipo As Short, ByVal pNroColunas As Short)
      '---------------------------------------------------------------------------------------
      ' OBJETIVO
      ' Atualiza o CAMPO NUMERO DE COLUNAS
      '---------------------------------------------------------------------------------------
      Dim vSQL As String = ""

      On Error GoTo ErrorHandler
      vSQL = "UPDATE TRN_AVALEFIC_TPQUESTAO "
      vSQL = vSQL & " SET etqNroColunas = " & pNroColunas

      vSQL = vSQL & " WHERE "
      vSQL = vSQL & " etqTipoQuestao = " & pTipo
      mvarCn.Execute(vSQL)
      Exit Sub

ErrorHandler:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: AtualizaNroColunas")
      Exit Sub

   End Sub

   ''' <summary>
   ''' Returns the maximum code plus one: with codes 1, 2 and 7 stored it returns 8. An empty table
   ''' gives 1 because Max yields null. It returns -1 on error and 0 when TipoBanco is missing,
   ''' since that path exits without assigning a value.
   ''' </summary>
   Public Function ProximoRegistro() As Short
      '---------------------------------------------------------------------------------------
      ' OBJETIVO
      ' Acha o maior codigo de registro
      '---------------------------------------------------------------------------------------
      Dim vSQL As String = ""
      Dim mvReg As ADODB.Recordset = Nothing

      If mvarTipoBanco = -1 Then
         MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
         Exit Function
      End If

      On Error GoTo ErrorHandler
      vSQL = "SELECT Max(etqTipoQuestao) as M "
      vSQL = vSQL & " FROM TRN_AVALEFIC_TPQUESTAO"

      mvReg = mvarCn.Execute(vSQL, , 0)
      ' Both EOF and a null maximum are treated as an empty table.
      If mvReg.EOF Then
         ProximoRegistro = 1
      Else
         If IsDBNull(mvReg.Fields("M").Value) Then
            ProximoRegistro = 1
         Else
            ProximoRegistro = mvReg.Fields("M").Value + 1
         End If
      End If

ExitHandler:
      If Not mvReg Is Nothing Then
         mvReg.Close()
      End If
      mvReg = Nothing
      Exit Function

ErrorHandler:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
      ProximoRegistro = -1
      Resume ExitHandler
   End Function

   ''' <summary>
   ''' pModo 1 requests an insert, and any other value an update. Combined with the flag from
   ''' BuscaChave this gives four cases: absent with 1 inserts, absent with any other value sets 45,
   ''' present with 1 sets 15, and present with any other value updates. The flag reflects
   ''' TipoQuestao as it was when BuscaChave ran, so BuscaChave has to follow any change of the key.
   ''' </summary>
   Public Sub Salva(ByVal pModo As Short)
      '---------------------------------------------------------------------------------------
      ' OBJETIVO
      ' Atualiza todo o registro
      '---------------------------------------------------------------------------------------
      Dim vSQL As String = ""

      ' Without a successful BuscaChave, it reports through MsgBox6 and sets Retorno to 2 without
      ' touching the database.
      If Not mvarBuscaChave Then
         MsgBox6("oEDTipoQuestao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
         mvarRetorno = 2
         Exit Sub
      End If

      On Error GoTo ErrorHandler
      ' wModo stays 0 on the update path and becomes 1 only for an allowed insert.
      Dim wModo As Short = 0
      If Not mvarChaveExiste Then
         If pModo = 1 Then '1 = Incluir
            wModo = 1
         Else
            mvarRetorno = 45
            Exit Sub
         End If
      Else
         If pModo = 1 Then '1 = Incluir
            mvarRetorno = 15
            Exit Sub
         End If
      End If

      If wModo = 1 Then 'Modo de Inclusao
         vSQL = "INSERT INTO TRN_AVALEFIC_TPQUESTAO("
         vSQL = vSQL & "etqTipoQuestao,"
         vSQL = vSQL & "etqDenominacao,"
         vSQL = vSQL & "etqTipoResposta,"
         vSQL = vSQL & "etqNroColunas)"
         vSQL = vSQL & " VALUES ("
         vSQL = vSQL & metqTipoQuestao & ","
         ' The name goes through CR_fCheckTexto inside quotes; the numeric fields are written
         ' unquoted.
         vSQL = vSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(metqDenominacao) & "',"
         vSQL = vSQL & metqTipoResposta & ","
         vSQL = vSQL & metqNroColunas & ")"
      Else
         ' The update never changes etqTipoQuestao; the current code only locates the row.
         vSQL = "UPDATE TRN_AVALEFIC_TPQUESTAO SET "
         vSQL = vSQL & "etqDenominacao='" & CR77Lib.oLib.CR_fCheckTexto(metqDenominacao) & "',"
         vSQL = vSQL & "etqTipoResposta = " & metqTipoResposta & ","
         vSQL = vSQL & "etqNroColunas=" & metqNroColunas

         vSQL = vSQL & " WHERE "
         vSQL = vSQL & " etqTipoQuestao = " & metqTipoQuestao
      End If
      mvarCn.Execute(vSQL)
      ' Salva leaves mvarChaveExiste unchanged, so after an insert the flag still reads absent
      ' until BuscaChave runs again.
      mvarRetorno = 0

ExitHandler:
      Exit Sub

ErrorHandler:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
      mvarRetorno = 2
      Resume ExitHandler
   End Sub

   '---------------------------------------------------------------------------------------
   ' Métodos Privados   [________________________________________________________________]
   '---------------------------------------------------------------------------------------
   Private Sub sMoveDados()
      '---------------------------------------------------------------------------------------
      ' OBJETIVO
      ' Transfere os Dados do Recordset para Campos
      '---------------------------------------------------------------------------------------
      On Error GoTo ErrorHandler

      ' Avalia a existencia de Dados
      If mvarDset Is Nothing Then
         ' A missing recordset and end of data both report 1 and leave the fields as they were.
         mvarRetorno = 1
         Exit Sub
      End If
      If mvarDset.EOF Then
         mvarRetorno = 1
         Exit Sub
      End If

      ' Descarrega o Conteudo
      If IsDBNull(mvarDset.Fields("etqTipoQuestao").Value) Then
         ' Null numeric columns are stored as 0.
         metqTipoQuestao = 0
      Else
         metqTipoQuestao = mvarDset.Fields("etqTipoQuestao").Value
      End If
      ' Concatenating with an empty string turns a null name into an empty string.
      metqDenominacao = "" & mvarDset.Fields("etqDenominacao").Value
      If IsDBNull(mvarDset.Fields("etqTipoResposta").Value) Then
         metqTipoResposta = 0
      Else
         metqTipoResposta = mvarDset.Fields("etqTipoResposta").Value
      End If
      ' A count that is null or negative is stored as 0.
      If IsDBNull(mvarDset.Fields("etqNroColunas").Value) OrElse mvarDset.Fields("etqNroColunas").Value < 0 Then
         metqNroColunas = 0
      Else
         ' The expression 0 & value builds a string that is converted back to Short, so 3 becomes
         ' "03" and then 3.
         metqNroColunas = 0 & mvarDset.Fields("etqNroColunas").Value
      End If

      ' Set to 0 only after all four columns have been read.
      mvarRetorno = 0
      Exit Sub

ErrorHandler:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
      mvarRetorno = 2
      Exit Sub
   End Sub

   ''' <summary>
   ''' Deletes the type row and then its column titles, both keyed by the current TipoQuestao. If
   ''' the first DELETE raises an error, the second is skipped and Retorno is 2. Deleting a code
   ''' that does not exist still ends with 0.
   ''' </summary>
   Public Sub Exclui()
      '---------------------------------------------------------------------------------------
      ' OBJETIVO : Elimina um registro na tabela TRN_AVALEFIC_TPQUESTAO
      '---------------------------------------------------------------------------------------
      Dim vSQL As String = ""

      On Error GoTo ErrorHandler
      vSQL = "DELETE FROM TRN_AVALEFIC_TPQUESTAO"
      vSQL = vSQL & " WHERE "

      vSQL = vSQL & " etqTipoQuestao = " & metqTipoQuestao
      mvarCn.Execute(vSQL)

      ' The title table uses its own column name, etcTipoQuestao, for the same code.
      vSQL = "DELETE FROM TRN_TPQUESTAOAVAL_TITCOL"
      vSQL = vSQL & " WHERE "

      vSQL = vSQL & " etcTipoQuestao = " & metqTipoQuestao
      mvarCn.Execute(vSQL)

      mvarRetorno = 0
      Exit Sub

ErrorHandler:
      Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
      mvarRetorno = 2
      Exit Sub
   End Sub
   ''' <summary>
   ''' Meant to follow a MontaSet that returned 0. Each call advances one row and refills the
   ''' fields, and Retorno becomes 1 once past the last row. On Error Resume Next keeps a failing
   ''' MoveNext from raising, and the method then goes on with whatever EOF reports.
   ''' </summary>
   Public Sub LeProximo()
      '---------------------------------------------------------------------------------------
      ' OBJETIVO
      ' Percorre o Recordset
      '---------------------------------------------------------------------------------------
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

   '---------------------------------------------------------------------------------------
   ' Propriedades Públicas   [___________________________________________________________]
   '---------------------------------------------------------------------------------------
   Public Property TipoQuestao() As Short
      Get
         TipoQuestao = metqTipoQuestao
      End Get
      Set(ByVal Value As Short)
         metqTipoQuestao = Value
      End Set
   End Property
   Public Property Denominacao() As String
      Get
         Denominacao = metqDenominacao
      End Get
      Set(ByVal Value As String)
         metqDenominacao = Value
      End Set
   End Property
   Public Property TipoResposta() As Short
      Get
         TipoResposta = metqTipoResposta
      End Get
      Set(ByVal Value As Short)
         metqTipoResposta = Value
      End Set
   End Property
   Public Property NroColunas() As Short
      Get
         NroColunas = metqNroColunas
      End Get
      Set(ByVal Value As Short)
         metqNroColunas = Value
      End Set
   End Property
   ''' <summary>
   ''' Assigning a connection also switches MontaSet to listing all types, so TotalSet = False must
   ''' come after BD when a single type is wanted.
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
   ''' On Error Resume Next makes closing an already closed recordset harmless. The field is
   ''' cleared, so repeated calls do nothing.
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

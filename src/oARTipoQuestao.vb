''' <summary>
''' Loads, saves and deletes rows of TRN_AVALREACAO_TPQUESTAO through an ADO connection, holding one
''' row at a time in its property fields. The caller supplies the connection through BD and a
''' database type through TipoBanco. MontaSet then opens a recordset whose current row sMoveDados
''' copies into the fields, and LeProximo steps through further rows. Writes go through BuscaChave,
''' which records whether the current key exists, and then Salva, which inserts or updates from that
''' record and the requested mode. Outcomes are reported through Retorno, and errors are passed to
''' CR77Lib.oErr.CR_TrataErros instead of being raised.
''' </summary>
Friend Class oARTipoQuestao
  Implements System.IDisposable

  ''' <summary>
  ''' Set by BuscaChave and read by Salva to choose between INSERT and UPDATE.
  ''' </summary>
  Private mvarChaveExiste As Boolean = False
  ''' <summary>
  ''' Becomes True only after a BuscaChave query succeeds, and Salva refuses to run while it is
  ''' False.
  ''' </summary>
  Private mvarBuscaChave As Boolean = False

  Private mvarCn As ADODB.Connection = Nothing
  ''' <summary>
  ''' Stays open between MontaSet and LeProximo, and is closed before each new MontaSet and on
  ''' Dispose.
  ''' </summary>
  Private mvarDset As ADODB.Recordset = Nothing
  ''' <summary>
  ''' Holds the result code: 0 when a row was loaded or saved, 1 when no row is available, and 2 for
  ''' a missing precondition or an error. Salva sets 15 or 45 when its mode conflicts with whether
  ''' the key exists.
  ''' </summary>
  Private mvarRetorno As Short

  ''' <summary>
  ''' When True, MontaSet reads every row instead of only the one matching TipoQuestao. Assigning BD
  ''' also sets it to True, so TotalSet = False must be assigned after BD.
  ''' </summary>
  Private mvarTotalSet As Boolean
  Private mvarOrdemSet As Short
  ''' <summary>
  ''' -1 means the type was not supplied, and MontaSet, BuscaChave and ProximoRegistro stop in that
  ''' case. The value is only ever compared with -1.
  ''' </summary>
  Private mvarTipoBanco As Short = -1

#Region "Propriedades e Métodos Públicos"

  '--- Declarações de Propriedades da Classe -----------------
  '-----------------------------------------------------------
  Private matqTipoQuestao As Short
  Public Property TipoQuestao() As Short
    Get
      TipoQuestao = matqTipoQuestao
    End Get
    Set(ByVal Value As Short)
      matqTipoQuestao = Value
    End Set
  End Property

  Private matqDenominacao As String = ""
  Public Property Denominacao() As String
    Get
      Denominacao = matqDenominacao
    End Get
    Set(ByVal Value As String)
      matqDenominacao = Value
    End Set
  End Property

  Private matqTipoResposta As Short
  Public Property TipoResposta() As Short
    Get
      TipoResposta = matqTipoResposta
    End Get
    Set(ByVal Value As Short)
      matqTipoResposta = Value
    End Set
  End Property

  Private matqNroColunas As Short
  Public Property NroColunas() As Short
    Get
      NroColunas = matqNroColunas
    End Get
    Set(ByVal Value As Short)
      matqNroColunas = Value
    End Set
  End Property

#End Region

#Region "Criação de Coleção"

  Public Property BD() As ADODB.Connection
    Get
      BD = mvarCn
    End Get
    Set(ByVal Value As ADODB.Connection)
      mvarCn = Value
      mvarTotalSet = True
    End Set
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

  Public Sub MontaSet()
    Dim StrSql As String = ""

    If mvarCn Is Nothing Then
      VBLibrary.VB6Methods.MsgBox6("oARTipoQuestao:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarTipoBanco = -1 Then
      VBLibrary.VB6Methods.MsgBox6("oARTipoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo Trata_Erro

    ' Closing the previous recordset first lets MontaSet be called again on the same instance.
    If mvarDset IsNot Nothing Then
      mvarDset.Close()
      mvarDset = Nothing
    End If

    StrSql = "SELECT * FROM TRN_AVALREACAO_TPQUESTAO"

    ' With TotalSet False and TipoQuestao = 3 the query ends in "WHERE atqTipoQuestao = 3".
    ' Otherwise every row comes back in key order, so LeProximo visits them sorted.
    If mvarTotalSet = False Then
      StrSql = StrSql & " WHERE "
      StrSql = StrSql & " atqTipoQuestao = " & CStr(matqTipoQuestao)
    Else
      StrSql = StrSql & " ORDER BY atqTipoQuestao ASC"
    End If

    mvarDset = mvarCn.Execute(StrSql, , 0)


    If mvarDset.EOF Then
      mvarRetorno = 1
    Else
      sMoveDados()
    End If

    Exit Sub
Trata_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
    mvarRetorno = 2

  End Sub

  ''' <summary>
  ''' Returns False without marking the check as done when TipoBanco is missing, so a following
  ''' Salva still refuses. On an error it also clears the done flag.
  ''' </summary>
  Public Function BuscaChave() As Boolean
    Dim StrSql As String = ""
    Dim RdoAux As ADODB.Recordset

    If mvarTipoBanco = -1 Then
      VBLibrary.VB6Methods.MsgBox6("oARTipoQuestao:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
      Exit Function
    End If

    On Error GoTo Trata_Erro

    StrSql = "SELECT * FROM TRN_AVALREACAO_TPQUESTAO"

    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " atqTipoQuestao = " & CStr(matqTipoQuestao)


    RdoAux = mvarCn.Execute(StrSql, , 0)

    If RdoAux.EOF Then
      mvarChaveExiste = False
      BuscaChave = False
    Else
      mvarChaveExiste = True
      BuscaChave = True
    End If

    mvarBuscaChave = True

Fim:
    ' RdoAux is still Nothing when Execute itself failed, so it is checked before Close.
    If RdoAux IsNot Nothing Then
      RdoAux.Close()
    End If
    RdoAux = Nothing
    Exit Function

Trata_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
    mvarBuscaChave = False
    BuscaChave = False
    Resume Fim

  End Function
#End Region

  ''' <summary>
  ''' Counts the column titles stored for this type in TRN_TPQUESTAO_TITCOL. A TipoResposta of 1
  ''' returns 1 without a query, and -1 signals an error.
  ''' </summary>
  Public Function TotalColunas() As Short
    Dim StrSql As String = ""
    Dim rsAux As ADODB.Recordset

    If matqTipoResposta = 1 Then
      TotalColunas = 1
      Exit Function
    End If

    On Error GoTo Trata_Erro

    StrSql = "SELECT Count(titNroOrdem) as C FROM TRN_TPQUESTAO_TITCOL"
    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " titTipoQuestao = " & CStr(matqTipoQuestao)

    rsAux = mvarCn.Execute(StrSql, , 0)

    ' A COUNT without GROUP BY returns one row, so a type with no titles yields 0 here rather than
    ' 1.
    If rsAux.EOF Then
      TotalColunas = 1
      GoTo Fim
    End If

    If Not IsDBNull(rsAux.Fields("c").Value) Then
      TotalColunas = rsAux.Fields("c").Value
    Else
      TotalColunas = 1
    End If
Fim:
    If rsAux IsNot Nothing Then
      rsAux.Close()
    End If
    rsAux = Nothing
    Exit Function

Trata_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: TotalColunas")
    TotalColunas = -1
    Resume Fim
  End Function

  ''' <summary>
  ''' Uses its parameters, not the loaded fields, and leaves Retorno unchanged.
  ''' </summary>
  Public Sub AtualizaNroColunas(ByVal pTipo As Short, ByVal pNroColunas As Short)
    Dim StrSql As String = ""

    On Error GoTo Trata_Erro

    StrSql = "UPDATE TRN_AVALREACAO_TPQUESTAO "
    StrSql = StrSql & " SET atqNroColunas = " & CStr(pNroColunas)
    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " atqTipoQuestao = " & CStr(pTipo)

    mvarCn.Execute(StrSql)
Fim:
    Exit Sub

Trata_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: AtualizaNroColunas")
  End Sub

  ''' <summary>
  ''' Proposes the next key as the table maximum plus one. With keys 1, 2 and 7 it returns 8, and an
  ''' empty table has a null Max, which gives 1. It returns -1 on an error or when TipoBanco is
  ''' missing.
  ''' </summary>
  Public Function ProximoRegistro() As Short
    Dim StrSql As String = ""
    Dim rAux As ADODB.Recordset

    If mvarTipoBanco = -1 Then
      VBLibrary.VB6Methods.MsgBox6("oARQuestoes:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: ProximoRegistro")
      ProximoRegistro = -1
      Exit Function
    End If

    On Error GoTo Trata_Erro

    StrSql = "SELECT Max(atqTipoQuestao) as M "
    StrSql = StrSql & " FROM TRN_AVALREACAO_TPQUESTAO"
    rAux = mvarCn.Execute(StrSql, , 0)

    If rAux.EOF Then
      ProximoRegistro = 1
    Else
      If IsDBNull(rAux.Fields("M").Value) Then
        ProximoRegistro = 1
      Else
        ProximoRegistro = rAux.Fields("M").Value + 1
      End If
    End If
Fim:
    If rAux IsNot Nothing Then
      rAux.Close()
    End If
    rAux = Nothing
    Exit Function

Trata_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: ProximoRegistro")
    ProximoRegistro = -1
    Resume Fim
  End Function

  ''' <summary>
  ''' pModo 1 requests an insert and any other value an update. Call BuscaChave after setting
  ''' TipoQuestao, because the existence flag is not refreshed here.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    Dim StrSql As String = ""
    Dim Inserindo As Short

    If mvarBuscaChave = False Then
      VBLibrary.VB6Methods.MsgBox6("oARTipoQuestao:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
      mvarRetorno = 2
      Exit Sub
    End If
    On Error GoTo Trata_Erro

    ' Inserting an existing key sets Retorno to 15 and updating a missing key sets 45. In both
    ' cases the table is left untouched.
    If mvarChaveExiste = False Then
      If pModo = 1 Then
        Inserindo = True
      Else
        mvarRetorno = 45
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        mvarRetorno = 15
        Exit Sub
      Else
        Inserindo = False
      End If
    End If

    If Inserindo = True Then
      StrSql = "INSERT INTO TRN_AVALREACAO_TPQUESTAO("
      StrSql = StrSql & "atqTipoQuestao,"
      StrSql = StrSql & "atqDenominacao,"
      StrSql = StrSql & "atqTipoResposta,"
      StrSql = StrSql & "atqNroColunas)"
      StrSql = StrSql & " VALUES ("
      StrSql = StrSql & matqTipoQuestao & ","
      StrSql = StrSql & "'" & CR77Lib.oLib.CR_fCheckTexto(matqDenominacao) & "',"
      StrSql = StrSql & matqTipoResposta & ","
      StrSql = StrSql & matqNroColunas & ")"
    Else
      StrSql = "UPDATE TRN_AVALREACAO_TPQUESTAO SET "
      StrSql = StrSql & "atqDenominacao='" & CR77Lib.oLib.CR_fCheckTexto(matqDenominacao) & "',"
      StrSql = StrSql & "atqTipoResposta = " & matqTipoResposta & ","
      StrSql = StrSql & "atqNroColunas=" & matqNroColunas
      StrSql = StrSql & " WHERE "
      StrSql = StrSql & " atqTipoQuestao = " & CStr(matqTipoQuestao)
    End If
    mvarCn.Execute(StrSql)
    mvarRetorno = 0
Fim:
    Exit Sub

Trata_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
    mvarRetorno = 2
    Resume Fim
  End Sub

  Private Sub sMoveDados()
    On Error GoTo Trata_Erro

    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If

    If IsDBNull(mvarDset.Fields("atqTipoQuestao").Value) Then
      matqTipoQuestao = 0
    Else
      matqTipoQuestao = mvarDset.Fields("atqTipoQuestao").Value
    End If

    ' Concatenating with an empty string turns a null description into an empty string.
    matqDenominacao = "" & mvarDset.Fields("atqDenominacao").Value

    If IsDBNull(mvarDset.Fields("atqTipoResposta").Value) Then
      matqTipoResposta = 0
    Else
      matqTipoResposta = mvarDset.Fields("atqTipoResposta").Value
    End If

    If IsDBNull(mvarDset.Fields("atqNroColunas").Value) OrElse mvarDset.Fields("atqNroColunas").Value < 0 Then
      matqNroColunas = 0
    Else
      ' The concatenation gives a string such as "04" for 4, which converts back to 4 when stored
      ' in the Short field.
      matqNroColunas = 0 & mvarDset.Fields("atqNroColunas").Value
    End If

    mvarRetorno = 0

Fim:
    Exit Sub

Trata_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
    mvarRetorno = 2

    Resume Fim

  End Sub

  ''' <summary>
  ''' Deletes the type row and then its titles as two separate statements. If the second fails, the
  ''' first has already taken effect and Retorno is 2.
  ''' </summary>
  Public Sub Exclui()
    Dim StrSql As String = ""
    On Error GoTo Trata_Erro

    StrSql = "DELETE FROM TRN_AVALREACAO_TPQUESTAO"
    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " atqTipoQuestao = " & CStr(matqTipoQuestao)

    mvarCn.Execute(StrSql)

    StrSql = "DELETE FROM TRN_TPQUESTAO_TITCOL"
    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " titTipoQuestao = " & CStr(matqTipoQuestao)

    mvarCn.Execute(StrSql)


    mvarRetorno = 0

Fim:
    Exit Sub

Trata_Erro:
    Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
    mvarRetorno = 2

    Resume Fim
  End Sub


  ''' <summary>
  ''' Callers can loop while Retorno stays 0. The loop stops at 1 for end of data or at 2 for a
  ''' failed move.
  ''' </summary>
  Public Sub LeProximo()
    On Error Resume Next

    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If
    mvarDset.MoveNext()
    If Err.Number <> 0 Then
      mvarRetorno = 2
      Exit Sub
    End If
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If
    sMoveDados()
  End Sub

  Private Sub Class_Initialize_VB6()
  End Sub

  ''' <summary>
  ''' Errors from closing the recordset are ignored, and the connection given through BD is not
  ''' closed here.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next
    If mvarDset IsNot Nothing Then
      mvarDset.Close()
    End If
    mvarDset = Nothing
  End Sub

  Public Sub New()
    Call Class_Initialize_VB6()
  End Sub

  Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
    Call Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    Call Class_Terminate_VB6()
  End Sub

End Class

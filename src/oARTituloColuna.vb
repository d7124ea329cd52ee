''' <summary>
''' Loads, saves and deletes column titles in TRN_TPQUESTAO_TITCOL, each identified by the pair
''' TipoQuestao and NroOrdem and held one at a time in the property fields. The caller assigns BD
''' and TipoBanco first. MontaSet with LeProximo then reads the rows, and BuscaChave followed by
''' Salva writes them. Results are reported in Retorno: 0 on success, 1 when no row is found, 2 on
''' an error, and 15 or 45 when the save mode conflicts with whether the key exists.
''' </summary>
Friend Class oARTituloColuna
  Implements System.IDisposable

  ''' <summary>
  ''' Records BuscaChave's answer so that Salva can choose between INSERT and UPDATE.
  ''' </summary>
  Private mvarChaveExiste As Boolean = False
  ''' <summary>
  ''' Salva refuses to run until BuscaChave has completed a query, since only that query sets the
  ''' existence flag.
  ''' </summary>
  Private mvarBuscaChave As Boolean = False

  Private mvarCn As ADODB.Connection = Nothing
  ''' <summary>
  ''' Kept open for LeProximo after MontaSet, and closed on the next MontaSet or on Dispose.
  ''' </summary>
  Private mvarDset As ADODB.Recordset = Nothing
  Private mvarRetorno As Short

  ''' <summary>
  ''' Reads are always limited to one TipoQuestao. When True they return all of its titles, and when
  ''' False only the title at NroOrdem. Assigning BD sets it to True, so TotalSet = False must be
  ''' assigned after BD.
  ''' </summary>
  Private mvarTotalSet As Boolean
  Private mvarOrdemSet As Short
  ''' <summary>
  ''' -1 means the type was never supplied, and MontaSet, BuscaChave and ProximoRegistro stop while
  ''' it remains -1.
  ''' </summary>
  Private mvarTipoBanco As Short = -1

#Region "Propriedades e Métodos Públicos"

  '--- Declarações de Propriedades da Classe -----------------
  '-----------------------------------------------------------
  Private mtitTipoQuestao As Short
  Public Property TipoQuestao() As Short
    Get
      TipoQuestao = mtitTipoQuestao
    End Get
    Set(ByVal Value As Short)
      mtitTipoQuestao = Value
    End Set
  End Property

  Private mtitNroOrdem As Short
  Public Property NroOrdem() As Short
    Get
      NroOrdem = mtitNroOrdem
    End Get
    Set(ByVal Value As Short)
      mtitNroOrdem = Value
    End Set
  End Property

  Private mtitTituloColuna As String = ""
  Public Property TituloColuna() As String
    Get
      TituloColuna = mtitTituloColuna
    End Get
    Set(ByVal Value As String)
      mtitTituloColuna = Value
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
      VBLibrary.VB6Methods.MsgBox6("oARTituloColuna:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    If mvarTipoBanco = -1 Then
      VBLibrary.VB6Methods.MsgBox6("oARTituloColuna:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo Trata_Erro

    ' Closes any earlier recordset so that repeated MontaSet calls do not leave it open.
    If mvarDset IsNot Nothing Then
      mvarDset.Close()
      mvarDset = Nothing
    End If

    StrSql = "SELECT * FROM TRN_TPQUESTAO_TITCOL"

    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " titTipoQuestao = " & CStr(mtitTipoQuestao)

    ' With TipoQuestao 3, NroOrdem 2 and TotalSet False the filter reads "titTipoQuestao = 3 AND
    ' titNroOrdem = 2". There is no ORDER BY, so full reads come back in whatever order the
    ' database returns.
    If mvarTotalSet = False Then
      StrSql = StrSql & " AND titNroOrdem = " & CStr(mtitNroOrdem)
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
  ''' Proposes the next NroOrdem within the current type. Titles 1, 2 and 3 give 4, and a type with
  ''' no titles has a null Max, which gives 1. It returns -1 on an error or when TipoBanco is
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

    StrSql = "SELECT Max(titNroOrdem) as M "
    StrSql = StrSql & " FROM TRN_TPQUESTAO_TITCOL"
    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " titTipoQuestao = " & CStr(mtitTipoQuestao)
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
  ''' Both key fields must be set first, because the check matches on TipoQuestao and NroOrdem
  ''' together. When TipoBanco is missing it returns False without marking the check as done.
  ''' </summary>
  Public Function BuscaChave() As Boolean
    Dim StrSql As String = ""
    Dim RdoAux As ADODB.Recordset

    If mvarTipoBanco = -1 Then
      VBLibrary.VB6Methods.MsgBox6("oARTituloColuna:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
      Exit Function
    End If

    On Error GoTo Trata_Erro

    StrSql = "SELECT * FROM TRN_TPQUESTAO_TITCOL"

    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " titTipoQuestao = " & CStr(mtitTipoQuestao)
    StrSql = StrSql & " AND titNroOrdem = " & CStr(mtitNroOrdem)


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
    ' RdoAux remains Nothing when Execute failed, which is why Close is guarded.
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
  ''' pModo 1 inserts and any other value updates. Inserting an existing pair sets Retorno to 15 and
  ''' updating a missing pair sets 45. The existence flag comes from the last BuscaChave, so key
  ''' changes after that call are not rechecked.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    Dim StrSql As String = ""
    Dim Inserindo As Short

    If mvarBuscaChave = False Then
      VBLibrary.VB6Methods.MsgBox6("oARTituloColuna:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
      mvarRetorno = 2
      Exit Sub
    End If

    On Error GoTo Trata_Erro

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
      StrSql = "INSERT INTO TRN_TPQUESTAO_TITCOL("
      StrSql = StrSql & "titTipoQuestao,"
      StrSql = StrSql & "titNroOrdem,"
      StrSql = StrSql & "titTituloColuna)"
      StrSql = StrSql & " VALUES ("
      StrSql = StrSql & CStr(mtitTipoQuestao) & ","
      StrSql = StrSql & CStr(mtitNroOrdem) & ","
      ' Doubling single quotes keeps a title such as it's inside the SQL literal as it''s.
      StrSql = StrSql & "'" & Replace(mtitTituloColuna, "'", "''") & "')"
    Else
      StrSql = "UPDATE TRN_TPQUESTAO_TITCOL SET "
      ' Only the title changes, and the two key fields select the row.
      StrSql = StrSql & "titTituloColuna ='" & Replace(mtitTituloColuna, "'", "''") & "'"
      StrSql = StrSql & " WHERE "
      StrSql = StrSql & " titTipoQuestao = " & CStr(mtitTipoQuestao)
      StrSql = StrSql & " AND titNroOrdem = " & CStr(mtitNroOrdem)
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

  ''' <summary>
  ''' Copies the current row into the fields, turning null keys into 0 and a null title into an
  ''' empty string. Retorno is 0 afterwards on success.
  ''' </summary>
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

    If IsDBNull(mvarDset.Fields("titTipoQuestao").Value) Then
      mtitTipoQuestao = 0
    Else
      mtitTipoQuestao = mvarDset.Fields("titTipoQuestao").Value
    End If

    If IsDBNull(mvarDset.Fields("titNroOrdem").Value) Then
      mtitNroOrdem = 0
    Else
      mtitNroOrdem = mvarDset.Fields("titNroOrdem").Value
    End If

    If IsDBNull(mvarDset.Fields("titTituloColuna").Value) Then
      mtitTituloColuna = ""
    Else
      mtitTituloColuna = mvarDset.Fields("titTituloColuna").Value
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
  ''' pModo 1 deletes the single title at NroOrdem. Any other value deletes every title of
  ''' TipoQuestao.
  ''' </summary>
  Public Sub Exclui(ByVal pModo As Short)
    Dim StrSql As String = ""
    On Error GoTo Trata_Erro

    StrSql = "DELETE FROM TRN_TPQUESTAO_TITCOL"
    StrSql = StrSql & " WHERE "
    StrSql = StrSql & " titTipoQuestao = " & CStr(mtitTipoQuestao)

    If pModo = 1 Then
      StrSql = StrSql & " AND titNroOrdem = " & CStr(mtitNroOrdem)
    End If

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
  ''' Advances the recordset opened by MontaSet and loads the new row. Retorno is 1 at end of data
  ''' and 2 when the move fails.
  ''' </summary>
  Public Sub LeProximo()
    ' Resume Next lets the Err.Number test right after MoveNext catch a failed move.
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
  ''' Close errors are ignored here, and the connection assigned through BD is not closed.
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

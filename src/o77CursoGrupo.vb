''' <summary>
''' The course groups of a company (TRN_CURSO_GRUPO). Retorno holds 0 for success, 1 for no row or
''' end of list and 2 for an error; a repeated code on insert (15) or a missing group on update
''' (45) is shown here and also ends with Retorno 2.
''' </summary>
Friend Class o77CursoGrupo

  Implements IDisposable

  ''' <summary>
  ''' Every query runs on this connection, so BDConexao must be set before MontaSet, Salva or Exclui
  ''' is called; the class never closes it.
  ''' </summary>
  Private mCnx As ADODB.Connection = Nothing
  ''' <summary>
  ''' Holds the rows read by MontaSet, which LeProximo steps through and Dispose closes.
  ''' </summary>
  Private mDset As ADODB.Recordset = Nothing
  Private mRetorno As Short
  Private mTotalSet As Boolean
  Private mOrdemSet As Short
  Private mTipoBanco As Short = -1

  Private mCodEmpresa As String = ""
  Private mCodCursoGrupo As String = ""
  Private mDenominacao As String = ""


  WriteOnly Property CodEmpresa() As String
    Set(ByVal pValue As String)
      mCodEmpresa = pValue
    End Set
  End Property

  Property CodCursoGrupo() As String
    Get
      CodCursoGrupo = mCodCursoGrupo
    End Get
    Set(ByVal pValue As String)
      mCodCursoGrupo = pValue
    End Set
  End Property

  Property Denominacao() As String
    Get
      Denominacao = mDenominacao
    End Get
    Set(ByVal pValue As String)
      mDenominacao = pValue
    End Set
  End Property

  WriteOnly Property BDConexao() As ADODB.Connection
    Set(ByVal pValue As ADODB.Connection)
      mCnx = pValue
    End Set
  End Property

  ReadOnly Property Retorno() As Short
    Get
      Retorno = mRetorno
    End Get
  End Property

  WriteOnly Property TotalSet() As Boolean
    Set(ByVal pValue As Boolean)
      mTotalSet = pValue
    End Set
  End Property

  WriteOnly Property BDClasse() As Short
    Set(ByVal pValue As Short)
      mTipoBanco = pValue
    End Set
  End Property

  ''' <summary>
  ''' 0 lists the groups by code, any other value by name.
  ''' </summary>
  WriteOnly Property OrdemSet() As Short
    Set(ByVal pValue As Short)
      mOrdemSet = pValue
    End Set
  End Property

  ''' <summary>
  ''' With TotalSet False reads the group CodCursoGrupo, otherwise every group of the company.
  ''' </summary>
  Public Sub MontaSet()
    On Error GoTo Erro_Processa
    Dim lSQL As String = "SELECT * FROM TRN_CURSO_GRUPO WHERE CodEmpresa = ?"

    ' Closes the recordset of an earlier MontaSet before it is replaced, so repeated calls do not
    ' leave it open.
    If Not mDset Is Nothing Then mDset.Close()
    If mTotalSet = False Then
      ' Arguments follow the order of the placeholders: company first, then group code.
      mDset = T_fExecutaSQL(mCnx, lSQL & " AND CodCursoGrupo = ?", mCodEmpresa, mCodCursoGrupo)
    Else
      mDset = T_fExecutaSQL(mCnx, lSQL & If(mOrdemSet = 0, " ORDER BY CodCursoGrupo", " ORDER BY Denominacao"), mCodEmpresa)
    End If

    ' On an empty result the properties keep whatever values they had before, and only Retorno
    ' shows that nothing was found.
    If mDset.EOF = True Then
      mRetorno = 1
    Else
      Call sMoveDados()
    End If
    Exit Sub

Erro_Processa:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, CR_MsgIcon.CR_MsgCritico, "Método: MontaSet", CR_TrataErr.CR_TrataErr_Exit)
    mRetorno = 2
  End Sub

  ''' <summary>
  ''' pModo 1 inserts the group; any other value renames the existing one.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    On Error GoTo Erro_Processa
    Dim lDset As ADODB.Recordset

    ' The existence check decides the path: for example, pModo 1 with an existing code shows
    ' message 15 and writes nothing, and pModo 2 with a missing code shows message 45.
    lDset = T_fExecutaSQL(mCnx, "SELECT CodCursoGrupo FROM TRN_CURSO_GRUPO WHERE CodEmpresa = ? AND CodCursoGrupo = ?", mCodEmpresa, mCodCursoGrupo)

    If lDset.EOF Then
      If pModo <> 1 Then
        Call oErr.CR_ExibeErros(45, "", CR_MsgIcon.CR_MsgCritico, "Método: Salva", CR_TrataErr.CR_TrataErr_Continue)
        mRetorno = 2
        Exit Sub
      End If
      ' Denominacao comes first here as in the UPDATE, so both statements take the same argument
      ' list in the same order.
      T_fExecutaSQL(mCnx, "INSERT INTO TRN_CURSO_GRUPO (Denominacao, CodEmpresa, CodCursoGrupo) VALUES (?, ?, ?)", mDenominacao, mCodEmpresa, mCodCursoGrupo)
    Else
      If pModo = 1 Then
        Call oErr.CR_ExibeErros(15, "", CR_MsgIcon.CR_MsgCritico, "Método: Salva", CR_TrataErr.CR_TrataErr_Continue)
        mRetorno = 2
        Exit Sub
      End If
      T_fExecutaSQL(mCnx, "UPDATE TRN_CURSO_GRUPO SET Denominacao = ? WHERE CodEmpresa = ? AND CodCursoGrupo = ?", mDenominacao, mCodEmpresa, mCodCursoGrupo)
    End If
    ' Retorno becomes 0 only after the insert or update ran without raising an error.
    mRetorno = 0
    Exit Sub

Erro_Processa:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, CR_MsgIcon.CR_MsgCritico, "Método: Salva", CR_TrataErr.CR_TrataErr_Exit)
    mRetorno = 2
  End Sub

  Private Sub sMoveDados()
    On Error GoTo Erro_Processa

    ' Joining with "" turns a null column into an empty string instead of raising an error.
    mCodCursoGrupo = "" & mDset.Fields("CodCursoGrupo").Value
    mDenominacao = "" & mDset.Fields("Denominacao").Value

    mRetorno = 0
    Exit Sub

Erro_Processa:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, CR_MsgIcon.CR_MsgCritico, "Método: MoveDados", CR_TrataErr.CR_TrataErr_Exit)
    mRetorno = 2
  End Sub

  Public Sub Exclui()
    On Error GoTo Erro_Processa

    ' No existence check is made, so deleting a code that is not there still ends with Retorno 0.
    T_fExecutaSQL(mCnx, "DELETE FROM TRN_CURSO_GRUPO WHERE CodEmpresa = ? AND CodCursoGrupo = ?", mCodEmpresa, mCodCursoGrupo)

    mRetorno = 0
    Exit Sub

Erro_Processa:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, CR_MsgIcon.CR_MsgCritico, "Método: Exclui", CR_TrataErr.CR_TrataErr_Exit)
    mRetorno = 2
  End Sub

  Public Sub LeProximo()
    ' Errors while moving are skipped instead of being shown, so Retorno is the only signal the
    ' caller gets.
    On Error Resume Next

    If mDset Is Nothing Then
      mRetorno = 1
      Exit Sub
    End If

    ' MontaSet already loaded the first row, so the cursor moves before reading. With three rows,
    ' two calls load rows 2 and 3, and a third call sets Retorno to 1.
    mDset.MoveNext()
    If mDset.EOF = True Then
      mRetorno = 1
      Exit Sub
    End If
    Call sMoveDados()
  End Sub

#Region "IDisposable Implementation"

  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    On Error Resume Next
    ' Only the recordset is released here. The connection, which came in through BDConexao, is
    ' left open.
    If Not mDset Is Nothing Then mDset.Close()
    mDset = Nothing
  End Sub

#End Region

End Class

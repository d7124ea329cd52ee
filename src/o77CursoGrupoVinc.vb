''' <summary>
''' Reads, checks, inserts, updates and deletes rows of TRN_CURSO_GRUPO_VINC, keyed by company and
''' course codes and optionally by the course-group code, over an ADODB connection supplied by the
''' caller. Each method builds SQL with $[...] markers, translates it through oSQL.CR_Traduz, runs
''' the result on mCnx and reports problems through oErr.CR_ExibeErros. Outcomes go to Retorno: 0
''' for success, 1 for no row or end of data, and 2 for an error. Callers set BDConexao and BDClasse
''' first. MontaSet then loads the first matching row into the code properties, and LeProximo walks
''' the rest of that recordset.
''' </summary>
Friend Class o77CursoGrupoVinc

  Implements IDisposable
  Const ctObj As String = "o77CursoGrupoVinc"

  ''' <summary>
  ''' Written only by BuscaChave: mBuscaChave is True when its query completed, and mChaveExiste
  ''' tells whether a row matched.
  ''' </summary>
  Private mChaveExiste As Boolean = False
  Private mBuscaChave As Boolean = False
  Private mCnx As ADODB.Connection = Nothing
  Private mDset As ADODB.Recordset = Nothing
  Private mRetorno As Short
  ''' <summary>
  ''' When True, MontaSet and Exclui drop the CodCursoGrupo filter, so they cover every group row
  ''' for the company and course.
  ''' </summary>
  Private mTotalSet As Boolean
  Private mOrdemSet As Short
  ''' <summary>
  ''' -1 means the database type was never set; MontaSet and BuscaChave refuse to run until BDClasse
  ''' assigns another value.
  ''' </summary>
  Private mTipoBanco As Short = -1

  Private mCodEmpresa As String = ""
  Private mCodCurso As String = ""
  Private mCodCursoGrupo As String = ""


  Property CodEmpresa() As String
    Get
      CodEmpresa = mCodEmpresa
    End Get
    Set(ByVal pValue As String)
      mCodEmpresa = pValue
    End Set
  End Property
  Property CodCurso() As String
    Get
      CodCurso = mCodCurso
    End Get
    Set(ByVal pValue As String)
      mCodCurso = pValue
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

  Property BDConexao() As ADODB.Connection
    Get
      BDConexao = mCnx
    End Get
    Set(ByVal pValue As ADODB.Connection)
      mCnx = New ADODB.Connection
      mCnx = pValue
      ' Assigning a connection switches to whole-set mode, so TotalSet = False must be set after
      ' BDConexao to filter by group.
      mTotalSet = True
    End Set
  End Property

  ''' <summary>
  ''' 0 = success, 1 = no row or end of recordset, 2 = error already shown to the user.
  ''' </summary>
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

  WriteOnly Property OrdemSet() As Short
    Set(ByVal pValue As Short)
      mOrdemSet = pValue
    End Set
  End Property

  ''' <summary>
  ''' Opens the recordset kept in mDset for LeProximo. On success, the first row overwrites
  ''' CodEmpresa, CodCurso and CodCursoGrupo through sMoveDados.
  ''' </summary>
  Public Sub MontaSet()
    On Error GoTo Erro_Processa
    Dim lSQL As String = ""

    'Verifica se a conexao está OK
    If mCnx Is Nothing Then
      Call oErr.CR_ExibeErros(1002, "", CR_MsgIcon.CR_MsgCritico, "Método: MontaSet", CR_TrataErr.CR_TrataErr_Continue)
      mRetorno = 2
      Exit Sub
    End If

    If mTipoBanco = -1 Then
      Call oErr.CR_ExibeErros(1020, "", CR_MsgIcon.CR_MsgCritico, "Método: MontaSet", CR_TrataErr.CR_TrataErr_Continue)
      mRetorno = 2
      Exit Sub
    End If

    ' Closes a recordset left open by an earlier call before a new one replaces it.
    If Not (mDset Is Nothing) AndAlso mDset.State = ADODB.ObjectStateEnum.adStateOpen Then mDset.Close()
    mDset = Nothing
    mDset = New ADODB.Recordset

    lSQL = "SELECT * FROM TRN_CURSO_GRUPO_VINC"
    lSQL = lSQL & " WHERE "
    ' Values are placed between $[ and ] markers for CR_Traduz, which produces the SQL that is
    ' actually run in CR_SQLGerado; a translation failure is reported as error 1019.
    lSQL = lSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
    lSQL = lSQL & " AND CodCurso =$[" & mCodCurso & "]"

    If mTotalSet = False Then
      lSQL = lSQL & " AND CodCursoGrupo =$[" & mCodCursoGrupo & "]"
    End If

    With oSQL
      If .CR_Traduz(lSQL, False) = True Then
        mDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, CR_MsgIcon.CR_MsgCritico, "Método: MontaSet", CR_TrataErr.CR_TrataErr_Exit)
        mRetorno = 2
        Exit Sub
      End If
    End With

    ' Example: company "1" with course "10" and no rows gives EOF at once, so Retorno = 1 and the
    ' properties keep the caller's values.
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
  ''' Returns True when any row exists for the company and course; the group code is not part of
  ''' this check. Returns False for a missing connection, an unset database type or any failure.
  ''' </summary>
  Public Function BuscaChave() As Boolean
    On Error GoTo Erro_Processa
    Dim lDset As ADODB.Recordset
    Dim lSQL As String = ""
    mBuscaChave = False
    BuscaChave = False

    'Verifica se a conexao está OK
    If mCnx Is Nothing Then
      Call oErr.CR_ExibeErros(1002, "", CR_MsgIcon.CR_MsgCritico, "Método: BuscaChave", CR_TrataErr.CR_TrataErr_Continue)
      Exit Function
    End If

    If mTipoBanco = -1 Then
      Call oErr.CR_ExibeErros(1020, "", CR_MsgIcon.CR_MsgCritico, "Método: BuscaChave", CR_TrataErr.CR_TrataErr_Continue)
      Exit Function
    End If

    lSQL = "SELECT * FROM TRN_CURSO_GRUPO_VINC"
    lSQL = lSQL & " WHERE "
    lSQL = lSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
    lSQL = lSQL & " AND CodCurso =$[" & mCodCurso & "]"

    With oSQL
      If .CR_Traduz(lSQL, False) = True Then
        lDset = mCnx.Execute(.CR_SQLGerado, , 0)
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, CR_MsgIcon.CR_MsgCritico, "Método: BuscaChave", CR_TrataErr.CR_TrataErr_Exit)
        ' Leaves through the shared exit, so mBuscaChave stays False when the SQL could not be
        ' translated.
        GoTo BuscaChave_Sair
      End If
    End With

    If lDset.EOF Then
      mChaveExiste = False
      BuscaChave = False
    Else
      mChaveExiste = True
      BuscaChave = True
    End If
    mBuscaChave = True

BuscaChave_Sair:
    ' Both the normal path and the error handler (through Resume) pass here to release the local
    ' recordset.
    lDset = Nothing
    Exit Function

Erro_Processa:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, CR_MsgIcon.CR_MsgCritico, "Método: BuscaChave", CR_TrataErr.CR_TrataErr_Exit)
    mBuscaChave = False
    BuscaChave = False
    Resume BuscaChave_Sair
  End Function

  ''' <summary>
  ''' pModo 1 inserts; any other value updates. Existence is checked by company and course only.
  ''' Example: pModo = 1 with a row already present shows error 15, and pModo = 2 with no row shows
  ''' error 45; both set Retorno = 2.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    On Error GoTo Erro_Processa
    Dim lChaveExiste As Short
    Dim lVazio As Boolean
    Dim lDset As ADODB.Recordset
    Dim lSQL As String = "SELECT * FROM TRN_CURSO_GRUPO_VINC"

' Resume target when the error dialog answers vbRetry, so a retry repeats the existence check
' before writing.
Verifica:
    lSQL = "SELECT * FROM TRN_CURSO_GRUPO_VINC"
    lSQL = lSQL & " WHERE "
    lSQL = lSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
    lSQL = lSQL & " AND CodCurso =$[" & mCodCurso & "]"

    With oSQL
      If .CR_Traduz(lSQL, False) = True Then
        lDset = mCnx.Execute(.CR_SQLGerado, , 0)
        ' EOF is read before Close because the recordset cannot be queried after closing.
        lVazio = lDset.EOF
        lDset.Close()
        lDset = Nothing
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro, CR_MsgIcon.CR_MsgCritico, "Método: Salva", CR_TrataErr.CR_TrataErr_Exit)
        mRetorno = 2
        Exit Sub
      End If
    End With

    If lVazio Then
      If pModo = 1 Then
        lChaveExiste = 1
      Else
        Call oErr.CR_ExibeErros(45, "", CR_MsgIcon.CR_MsgCritico, "Método: Salva", CR_TrataErr.CR_TrataErr_Continue)
        mRetorno = 2
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        Call oErr.CR_ExibeErros(15, "", CR_MsgIcon.CR_MsgCritico, "Método: Salva", CR_TrataErr.CR_TrataErr_Continue)
        mRetorno = 2
        Exit Sub
      Else
        lChaveExiste = 0
      End If
    End If

Aqui:
    If lChaveExiste = 1 Then
      lSQL = "INSERT INTO TRN_CURSO_GRUPO_VINC("
      lSQL = lSQL & "CodEmpresa,"
      lSQL = lSQL & "CodCursoGrupo,"
      lSQL = lSQL & "CodCurso)"
      lSQL = lSQL & " VALUES ("
      lSQL = lSQL & "$[" & mCodEmpresa & "],"
      lSQL = lSQL & "$[" & mCodCursoGrupo & "],"
      lSQL = lSQL & "$[" & mCodCurso & "])"
    Else
      ' Rewrites the group code on every row that matches the company and course.
      lSQL = "UPDATE TRN_CURSO_GRUPO_VINC SET" & _
             " CodCursoGrupo =$[" & mCodCursoGrupo & "]"
      lSQL = lSQL & " WHERE "

      lSQL = lSQL & " CodEmpresa =$[" & mCodEmpresa & "]"
      lSQL = lSQL & " AND CodCurso =$[" & mCodCurso & "]"

    End If

    With oSQL
      If .CR_Traduz(lSQL, False) = True Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, CR_MsgIcon.CR_MsgCritico, "Método: Salva", CR_TrataErr.CR_TrataErr_Exit)
        mRetorno = 2
        Exit Sub
      End If
    End With
    mRetorno = 0

Salva_Sair:
    Exit Sub

Erro_Processa:
    ' A Retry answer jumps back to Verifica; any other answer ends with Retorno = 2.
    If oErr.CR_ExibeErros(Err.Number, Err.Description, CR_MsgIcon.CR_MsgCritico, "Método: Salva", CR_TrataErr.CR_TrataErr_Exit) = vbRetry Then
      Resume Verifica
    End If
    mRetorno = 2
    Resume Salva_Sair
  End Sub

  ''' <summary>
  ''' Copies the current row of mDset into the three code fields, turning database nulls into empty
  ''' strings. A failure here sets Retorno = 2.
  ''' </summary>
  Private Sub sMoveDados()
    On Error GoTo Erro_Processa

    If mDset Is Nothing Then
      mRetorno = 1
      Exit Sub
    End If

    If mDset.EOF Then
      mRetorno = 1
      Exit Sub
    End If

    If IsDBNull(mDset.Fields("CodEmpresa").Value) Then
      mCodEmpresa = ""
    Else
      mCodEmpresa = mDset.Fields("CodEmpresa").Value
    End If

    If IsDBNull(mDset.Fields("CodCurso").Value) Then
      mCodCurso = ""
    Else
      mCodCurso = mDset.Fields("CodCurso").Value
    End If

    If IsDBNull(mDset.Fields("CodCursoGrupo").Value) Then
      mCodCursoGrupo = ""
    Else
      mCodCursoGrupo = mDset.Fields("CodCursoGrupo").Value
    End If

    mRetorno = 0
    Exit Sub

Erro_Processa:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, CR_MsgIcon.CR_MsgCritico, "Método: MoveDados", CR_TrataErr.CR_TrataErr_Exit)
    mRetorno = 2
  End Sub

  ''' <summary>
  ''' With mTotalSet True, deletes every group row for the company and course; otherwise it deletes
  ''' only the row for CodCursoGrupo.
  ''' </summary>
  Public Sub Exclui()
    On Error GoTo Erro_Processa
    Dim lSQL As String = "DELETE FROM TRN_CURSO_GRUPO_VINC"

    lSQL = lSQL & " WHERE "
    lSQL = lSQL & " CodEmpresa =$[" & mCodEmpresa & "]"

    If mTotalSet = False Then
      lSQL = lSQL & " AND CodCursoGrupo =$[" & mCodCursoGrupo & "]"
    End If

    lSQL = lSQL & " AND CodCurso =$[" & mCodCurso & "]"

    With oSQL
      If .CR_Traduz(lSQL, False) = True Then
        mCnx.Execute(.CR_SQLGerado)
      Else
        Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, CR_MsgIcon.CR_MsgCritico, "Método: Exclui", CR_TrataErr.CR_TrataErr_Exit)
        mRetorno = 2
        Exit Sub
      End If
    End With

    mRetorno = 0
    Exit Sub

Erro_Processa:
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, CR_MsgIcon.CR_MsgCritico, "Método: Exclui", CR_TrataErr.CR_TrataErr_Exit)
    mRetorno = 2
  End Sub

  ''' <summary>
  ''' Requires an earlier MontaSet. On Error Resume Next means runtime errors here are skipped
  ''' rather than reported, and Retorno = 1 signals the end of the rows.
  ''' </summary>
  Public Sub LeProximo()
    On Error Resume Next

    If mDset Is Nothing Then
      mRetorno = 1
      GoTo LeProximo_Sair
    End If

    mDset.MoveNext()
    If mDset.EOF = True Then
      mRetorno = 1
      GoTo LeProximo_Sair
    End If
    Call sMoveDados()

LeProximo_Sair:
    Exit Sub
  End Sub

#Region "Constructor / Destructor"

  Private Sub Class_Initialize_VB6()

  End Sub

#End Region

#Region "INTERNAL"

  ''' <summary>
  ''' Drops the references to the recordset and the connection; reached through Dispose.
  ''' </summary>
  Private Sub Class_Terminate_VB6()

    On Error Resume Next

    mDset = Nothing
    mCnx = Nothing
  End Sub

#End Region

#Region "IDisposable Implementation"

  Public Sub New()
    Class_Initialize_VB6()
  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose
    ' Этот код добавлен Visual Basic для правильной реализации мусоросборщика.
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  ''' <summary>
  ''' Runs the same cleanup whether disposing is True or False.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub

#End Region

End Class

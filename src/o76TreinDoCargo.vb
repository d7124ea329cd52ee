''' <summary>
''' Reads, inserts and deletes rows of TRN_CARGO_CURSO, which link a company and cargo code to a
''' course company and course code, over an ADODB connection supplied through BD. The four key
''' properties serve both as the filter for MontaSet, MontaSetEsp, Salva and Exclui and as the
''' buffer that sMoveDados fills from the current row, together with the title and Treinamento of
''' the joined TRN_CURSO row. A caller sets BD, optionally TotalSet, and the keys, then calls a
''' method and reads Retorno: 0 on success, 1 when no row was found or the end was reached, and 2
''' after an error shown through CR77Lib.oErr, with Salva also using 15 and 45. After MontaSet or
''' MontaSetEsp, LeProximo advances through the remaining rows one at a time.
''' </summary>
Friend Class o76TreinDoCargo
  Implements System.IDisposable
  Private mvarCn As ADODB.Connection = Nothing 'local copy
  Private mvarDset As ADODB.Recordset = Nothing 'local copy
    Private mvarRetorno As Short 'local copy
    ''' <summary>
    ''' When True, MontaSet and MontaSetEsp return every course of the cargo instead of the single
    ''' course named by CodEmpCurso and CodCurso.
    ''' </summary>
    Private mvarTotalSet As Boolean
  Private mvarTipoBanco As Short
  Private mvarNroRegs As Integer 'local copy
  Private mtccCodEmpresa As String = ""
  Private mtccCodCargo As String = ""
  Private mtccCodEmpCurso As String = ""
  Private mtccCodCurso As String = ""
  Private mcrsDenominacao As String = ""
    Private mcrsTreinamento As Short
    Public Property CodEmpresa() As String
      Get
        CodEmpresa = mtccCodEmpresa
      End Get
      Set(ByVal Value As String)
        mtccCodEmpresa = Value
      End Set
    End Property

    Public Property CodCargo() As String
      Get
        CodCargo = mtccCodCargo
      End Get
      Set(ByVal Value As String)
        mtccCodCargo = Value
      End Set
    End Property

    Public Property CodEmpCurso() As String
      Get
        CodEmpCurso = mtccCodEmpCurso
      End Get
      Set(ByVal Value As String)
        mtccCodEmpCurso = Value
      End Set
    End Property

    Public Property CodCurso() As String
      Get
        CodCurso = mtccCodCurso
      End Get
      Set(ByVal Value As String)
        mtccCodCurso = Value
      End Set
    End Property

    Public ReadOnly Property TituloCurso() As String
      Get
        TituloCurso = mcrsDenominacao
      End Get
    End Property

    Public Property Treinamento() As Short
      Get
        Treinamento = mcrsTreinamento
      End Get
      Set(ByVal Value As Short)
        mcrsTreinamento = Value
      End Set
    End Property

    Public Property BD() As ADODB.Connection
      Get
        BD = mvarCn
      End Get
      Set(ByVal value As ADODB.Connection)
        mvarCn = value
        ' Assigning a connection switches back to the full set, so TotalSet must be set to False
        ' after BD, not before, to read a single course.
        mvarTotalSet = True
      End Set
    End Property

    Public ReadOnly Property Retorno() As Short
      Get
        Retorno = mvarRetorno
      End Get
    End Property

    Public ReadOnly Property NroRegistros() As Integer
      Get
        NroRegistros = mvarNroRegs
      End Get
    End Property

    Public WriteOnly Property TotalSet() As Boolean
      Set(ByVal value As Boolean)
        mvarTotalSet = value
      End Set
    End Property

    Public WriteOnly Property TipoBanco() As Short
      Set(ByVal value As Short)
        mvarTipoBanco = value
      End Set
    End Property

  ''' <summary>
  ''' Doubles single quotes so a value stays inside its SQL string literal, for example AB'C becomes
  ''' AB''C.
  ''' </summary>
  Private Function fTrataAspas(ByVal pValor As String) As String
    fTrataAspas = Replace(pValor, "'", "''")
  End Function

  ''' <summary>
  ''' Opens the join of cargo-course rows with their course rows and loads the first row into the
  ''' properties; here crsCodEmpresa is matched against CodEmpCurso.
  ''' </summary>
  Public Sub MontaSet()
    Dim sSql As String
    On Error GoTo Err_Renamed
    sSql = ""
    If mvarCn Is Nothing Then
      CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mvarRetorno = 2
      Exit Sub
    End If
    ' The previous recordset is closed before a new one replaces it, so repeated calls do not
    ' leave the old cursor open.
    If Not (mvarDset Is Nothing) Then
      If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
    End If
    mvarDset = Nothing
    sSql = "SELECT TRN_CARGO_CURSO.*, TRN_CURSO.*"
    sSql = sSql & " FROM TRN_CARGO_CURSO, TRN_CURSO"
    sSql = sSql & " WHERE "
    sSql = sSql & " tccCodEmpresa ='" & fTrataAspas(mtccCodEmpresa) & "'"
    sSql = sSql & " AND tccCodCargo = '" & fTrataAspas(mtccCodCargo) & "'"
    sSql = sSql & " AND tccCodCurso=crsCodCurso"
    sSql = sSql & " AND crsCodEmpresa='" & fTrataAspas(mtccCodEmpCurso) & "'"
    ' Without the full set, the two extra conditions narrow the result to one course; with it,
    ' LeProximo is used to move through all courses of the cargo.
    If Not mvarTotalSet Then
      sSql = sSql & " AND tccCodEmpCurso ='" & fTrataAspas(mtccCodEmpCurso) & "'"
      sSql = sSql & " AND tccCodCurso ='" & fTrataAspas(mtccCodCurso) & "'"
    End If
    mvarDset = mvarCn.Execute(sSql)
    ' On an empty result the properties keep the values the caller set, and Retorno becomes 1.
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If
    sMoveDados()
    Exit Sub
Err_Renamed:
    CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
    mvarRetorno = 2
  End Sub

    ''' <summary>
    ''' Like MontaSet, but it keeps only courses with crsExigido = 1 and matches crsCodEmpresa
    ''' against CodEmpresa instead of CodEmpCurso.
    ''' </summary>
    Public Sub MontaSetEsp()
        Dim sSql As String
        On Error GoTo Err_Renamed
        sSql = ""
        If mvarCn Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSetEsp", 1)
            mvarRetorno = 2
            Exit Sub
        End If
        If Not (mvarDset Is Nothing) Then
            If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
        End If
        mvarDset = Nothing
        sSql = "SELECT * FROM TRN_CARGO_CURSO, TRN_CURSO"
        sSql = sSql & " WHERE "
        sSql = sSql & " tccCodEmpresa ='" & fTrataAspas(mtccCodEmpresa) & "'"
        sSql = sSql & " AND tccCodCargo = '" & fTrataAspas(mtccCodCargo) & "'"
        sSql = sSql & " AND tccCodCurso=crsCodCurso"
        sSql = sSql & " AND crsCodEmpresa='" & fTrataAspas(mtccCodEmpresa) & "'"
        sSql = sSql & " AND crsExigido= 1"
        If Not mvarTotalSet Then
            sSql = sSql & " AND tccCodEmpCurso ='" & fTrataAspas(mtccCodEmpCurso) & "'"
            sSql = sSql & " AND tccCodCurso ='" & fTrataAspas(mtccCodCurso) & "'"
        Else
            ' The ORDER BY is added only in the full-set branch, so rows reach LeProximo sorted by
            ' course company and then course code.
            sSql = sSql & " ORDER BY tccCodEmpCurso, tccCodCurso ASC"
        End If
        mvarDset = mvarCn.Execute(sSql)
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados()
        Exit Sub
Err_Renamed:
        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

  ''' <summary>
  ''' Looks up the row by all four keys first and lets pModo decide. With pModo 1 and no row, the
  ''' row is inserted and Retorno is 0; with pModo 1 and an existing row, Retorno is 15. With any
  ''' other pModo and no row, Retorno is 45; with an existing row, nothing is written and Retorno is
  ''' 0, since the row holds only its keys.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    Dim sSql As String
    On Error GoTo Err_Renamed
    Dim bExecuta As Short
    Dim rsExiste As ADODB.Recordset
    Dim bVazio As Boolean
    sSql = "SELECT * FROM TRN_CARGO_CURSO"
    sSql = sSql & " WHERE "
    sSql = sSql & " tccCodEmpresa ='" & fTrataAspas(mtccCodEmpresa) & "'"
    sSql = sSql & " AND tccCodCargo = '" & fTrataAspas(mtccCodCargo) & "'"
    sSql = sSql & " AND tccCodEmpCurso ='" & fTrataAspas(mtccCodEmpCurso) & "'"
    sSql = sSql & " AND tccCodCurso ='" & fTrataAspas(mtccCodCurso) & "'"
    rsExiste = mvarCn.Execute(sSql)
    bVazio = rsExiste.EOF
    ' Only the EOF flag is kept, so the lookup recordset is closed before any INSERT runs on the
    ' same connection.
    rsExiste.Close()
    rsExiste = Nothing
    If bVazio Then
      If pModo = 1 Then
        bExecuta = 1
      Else
        mvarRetorno = 45
        Exit Sub
      End If
    Else
      If pModo = 1 Then
        mvarRetorno = 15
        Exit Sub
      Else
        bExecuta = 0
      End If
    End If
    If bExecuta = 1 Then
      sSql = "INSERT INTO TRN_CARGO_CURSO("
      sSql = sSql & "tccCodEmpresa,"
      sSql = sSql & "tccCodCargo,"
      sSql = sSql & "tccCodEmpCurso,"
      sSql = sSql & "tccCodCurso)"
      sSql = sSql & " VALUES ("
      sSql = sSql & "'" & fTrataAspas(mtccCodEmpresa) & "',"
      sSql = sSql & "'" & fTrataAspas(mtccCodCargo) & "',"
      sSql = sSql & "'" & fTrataAspas(mtccCodEmpCurso) & "',"
      sSql = sSql & "'" & fTrataAspas(mtccCodCurso) & "')"
      mvarCn.Execute(sSql)
    End If
    mvarRetorno = 0
Fim:
    Exit Sub
Err_Renamed:
    CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
    mvarRetorno = 2
    ' Resume Fim clears the error state and leaves with Retorno still 2.
    Resume Fim
  End Sub

  Public Function CalcNroRegs() As Integer
    Dim sSql As String
    Dim Rst As ADODB.Recordset

    On Error GoTo Err_Renamed
    sSql = ""
    mvarDset = mvarCn.Execute(sSql)
    If Rst.EOF Then
      CalcNroRegs = 0
    End If
Fim:
    Rst = Nothing
    Exit Function
Err_Renamed:
    CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: CalcNroRegs", 0)
    CalcNroRegs = 0
    GoTo Fim
  End Function

  ''' <summary>
  ''' Copies the current row into the fields, overwriting the four key properties with the row's
  ''' values. After a full-set read, CodEmpCurso and CodCurso therefore name the current course,
  ''' ready for Salva or Exclui. Null key columns become empty strings, and a null crsTreinamento
  ''' becomes 0.
  ''' </summary>
  Private Sub sMoveDados()
    On Error GoTo Err_Renamed
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    End If
    mcrsDenominacao = "" & mvarDset.Fields("crsTituloCurso").Value
    If IsDBNull(mvarDset.Fields("tccCodEmpresa").Value) Then
      mtccCodEmpresa = ""
    Else
      mtccCodEmpresa = mvarDset.Fields("tccCodEmpresa").Value
    End If
    If IsDBNull(mvarDset.Fields("tccCodCargo").Value) Then
      mtccCodCargo = ""
    Else
      mtccCodCargo = mvarDset.Fields("tccCodCargo").Value
    End If
    If IsDBNull(mvarDset.Fields("tccCodEmpCurso").Value) Then
      mtccCodEmpCurso = ""
    Else
      mtccCodEmpCurso = mvarDset.Fields("tccCodEmpCurso").Value
    End If
    If IsDBNull(mvarDset.Fields("tccCodCurso").Value) Then
      mtccCodCurso = ""
    Else
      mtccCodCurso = mvarDset.Fields("tccCodCurso").Value
    End If
        If IsDBNull(mvarDset.Fields("crsTreinamento").Value) Then
            mcrsTreinamento = 0
        Else
            mcrsTreinamento = mvarDset.Fields("crsTreinamento").Value
        End If
    mvarRetorno = 0
    Exit Sub
Err_Renamed:
    CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
    mvarRetorno = 2
  End Sub

  ''' <summary>
  ''' Deletes by all four keys. Retorno is 0 even when no row matched, because the affected-row
  ''' count is not examined.
  ''' </summary>
  Public Sub Exclui()
    Dim sSql As String
    On Error GoTo Err_Renamed
    sSql = "DELETE FROM TRN_CARGO_CURSO"
    sSql = sSql & " WHERE "
    sSql = sSql & " tccCodEmpresa ='" & fTrataAspas(mtccCodEmpresa) & "'"
    sSql = sSql & " AND tccCodCargo = '" & fTrataAspas(mtccCodCargo) & "'"
    sSql = sSql & " AND tccCodEmpCurso ='" & fTrataAspas(mtccCodEmpCurso) & "'"
    sSql = sSql & " AND tccCodCurso ='" & fTrataAspas(mtccCodCurso) & "'"
    mvarCn.Execute(sSql)
    mvarRetorno = 0
    Exit Sub
Err_Renamed:
    CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
    mvarRetorno = 2
  End Sub

  Public Sub LeProximo()
    ' Errors from sMoveDados are ignored here. Retorno is 2 when MoveNext fails, 1 when there is no
    ' recordset or the end is reached, otherwise whatever sMoveDados set.
    On Error Resume Next
    If mvarDset Is Nothing Then
      mvarRetorno = 1
    Else
      mvarDset.MoveNext()
      If Err.Number <> 0 Then
        mvarRetorno = 2
      ElseIf mvarDset.EOF Then
        mvarRetorno = 1
      Else
        sMoveDados()
      End If
    End If
  End Sub

  Private Sub Class_Initialize_VB6()
  End Sub

  ''' <summary>
  ''' Errors are suppressed so a failure while closing the recordset cannot escape from finalization
  ''' or Dispose.
  ''' </summary>
  Private Sub Class_Terminate_VB6()
    On Error Resume Next
    If Not (mvarDset Is Nothing) Then
      mvarDset.Close()
    End If
    mvarDset = Nothing
  End Sub
  Public Sub New()
    MyBase.New()
    Class_Initialize_VB6()
  End Sub
  Protected Overloads Overrides Sub Finalize()
    Class_Terminate_VB6()
    MyBase.Finalize()
  End Sub
#Region "IDisposable Support"
  ''' <summary>
  ''' Closes the recordset and suppresses finalization so the same cleanup does not run a second
  ''' time. The connection supplied through BD is not closed here and stays with the caller.
  ''' </summary>
  Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub
  Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
    ' The disposing flag is not consulted, so the explicit and finalizer paths perform the same
    ' cleanup.
    Class_Terminate_VB6()
  End Sub
#End Region
End Class

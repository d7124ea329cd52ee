' Reads, inserts, updates and deletes rows of TRN_IDENT_FAT through an ADODB connection handed in
' via BD, keyed by company, ident, factor group, factor and grade. Callers fill the key
' properties, then call MontaSet to load one row (or, with TotalSet True, every row of the company
' and ident, ordered), and LeProximo to step through the rest. Each loaded row is copied into the
' properties by sMoveDados, together with DenominacaoFator joined from CAD_FATOR. Salva and Exclui
' build SQL from the current property values, so the properties serve as both key and data. Public
' operations report their outcome in Retorno: 0 success, 1 no row, 2 error.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Friend Class o76TrnSelecaoFator
  Implements IDisposable

  ''' <summary>
  ''' Connection supplied through BD; it is never opened or closed here, and MontaSet refuses to run
  ''' while it is Nothing.
  ''' </summary>
  Private mvarCn As Connection 'local copy
  ''' <summary>
  ''' Recordset opened by MontaSet and walked by LeProximo; it stays open between calls so the
  ''' cursor position is kept, and it is closed by the next MontaSet or by Dispose.
  ''' </summary>
  Private mvarDset As Recordset
  ''' <summary>
  ''' Outcome of the last operation: 0 done, 1 no matching or further row, 2 error.
  ''' </summary>
  Private mvarRetorno As Short
  ''' <summary>
  ''' False by default, which makes MontaSet match the full five-column key; True widens the query
  ''' to every row of the company and ident.
  ''' </summary>
  Private mvarTotalSet As Boolean
  Private mvarTipoBanco As Short '0=Access    1=SQLServer   2=Informix

  Dim midfCodEmpresa As String
  Dim midfCodIdent As String
  Dim midfCodGrupoFator As String
  Dim midfCodFator As String
  Dim midfCodGrau As Short
  ''' <summary>
  ''' AbreParentese, Ligacao and FechaParentese are plain data columns rather than part of the key,
  ''' so they are the only columns an UPDATE in Salva changes.
  ''' </summary>
  Dim midfAbreParentese As Short
  Dim midfLigacao As Short
  Dim midfFechaParentese As Short
  ''' <summary>
  ''' Filled only from the CAD_FATOR join in sMoveDados, which is why the property is read-only.
  ''' </summary>
  Dim mfatDenominacao As String
  ''' <summary>
  ''' The value 9 silences the duplicate-row message in Salva; the failure code is still set.
  ''' </summary>
  Dim mvarExbMsg As Short
  Public Property CodEmpresa() As String
    Get
      CodEmpresa = midfCodEmpresa
    End Get
    Set(ByVal Value As String)
      midfCodEmpresa = Value
    End Set
  End Property


  Public Property CodIdent() As String
    Get
      CodIdent = midfCodIdent
    End Get
    Set(ByVal Value As String)
      midfCodIdent = Value
    End Set

  End Property


  Public Property CodGrupoFator() As String
    Get
      CodGrupoFator = midfCodGrupoFator
    End Get
    Set(ByVal Value As String)
      midfCodGrupoFator = Value
    End Set
  End Property


  Public Property CodFator() As String
    Get
      CodFator = midfCodFator
    End Get
    Set(ByVal Value As String)
      midfCodFator = Value
    End Set
  End Property


  Public Property CodGrau() As Short
    Get
      CodGrau = midfCodGrau
    End Get
    Set(ByVal Value As Short)
      midfCodGrau = Value
    End Set
  End Property


  Public Property AbreParentese() As Short
    Get
      AbreParentese = midfAbreParentese
    End Get
    Set(ByVal Value As Short)
      midfAbreParentese = Value
    End Set
  End Property


  Public Property Ligacao() As Short
    Get
      Ligacao = midfLigacao
    End Get
    Set(ByVal Value As Short)
      midfLigacao = Value
    End Set
  End Property


  Public Property FechaParentese() As Short
    Get
      FechaParentese = midfFechaParentese
    End Get
    Set(ByVal Value As Short)
      midfFechaParentese = Value
    End Set
  End Property


  Public ReadOnly Property Denominacao() As String
    Get
      Denominacao = mfatDenominacao
    End Get
  End Property

  Public WriteOnly Property ExibeMsg() As Short
    Set(ByVal Value As Short)
      mvarExbMsg = Value
    End Set
  End Property

  Public Property BD() As Connection
    Get
      BD = mvarCn
    End Get
    Set(ByVal Value As Connection)
      mvarCn = Value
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
    Set(ByVal vNewValue As Short)
      mvarTipoBanco = vNewValue
    End Set
  End Property


  ''' <summary>
  ''' Rebuilds the recordset from the current key properties and loads its first row into them. With
  ''' TotalSet False, only rows with the exact key match. Otherwise, every factor of the company and
  ''' ident comes back sorted by group, factor and grade for LeProximo to walk.
  ''' </summary>
  Public Sub MontaSet()
    'DESCRICAO: Faz a montagem do set de registros da classe
    'PARAMETROS:
    'RETORNO:
    On Error GoTo MontaSet_Error
    Dim xSQL As String

    xSQL = ""
    ' Without a connection nothing can be queried, so the call fails with Retorno 2 before the old
    ' recordset is touched.
    If mvarCn Is Nothing Then
      'FALTOU PASSAR O BANCO...
      Call oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
      mvarRetorno = 2
      Exit Sub
    End If
    'MONTA SELECT
    If Not mvarDset Is Nothing Then
      ' The previous set is closed first, so repeated calls do not leave an open cursor behind.
      If mvarDset.State = ObjectStateEnum.adStateOpen Then mvarDset.Close()
    End If
    mvarDset = Nothing
    xSQL = "SELECT T.*, F.DenominacaoFator"
    xSQL = xSQL & " FROM TRN_IDENT_FAT T, CAD_FATOR F"
    xSQL = xSQL & " WHERE T.idfCodGrupofator = F.CodGrupoFator"
    xSQL = xSQL & " AND T.idfCodfator = F.CodFator"
    ' Single quotes are doubled before embedding; for example, a code O'B becomes 'O''B' in the
    ' SQL text, so the literal stays closed.
    xSQL = xSQL & " AND T.idfCodEmpresa='" & Replace(midfCodEmpresa, "'", "''") & "'"
    xSQL = xSQL & " AND T.idfCodIdent='" & Replace(midfCodIdent, "'", "''") & "'"

    If mvarTotalSet = False Then
      xSQL = xSQL & " AND T.idfCodGrupoFator='" & Replace(midfCodGrupoFator, "'", "''") & "'"
      xSQL = xSQL & " AND T.idfCodFator='" & Replace(midfCodFator, "'", "''") & "'"
      ' Grade is concatenated as a number, so a grade of 3 yields AND T.idfCodGrau=3.
      xSQL = xSQL & " AND T.idfCodGrau=" & midfCodGrau
    Else
      ' Only the full set is ordered, since LeProximo walks it in this sequence.
      xSQL = xSQL & " ORDER BY T.idfCodGrupoFator,T.idfCodfator,T.idfCodGrau ASC"
    End If

    'MONTA O SET DE REGISTROS
    mvarDset = mvarCn.Execute(xSQL, , 0)
    ' An empty result sets Retorno 1 and leaves the properties untouched, so they still hold the
    ' search key.
    If mvarDset.EOF Then
      mvarRetorno = 1
      Exit Sub
    Else
      ' sMoveDados overwrites the key properties with the row's values and is what sets Retorno to
      ' 0, or to 2 if a field read fails.
      Call sMoveDados()
    End If

    Exit Sub

MontaSet_Error:
    ' Any failure in building, running or loading the query ends here with Retorno 2.
    Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
    mvarRetorno = 2
    Exit Sub
  End Sub

  ''' <summary>
  ''' Writes the current properties after first querying the full key to check that pModo fits what
  ''' exists. An insert (1) needs the key absent and an update needs it present. Any pModo other
  ''' than 1 behaves as an update.
  ''' </summary>
  Public Sub Salva(ByVal pModo As Short)
    'DESCRICAO: Permite salvar o registro
    'PARAMETROS: (I) pMdo - Indica o modo como registro deve ser salvo,
    '1=INSERT, 0=UPDATE
    'RETORNO:
    On Error GoTo Salva_Error

    Dim xSQL As String
    Dim vSet As Recordset
    Dim iModo As Short

    xSQL = "SELECT * FROM  TRN_IDENT_FAT "
    xSQL = xSQL & " WHERE idfCodEmpresa='" & Replace(midfCodEmpresa, "'", "''") & "'"
    xSQL = xSQL & " AND idfCodIdent='" & Replace(midfCodIdent, "'", "''") & "'"
    xSQL = xSQL & " AND idfCodGrupoFator='" & Replace(midfCodGrupoFator, "'", "''") & "'"
    xSQL = xSQL & " AND idfCodFator='" & Replace(midfCodFator, "'", "''") & "'"
    xSQL = xSQL & " AND idfCodGrau=" & midfCodGrau
    vSet = mvarCn.Execute(xSQL, , 0)


    ' Key absent: only an insert is allowed, and asking to update a missing row raises message 45
    ' and Retorno 2 without writing.
    If vSet.EOF = True Then
      If pModo = 1 Then
        iModo = 1
      Else
        Call oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
        mvarRetorno = 2
        GoTo Salva_Cleanup
      End If
    Else
      If pModo = 1 Then
        ' A duplicate insert is refused; the message is shown unless ExibeMsg was set to 9, but
        ' Retorno is 2 either way.
        If (mvarExbMsg <> 9) Then
          '(N) - Grupo Fator,Fator,Grau já identificado!
          Call oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
        End If
        mvarRetorno = 2
        GoTo Salva_Cleanup
      Else
        iModo = 0
      End If
    End If

    If (iModo = 1) Then
      xSQL = "INSERT INTO TRN_IDENT_FAT "
      xSQL = xSQL & "(idfCodEmpresa,idfCodIdent,idfCodGrupoFator,idfCodFator, "
      xSQL = xSQL & "idfAbreParentese,idfCodGrau,idfFechaParentese,idfLigacao)"
      xSQL = xSQL & " VALUES ("
      xSQL = xSQL & "'" & Replace(midfCodEmpresa, "'", "''") & "',"
      xSQL = xSQL & "'" & Replace(midfCodIdent, "'", "''") & "',"
      xSQL = xSQL & "'" & Replace(midfCodGrupoFator, "'", "''") & "',"
      xSQL = xSQL & "'" & Replace(midfCodFator, "'", "''") & "',"
      xSQL = xSQL & midfAbreParentese & ","
      xSQL = xSQL & midfCodGrau & ","
      xSQL = xSQL & midfFechaParentese & ","
      xSQL = xSQL & midfLigacao & ")"
    Else
      ' The five key columns only select the row and are never changed, so changing a key requires
      ' Exclui followed by Salva(1).
      xSQL = "UPDATE TRN_IDENT_FAT "
      xSQL = xSQL & " SET"
      xSQL = xSQL & " idfAbreParentese=" & midfAbreParentese & ","
      xSQL = xSQL & " idfLigacao=" & midfLigacao & ","
      xSQL = xSQL & " idfFechaParentese=" & midfFechaParentese
      xSQL = xSQL & " WHERE idfCodEmpresa='" & Replace(midfCodEmpresa, "'", "''") & "'"
      xSQL = xSQL & " AND idfCodIdent='" & Replace(midfCodIdent, "'", "''") & "'"
      xSQL = xSQL & " AND idfCodGrupoFator='" & Replace(midfCodGrupoFator, "'", "''") & "'"
      xSQL = xSQL & " AND idfCodFator='" & Replace(midfCodFator, "'", "''") & "'"
      xSQL = xSQL & " AND idfCodGrau=" & midfCodGrau
    End If

    ' Retorno 0 is set only after the write statement runs without raising an error.
    mvarCn.Execute(xSQL)
    mvarRetorno = 0

Salva_Cleanup:
    ' Reached on success, on a refused mode and from the error handler, so the lookup recordset is
    ' closed on every path, and the Nothing test covers a failure before it was assigned.
    If Not vSet Is Nothing Then
      If vSet.State = ObjectStateEnum.adStateOpen Then vSet.Close()
    End If
    Exit Sub

Salva_Error:
    ' The error is shown through oErr.CR_ExibeErros, then Resume clears it and continues at
    ' cleanup.
    Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
    mvarRetorno = 2
    Resume Salva_Cleanup
  End Sub

  ''' <summary>
  ''' Copies the current row of mvarDset into the backing fields, replacing database NULLs with an
  ''' empty string for text and 0 for numbers. It is called by MontaSet and LeProximo only when the
  ''' recordset is positioned on a row.
  ''' </summary>
  Private Sub sMoveDados()
    'DESCRICAO: Move os dados do recordset para as propriedades
    'PARAMETROS:
    'RETORNO:
    On Error GoTo sMoveDados_Error

    If IsDBNull(mvarDset.Fields("DenominacaoFator").Value) Then
      mfatDenominacao = ""
    Else
      mfatDenominacao = mvarDset.Fields("DenominacaoFator").Value
    End If

    If IsDBNull(mvarDset.Fields("idfCodEmpresa").Value) Then
      midfCodEmpresa = ""
    Else
      midfCodEmpresa = mvarDset.Fields("idfCodEmpresa").Value
    End If

    If IsDBNull(mvarDset.Fields("idfCodIdent").Value) Then
      midfCodIdent = ""
    Else
      midfCodIdent = mvarDset.Fields("idfCodIdent").Value
    End If

    If IsDBNull(mvarDset.Fields("idfCodGrupoFator").Value) Then
      midfCodGrupoFator = ""
    Else
      midfCodGrupoFator = mvarDset.Fields("idfCodGrupoFator").Value
    End If

    If IsDBNull(mvarDset.Fields("idfCodFator").Value) Then
      midfCodFator = ""
    Else
      midfCodFator = mvarDset.Fields("idfCodFator").Value
    End If

    If IsDBNull(mvarDset.Fields("idfCodGrau").Value) Then
      midfCodGrau = 0
    Else
      ' Under Option Strict Off the value is converted implicitly to Short; a failing conversion
      ' jumps to the handler, leaving the later fields with their previous values and Retorno 2.
      midfCodGrau = mvarDset.Fields("idfCodGrau").Value
    End If

    If IsDBNull(mvarDset.Fields("idfAbreParentese").Value) Then
      midfAbreParentese = 0
    Else
      midfAbreParentese = mvarDset.Fields("idfAbreParentese").Value
    End If

    If IsDBNull(mvarDset.Fields("idfLigacao").Value) Then
      midfLigacao = 0
    Else
      midfLigacao = mvarDset.Fields("idfLigacao").Value
    End If

    If IsDBNull(mvarDset.Fields("idfFechaParentese").Value) Then
      midfFechaParentese = 0
    Else
      midfFechaParentese = mvarDset.Fields("idfFechaParentese").Value
    End If
    mvarRetorno = 0
    Exit Sub

sMoveDados_Error:
    Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
    mvarRetorno = 2
    Exit Sub
  End Sub

  ''' <summary>
  ''' Deletes the row matching the full five-column key held in the properties; Retorno is 0 even
  ''' when no row matched, because the affected count is not checked.
  ''' </summary>
  Public Sub Exclui()
    'DESCRICAO:    Exclusao de um registro
    'PARAMETROS:
    'RETORNO:
    On Error GoTo Exclui_Error
    Dim XSQL As String

    XSQL = "DELETE FROM TRN_IDENT_FAT "
    XSQL = XSQL & " WHERE idfCodEmpresa='" & Replace(midfCodEmpresa, "'", "''") & "'"
    XSQL = XSQL & " AND idfCodIdent='" & Replace(midfCodIdent, "'", "''") & "'"
    XSQL = XSQL & " AND idfCodGrupoFator='" & Replace(midfCodGrupoFator, "'", "''") & "'"
    XSQL = XSQL & " AND idfCodFator='" & Replace(midfCodFator, "'", "''") & "'"
    XSQL = XSQL & " AND idfCodGrau=" & midfCodGrau

    mvarCn.Execute(XSQL)

    mvarRetorno = 0
    Exit Sub
Exclui_Error:
    Call oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
    mvarRetorno = 2
  End Sub

  ''' <summary>
  ''' Advances the set opened by MontaSet and loads the next row; Retorno 1 means either that no set
  ''' exists or that the end has been reached.
  ''' </summary>
  Public Sub LeProximo()

    'DESCRICAO: Le o proximo registro do set de registros
    'PARAMETROS:
    'RETORNO:
    On Error Resume Next
    ' Errors here are skipped by On Error Resume Next, so only the no-recordset and end-of-set
    ' cases are reported through Retorno.
    If mvarDset Is Nothing Then
      mvarRetorno = 1
      Exit Sub
    End If

    mvarDset.MoveNext()

    ' Once EOF is reached, the properties keep the last row's values.
    If mvarDset.EOF = True Then
      mvarRetorno = 1
    Else
      Call sMoveDados()
    End If

  End Sub


  ' Class_Initialize_VB6 was called Class_Initialize previously
  Private Sub Class_Initialize_VB6()
  End Sub

  ' Class_Terminate_VB6 was called Class_Terminate previously
  Private Sub Class_Terminate_VB6()
    ' Errors while closing, such as an already closed recordset, are ignored so disposal runs to
    ' the end.
    On Error Resume Next
    If Not mvarDset Is Nothing Then
      mvarDset.Close()
    End If
    mvarDset = Nothing
  End Sub


  ''' <summary>
  ''' Text fields start as empty strings, while the numeric fields and flags keep their default of 0
  ''' or False.
  ''' </summary>
  Public Sub New()
    MyBase.New()
    mvarCn = Nothing
    mvarDset = Nothing

    midfCodEmpresa = ""
    midfCodIdent = ""
    midfCodGrupoFator = ""
    midfCodFator = ""
    mfatDenominacao = ""

    Class_Initialize_VB6()
  End Sub

  ''' <summary>
  ''' Closes the recordset; the connection is left to whoever supplied it.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    Dispose(True)
    GC.SuppressFinalize(Me)
  End Sub

  ''' <summary>
  ''' The disposing flag is not consulted; both paths just close the recordset.
  ''' </summary>
  Protected Overridable Sub Dispose(ByVal disposing As Boolean)
    Class_Terminate_VB6()
  End Sub
End Class

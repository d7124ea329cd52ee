' Reads, inserts, updates and deletes rows of TRN_CURSO_PROGRAMA, where a row is keyed by company
' code, course code and line number and holds three text lines. The caller sets BD and TipoBanco,
' fills the key properties, then calls MontaSet: it queries by that key, keeps the recordset open
' and copies the current row into the fields through sMoveDados, and LeProximo walks the same
' recordset. Salva only runs after BuscaChave, whose result tells it whether to INSERT or UPDATE.
' Results come back through Retorno: 0 success, 1 no row, 2 error, and 15 or 45 when Salva refuses
' its mode. Dispose closes any open recordset.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary
Friend Class oCursoPrograma
    Implements IDisposable

    '================================================================================
    'Classe: oCursoPrograma.cls
    '================================================================================

    Dim mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True only when BuscaChave finishes its query, and False only when BuscaChave fails,
    ''' so one lookup lets later Salva calls go ahead with the same existence flag.
    ''' </summary>
    Dim mvarBuscaChave As Boolean = False
    Dim mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Kept open between MontaSet and the following LeProximo calls, and closed on the next
    ''' MontaSet or on Dispose.
    ''' </summary>
    Dim mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status code of the last operation; BuscaChave does not change it and reports through its
    ''' return value.
    ''' </summary>
    Dim mvarRetorno As Short
    Dim mvarTotalSet As Boolean
    Dim mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means the database type was never set; MontaSet and BuscaChave stop at once while it
    ''' still holds -1.
    ''' </summary>
    Dim mvarTipoBanco As Short = -1

    Dim mcpgCodEmpresa As String = ""
    Dim mcpgCodCurso As String = ""
    Dim mcpgNroLinha As Short
    Dim mcpgTextoLinha1 As String = ""
    Dim mcpgTextoLinha2 As String = ""
    Dim mcpgTextoLinha3 As String = ""

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcpgCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcpgCodEmpresa = Value
        End Set
    End Property
    Public Property CodCurso() As String
        Get
            CodCurso = mcpgCodCurso
        End Get
        Set(ByVal Value As String)
            mcpgCodCurso = Value
        End Set
    End Property
    Public Property NroLinha() As Short
        Get
            NroLinha = mcpgNroLinha
        End Get
        Set(ByVal Value As Short)
            mcpgNroLinha = Value
        End Set
    End Property
    Public Property TextoLinha1() As String
        Get
            TextoLinha1 = mcpgTextoLinha1
        End Get
        Set(ByVal Value As String)
            mcpgTextoLinha1 = Value
        End Set
    End Property
    Public Property TextoLinha2() As String
        Get
            TextoLinha2 = mcpgTextoLinha2
        End Get
        Set(ByVal Value As String)
            mcpgTextoLinha2 = Value
        End Set
    End Property
    Public Property TextoLinha3() As String
        Get
            TextoLinha3 = mcpgTextoLinha3
        End Get
        Set(ByVal Value As String)
            mcpgTextoLinha3 = Value
        End Set
    End Property
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vData As ADODB.Connection)
            mvarCn = vData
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
    ''' <summary>
    ''' Looks up the row with the key currently in CodEmpresa, CodCurso and NroLinha, and loads its
    ''' values into the properties.
    ''' </summary>
    Public Sub MontaSet()
        Dim texto_sql As String
        texto_sql = ""
        ' These checks run before the error handler is armed, so they show a message box and
        ' return 2 without calling the shared error routine.
        If mvarCn Is Nothing Then
            VB6Methods.MsgBox6("oCursoPrograma:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oCursoPrograma:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
        On Error GoTo ErrorHandler
        ' Closes the previous result so each call starts a fresh query and no recordset is left
        ' open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If
        texto_sql = "SELECT * FROM TRN_CURSO_PROGRAMA"

        texto_sql = texto_sql & " WHERE "
        ' Single quotes in the key are doubled, so a'b becomes 'a''b' in the SQL; NroLinha is a
        ' Short and goes in without quotes.
        texto_sql = texto_sql & " cpgCodEmpresa ='" & Replace(mcpgCodEmpresa, "'", "''") & "'"
        texto_sql = texto_sql & " AND cpgCodCurso ='" & Replace(mcpgCodCurso, "'", "''") & "'"
        texto_sql = texto_sql & " AND cpgNroLinha = " & mcpgNroLinha

        mvarDset = mvarCn.Execute(texto_sql, , 0)

        ' No match gives 1; the empty recordset stays open, so a following LeProximo also ends
        ' with 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados()
        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Tells whether a row with the current key exists and records this for Salva; the recordset is
    ''' closed before returning.
    ''' </summary>
    Public Function BuscaChave() As Boolean
        Dim texto_sql As String
        Dim rs As ADODB.Recordset
        texto_sql = ""
        ' Returns False here without touching mvarBuscaChave, so a flag from an earlier lookup
        ' still holds.
        If mvarTipoBanco = -1 Then
            VB6Methods.MsgBox6("oCursoPrograma:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
            Exit Function
        End If
        On Error GoTo ErrorHandler

        texto_sql = "SELECT * FROM TRN_CURSO_PROGRAMA"
        texto_sql = texto_sql & " WHERE "
        texto_sql = texto_sql & " cpgCodEmpresa ='" & Replace(mcpgCodEmpresa, "'", "''") & "'"
        texto_sql = texto_sql & " AND cpgCodCurso ='" & Replace(mcpgCodCurso, "'", "''") & "'"
        texto_sql = texto_sql & " AND cpgNroLinha = " & mcpgNroLinha

        rs = mvarCn.Execute(texto_sql, , 0)
        If rs.EOF Then
            mvarChaveExiste = False
            BuscaChave = False
        Else
            mvarChaveExiste = True
            BuscaChave = True
        End If
        mvarBuscaChave = True
' Success and error paths both pass through here, so the recordset is always closed when it
' exists.
RESUME_RS:
        If Not rs Is Nothing Then
            rs.Close()
        End If
        rs = Nothing
        Exit Function
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: BuscaChave")
        mvarBuscaChave = False
        BuscaChave = False
        Resume RESUME_RS
    End Function
    ''' <summary>
    ''' pModo picks the allowed action: key absent with 1 or -1 inserts, key absent with any other
    ''' value gives 45, key present with 1 gives 15, and key present with any other value updates;
    ''' so -1 inserts or updates as needed.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim texto_sql As String
        Dim lModo As Short
        texto_sql = ""
        If Not mvarBuscaChave Then
            VB6Methods.MsgBox6("oCursoPrograma:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo ErrorHandler

        If Not mvarChaveExiste Then
            If pModo = 1 Or pModo = -1 Then
                lModo = 1
            Else
                mvarRetorno = 45
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                Exit Sub
            Else
                lModo = 0
            End If
        End If
        If lModo = 1 Then
            texto_sql = "INSERT INTO TRN_CURSO_PROGRAMA("
            texto_sql = texto_sql & "cpgCodEmpresa,"
            texto_sql = texto_sql & "cpgCodCurso,"
            texto_sql = texto_sql & "cpgNroLinha,"
            texto_sql = texto_sql & "cpgTextoLinha1,"
            texto_sql = texto_sql & "cpgTextoLinha2,"
            texto_sql = texto_sql & "cpgTextoLinha3)"
            texto_sql = texto_sql & " VALUES ("
            texto_sql = texto_sql & "'" & Replace(mcpgCodEmpresa, "'", "''") & "',"
            texto_sql = texto_sql & "'" & Replace(mcpgCodCurso, "'", "''") & "',"
            texto_sql = texto_sql & mcpgNroLinha & ","
            ' The text columns go through CR_fCheckTexto, while the key columns use plain quote
            ' doubling.
            texto_sql = texto_sql & "'" & CR77Lib.oLib.CR_fCheckTexto(mcpgTextoLinha1) & "',"
            texto_sql = texto_sql & "'" & CR77Lib.oLib.CR_fCheckTexto(mcpgTextoLinha2) & "',"
            texto_sql = texto_sql & "'" & CR77Lib.oLib.CR_fCheckTexto(mcpgTextoLinha3) & "')"
        Else
            ' Only the three text columns change; the key columns are used just to find the row.
            texto_sql = "UPDATE TRN_CURSO_PROGRAMA SET "
            texto_sql = texto_sql & "cpgTextoLinha1 ='" & CR77Lib.oLib.CR_fCheckTexto(mcpgTextoLinha1) & "',"
            texto_sql = texto_sql & "cpgTextoLinha2 ='" & CR77Lib.oLib.CR_fCheckTexto(mcpgTextoLinha2) & "',"
            texto_sql = texto_sql & "cpgTextoLinha3 ='" & CR77Lib.oLib.CR_fCheckTexto(mcpgTextoLinha3) & "'"
            texto_sql = texto_sql & " WHERE "
            texto_sql = texto_sql & " cpgCodEmpresa ='" & Replace(mcpgCodEmpresa, "'", "''") & "'"
            texto_sql = texto_sql & " AND cpgCodCurso ='" & Replace(mcpgCodCurso, "'", "''") & "'"
            texto_sql = texto_sql & " AND cpgNroLinha = " & mcpgNroLinha
        End If
        mvarCn.Execute(texto_sql)
        ' 0 is set only when Execute raises no error; otherwise the handler sets 2 and resumes at
        ' the exit.
        mvarRetorno = 0
RESUME_RS:
        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
        mvarRetorno = 2
        Resume RESUME_RS
    End Sub
    ''' <summary>
    ''' Copies the current recordset row into the fields; a null key column becomes "" or 0.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo ErrorHandler
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If (mvarDset.EOF) Then
            mvarRetorno = 1
            Exit Sub
        End If
        If IsDBNull(mvarDset("cpgCodEmpresa").Value) Then
            mcpgCodEmpresa = ""
        Else
            mcpgCodEmpresa = mvarDset("cpgCodEmpresa").Value
        End If
        If IsDBNull(mvarDset("cpgCodCurso").Value) Then
            mcpgCodCurso = ""
        Else
            mcpgCodCurso = mvarDset("cpgCodCurso").Value
        End If
        If IsDBNull(mvarDset("cpgNroLinha").Value) Then
            mcpgNroLinha = 0
        Else
            mcpgNroLinha = mvarDset("cpgNroLinha").Value
        End If
        ' Joining with "" turns a DBNull text column into an empty string, with no IsDBNull check
        ' needed.
        mcpgTextoLinha1 = "" & mvarDset("cpgTextoLinha1").Value
        mcpgTextoLinha2 = "" & mvarDset("cpgTextoLinha2").Value
        mcpgTextoLinha3 = "" & mvarDset("cpgTextoLinha3").Value
        mvarRetorno = 0
        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' pModo 1 deletes the single line given by NroLinha; any other value deletes every line of
    ''' that course for that company.
    ''' </summary>
    Public Sub Exclui(ByVal pModo As Short)
        Dim texto_sql As String
        texto_sql = ""
        On Error GoTo ErrorHandler
        '============================================================================
        texto_sql = "DELETE FROM TRN_CURSO_PROGRAMA"
        texto_sql = texto_sql & " WHERE "
        texto_sql = texto_sql & " cpgCodEmpresa ='" & Replace(mcpgCodEmpresa, "'", "''") & "'"
        texto_sql = texto_sql & " AND cpgCodCurso ='" & Replace(mcpgCodCurso, "'", "''") & "'"
        If pModo = 1 Then
            texto_sql = texto_sql & " AND cpgNroLinha = " & mcpgNroLinha
        End If
        mvarCn.Execute(texto_sql)
        '============================================================================
        mvarRetorno = 0
        Exit Sub
ErrorHandler:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Moves to the next row of the MontaSet result and loads it; reaching the end, or having no
    ''' recordset, gives Retorno 1.
    ''' </summary>
    Public Sub LeProximo()
        '===================================================================
        On Error Resume Next
        '===================================================================
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        sMoveDados()
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Cleanup ignores errors, so closing a recordset that is already closed does not stop
    ''' disposal.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
#Region " VBTOUPG "
    Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The cleanup runs whatever the value of disposing is.
        Class_Terminate_VB6()
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
#End Region 'VBTOUPG
End Class

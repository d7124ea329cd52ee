Option Strict Off
Option Explicit On
Imports CR77Lib.oErr
''' <summary>
''' The instructors allocated to an event (TRN_EVENTO_INSTRUTOR), either to the whole event, under
''' the discipline code "00000000", or to one of its disciplines. Retorno holds 0 for success, 1
''' for no row or end of list, 2 for an error, 15 when the instructor is already allocated and 45
''' when a change finds no allocation.
''' </summary>
Friend Class oEventoInstr
    Implements IDisposable

    ''' <summary>
    ''' Connection from BD, shared by every statement of this class and never closed here.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Listing opened by MontaSet and walked by LeProximo; Salva and Exclui run their own
    ''' statements and leave it untouched.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    'Atributos
    Private mievCodEmpresa As String = ""
    Private mievCodCurso As String = ""
    Private mievCodEvento As String = ""
    Private mievCodDisciplina As String = ""
    Private mievCodInstrutor As String = ""
    Private mievNomeInstrutor As String = ""

    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mievCodEmpresa = Value
        End Set
    End Property
    Public WriteOnly Property CodCurso() As String
        Set(ByVal Value As String)
            mievCodCurso = Value
        End Set
    End Property
    Public WriteOnly Property CodEvento() As String
        Set(ByVal Value As String)
            mievCodEvento = Value
        End Set
    End Property
    ''' <summary>
    ''' MontaSet with pModo 0 overwrites this with "00000000", and each row loaded by MontaSet or
    ''' LeProximo overwrites it again, so Salva and Exclui act on the discipline of the last loaded
    ''' row unless it is set afresh.
    ''' </summary>
    Public Property CodDisciplina() As String
        Get
            CodDisciplina = mievCodDisciplina
        End Get
        Set(ByVal Value As String)
            mievCodDisciplina = Value
        End Set
    End Property
    ''' <summary>
    ''' Each loaded row overwrites this too; Salva and Exclui use it as the last part of the
    ''' five-part key.
    ''' </summary>
    Public Property CodInstrutor() As String
        Get
            CodInstrutor = mievCodInstrutor
        End Get
        Set(ByVal Value As String)
            mievCodInstrutor = Value
        End Set
    End Property
    Public ReadOnly Property NomeInstrutor() As String
        Get
            NomeInstrutor = mievNomeInstrutor
        End Get
    End Property

    'Usadas para controle dos métodos
    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    ''' <summary>
    ''' Lists, in code order and with their names, the instructors of the event: pModo 0 those of
    ''' the whole event, 1 those of the discipline CodDisciplina. The first row is loaded.
    ''' </summary>
    Public Sub MontaSet(ByVal pModo As Short)
        Dim mSQL As String
        On Error GoTo TrataErro
        If Not mvarDset Is Nothing Then mvarDset.Close()
        ' Writing the field, not a local, means a Salva or Exclui after a pModo 0 listing also
        ' targets whole-event rows; any other pModo keeps CodDisciplina as set.
        If pModo = 0 Then mievCodDisciplina = "00000000"
        mSQL = "SELECT TRN_EVENTO_INSTRUTOR.*, itrNome FROM TRN_EVENTO_INSTRUTOR"
        ' The LEFT JOIN keeps an allocation whose instructor row is missing; itrNome is then NULL
        ' and NomeInstrutor becomes "".
        mSQL = mSQL & " LEFT JOIN TRN_INSTRUTOR ON itrCodEmpresa = ievCodEmpresa AND itrCodInstrutor = ievCodInstrutor"
        mSQL = mSQL & " WHERE ievCodEmpresa = ? AND ievCodCurso = ? AND ievCodEvento = ? AND ievCodDisciplina = ?"
        mSQL = mSQL & " ORDER BY ievCodInstrutor"
        ' The four values fill the four "?" placeholders in the order of the WHERE clause.
        mvarDset = T_fExecutaSQL(mvarCn, mSQL, mievCodEmpresa, mievCodCurso, mievCodEvento, mievCodDisciplina)
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' pModo 1 allocates CodInstrutor to the event and discipline. The row holds only its key, so
    ''' any other mode has nothing to change and only checks that the allocation exists.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mRst As ADODB.Recordset
        On Error GoTo TrataErro
        ' Only a row matching all five key parts counts as a duplicate, so the same instructor can
        ' be saved once per discipline and once under "00000000".
        mRst = T_fExecutaSQL(mvarCn, "SELECT ievCodInstrutor FROM TRN_EVENTO_INSTRUTOR" &
                             " WHERE ievCodEmpresa = ? AND ievCodCurso = ? AND ievCodEvento = ? AND ievCodDisciplina = ? AND ievCodInstrutor = ?",
                             mievCodEmpresa, mievCodCurso, mievCodEvento, mievCodDisciplina, mievCodInstrutor)
        If mRst.EOF Then
            ' Example: pModo 2 with no row gives 45 and writes nothing; pModo 2 with the row found
            ' skips both branches and ends with Retorno 0.
            If pModo <> 1 Then mvarRetorno = 45 : GoTo Final
            T_fExecutaSQL(mvarCn, "INSERT INTO TRN_EVENTO_INSTRUTOR (ievCodEmpresa, ievCodCurso, ievCodEvento, ievCodDisciplina, ievCodInstrutor)" &
                          " VALUES (?, ?, ?, ?, ?)", mievCodEmpresa, mievCodCurso, mievCodEvento, mievCodDisciplina, mievCodInstrutor)
        ElseIf pModo = 1 Then
            ' pModo 1 on an allocation that already exists inserts nothing.
            mvarRetorno = 15
            GoTo Final
        End If
        mvarRetorno = 0
Final:
        ' Final is reached on every path, including from TrataErro through Resume Final, so the
        ' lookup is closed; mRst is still Nothing when the lookup itself failed.
        If Not mRst Is Nothing Then mRst.Close()
        mRst = Nothing
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Final
    End Sub
    Public Sub Exclui()
        On Error GoTo TrataErro
        ' Retorno becomes 0 whether or not a row matched; the count of deleted rows is not
        ' checked.
        T_fExecutaSQL(mvarCn, "DELETE FROM TRN_EVENTO_INSTRUTOR" &
                      " WHERE ievCodEmpresa = ? AND ievCodCurso = ? AND ievCodEvento = ? AND ievCodDisciplina = ? AND ievCodInstrutor = ?",
                      mievCodEmpresa, mievCodCurso, mievCodEvento, mievCodDisciplina, mievCodInstrutor)
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    Private Sub sMoveDados()
        ' A failed column read sets Retorno 2 here and returns normally, so MontaSet and LeProximo
        ' then end with that 2 in place.
        On Error GoTo TrataErro
        With mvarDset
            mievCodEmpresa = "" & .Fields("ievCodEmpresa").Value
            mievCodCurso = "" & .Fields("ievCodCurso").Value
            mievCodEvento = "" & .Fields("ievCodEvento").Value
            mievCodDisciplina = "" & .Fields("ievCodDisciplina").Value
            mievCodInstrutor = "" & .Fields("ievCodInstrutor").Value
            mievNomeInstrutor = "" & .Fields("itrNome").Value
        End With
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    Public Sub LeProximo()
        ' Errors from MoveNext are skipped without touching Retorno; before any MontaSet, or after
        ' Dispose, Retorno becomes 1.
        On Error Resume Next
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                Call sMoveDados()
            End If
        End If
    End Sub
    Private Sub Class_Terminate_VB6()
        ' Errors are skipped, so a recordset that is already closed does not stop disposal.
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Both the public Dispose and a call with disposing False do the same thing: close the
        ' listing.
        Class_Terminate_VB6()
    End Sub
End Class

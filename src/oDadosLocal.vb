' Loads and saves the address and contact record of one local, kept in table TRN_DADO_LOCAL and
' keyed by tdlCodLocal. A caller assigns the connection through BD, sets CodLocal, then calls
' MontaSet to run a SELECT whose first row sMoveDados copies into the private fields behind the
' properties; LeProximo advances that recordset and copies again. Salva writes the properties
' back, first checking whether the key exists to choose INSERT or UPDATE. Results come back
' through Retorno: 0 on success, 1 when no row is available, 2 on error, and 15 or 45 when Salva's
' mode does not match the table.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Imports CR77Lib.oErr
Imports CR77Lib.oLib
''' <summary>
''' Holds one row at a time: the properties are plain fields, filled either by the caller before
''' Salva or by sMoveDados after MontaSet or LeProximo, so after a MontaSet that finds nothing they
''' still hold whatever was there before.
''' </summary>
Friend Class oDadosLocal
    Implements IDisposable

    ''' <summary>
    ''' Connection supplied by the caller through BD; this class runs commands on it but never opens
    ''' or closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset left open by MontaSet so LeProximo can keep reading from it; it is closed again by
    ''' the next MontaSet and by Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Written by the public methods on their normal paths, so it must be read right after the call
    ''' it belongs to.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    'Atributos
    Private mtdlCodLocal As String
    ''' <summary>
    ''' Key of the record: MontaSet and Salva both filter on it, and a successful MontaSet
    ''' overwrites it with the value read back from the row.
    ''' </summary>
    Public Property CodLocal() As String
        Get
            CodLocal = mtdlCodLocal
        End Get
        Set(ByVal Value As String)
            mtdlCodLocal = Value
        End Set
    End Property
    Private mtdlProprietario As String
    Public Property Proprietario() As String
        Get
            Proprietario = mtdlProprietario
        End Get
        Set(ByVal Value As String)
            mtdlProprietario = Value
        End Set
    End Property
    Private mtdlEndRua As String
    Public Property EndRua() As String
        Get
            EndRua = mtdlEndRua
        End Get
        Set(ByVal Value As String)
            mtdlEndRua = Value
        End Set
    End Property
    Private mtdlEndNumero As String
    Public Property EndNumero() As String
        Get
            EndNumero = mtdlEndNumero
        End Get
        Set(ByVal Value As String)
            mtdlEndNumero = Value
        End Set
    End Property
    Private mtdlEndComplem As String
    Public Property EndComplem() As String
        Get
            EndComplem = mtdlEndComplem
        End Get
        Set(ByVal Value As String)
            mtdlEndComplem = Value
        End Set
    End Property
    Private mtdlEndBairro As String
    Public Property EndBairro() As String
        Get
            EndBairro = mtdlEndBairro
        End Get
        Set(ByVal Value As String)
            mtdlEndBairro = Value
        End Set
    End Property
    Private mtdlEndMunicipio As String
    Public Property EndMunicipio() As String
        Get
            EndMunicipio = mtdlEndMunicipio
        End Get
        Set(ByVal Value As String)
            mtdlEndMunicipio = Value
        End Set
    End Property
    Private mtdlEndEstado As String
    Public Property EndEstado() As String
        Get
            EndEstado = mtdlEndEstado
        End Get
        Set(ByVal Value As String)
            mtdlEndEstado = Value
        End Set
    End Property
    Private mtdlEndCEP As String
    Public Property EndCEP() As String
        Get
            EndCEP = mtdlEndCEP
        End Get
        Set(ByVal Value As String)
            mtdlEndCEP = Value
        End Set
    End Property
    Private mtdlTelefone As String
    Public Property Telefone() As String
        Get
            Telefone = mtdlTelefone
        End Get
        Set(ByVal Value As String)
            mtdlTelefone = Value
        End Set
    End Property
    Private mtdlFax As String
    Public Property Fax() As String
        Get
            Fax = mtdlFax
        End Get
        Set(ByVal Value As String)
            mtdlFax = Value
        End Set
    End Property
    'Usadas para controle dos métodos
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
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
    ''' <summary>
    ''' Runs a SELECT for the row whose tdlCodLocal equals CodLocal and, if one comes back, loads it
    ''' into the properties through sMoveDados. With no connection it shows a message box and sets
    ''' Retorno to 2 without touching the database.
    ''' </summary>
    Public Sub MontaSet()
        Dim mSQL As String = ""

        If mvarCn Is Nothing Then
            MsgBox6("oDadosLocal:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' The handler is armed only after the connection check, so the Nothing case is reported by
        ' the message box above and not by CR_TrataErros.
        On Error GoTo TrataErro
        'Ressalta possível erro ao reabrir o recordset
        If Not mvarDset Is Nothing Then
            ' A recordset from an earlier call is closed and released before the new query, so
            ' repeated calls do not pile up open cursors.
            mvarDset.Close()
            mvarDset = Nothing
        End If
        mSQL = "SELECT * FROM TRN_DADO_LOCAL"
        ' Single quotes in the key are doubled so they stay inside the SQL literal, e.g. CodLocal
        ' A'1 becomes WHERE tdlCodLocal='A''1'.
        mSQL = mSQL & " WHERE tdlCodLocal='" & Replace(mtdlCodLocal, "'", "''") & "'"
        mvarDset = mvarCn.Execute(mSQL, , 0)
        ' An empty result leaves the properties untouched and only sets Retorno to 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            Call sMoveDados()
        End If
        Exit Sub
TrataErro:
        ' Failures from Close, Execute or EOF end up here; the error goes to CR_TrataErros and
        ' Retorno becomes 2.
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Writes the current properties to TRN_DADO_LOCAL. pModo 1 requires that CodLocal is not yet
    ''' in the table and inserts it; any other value requires that it already exists and updates it.
    ''' A mismatch sets Retorno to 15 (pModo 1, row found) or 45 (other pModo, row missing) and
    ''' jumps to Final without writing anything.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        ' mTamanho serves only as a switch: 1 selects the INSERT branch, 0 the UPDATE branch.
        Dim mSQL As String = "", mTamanho As Short, mRst As ADODB.Recordset
        'pModo=1-Inclusao,qq-Alteracao
        On Error GoTo TrataErro
        'Verifica se a entidade já está cadastrada.
        mSQL = "SELECT * FROM TRN_DADO_LOCAL"
        mSQL = mSQL & " WHERE "
        mSQL = mSQL & " tdlCodLocal ='" & Replace(mtdlCodLocal, "'", "''") & "'"
        ' Unlike MontaSet there is no check for a missing connection here, so a Nothing mvarCn
        ' raises an error that TrataErro turns into Retorno 2.
        mRst = mvarCn.Execute(mSQL, , 0)
        If mRst.EOF Then
            'Nao Existe
            If pModo = 1 Then mTamanho = 1 Else mvarRetorno = 45 : GoTo Final
        Else
            If pModo = 1 Then mvarRetorno = 15 : GoTo Final Else mTamanho = 0
        End If
        If mTamanho = 1 Then
            'Insert
            mSQL = "INSERT INTO TRN_DADO_LOCAL("
            mSQL = mSQL & " tdlCodLocal,"
            mSQL = mSQL & " tdlProprietario,"
            mSQL = mSQL & " tdlEndRua,"
            mSQL = mSQL & " tdlEndNumero,"
            mSQL = mSQL & " tdlEndComplem,"
            mSQL = mSQL & " tdlEndBairro,"
            mSQL = mSQL & " tdlEndMunicipio,"
            mSQL = mSQL & " tdlEndEstado,"
            mSQL = mSQL & " tdlEndCEP,"
            mSQL = mSQL & " tdlTelefone,"
            ' The column list and the VALUES list below must stay in the same order; adding a
            ' column means changing both.
            mSQL = mSQL & "tdlFax)"
            mSQL = mSQL & " VALUES ("
            ' Key, number, state and CEP only get their quotes doubled, while the free-text
            ' columns go through CR_fCheckTexto; every value is wrapped in quotes, so each column
            ' is sent as a text literal.
            mSQL = mSQL & "'" & Replace(mtdlCodLocal, "'", "''") & "',"
            mSQL = mSQL & "'" & CR_fCheckTexto(mtdlProprietario) & "',"
            mSQL = mSQL & "'" & CR_fCheckTexto(mtdlEndRua) & "',"
            mSQL = mSQL & "'" & Replace(mtdlEndNumero, "'", "''") & "',"
            mSQL = mSQL & "'" & CR_fCheckTexto(mtdlEndComplem) & "',"
            mSQL = mSQL & "'" & CR_fCheckTexto(mtdlEndBairro) & "',"
            mSQL = mSQL & "'" & CR_fCheckTexto(mtdlEndMunicipio) & "',"
            mSQL = mSQL & "'" & Replace(mtdlEndEstado, "'", "''") & "',"
            mSQL = mSQL & "'" & Replace(mtdlEndCEP, "'", "''") & "',"
            mSQL = mSQL & "'" & CR_fCheckTexto(mtdlTelefone) & "',"
            mSQL = mSQL & "'" & CR_fCheckTexto(mtdlFax) & "')"
        Else
            'Update
            mSQL = "UPDATE TRN_DADO_LOCAL SET "
            mSQL = mSQL & "tdlProprietario ='" & CR_fCheckTexto(mtdlProprietario) & "',"
            mSQL = mSQL & "tdlEndRua ='" & CR_fCheckTexto(mtdlEndRua) & "',"
            mSQL = mSQL & "tdlEndNumero ='" & Replace(mtdlEndNumero, "'", "''") & "',"
            mSQL = mSQL & "tdlEndComplem ='" & CR_fCheckTexto(mtdlEndComplem) & "',"
            mSQL = mSQL & "tdlEndBairro ='" & CR_fCheckTexto(mtdlEndBairro) & "',"
            mSQL = mSQL & "tdlEndMunicipio ='" & CR_fCheckTexto(mtdlEndMunicipio) & "',"
            mSQL = mSQL & "tdlEndEstado ='" & Replace(mtdlEndEstado, "'", "''") & "',"
            mSQL = mSQL & "tdlEndCEP ='" & Replace(mtdlEndCEP, "'", "''") & "',"
            mSQL = mSQL & "tdlTelefone ='" & CR_fCheckTexto(mtdlTelefone) & "',"
            mSQL = mSQL & "tdlFax ='" & CR_fCheckTexto(mtdlFax) & "'"
            mSQL = mSQL & " WHERE "
            ' The key appears only in the WHERE clause, so an UPDATE never changes tdlCodLocal
            ' itself.
            mSQL = mSQL & " tdlCodLocal ='" & Replace(mtdlCodLocal, "'", "''") & "'"
        End If
        ' Runs only after the existence check matched pModo; Retorno becomes 0 only if this
        ' Execute returns without error.
        mvarCn.Execute(mSQL, , ADODB.CommandTypeEnum.adCmdUnspecified)
        mvarRetorno = 0
' Reached on success, on a mode mismatch and, through Resume Final, after an error, so the lookup
' recordset is closed whenever it was opened.
Final:
        If Not mRst Is Nothing Then mRst.Close()
        mRst = Nothing
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        ' Resume Final clears the error state and goes back to the cleanup block instead of
        ' leaving the Sub from inside the handler.
        Resume Final
    End Sub
    ''' <summary>
    ''' Copies the current row of mvarDset into the fields behind the properties, turning each
    ''' DBNull into an empty string. Sets Retorno to 1 when there is no recordset or it is past the
    ''' end, 0 after a full copy, and 2 if reading a column fails; fields copied before the failing
    ''' column keep their new values.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro
        If mvarDset Is Nothing Then
            mvarRetorno = 1
        Else
            If mvarDset.EOF Then
                mvarRetorno = 1
            Else
                If IsDBNull(mvarDset!tdlCodLocal.Value) Then
                    mtdlCodLocal = ""
                Else
                    ' Option Strict Off lets the field value be assigned to the String without an
                    ' explicit conversion.
                    mtdlCodLocal = mvarDset!tdlCodLocal.Value
                End If
                If IsDBNull(mvarDset!tdlProprietario.Value) Then
                    mtdlProprietario = ""
                Else
                    mtdlProprietario = mvarDset!tdlProprietario.Value
                End If
                If IsDBNull(mvarDset!tdlEndRua.Value) Then
                    mtdlEndRua = ""
                Else
                    mtdlEndRua = mvarDset!tdlEndRua.Value
                End If
                If IsDBNull(mvarDset!tdlEndNumero.Value) Then
                    mtdlEndNumero = ""
                Else
                    mtdlEndNumero = mvarDset!tdlEndNumero.Value
                End If
                If IsDBNull(mvarDset!tdlEndComplem.Value) Then
                    mtdlEndComplem = ""
                Else
                    mtdlEndComplem = mvarDset!tdlEndComplem.Value
                End If
                If IsDBNull(mvarDset!tdlEndBairro.Value) Then
                    mtdlEndBairro = ""
                Else
                    mtdlEndBairro = mvarDset!tdlEndBairro.Value
                End If
                If IsDBNull(mvarDset!tdlEndMunicipio.Value) Then
                    mtdlEndMunicipio = ""
                Else
                    mtdlEndMunicipio = mvarDset!tdlEndMunicipio.Value
                End If
                If IsDBNull(mvarDset!tdlEndEstado.Value) Then
                    mtdlEndEstado = ""
                Else
                    mtdlEndEstado = mvarDset!tdlEndEstado.Value
                End If
                If IsDBNull(mvarDset!tdlEndCEP.Value) Then
                    mtdlEndCEP = ""
                Else
                    mtdlEndCEP = mvarDset!tdlEndCEP.Value
                End If
                If IsDBNull(mvarDset!tdlTelefone.Value) Then
                    mtdlTelefone = ""
                Else
                    mtdlTelefone = mvarDset!tdlTelefone.Value
                End If
                If IsDBNull(mvarDset!tdlFax.Value) Then
                    mtdlFax = ""
                Else
                    mtdlFax = mvarDset!tdlFax.Value
                End If
                mvarRetorno = 0
            End If
        End If
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    Public Sub Exclui()
        On Error GoTo TrataErro
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Moves the recordset opened by MontaSet forward one row and loads it; at the end Retorno is 1
    ''' and the properties keep the last row read. Calling it before any MontaSet also gives 1.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors here are not passed to CR_TrataErros; sMoveDados still reports its own failures
        ' through Retorno.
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
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes the recordset left open by MontaSet; On Error Resume Next keeps a failing Close, such
    ''' as on an already closed recordset, from escaping Dispose.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Starts every text field as an empty string, so the properties read as "" rather than Nothing
    ''' before anything is loaded.
    ''' </summary>
    Public Sub New()
        mvarCn = Nothing
        mvarDset = Nothing
        mtdlCodLocal = ""
        mtdlProprietario = ""
        mtdlEndRua = ""
        mtdlEndNumero = ""
        mtdlEndComplem = ""
        mtdlEndBairro = ""
        mtdlEndMunicipio = ""
        mtdlEndEstado = ""
        mtdlEndCEP = ""
        mtdlTelefone = ""
        mtdlFax = ""
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Only the recordset is closed; the connection passed in through BD stays open and remains the
    ''' caller's to close.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not consulted; the same cleanup runs either way.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

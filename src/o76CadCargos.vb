Option Strict Off
Option Explicit On
Imports CR77Lib.oErr
''' <summary>
''' Lists the enabled positions (CES_CARGO) of a company. Retorno holds 0 while a row is loaded,
''' 1 at the end of the list and 2 after an error.
''' </summary>
Friend Class o76CadCargos
    Implements IDisposable

    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTipoBanco As Short
    Private mvarOrdem As Boolean
    'Atributos
    Private mCodEmpresa As String = ""
    Private mCodCargo As String = ""
    Private mDenominacao As String = ""

    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mCodEmpresa = Value
        End Set
    End Property
    Public ReadOnly Property CodCargo() As String
        Get
            CodCargo = mCodCargo
        End Get
    End Property
    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mDenominacao
        End Get
    End Property
    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    ''' <summary>
    ''' True lists the positions by code, False by name.
    ''' </summary>
    Public WriteOnly Property OrdemSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarOrdem = Value
        End Set
    End Property
    Public Sub MontaSet()
        Dim mSQL As String
        On Error GoTo TrataErro
        ' Any earlier list is closed before the new query replaces it, so MontaSet can be called
        ' again after CodEmpresa or OrdemSet changes.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        ' mCodEmpresa is handed to T_fExecutaSQL along with this text, which has a single ?
        ' placeholder; only rows whose Habilitado is 0 are listed.
        mSQL = "SELECT CodCargo, Denominacao FROM CES_CARGO WHERE CodEmpresa = ? AND Habilitado = 0"
        ' OrdemSet True gives "... AND Habilitado = 0 ORDER BY CodCargo". mvarOrdem starts as
        ' False, so without OrdemSet the list is in name order.
        mSQL = mSQL & If(mvarOrdem, " ORDER BY CodCargo", " ORDER BY Denominacao")
        mvarDset = T_fExecutaSQL(mvarCn, mSQL, mCodEmpresa)
        ' An empty result sets Retorno 1 and leaves CodCargo and Denominacao holding whatever an
        ' earlier read put there.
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
    Private Sub sMoveDados()
        ' Prefixing "" makes a Null column read as an empty string, so the properties never hand
        ' back DBNull.
        mCodCargo = "" & mvarDset.Fields("CodCargo").Value
        mDenominacao = "" & mvarDset.Fields("Denominacao").Value
        mvarRetorno = 0
    End Sub
    ''' <summary>
    ''' Callers run MontaSet, read the current row while Retorno is 0, and then call LeProximo.
    ''' Retorno 1 also comes back when MontaSet never produced a recordset.
    ''' </summary>
    Public Sub LeProximo()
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
    ''' <summary>
    ''' Only the recordset is closed; the connection set through BD is left open for its owner.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
End Class

Option Strict Off
Option Explicit On
Imports CR77Lib.oErr
''' <summary>
''' The person types (TIPO_PESSOA). With SetTotal every type is listed in code order, otherwise only
''' the type CodTipoPessoa. Retorno holds 0 while a row is loaded, 1 at the end and 2 after an error.
''' </summary>
Friend Class o77TipoPessoa
    Implements IDisposable

    ''' <summary>
    ''' Connection set through BD; the queries of this class run on it and nothing here closes it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    'Atributos
    Private mtppCodTipoPessoa As String = ""
    Private mtppDenominacao As String = ""

    Public Property CodTipoPessoa() As String
        Get
            CodTipoPessoa = mtppCodTipoPessoa
        End Get
        Set(ByVal Value As String)
            mtppCodTipoPessoa = Value
        End Set
    End Property
    Public ReadOnly Property Denominacao() As String
        Get
            Denominacao = mtppDenominacao
        End Get
    End Property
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
    Public WriteOnly Property SetTotal() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    Public Sub MontaSet()
        On Error GoTo TrataErro
        ' Closes the listing of an earlier call so MontaSet can run again; an error here, in the
        ' query or inside sMoveDados (which has no handler of its own) ends at TrataErro with
        ' Retorno 2.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        If mvarTotalSet Then
            mvarDset = T_fExecutaSQL(mvarCn, "SELECT * FROM TIPO_PESSOA ORDER BY tppCodTipoPessoa")
        Else
            ' The single placeholder takes the current CodTipoPessoa; on a hit sMoveDados rewrites
            ' it with the stored code.
            mvarDset = T_fExecutaSQL(mvarCn, "SELECT * FROM TIPO_PESSOA WHERE tppCodTipoPessoa = ?", mtppCodTipoPessoa)
        End If
        ' An empty result leaves CodTipoPessoa and Denominacao holding whatever they held before
        ' the call.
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
        ' Joining with "" turns a NULL column into an empty string rather than a conversion error.
        mtppCodTipoPessoa = "" & mvarDset.Fields("tppCodTipoPessoa").Value
        mtppDenominacao = "" & mvarDset.Fields("tppDenominacao").Value
        mvarRetorno = 0
    End Sub
    Public Sub LeProximo()
        ' Errors here are skipped rather than turned into Retorno 2; before any MontaSet, or after
        ' Dispose, mvarDset is Nothing and Retorno becomes 1.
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
    Public Sub Dispose() Implements IDisposable.Dispose
        On Error Resume Next
        ' Only the recordset is closed; the connection from BD stays open for whoever owns it.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
End Class

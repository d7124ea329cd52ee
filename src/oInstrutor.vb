Option Strict Off
Option Explicit On
Imports CR77Lib.oErr
''' <summary>
''' Loads and writes TRN_INSTRUTOR rows one at a time. After each call, Retorno holds 0 for
''' success, 1 for no row or end of list, 2 for an error, 15 when an insert finds the code already
''' stored and 45 when an update finds no row.
''' </summary>
Friend Class oInstrutor
    Implements IDisposable

    ''' <summary>
    ''' Connection given through BD; every statement of the class runs on it.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Listing opened by MontaSet and advanced by LeProximo; replaced on the next MontaSet and
    ''' closed by Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    ''' <summary>
    ''' False until TotalSet is set, so by default MontaSet reads a single instructor.
    ''' </summary>
    Private mvarTotalSet As Boolean
    'Atributos
    Private mitrCodEmpresa As String = ""
    Private mitrCodInstrutor As String = ""
    ''' <summary>
    ''' String columns that are NULL load as "" and Salva then writes "" back, not NULL.
    ''' </summary>
    Private mitrNome As String = ""
    ''' <summary>
    ''' Short, like NroFilialOrigem and NacProf; a NULL column loads as 0 and Salva writes 0 back,
    ''' not NULL.
    ''' </summary>
    Private mitrOrigem As Short
    Private mitrValorHoraAula As Double
    Private mitrCodEmpOrigem As String = ""
    Private mitrNroFilialOrigem As Short
    Private mitrTipoPessoa As String = ""
    ''' <summary>
    ''' CodPessoa and NroMatricula are Integer and follow the same NULL-to-0 rule on load.
    ''' </summary>
    Private mitrCodPessoa As Integer
    Private mitrNroMatricula As Integer
    Private mitrConceito As String = ""
    Private mitrEndEMail As String = ""
    Private mitrEndInternet As String = ""
    Private mitrCurriculoBreve As String = ""
    ''' <summary>
    ''' CurriculoBreve and CurriculoBreve1 to 5 each map to their own column of the same name and
    ''' are read and written independently.
    ''' </summary>
    Private mitrCurriculoBreve1 As String = ""
    Private mitrCurriculoBreve2 As String = ""
    Private mitrCurriculoBreve3 As String = ""
    Private mitrCurriculoBreve4 As String = ""
    Private mitrCurriculoBreve5 As String = ""
    Private mitrformProf As String = ""
    Private mitrNacProf As Short

    ''' <summary>
    ''' Write-only, yet sMoveDados replaces it with each loaded row's company.
    ''' </summary>
    Public WriteOnly Property CodEmpresa() As String
        Set(ByVal Value As String)
            mitrCodEmpresa = Value
        End Set
    End Property
    Public Property CodInstrutor() As String
        Get
            CodInstrutor = mitrCodInstrutor
        End Get
        Set(ByVal Value As String)
            mitrCodInstrutor = Value
        End Set
    End Property
    Public Property Nome() As String
        Get
            Nome = mitrNome
        End Get
        Set(ByVal Value As String)
            mitrNome = Value
        End Set
    End Property
    Public Property Origem() As Short
        Get
            Origem = mitrOrigem
        End Get
        Set(ByVal Value As Short)
            mitrOrigem = Value
        End Set
    End Property
    Public Property ValorHoraAula() As Double
        Get
            ValorHoraAula = mitrValorHoraAula
        End Get
        Set(ByVal Value As Double)
            mitrValorHoraAula = Value
        End Set
    End Property
    Public Property CodEmpOrigem() As String
        Get
            CodEmpOrigem = mitrCodEmpOrigem
        End Get
        Set(ByVal Value As String)
            mitrCodEmpOrigem = Value
        End Set
    End Property
    ''' <summary>
    ''' Write-only, but sMoveDados loads it and Salva stores it, so after MontaSet then Salva the
    ''' stored value survives unless it is set again; TipoPessoa and NroMatricula behave the same
    ''' way.
    ''' </summary>
    Public WriteOnly Property NroFilialOrigem() As Short
        Set(ByVal Value As Short)
            mitrNroFilialOrigem = Value
        End Set
    End Property
    Public WriteOnly Property TipoPessoa() As String
        Set(ByVal Value As String)
            mitrTipoPessoa = Value
        End Set
    End Property
    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mitrCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mitrCodPessoa = Value
        End Set
    End Property
    Public WriteOnly Property NroMatricula() As Integer
        Set(ByVal Value As Integer)
            mitrNroMatricula = Value
        End Set
    End Property
    Public Property Conceito() As String
        Get
            Conceito = mitrConceito
        End Get
        Set(ByVal Value As String)
            mitrConceito = Value
        End Set
    End Property
    Public Property EndEMail() As String
        Get
            EndEMail = mitrEndEMail
        End Get
        Set(ByVal Value As String)
            mitrEndEMail = Value
        End Set
    End Property
    Public Property EndInternet() As String
        Get
            EndInternet = mitrEndInternet
        End Get
        Set(ByVal Value As String)
            mitrEndInternet = Value
        End Set
    End Property
    Public Property CurriculoBreve() As String
        Get
            CurriculoBreve = mitrCurriculoBreve
        End Get
        Set(ByVal Value As String)
            mitrCurriculoBreve = Value
        End Set
    End Property
    Public Property CurriculoBreve1() As String
        Get
            CurriculoBreve1 = mitrCurriculoBreve1
        End Get
        Set(ByVal Value As String)
            mitrCurriculoBreve1 = Value
        End Set
    End Property
    Public Property CurriculoBreve2() As String
        Get
            CurriculoBreve2 = mitrCurriculoBreve2
        End Get
        Set(ByVal Value As String)
            mitrCurriculoBreve2 = Value
        End Set
    End Property
    Public Property CurriculoBreve3() As String
        Get
            CurriculoBreve3 = mitrCurriculoBreve3
        End Get
        Set(ByVal Value As String)
            mitrCurriculoBreve3 = Value
        End Set
    End Property
    Public Property CurriculoBreve4() As String
        Get
            CurriculoBreve4 = mitrCurriculoBreve4
        End Get
        Set(ByVal Value As String)
            mitrCurriculoBreve4 = Value
        End Set
    End Property
    Public Property CurriculoBreve5() As String
        Get
            CurriculoBreve5 = mitrCurriculoBreve5
        End Get
        Set(ByVal Value As String)
            mitrCurriculoBreve5 = Value
        End Set
    End Property
    Public Property formProf() As String
        Get
            formProf = mitrformProf
        End Get
        Set(ByVal Value As String)
            mitrformProf = Value
        End Set
    End Property
    Public Property NacProf() As Short
        Get
            NacProf = mitrNacProf
        End Get
        Set(ByVal Value As Short)
            mitrNacProf = Value
        End Set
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
    ''' Only MontaSet reads this; Salva and Exclui always act on the single key.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    ''' <summary>
    ''' With TotalSet False, reads the instructor CodInstrutor of CodEmpresa. Otherwise reads every
    ''' instructor of CodEmpresa in code order. The first row is loaded into the properties.
    ''' </summary>
    Public Sub MontaSet()
        Dim mSQL As String
        On Error GoTo TrataErro
        ' Closes the earlier listing so MontaSet can be repeated; errors here or in the query go
        ' to TrataErro.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mSQL = "SELECT * FROM TRN_INSTRUTOR WHERE itrCodEmpresa = ?"
        ' Example: CodEmpresa "01" and CodInstrutor "I1" bind "01" and "I1" to the two
        ' placeholders and load the first matching row.
        If mvarTotalSet = False Then
            mSQL = mSQL & " AND itrCodInstrutor = ?"
            mvarDset = T_fExecutaSQL(mvarCn, mSQL, mitrCodEmpresa, mitrCodInstrutor)
        Else
            ' In list mode CodInstrutor is not used; only the company fills the single
            ' placeholder.
            mvarDset = T_fExecutaSQL(mvarCn, mSQL & " ORDER BY itrCodInstrutor", mitrCodEmpresa)
        End If
        ' No row leaves every property as it was before the call.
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
    ''' pModo 1 inserts and any other value updates the instructor of CodEmpresa and CodInstrutor.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        Dim mRst As ADODB.Recordset
        'pModo=1-Inclusao,qq-Alteracao
        On Error GoTo TrataErro
        ' The lookup picks the branch: no row with pModo 1 inserts, a row with pModo 1 gives 15,
        ' no row with any other pModo gives 45, and a row with any other pModo updates.
        mRst = T_fExecutaSQL(mvarCn, "SELECT itrCodInstrutor FROM TRN_INSTRUTOR WHERE itrCodEmpresa = ? AND itrCodInstrutor = ?", mitrCodEmpresa, mitrCodInstrutor)
        If mRst.EOF Then
            If pModo <> 1 Then mvarRetorno = 45 : GoTo Final
            ' The column list names company and code last so that the one fValores array serves
            ' both this INSERT and the UPDATE.
            T_fExecutaSQL(mvarCn, "INSERT INTO TRN_INSTRUTOR (itrNome, itrOrigem, itrValorHoraAula, itrCodEmpOrigem," &
                          " itrNroFilialOrigem, itrTipoPessoa, itrCodPessoa, itrNroMatricula, itrConceito, itrEndEMail," &
                          " itrEndInternet, itrCurriculoBreve, itrCurriculoBreve1, itrCurriculoBreve2, itrCurriculoBreve3," &
                          " itrCurriculoBreve4, itrCurriculoBreve5, itrFormProf, itrNacProf, itrCodEmpresa, itrCodInstrutor)" &
                          " VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", fValores())
        Else
            If pModo = 1 Then mvarRetorno = 15 : GoTo Final
            ' The code and company only pick the row; every other column is rewritten.
            T_fExecutaSQL(mvarCn, "UPDATE TRN_INSTRUTOR SET itrNome = ?, itrOrigem = ?, itrValorHoraAula = ?, itrCodEmpOrigem = ?," &
                          " itrNroFilialOrigem = ?, itrTipoPessoa = ?, itrCodPessoa = ?, itrNroMatricula = ?, itrConceito = ?, itrEndEMail = ?," &
                          " itrEndInternet = ?, itrCurriculoBreve = ?, itrCurriculoBreve1 = ?, itrCurriculoBreve2 = ?, itrCurriculoBreve3 = ?," &
                          " itrCurriculoBreve4 = ?, itrCurriculoBreve5 = ?, itrFormProf = ?, itrNacProf = ?" &
                          " WHERE itrCodEmpresa = ? AND itrCodInstrutor = ?", fValores())
        End If
        ' Reached only after the INSERT or UPDATE ran without error.
        mvarRetorno = 0
Final:
        ' Runs on every exit, including from TrataErro via Resume Final, to close the lookup; mRst
        ' is Nothing if the lookup itself failed.
        If Not mRst Is Nothing Then mRst.Close()
        mRst = Nothing
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Final
    End Sub
    ''' <summary>
    ''' Deletes the instructor of CodEmpresa and CodInstrutor (fInstrutorGuia checks its uses first).
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo TrataErro
        ' Retorno becomes 0 even when no row matched the key.
        T_fExecutaSQL(mvarCn, "DELETE FROM TRN_INSTRUTOR WHERE itrCodEmpresa = ? AND itrCodInstrutor = ?", mitrCodEmpresa, mitrCodInstrutor)
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' The values of Salva's INSERT and UPDATE, in the order of their placeholders, key last.
    ''' </summary>
    Private Function fValores() As Object()
        ' Nineteen data values, then CodEmpresa and CodInstrutor, 21 in all, matching the 21
        ' placeholders of each statement. A new column must go in the same position here, in the
        ' INSERT column list and in the UPDATE SET list, or values land in the wrong columns.
        fValores = New Object() {mitrNome, mitrOrigem, mitrValorHoraAula, mitrCodEmpOrigem, mitrNroFilialOrigem, mitrTipoPessoa,
                                 mitrCodPessoa, mitrNroMatricula, mitrConceito, mitrEndEMail, mitrEndInternet, mitrCurriculoBreve,
                                 mitrCurriculoBreve1, mitrCurriculoBreve2, mitrCurriculoBreve3, mitrCurriculoBreve4, mitrCurriculoBreve5,
                                 mitrformProf, mitrNacProf, mitrCodEmpresa, mitrCodInstrutor}
    End Function
    ''' <summary>
    ''' Copies the current row into the fields. NULL columns become an empty string or 0.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo TrataErro
        With mvarDset
            ' The key fields are overwritten too, so after LeProximo a Salva or Exclui acts on the
            ' row last loaded.
            mitrCodEmpresa = "" & .Fields("itrCodEmpresa").Value
            mitrCodInstrutor = "" & .Fields("itrCodInstrutor").Value
            mitrNome = "" & .Fields("itrNome").Value
            ' The If yields an Object that, with Option Strict Off, is converted to Short on
            ' assignment; a stored value outside -32768 to 32767 raises an overflow, which ends at
            ' TrataErro with Retorno 2.
            mitrOrigem = If(IsDBNull(.Fields("itrOrigem").Value), 0, .Fields("itrOrigem").Value)
            ' The database number is converted to Double, so digits beyond Double precision are
            ' lost.
            mitrValorHoraAula = If(IsDBNull(.Fields("itrValorHoraAula").Value), 0, .Fields("itrValorHoraAula").Value)
            mitrCodEmpOrigem = "" & .Fields("itrCodEmpOrigem").Value
            mitrNroFilialOrigem = If(IsDBNull(.Fields("itrNroFilialOrigem").Value), 0, .Fields("itrNroFilialOrigem").Value)
            mitrTipoPessoa = "" & .Fields("itrTipoPessoa").Value
            mitrCodPessoa = If(IsDBNull(.Fields("itrCodPessoa").Value), 0, .Fields("itrCodPessoa").Value)
            mitrNroMatricula = If(IsDBNull(.Fields("itrNroMatricula").Value), 0, .Fields("itrNroMatricula").Value)
            mitrConceito = "" & .Fields("itrConceito").Value
            mitrEndEMail = "" & .Fields("itrEndEMail").Value
            mitrEndInternet = "" & .Fields("itrEndInternet").Value
            mitrCurriculoBreve = "" & .Fields("itrCurriculoBreve").Value
            mitrCurriculoBreve1 = "" & .Fields("itrCurriculoBreve1").Value
            mitrCurriculoBreve2 = "" & .Fields("itrCurriculoBreve2").Value
            mitrCurriculoBreve3 = "" & .Fields("itrCurriculoBreve3").Value
            mitrCurriculoBreve4 = "" & .Fields("itrCurriculoBreve4").Value
            mitrCurriculoBreve5 = "" & .Fields("itrCurriculoBreve5").Value
            mitrformProf = "" & .Fields("itrFormProf").Value
            mitrNacProf = If(IsDBNull(.Fields("itrNacProf").Value), 0, .Fields("itrNacProf").Value)
        End With
        mvarRetorno = 0
        Exit Sub
TrataErro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Meant to follow MontaSet in list mode; call it until Retorno is not 0.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors from MoveNext are skipped without touching Retorno, while sMoveDados sets 2
        ' through its own handler; before MontaSet or after Dispose Retorno becomes 1.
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
        ' Errors are skipped, so closing an already closed recordset does not stop disposal.
        On Error Resume Next
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Closes only the recordset. The connection given through BD belongs to the caller.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Both the public Dispose and a call with disposing False only close the listing.
        Class_Terminate_VB6()
    End Sub
End Class

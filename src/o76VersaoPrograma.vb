' Keeps one row per program in SIS_VERSAO_PROGRAMA, holding its version, size and date-time text,
' looked up by program name. MontaSet queries by name and copies the match into the properties
' through sMoveDados. Salva looks the name up again, inserting when no row exists and updating
' otherwise. Both match only the first 8 characters of NomePrograma, so names sharing that prefix
' share one row. Outcomes go to Retorno as 0 success, 1 not found and 2 error, and the connection
' comes from BD.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary.VB6Methods
Imports VB = Microsoft.VisualBasic
Friend Class o76VersaoPrograma

		''' <summary>
		''' Connection supplied through BD; assigning it also sets TotalSet to True.
		''' </summary>
		Private mvarCn As Connection 'local copy
		''' <summary>
		''' Left open by MontaSet and closed by the next MontaSet or at finalization.
		''' </summary>
		Private mvarDset As Recordset
		''' <summary>
		''' Outcome of the last operation: 0 done, 1 no row, 2 error.
		''' </summary>
		Private mvarRetorno As Short
		Private mvarTotalSet As Boolean
		Private mvarOrdemSet As Short 'local copy
    Private mvarTipoBanco As Short = -1 '0=Access    1=SQLServer   2=Informix
    Private mvpgNomePrograma As String = ""
    Dim mvpgVersao As String = ""
    ''' <summary>
    ''' Program size, written unquoted into SQL as a number.
    ''' </summary>
    Dim mvpgTamanho As Integer
    ''' <summary>
    ''' Date-time kept as text; Salva passes it through oLib.CR_fCheckTexto before placing it in
    ''' quotes.
    ''' </summary>
    Dim mvpgDataHora As String = ""


    Public Property NomePrograma() As String
        Get
            NomePrograma = mvpgNomePrograma
        End Get
        Set(ByVal Value As String)
            mvpgNomePrograma = Value
        End Set
    End Property

    Public Property VERSAO() As String
        Get
            VERSAO = mvpgVersao
        End Get
        Set(ByVal Value As String)
            mvpgVersao = Value
        End Set
    End Property

    Public Property Tamanho() As Integer
        Get
            Tamanho = mvpgTamanho
        End Get
        Set(ByVal Value As Integer)
            mvpgTamanho = Value
        End Set
    End Property

    Public Property DataHora() As String
        Get
            DataHora = mvpgDataHora
        End Get
        Set(ByVal Value As String)
            mvpgDataHora = Value
        End Set
    End Property


    Public Property BD() As Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As Connection)
            mvarCn = Value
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
        Set(ByVal vNewValue As Short)
            mvarTipoBanco = vNewValue
        End Set
    End Property

    Public WriteOnly Property OrdemSet() As Short
        Set(ByVal Value As Short)
            mvarOrdemSet = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads the row whose stored name equals the first 8 characters of NomePrograma. If none
    ''' exists, Retorno is 1. Otherwise sMoveDados copies the row, sets Retorno 0 and replaces
    ''' NomePrograma with the stored name.
    ''' </summary>
    Public Sub MontaSet()
        'DESCRICAO:    MontaSet
        'PARAMETROS:   Nenhum
        'RETORNO:      Nenhum
        'DESCRICAO:    Permite a montagem do recordset de classe.
        On Error GoTo MontaSet_Return
        Dim xSQL As String

        xSQL = ""
        ' Without a connection, a message box is shown and Retorno becomes 2.
        If mvarCn Is Nothing Then
            MsgBox6("oVersaoPrograma:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        'MONTA SELECT
        If Not IsNothing(mvarDset) AndAlso mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
        mvarDset = Nothing
        mvarDset = New Recordset
        xSQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"
        ' Salva stores only the first 8 characters, so the name is cut the same way here before
        ' it is compared.
        xSQL = xSQL & " WHERE vpgNomePrograma ='" & Replace(Microsoft.VisualBasic.Left(mvpgNomePrograma, 8), "'", "''") & "'"

        'MONTA O SET DE REGISTROS
        mvarDset = mvarCn.Execute(xSQL, , 0)
        ' An empty result leaves the properties as they were.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        Call sMoveDados()
        Exit Sub

MontaSet_Return:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub

    End Sub

    ''' <summary>
    ''' Inserts or updates depending on whether a row with the same 8-character name already exists,
    ''' so callers need not choose a mode. Version, size and date-time always come from the
    ''' properties.
    ''' </summary>
    Public Sub Salva()
        'DESCRICAO:    Salva
        'PARAMETROS:   Nenhum
        'RETORNO:      Nenhum
        'DESCRICAO:    Atualiza o registro ajustando as inconsistencias do relacionamento do banco de dados.
        '             Pode efetuar insert ou update
        Dim xSQL As String
        Dim vSet As Recordset
        Dim iModo As Short

        On Error GoTo Salva_Error

        xSQL = "SELECT * FROM SIS_VERSAO_PROGRAMA"
        xSQL = xSQL & " WHERE vpgNomePrograma ='" & Replace(Microsoft.VisualBasic.Left(mvpgNomePrograma, 8), "'", "''") & "'"
        vSet = mvarCn.Execute(xSQL, , 0)
        ' EOF means no row exists yet, so the record is inserted (1); otherwise the existing row
        ' is updated (0).
        If (vSet.EOF) Then
            iModo = 1
        Else
            iModo = 0
        End If

' From here the INSERT or UPDATE chosen by iModo is built and run.
Salva_Resume:
        If iModo = 1 Then
            xSQL = "INSERT INTO SIS_VERSAO_PROGRAMA("
            xSQL = xSQL & "vpgNomePrograma,"
            xSQL = xSQL & "vpgVersao,"
            xSQL = xSQL & "vpgTamanho,"
            xSQL = xSQL & "vpgDataHora)"
            xSQL = xSQL & " VALUES ("
            ' Example: NomePrograma FATURAMENTO is stored as FATURAME, the same key that MontaSet
            ' and the lookup above search for.
            xSQL = xSQL & "'" & Replace(Microsoft.VisualBasic.Left(mvpgNomePrograma, 8), "'", "''") & "',"
            xSQL = xSQL & "'" & Replace(mvpgVersao, "'", "''") & "',"
            xSQL = xSQL & mvpgTamanho & ","
            xSQL = xSQL & "'" & oLib.CR_fCheckTexto(mvpgDataHora) & "')"
        Else
            xSQL = "UPDATE SIS_VERSAO_PROGRAMA SET "
            xSQL = xSQL & "vpgVersao ='" & Replace(mvpgVersao, "'", "''") & "',"
            ' Size goes in unquoted, so a size of 2048 gives vpgTamanho = 2048.
            xSQL = xSQL & "vpgTamanho = " & mvpgTamanho & ","
            xSQL = xSQL & "vpgDataHora ='" & oLib.CR_fCheckTexto(mvpgDataHora) & "'"
            xSQL = xSQL & " WHERE "
            xSQL = xSQL & " vpgNomePrograma ='" & Replace(Microsoft.VisualBasic.Left(mvpgNomePrograma, 8), "'", "''") & "'"

        End If

        ' Retorno 0 follows only a write that raised no error.
        mvarCn.Execute(xSQL)
        mvarRetorno = 0
Salva_Cleanup:
        ' Cleanup is reached both after success and from the error handler.
        If Not IsNothing(vSet) Then vSet.Close()
        vSet = Nothing
        Exit Sub

Salva_Error:
        ' If the error call returns vbRetry, Resume reruns the statement that failed; any other
        ' answer sets Retorno 2 and goes to cleanup. The program name is added to the reported
        ' method text.
        If (oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva" & " Programa: " & mvpgNomePrograma) = vbRetry) Then
            Resume
        Else
            mvarRetorno = 2
            Resume Salva_Cleanup
        End If
    End Sub
    ''' <summary>
    ''' Copies the current row into the fields, using empty text or 0 for NULLs. It checks for a
    ''' missing or exhausted recordset itself and reports either as Retorno 1.
    ''' </summary>
    Private Sub sMoveDados()
        'DESCRICAO:    MoveDados
        'PARAMETROS:   NENHUM
        'RETORNO:      NENHUM
        'DESCRICAO:    Mover os dados para a classe.
        On Error GoTo MoveDados_Return

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        With mvarDset
            If IsDBNull(.Fields("vpgNomePrograma").Value) Then
                mvpgNomePrograma = ""
            Else
                mvpgNomePrograma = .Fields("vpgNomePrograma").Value
            End If
            If IsDBNull(.Fields("vpgVersao").Value) Then
                mvpgVersao = ""
            Else
                mvpgVersao = .Fields("vpgVersao").Value
            End If
            If IsDBNull(.Fields("vpgTamanho").Value) Then
                mvpgTamanho = 0
            Else
                ' Implicit conversion to Integer under Option Strict Off; a failing conversion
                ' ends in the handler with Retorno 2.
                mvpgTamanho = .Fields("vpgTamanho").Value
            End If
            If IsDBNull(.Fields("vpgDataHora").Value) Then
                mvpgDataHora = ""
            Else
                mvpgDataHora = .Fields("vpgDataHora").Value
            End If
        End With
        mvarRetorno = 0
        Exit Sub

MoveDados_Return:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ' Class_Initialize_VB6 was called Class_Initialize previously
    Private Sub Class_Initialize_VB6()
        ' mvarTipoBanco stays -1 until TipoBanco is assigned.
        mvarCn = Nothing
        mvarDset = Nothing

        mvarTipoBanco = -1
    End Sub

    ' Class_Terminate_VB6 was called Class_Terminate previously
    Private Sub Class_Terminate_VB6()
        ' Errors while closing are ignored so finalization does not raise.
        On Error Resume Next
        'CLOSE RECORDSET
        If Not IsNothing(mvarDset) And mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub

    ''' <summary>
    ''' The class has no Dispose, so the recordset is closed only when the garbage collector
    ''' finalizes the object.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
End Class

''' <summary>
''' Holds one training record of a person, keyed by person, company, event and course, and reads,
''' inserts, updates and deletes it in CRL_TREINAMENTO through an ADO connection the caller assigns.
''' Callers set BDConexao and BDClasse, fill the key properties, then call MontaSet, which loads
''' either the one matching row or every row of the person. sMoveDados copies the current row into
''' the fields, and LeProximo steps through the rest. Writes go through BuscaChave first, because
''' Salva chooses between INSERT and UPDATE from what that lookup found. Each statement writes
''' numbers after % and text inside $[ ], is passed to CR77Lib.oSQL.CR_Traduz, and its CR_SQLGerado
''' text is executed; most methods report 0, 1 (no row) or 2 (error) through Retorno.
''' </summary>
Friend Class o76CVTreinamentos
	
    Implements IDisposable

    ''' <summary>
    ''' Set by BuscaChave to True when a row with the current four-part key exists; Salva uses it to
    ''' choose between insert and update.
    ''' </summary>
    Private mChaveExiste As Boolean
    ''' <summary>
    ''' True only after BuscaChave ran its query without error, and Salva refuses to run while it is
    ''' False. Nothing here clears it when the key properties change, so call BuscaChave again after
    ''' changing the key.
    ''' </summary>
    Private mBuscaChave As Boolean

    Private mCnx As ADODB.Connection
    ''' <summary>
    ''' Recordset opened by MontaSet; sMoveDados reads its current row and LeProximo advances it.
    ''' </summary>
    Private mDset As ADODB.Recordset
    ''' <summary>
    ''' 0 after a completed read or write, 1 when there is no row or no further row, 2 after an
    ''' error; BuscaChave does not change it.
    ''' </summary>
    Private mRetorno As Short

	'Propriedades do set de registros
	Private mTotalSet As Boolean
	Private mOrdemSet As Short
	
	''' <summary>
	''' The constructor sets this to -1, and MontaSet and BuscaChave stop with an error while it
	''' still holds that value, so BDClasse must be set first.
	''' </summary>
	Private mTipoBanco As Short
	'Propriedades de Treinamentos
	Private mCodPessoa As Integer
	Private mCodEmpresa As String
	Private mCodEvento As String
	Private mCodCurso As String
	Private mSituacao As Short
	Private mConceito As String
	Private mEscalaConceito As Short
	'=========================================
	' Implementa propriedades p/ a coleção
	'=========================================
	
	Private mTituloCurso As String
    ''' <summary>
    ''' Filled only by sMoveDados from the joined TRN_EVENTO columns; the constructor does not set
    ''' them, so they stay Nothing until a row has been read.
    ''' </summary>
    Private meveDataInicio As String
    Private meveDataTermino As String
    Public ReadOnly Property DataInicio() As String
        Get
            DataInicio = meveDataInicio
        End Get
    End Property
    Public ReadOnly Property DataTermino() As String
        Get
            DataTermino = meveDataTermino
        End Get
    End Property
	' CodPessoa
	Public Property CodPessoa() As Integer
		Get
			CodPessoa = mCodPessoa
		End Get
		Set(ByVal Value As Integer)
			mCodPessoa = Value
		End Set
	End Property

	' CodEmpresa
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mCodEmpresa
		End Get
		Set(ByVal Value As String)
			mCodEmpresa = Value
		End Set
	End Property

	' CodEvento
	Public Property CodEvento() As String
		Get
			CodEvento = mCodEvento
		End Get
		Set(ByVal Value As String)
			mCodEvento = Value
		End Set
	End Property

	' CodCurso
	Public Property CodCurso() As String
		Get
			CodCurso = mCodCurso
		End Get
		Set(ByVal Value As String)
			mCodCurso = Value
		End Set
	End Property

	' Situacao
	Public Property Situacao() As Short
		Get
			Situacao = mSituacao
		End Get
		Set(ByVal Value As Short)
			mSituacao = Value
		End Set
	End Property

	' Conceito
	Public Property Conceito() As String
		Get
			Conceito = mConceito
		End Get
		Set(ByVal Value As String)
			mConceito = Value
		End Set
	End Property

	' EscalaConceito
	Public Property EscalaConceito() As Short
		Get
			EscalaConceito = mEscalaConceito
		End Get
		Set(ByVal Value As Short)
			mEscalaConceito = Value
		End Set
	End Property
	
	' TituloCurso
	Public ReadOnly Property TituloCurso() As String
		Get
			TituloCurso = mTituloCurso
		End Get
	End Property

	' Connection
	Public Property BDConexao() As ADODB.Connection
		Get
			BDConexao = mCnx
		End Get
		Set(ByVal Value As ADODB.Connection)
			mCnx = Value
			' Assigning a connection switches MontaSet to list mode, so to fetch a single keyed
			' row set TotalSet to False after setting BDConexao, not before.
			mTotalSet = True
		End Set
	End Property

	' Retorno
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mRetorno
		End Get
	End Property

	' Total  do set
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mTotalSet = Value
		End Set
    End Property
	
	' Tipo Banco
	Public WriteOnly Property BDClasse() As Short
		Set(ByVal Value As Short)
			mTipoBanco = Value
		End Set
    End Property
	' Ordem do set
	Public WriteOnly Property OrdemSet() As Short
		Set(ByVal Value As Short)
			mOrdemSet = Value
		End Set
    End Property
    Public Sub MontaSet()

        On Error GoTo TrataErro

        Dim WSQL As String

        WSQL = ""

        ' Both preconditions are checked before any recordset is touched, so a failure here leaves
        ' the previous mDset and fields in place.
        If mCnx Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        If mTipoBanco = -1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: MontaSet", 1)
            mRetorno = 2
            Exit Sub
        End If

        mDset = Nothing
        mDset = New ADODB.Recordset

        ' Inner joins to TRN_CURSO on company and course and to TRN_EVENTO on company, course and
        ' event, so a training row without a matching course or event is not returned.
        WSQL = "SELECT T.*,C.crsTituloCurso, E.eveDataInicio, E.eveDataTermino"
        WSQL = WSQL & " FROM CRL_TREINAMENTO T,TRN_CURSO C, TRN_EVENTO E"
        WSQL = WSQL & " WHERE T.CodEmpresa=C.crsCodEmpresa"
        WSQL = WSQL & " AND T.CodCurso=C.crsCodCurso "
        WSQL = WSQL & " AND T.CodEmpresa=E.eveCodEmpresa "
        WSQL = WSQL & " AND T.CodCurso=E.eveCodCurso "
        WSQL = WSQL & " AND T.CodEvento=E.eveCodEvento "
        WSQL = WSQL & " AND T.CodPessoa = %" & mCodPessoa


        ' Single-row mode adds the other three key filters: with CodEmpresa "A", CodEvento "E1"
        ' and CodCurso "C1" at most the one keyed row comes back. List mode instead returns every
        ' row of the person ordered by event and course.
        If Not mTotalSet Then
            WSQL = WSQL & " AND T.CodEmpresa =$[" & mCodEmpresa & "]"
            WSQL = WSQL & " AND T.CodEvento =$[" & mCodEvento & "]"
            WSQL = WSQL & " AND T.CodCurso =$[" & mCodCurso & "]"
        Else
            WSQL = WSQL & " ORDER BY T.CodEvento,T.CodCurso"
        End If


        With CR77Lib.oSQL

            ' Traduz a Sql
            If .CR_Traduz(WSQL, False) Then
                mDset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: MontaSet", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With
        ' With no rows, Retorno becomes 1 and the fields keep whatever values they held before.
        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If

        ' Loads the first row; sMoveDados sets Retorno to 0 when every column was read.
        Call sMoveDados()

        Exit Sub
TrataErro:
        ' The message includes the generated SQL so the failing statement can be seen.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet  " & CR77Lib.oSQL.CR_SQLGerado, 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Looks up the key in CRL_TREINAMENTO alone, without the joins MontaSet uses, so it finds a
    ''' row even when its course or event is missing. Returns True when found and records the
    ''' outcome for Salva.
    ''' </summary>
    Public Function BuscaChave() As Boolean

        On Error GoTo TrataErro

        Dim WSQL As String
        Dim Dset As ADODB.Recordset

        WSQL = ""

        ' Cleared first so that a failed or aborted lookup leaves Salva blocked.
        mBuscaChave = False

        BuscaChave = False

        If mCnx Is Nothing Then
            Call CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If

        If mTipoBanco = -1 Then
            Call CR77Lib.oErr.CR_ExibeErros(1020, "", 16, "Método: BuscaChave", 1)
            Exit Function
        End If


        WSQL = "SELECT * FROM CRL_TREINAMENTO"
        WSQL = WSQL & " WHERE "

        WSQL = WSQL & " CodPessoa = %" & mCodPessoa
        WSQL = WSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
        WSQL = WSQL & " AND CodEvento =$[" & mCodEvento & "]"
        WSQL = WSQL & " AND CodCurso =$[" & mCodCurso & "]"

        With CR77Lib.oSQL

            If .CR_Traduz(WSQL, False) Then
                Dset = mCnx.Execute(.CR_SQLGerado, , 0)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: BuscaChave", 0)
                ' Dset is still Nothing here, and mBuscaChave stays False.
                GoTo Saida
            End If
        End With


        If Dset.EOF Then
            mChaveExiste = False
            BuscaChave = False
        Else
            mChaveExiste = True
            BuscaChave = True
        End If

        ' Reached only after the query ran, whether or not a row was found.
        mBuscaChave = True

Saida:

        ' Shared exit for the normal path and for errors via Resume Saida, so the lookup recordset
        ' is closed in both cases.
        If Not Dset Is Nothing Then
            If Dset.State = ADODB.ObjectStateEnum.adStateOpen Then Dset.Close()
        End If
        Dset = Nothing

        Exit Function

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: BuscaChave", 0)
        mBuscaChave = False
        BuscaChave = False
        Resume Saida

    End Function

    ''' <summary>
    ''' pModo 1 asks for an insert and any other value for an update. A missing key with pModo 1
    ''' inserts and with any other value gives error 45; an existing key with pModo 1 gives error 15
    ''' and with any other value updates.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)

        On Error GoTo TrataErro

        Dim WSQL As String
        Dim wModo As Short

        WSQL = ""

        If Not mBuscaChave Then
            Call CR77Lib.oErr.CR_ExibeErros(1024, "", 16, "Método: Salva", 1)
            mRetorno = 2
            Exit Sub
        End If


        If mChaveExiste = False Then
            If pModo = 1 Then
                wModo = 1
            Else
                Call CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mRetorno = 2
                Exit Sub
            End If
        Else
            If pModo = 1 Then
                Call CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            Else
                wModo = 0
            End If
        End If

' Retry target: the error handler resumes here to rebuild and rerun the statement.
MontaSQL:
        If wModo = 1 Then

            WSQL = "INSERT INTO CRL_TREINAMENTO("

            WSQL = WSQL & "CodPessoa,"
            WSQL = WSQL & "CodEmpresa,"
            WSQL = WSQL & "CodEvento,"
            WSQL = WSQL & "CodCurso,"
            WSQL = WSQL & "Situacao,"
            WSQL = WSQL & "Conceito,"
            WSQL = WSQL & "EscalaConceito)"

            WSQL = WSQL & " VALUES ("

            WSQL = WSQL & "%" & mCodPessoa & ","
            WSQL = WSQL & "$[" & mCodEmpresa & "],"
            WSQL = WSQL & "$[" & mCodEvento & "],"
            WSQL = WSQL & "$[" & mCodCurso & "],"
            WSQL = WSQL & "%" & mSituacao & ","
            WSQL = WSQL & "$[" & mConceito & "],"
            WSQL = WSQL & "%" & mEscalaConceito & ")"

        Else

            ' Only Situacao, Conceito and EscalaConceito change; the four key columns select the
            ' row and cannot be altered through Salva.
            WSQL = "UPDATE CRL_TREINAMENTO SET "
            WSQL = WSQL & "Situacao=%" & mSituacao
            WSQL = WSQL & ",Conceito =$[" & mConceito
            WSQL = WSQL & "],EscalaConceito = %" & mEscalaConceito

            WSQL = WSQL & " WHERE "

            WSQL = WSQL & " CodPessoa = %" & mCodPessoa

            WSQL = WSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
            WSQL = WSQL & " AND CodEvento =$[" & mCodEvento & "]"
            WSQL = WSQL & " AND CodCurso =$[" & mCodCurso & "]"

        End If

        With CR77Lib.oSQL
            If .CR_Traduz(WSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Salva", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With


        ' Set once Execute returns without raising; the number of affected rows is not checked.
        mRetorno = 0

Saida:
        Exit Sub

TrataErro:
        ' When CR_ExibeErros returns 4 the statement is built and executed again from MontaSQL,
        ' which can repeat for as long as it keeps returning 4; any other answer ends with Retorno
        ' 2.
        If CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0) = 4 Then
            Resume MontaSQL
        End If
        mRetorno = 2
        Resume Saida

    End Sub

    ''' <summary>
    ''' Copies the current row of mDset into the fields, turning NULL numbers into 0 and NULL text
    ''' into "". It is shared by MontaSet and LeProximo, and it sets Retorno to 1 when there is no
    ''' current row.
    ''' </summary>
    Private Sub sMoveDados()

        On Error GoTo TrataErro

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        If mDset.EOF Then
            mRetorno = 1
            Exit Sub
        End If


        If IsDBNull(mDset("CodPessoa").Value) Then
            mCodPessoa = 0
        Else
            mCodPessoa = mDset("CodPessoa").Value
        End If


        If IsDBNull(mDset("CodEmpresa").Value) Then
            mCodEmpresa = ""
        Else
            mCodEmpresa = mDset("CodEmpresa").Value
        End If

        If IsDBNull(mDset("CodEvento").Value) Then
            mCodEvento = ""
        Else
            mCodEvento = mDset("CodEvento").Value
        End If

        If IsDBNull(mDset("CodCurso").Value) Then
            mCodCurso = ""
        Else
            mCodCurso = mDset("CodCurso").Value
        End If

        If IsDBNull(mDset("Conceito").Value) Then
            mConceito = ""
        Else
            mConceito = mDset("Conceito").Value
        End If

        If IsDBNull(mDset("EscalaConceito").Value) Then
            mEscalaConceito = 0
        Else
            mEscalaConceito = mDset("EscalaConceito").Value
        End If

        ' Concatenating "0" before the value makes the conversion to Short work for NULL as well:
        ' 3 gives "03", which becomes 3, and NULL leaves just "0".
        mSituacao = (0) & mDset("Situacao").Value

        ' The joined columns are read the same way in both modes, since MontaSet always selects
        ' them.
        mTituloCurso = "" & mDset("crsTituloCurso").Value

        meveDataInicio = "" & mDset("eveDataInicio").Value

        meveDataTermino = "" & mDset("eveDataTermino").Value

        ' Reached only when every column was copied; an error part way leaves some fields from the
        ' new row and Retorno 2.
        mRetorno = 0

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
        mRetorno = 2

    End Sub

    ''' <summary>
    ''' Deletes the row with the current four-part key without needing BuscaChave. A key that
    ''' matches nothing still ends with Retorno 0, and a missing connection fails in Execute and
    ''' ends with Retorno 2.
    ''' </summary>
    Public Sub Exclui()

        On Error GoTo TrataErro

        Dim WSQL As String

        WSQL = "DELETE FROM CRL_TREINAMENTO"
        WSQL = WSQL & " WHERE "

        WSQL = WSQL & " CodPessoa = %" & mCodPessoa
        WSQL = WSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
        WSQL = WSQL & " AND CodEvento =$[" & mCodEvento & "]"
        WSQL = WSQL & " AND CodCurso =$[" & mCodCurso & "]"

        With CR77Lib.oSQL
            If .CR_Traduz(WSQL, False) Then
                mCnx.Execute(.CR_SQLGerado)
            Else
                Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: Exclui", 0)
                mRetorno = 2
                Exit Sub
            End If
        End With

        mRetorno = 0

        Exit Sub

TrataErro:
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
        mRetorno = 2

    End Sub

    Public Sub LeProximo()

        ' Errors from MoveNext are ignored here; only sMoveDados reports through its own handler.
        On Error Resume Next
        '--------------------------------------------------------------------------------------------------------------
        ' Verifica se o set foi inicializado
        '--------------------------------------------------------------------------------------------------------------

        If mDset Is Nothing Then
            mRetorno = 1
            Exit Sub
        End If

        ' Past the last row Retorno becomes 1 and the fields keep the values of the last row read.
        mDset.MoveNext()
        If mDset.EOF Then
            mRetorno = 1
        Else
            Call sMoveDados()
        End If


        Exit Sub

    End Sub
	Private Sub Class_Initialize_VB6()
	End Sub
	Public Sub New()
		MyBase.New()

		mChaveExiste = False
        mBuscaChave = False

        mCnx = Nothing
        mDset = Nothing


		' The -1 value marks BDClasse as not yet set; MontaSet and BuscaChave check for it.
		mTipoBanco = - 1

		mCodEmpresa = ""
		mCodEvento = ""
		mCodCurso = ""
		mConceito = ""

		mTituloCurso = ""

		Class_Initialize_VB6()
	End Sub
	Private Sub Class_Terminate_VB6()

        On Error Resume Next
        mDset = Nothing

    End Sub
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is ignored; Dispose and Finalize both only drop the mDset reference, and
    ''' neither closes the recordset or the connection.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class

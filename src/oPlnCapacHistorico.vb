' Reads and writes rows of the TRN_PLANOCAP_HISTORICO table through an ADODB connection that the
' caller supplies, and keeps one row's columns in private fields exposed as properties. The caller
' sets BD and TipoBanco and fills the key properties. It can then call MontaSet to open a
' recordset and load its first row, and LeProximo to step through it. Or it can call BuscaChave
' and then Salva to insert or update, or call Exclui to delete. Results go into Retorno: 0 ok, 1
' no row or end of set, 2 error, 15 insert of an existing key, 45 update of a missing key.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Friend Class oPlnCapacHistorico
    Implements System.IDisposable

	'=========================================================================
	' Modulo........: Treinamento
	' Objetivo......: Metodos da Tabela de Historico do Plano de Capacitacao
	'=========================================================================

	'Flag/Condicao de controle

    Dim mvarChaveExiste As Boolean = False
    ''' <summary>
    ''' Becomes True when BuscaChave finishes its query and False only when BuscaChave fails, so
    ''' Salva trusts mvarChaveExiste from the last lookup even if the key properties changed since.
    ''' </summary>
    Dim mvarBuscaChave As Boolean = False

	'Conexao e Recordset

    Dim mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' The recordset opened by MontaSet and advanced by LeProximo; it is closed before each reopen
    ''' and on Dispose.
    ''' </summary>
    Dim mvarDset As ADODB.Recordset = Nothing

	'Retorno

    Dim mvarRetorno As Short

	'Campos/Propriedades/Atributos
	'Propriedades com os mesmos nomes dos Campos 
	'Atributos para cada propriedade 

    Dim mvarTotalSet As Boolean
    Dim mvarOrdemSet As Short
    ''' <summary>
    ''' -1 means not set; MontaSet and BuscaChave stop on it, and the value is passed to the CR77Lib
    ''' date formatters to build date literals.
    ''' </summary>
    Dim mvarTipoBanco As Short = -1

    Dim mpchCodEmpresa As String = ""
    Dim mpchCodPlanoCapacitacao As String = ""
    ''' <summary>
    ''' Version and revision are put into SQL as bare numbers, without quotes.
    ''' </summary>
    Dim mpchVersao As Short
    Dim mpchRevisao As Short
    ''' <summary>
    ''' Kept as text and turned into a SQL date literal by CR77Lib using TipoBanco; when blank, an
    ''' INSERT writes NULL.
    ''' </summary>
    Dim mpchDataAlteracao As String = ""
    Dim mpchHoraAlteracao As String = ""
    Dim mpchHistorico As String = ""

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mpchCodEmpresa
        End Get
        Set(ByVal Value As String)
            mpchCodEmpresa = Value
        End Set
    End Property
    Public Property CodPlanoCapacitacao() As String
        Get
            CodPlanoCapacitacao = mpchCodPlanoCapacitacao
        End Get
        Set(ByVal Value As String)
            mpchCodPlanoCapacitacao = Value
        End Set
    End Property
    Public Property Versao() As Short
        Get
            Versao = mpchVersao
        End Get
        Set(ByVal Value As Short)
            mpchVersao = Value
        End Set
    End Property
    Public Property Revisao() As Short
        Get
            Revisao = mpchRevisao
        End Get
        Set(ByVal Value As Short)
            mpchRevisao = Value
        End Set
    End Property
    Public Property DataAlteracao() As String
        Get
            DataAlteracao = mpchDataAlteracao
        End Get
        Set(ByVal Value As String)
            mpchDataAlteracao = Value
        End Set
    End Property
    Public Property HoraAlteracao() As String
        Get
            HoraAlteracao = mpchHoraAlteracao
        End Get
        Set(ByVal Value As String)
            mpchHoraAlteracao = Value
        End Set
    End Property
    Public Property Historico() As String
        Get
            Historico = mpchHistorico
        End Get
        Set(ByVal Value As String)
            mpchHistorico = Value
        End Set
    End Property

	'Propriedades Read-Only 

    Public ReadOnly Property Retorno() As Short
        Get
            ' Set by every data method; check it after each call, because MontaSet, Salva and
            ' Exclui return nothing else.
            Retorno = mvarRetorno
        End Get
    End Property

	'Property T - atribuicao
	Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection also switches TotalSet on, so TotalSet = False must be set
			' after BD for MontaSet to look up one exact row.
			mvarTotalSet = True
		End Set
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
	''' Opens mvarDset on the history rows for the current key and copies the first row into the
	''' properties; it needs BD and TipoBanco set first.
	''' </summary>
	Public Sub MontaSet()
		Dim str_Renamed As String = ""

		'Verificacao da Conexao, registro existente etc

		If mvarCn Is Nothing Then
			VBLibrary.VB6Methods.MsgBox6("oPCHistorico:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		ElseIf mvarTipoBanco = - 1 Then 
			VBLibrary.VB6Methods.MsgBox6("oPCHistorico:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		' From here on, errors go to L0; the checks above report through a message box instead.
		On Error GoTo L0

		' Closing the previous set lets MontaSet be called repeatedly without leaving recordsets
		' open.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
			mvarDset = Nothing
		End If

		'Monta o Set com base nos 
		'campos chave, se Todos os
		'Campos estiverem preenchidos,
		'se nao faz uma query apenas

		str_Renamed = "SELECT * FROM TRN_PLANOCAP_HISTORICO"

		'Monta o WHERE do SELECT com base
		'nas colunas chave existentes

		str_Renamed = str_Renamed & " WHERE "
		str_Renamed = str_Renamed & " pchCodEmpresa =" & "'" & fSqlTexto(mpchCodEmpresa) & "'"
		str_Renamed = str_Renamed & " AND pchCodPlanoCapacitacao =" & "'" & fSqlTexto(mpchCodPlanoCapacitacao) & "'"
		str_Renamed = str_Renamed & " AND pchVersao=" & mpchVersao
		str_Renamed = str_Renamed & " AND pchRevisao=" & mpchRevisao

		' With TotalSet True the query filters on company, plan, version and revision, newest date
		' and hour first, so the loaded row is the latest change; with False it also matches date
		' and hour, giving at most one row.
		If Not mvarTotalSet Then
			str_Renamed = str_Renamed & " AND pchDataAlteracao = " & CR77Lib.oLib.CR_FormatData(mpchDataAlteracao, mvarTipoBanco)
			str_Renamed = str_Renamed & " AND pchHoraAlteracao=" & "'" & fSqlTexto(mpchHoraAlteracao) & "'"
		Else
			str_Renamed = str_Renamed & " ORDER BY pchDataAlteracao DESC, pchHoraAlteracao DESC"
		End If

		'Criar o Set
		'UPGRADE_WARNING: Execute tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
              mvarDset = mvarCn.Execute(str_Renamed, , 0)

		' On no match the properties keep the caller's values.
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			' Loading the row overwrites the key properties with the stored values, including date
			' and hour.
			sMoveDados()
		End If
		Exit Sub

L0: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2

        Exit Sub
    End Sub

	''' <summary>
	''' Checks whether a row exists for all six key columns and records the answer for Salva. If
	''' TipoBanco is unset it returns False and leaves both flags unchanged.
	''' </summary>
	Public Function BuscaChave() As Boolean 'assume PK completa
		Dim str_Renamed As String = ""

		If mvarTipoBanco = - 1 Then 
			VBLibrary.VB6Methods.MsgBox6("oPCHistorico:Tipo do Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: BuscaChave")
			Exit Function
		End If
        On Error GoTo L1

		Dim rs_Renamed As ADODB.Recordset
		'Criacao de SELECT para BuscaChave

		str_Renamed = "SELECT * FROM TRN_PLANOCAP_HISTORICO"

		str_Renamed = str_Renamed & " WHERE "
		str_Renamed = str_Renamed & " pchCodEmpresa =" & "'" & fSqlTexto(mpchCodEmpresa) & "'"
		str_Renamed = str_Renamed & " AND pchCodPlanoCapacitacao =" & "'" & fSqlTexto(mpchCodPlanoCapacitacao) & "'"
		str_Renamed = str_Renamed & " AND pchVersao=" & mpchVersao
		str_Renamed = str_Renamed & " AND pchRevisao=" & mpchRevisao
		str_Renamed = str_Renamed & " AND pchDataAlteracao = " & CR77Lib.oLib.CR_FormatData(mpchDataAlteracao, mvarTipoBanco)
		str_Renamed = str_Renamed & " AND pchHoraAlteracao=" & "'" & fSqlTexto(mpchHoraAlteracao) & "'"

		'UPGRADE_WARNING: Execute tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		rs_Renamed = mvarCn.Execute(str_Renamed, , 0)

		If rs_Renamed.EOF Then
			mvarChaveExiste = False
			BuscaChave = False
		Else
			mvarChaveExiste = True
			BuscaChave = True
		End If

		' Reached only when the query ran, which is what lets Salva proceed.
		mvarBuscaChave = True

' Reached both after success and through Resume from L1, so the local recordset is closed either
' way; it stays Nothing if the error came before Execute.
L0: 
		If Not (rs_Renamed Is Nothing) Then
			rs_Renamed.Close()
		End If
		rs_Renamed = Nothing
		Exit Function
L1: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaChave")
		mvarBuscaChave = False
		BuscaChave = False
		Resume L0
	End Function

	''' <summary>
	''' pModo 1 asks for an insert; any other value asks for an update of pchHistorico. BuscaChave
	''' must run first for the same key.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		Dim str_Renamed As String = ""

		If Not mvarBuscaChave Then
			VBLibrary.VB6Methods.MsgBox6("oPCHistorico:Método BuscaChave não executado!", MsgBoxStyle.Critical, "Método: Salva")
			mvarRetorno = 2
			Exit Sub
        End If
        On Error GoTo L2

		'Definição de Modo = 1 se inclusão / 0 se Alteração

		Dim iModo As Short
		' Cases: no row and pModo 1 gives INSERT; no row and any other pModo gives 45; row exists
		' and pModo 1 gives 15; row exists and any other pModo gives UPDATE.
		If Not mvarChaveExiste Then
			If pModo = 1 Then
				iModo = 1
			Else
				mvarRetorno = 45 'erro de alteração de registro não existente
				Exit Sub
			End If
		Else
			If pModo = 1 Then
				'Erro = já existe e tentou inclusão -> ignorar pois pode ser replicação
				mvarRetorno = 15
				Exit Sub
			Else
				iModo = 0
			End If
		End If

		If iModo = 1 Then 'Inclusao -> INSERT
			str_Renamed = "INSERT INTO TRN_PLANOCAP_HISTORICO("
			str_Renamed = str_Renamed & "pchCodEmpresa,"
			str_Renamed = str_Renamed & "pchCodPlanoCapacitacao,"
			str_Renamed = str_Renamed & "pchVersao,"
			str_Renamed = str_Renamed & "pchRevisao,"
			str_Renamed = str_Renamed & "pchDataAlteracao,"
			str_Renamed = str_Renamed & "pchHoraAlteracao,"
			str_Renamed = str_Renamed & "pchHistorico)"
			str_Renamed = str_Renamed & " VALUES ("
			str_Renamed = str_Renamed & "'" & fSqlTexto(mpchCodEmpresa) & "',"
			str_Renamed = str_Renamed & "'" & fSqlTexto(mpchCodPlanoCapacitacao) & "',"
			str_Renamed = str_Renamed & mpchVersao & ","
			str_Renamed = str_Renamed & mpchRevisao & ","

			' A date that is empty or only spaces is written as NULL rather than formatted.
			If VB.Trim(mpchDataAlteracao) = "" Then
				str_Renamed = str_Renamed & "NULL" & ","
			Else
				str_Renamed = str_Renamed & CR77Lib.oLib.CR_FormatDataEdit(mpchDataAlteracao, mvarTipoBanco, "") & ","
			End If
			str_Renamed = str_Renamed & "'" & fSqlTexto(mpchHoraAlteracao) & "',"
			' The history text is escaped with CR_fCheckTexto, not fSqlTexto, unlike the key
			' columns.
			str_Renamed = str_Renamed & "'" & CR77Lib.oLib.CR_fCheckTexto(mpchHistorico) & "')"
		Else 'Alteracao -> UPDATE
			str_Renamed = "UPDATE TRN_PLANOCAP_HISTORICO SET "
			' Only the history text changes; the key columns just locate the row.
			str_Renamed = str_Renamed & "pchHistorico =" & "'" & CR77Lib.oLib.CR_fCheckTexto(mpchHistorico) & "'"

			str_Renamed = str_Renamed & " WHERE "
			str_Renamed = str_Renamed & " pchCodEmpresa =" & "'" & fSqlTexto(mpchCodEmpresa) & "'"
			str_Renamed = str_Renamed & " AND pchCodPlanoCapacitacao =" & "'" & fSqlTexto(mpchCodPlanoCapacitacao) & "'"
			str_Renamed = str_Renamed & " AND pchVersao=" & mpchVersao
			str_Renamed = str_Renamed & " AND pchRevisao=" & mpchRevisao
			str_Renamed = str_Renamed & " AND pchDataAlteracao = " & CR77Lib.oLib.CR_FormatData(mpchDataAlteracao, mvarTipoBanco)
			str_Renamed = str_Renamed & " AND pchHoraAlteracao=" & "'" & fSqlTexto(mpchHoraAlteracao) & "'"
		End If

		'Atualizacao

		'UPGRADE_WARNING: Execute tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		mvarCn.Execute(str_Renamed, , -1)

		' Set once Execute returns without error; the number of affected rows is not checked.
		mvarRetorno = 0
L1: 
		Exit Sub
L2: 
		' Errors are reported through CR_TrataErros, Retorno becomes 2, and Resume clears the
		' error before exiting.
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume L1
	End Sub

	''' <summary>
	''' Copies the current mvarDset row into the fields, turning NULL text columns into "" and NULL
	''' numbers into 0; it is shared by MontaSet and LeProximo.
	''' </summary>
	Private Sub sMoveDados()
		On Error GoTo L0
		'Tratamento de erro e retorno

		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If

		'Atribuicao

		If IsDbNull(mvarDset.Fields("pchCodEmpresa").Value) Then
			mpchCodEmpresa = ""
		Else
			mpchCodEmpresa = mvarDset.Fields("pchCodEmpresa").Value
		End If

		If IsDbNull(mvarDset.Fields("pchCodPlanoCapacitacao").Value) Then
			mpchCodPlanoCapacitacao = ""
		Else
			mpchCodPlanoCapacitacao = mvarDset.Fields("pchCodPlanoCapacitacao").Value
		End If

		If IsDbNull(mvarDset.Fields("pchVersao").Value) Then
			mpchVersao = 0
		Else
			' Under Option Strict Off the column value is converted to Short implicitly; a value
			' out of range raises an error, which ends at L0 with Retorno 2.
			mpchVersao = mvarDset.Fields("pchVersao").Value
		End If

		If IsDbNull(mvarDset.Fields("pchRevisao").Value) Then
			mpchRevisao = 0
		Else
			mpchRevisao = mvarDset.Fields("pchRevisao").Value
		End If

		If IsDbNull(mvarDset.Fields("pchDataAlteracao").Value) Then
			mpchDataAlteracao = ""
		Else
			' The date column becomes text by implicit conversion, and that text is what later
			' queries pass back to CR_FormatData.
			mpchDataAlteracao = mvarDset.Fields("pchDataAlteracao").Value
		End If

		If IsDbNull(mvarDset.Fields("pchHoraAlteracao").Value) Then
			mpchHoraAlteracao = ""
		Else
			mpchHoraAlteracao = mvarDset.Fields("pchHoraAlteracao").Value
		End If

		' Concatenating with "" turns DBNull into an empty string without an IsDbNull test.
		mpchHistorico = "" & mvarDset.Fields("pchHistorico").Value

		'Retorno

		mvarRetorno = 0
		Exit Sub
L0: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2

    End Sub

	'Duplica as aspas simples dos valores de texto usados no SQL
	Private Function fSqlTexto(ByVal pTexto As String) As String
		' Example: a'b becomes a''b, so the quote stays inside the SQL literal.
		fSqlTexto = Replace(pTexto, "'", "''")
	End Function

	''' <summary>
	''' Deletes the row matching all six key columns without checking BD or TipoBanco; a missing
	''' connection raises an error, handled at L0 with Retorno 2, and a key with no rows still
	''' returns 0.
	''' </summary>
	Public Sub Exclui()
		Dim str_Renamed As String = ""

		On Error GoTo L0
		str_Renamed = "DELETE FROM TRN_PLANOCAP_HISTORICO"
		str_Renamed = str_Renamed & " WHERE "
		str_Renamed = str_Renamed & " pchCodEmpresa =" & "'" & fSqlTexto(mpchCodEmpresa) & "'"
		str_Renamed = str_Renamed & " AND pchCodPlanoCapacitacao =" & "'" & fSqlTexto(mpchCodPlanoCapacitacao) & "'"
		str_Renamed = str_Renamed & " AND pchVersao=" & mpchVersao
		str_Renamed = str_Renamed & " AND pchRevisao=" & mpchRevisao
		str_Renamed = str_Renamed & " AND pchDataAlteracao = " & CR77Lib.oLib.CR_FormatData(mpchDataAlteracao, mvarTipoBanco)
		str_Renamed = str_Renamed & " AND pchHoraAlteracao=" & "'" & fSqlTexto(mpchHoraAlteracao) & "'"

		'UPGRADE_WARNING: Execute tem um novo comportamento. Clique aqui para obter mais informações: 'ms-help://MS.VSCC.2003/commoner/redir/redirect.htm?keyword="9B7D5ADD-D8FE-4819-A36C-6DEDAF088CC7"'
		mvarCn.Execute(str_Renamed, , -1)
		mvarRetorno = 0
		Exit Sub
L0: 
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
	End Sub

	Public Sub LeProximo()
        ' Because errors are skipped here, this method reports no error code of its own; Retorno
        ' comes only from the checks below or from sMoveDados.
        On Error Resume Next
        'no caso do CRBase ficar travado em EOF, comentar a linha acima
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		' Moves one row forward, then either marks end of set with 1 or loads the row, where
		' sMoveDados sets 0 or 2.
		mvarDset.MoveNext()
		If mvarDset.EOF Then
			mvarRetorno = 1
		Else
			sMoveDados()
		End If

    End Sub

    Private Sub Class_Initialize_VB6()

	End Sub

    ''' <summary>
    ''' Closes the recordset opened by MontaSet and ignores errors such as an already closed set;
    ''' the BD connection is left open for its owner.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing

    End Sub

    Public Sub New()
        Class_Initialize_VB6()
    End Sub

    Public Overloads Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        System.GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' Runs the same cleanup whether disposing is True or False.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        '   Se o parâmetro for True, você poderia liberar outros objetos gerenciados aqui.
        'True: libera
        Class_Terminate_VB6()
    End Sub

End Class

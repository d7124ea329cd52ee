' Maps one row of the TRN_FORNECEDOR table, keyed by frnCodEmpresa and frnCodPrestador, onto
' string properties plus the Short Habilitado. It reads, inserts, updates or deletes that row
' through an ADO connection the caller supplies. A caller assigns BD and fills the key properties.
' It then calls MontaSet to load the first match and LeProximo to step through the rest, or calls
' Salva or Exclui to write. Each public operation reports its outcome through Retorno, and the
' open recordset stays in a field shared by MontaSet, LeProximo and sMoveDados until it is
' replaced or the object is disposed.
Option Strict Off
Option Explicit On

Imports VBLibrary.VB6Methods

Friend Class o77TRNFornecedor
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection
	''' <summary>
	''' MontaSet opens this recordset and LeProximo advances it. sMoveDados copies its current row
	''' into the fields, so the set must be on a row and not at EOF when that runs.
	''' </summary>
	Private mvarDset As ADODB.Recordset
	''' <summary>
	''' Status of the last operation: 0 success, 1 no row found or end of set reached, 2 handled
	''' error, 45 key conflict in Salva when mCustomID is CST0021.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' Chooses MontaSet's query. True lists every provider of the company, ordered by
	''' frnCodPrestador; False looks up the single company/provider key.
	''' </summary>
	Private mvarTotalSet As Boolean
	Private mvarTipoBanco As Short
    ''' <summary>
    ''' Compared only in Salva; the value "CST0021" replaces the conflict messages with Retorno 45.
    ''' </summary>
    Private mCustomID As String = ""
	
	Private mfrnCodEmpresa As String = ""
	Private mfrnCodPrestador As String = ""
	Private mfrnRazaoSocial As String = ""
	Private mfrnCGCCompleto As String = ""
	Private mfrnInscrEstadual As String = ""
	Private mfrnInscrMunicipal As String = ""
	Private mfrnEndRua As String = ""
	Private mfrnEndNumero As String = ""
	Private mfrnEndComplem As String = ""
	Private mfrnEndBairro As String = ""
	Private mfrnEndCidade As String = ""
	Private mfrnEndEstado As String = ""
	Private mfrnEndCEP As String = ""
	Private mfrnTelefone As String = ""
	Private mfrnFax As String = ""
	Private mfrnHabilitado As Short
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mfrnCodEmpresa
		End Get
		Set(ByVal Value As String)
			mfrnCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodPrestador() As String
		Get
			CodPrestador = mfrnCodPrestador
		End Get
		Set(ByVal Value As String)
			mfrnCodPrestador = Value
		End Set
	End Property
	
	Public Property RazaoSocial() As String
		Get
			RazaoSocial = mfrnRazaoSocial
		End Get
		Set(ByVal Value As String)
			mfrnRazaoSocial = Value
		End Set
	End Property
	
	Public Property CGCCompleto() As String
		Get
			CGCCompleto = mfrnCGCCompleto
		End Get
		Set(ByVal Value As String)
			mfrnCGCCompleto = Value
		End Set
	End Property
	
	Public Property InscrEstadual() As String
		Get
			InscrEstadual = mfrnInscrEstadual
		End Get
		Set(ByVal Value As String)
			mfrnInscrEstadual = Value
		End Set
	End Property
	
	Public Property InscrMunicipal() As String
		Get
			InscrMunicipal = mfrnInscrMunicipal
		End Get
		Set(ByVal Value As String)
			mfrnInscrMunicipal = Value
		End Set
	End Property
	
	Public Property EndRua() As String
		Get
			EndRua = mfrnEndRua
		End Get
		Set(ByVal Value As String)
			mfrnEndRua = Value
		End Set
	End Property
	
	Public Property EndNumero() As String
		Get
			EndNumero = mfrnEndNumero
		End Get
		Set(ByVal Value As String)
			mfrnEndNumero = Value
		End Set
	End Property
	
	Public Property EndComplem() As String
		Get
			EndComplem = mfrnEndComplem
		End Get
		Set(ByVal Value As String)
			mfrnEndComplem = Value
		End Set
	End Property
	
	Public Property EndBairro() As String
		Get
			EndBairro = mfrnEndBairro
		End Get
		Set(ByVal Value As String)
			mfrnEndBairro = Value
		End Set
	End Property
	
	Public Property EndCidade() As String
		Get
			EndCidade = mfrnEndCidade
		End Get
		Set(ByVal Value As String)
			mfrnEndCidade = Value
		End Set
	End Property
	
	Public Property EndEstado() As String
		Get
			EndEstado = mfrnEndEstado
		End Get
		Set(ByVal Value As String)
			mfrnEndEstado = Value
		End Set
	End Property
	
	Public Property EndCEP() As String
		Get
			EndCEP = mfrnEndCEP
		End Get
		Set(ByVal Value As String)
			mfrnEndCEP = Value
		End Set
	End Property
	
	Public Property Telefone() As String
		Get
			Telefone = mfrnTelefone
		End Get
		Set(ByVal Value As String)
			mfrnTelefone = Value
		End Set
	End Property
	
	Public Property Fax() As String
		Get
			Fax = mfrnFax
		End Get
		Set(ByVal Value As String)
			mfrnFax = Value
		End Set
	End Property
	
	Public Property Habilitado() As Short
		Get
			Habilitado = mfrnHabilitado
		End Get
		Set(ByVal Value As Short)
			mfrnHabilitado = Value
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal Value As ADODB.Connection)
			mvarCn = Value
			' Assigning a connection switches MontaSet back to listing all providers of the
			' company, so a single-key lookup needs TotalSet = False after BD is set.
			mvarTotalSet = True
		End Set
	End Property
	
	''' <summary>
	''' Keeps its value until the next operation changes it, so read it right after the call it
	''' reports on.
	''' </summary>
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	''' <summary>
	''' Has effect only if assigned after BD, because assigning BD sets it back to True.
	''' </summary>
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
	
	Public WriteOnly Property CustomID() As String
		Set(ByVal Value As String)
		mCustomID = Value
		End Set
	End Property
	
	Public Sub Exclui()
		'----------------------------------------------------------------
		'| Exclui um registro baseado na sua chave primária
		'----------------------------------------------------------------
		
		Dim mSQL As String
		
		On Error GoTo L0
		
		' Deletes by both key fields. Single quotes are doubled inside each literal, so a code O'X
		' is sent as 'O''X'.
		mSQL = "DELETE FROM TRN_FORNECEDOR"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & "frnCodEmpresa = '" & Replace(mfrnCodEmpresa, "'", "''") & "'"
		mSQL = mSQL & " AND "
		mSQL = mSQL & "frnCodPrestador = '" & Replace(mfrnCodPrestador, "'", "''") & "'"
		
		' No row count is checked, so Retorno becomes 0 whenever the statement runs without error,
		' even if no row matched.
		mvarCn.Execute(mSQL)
		
		mvarRetorno = 0
		
		Exit Sub
L0: 
		' Any failure ends here with Retorno 2, including a call made before BD was assigned.
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	Public Sub LeProximo()
		'--------------------------------------------------------------
		'| Lê o próximo registro de acordo com o recordset
		'| aberto anteriormente.
		'--------------------------------------------------------------
		
		On Error Resume Next
		
		' Needs MontaSet first. Without an open set, or once MoveNext passes the last row, Retorno
		' is 1 and the properties keep the values of the last row read.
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
	
	Public Sub MontaSet()
		'-------------------------------------------------------------
		'| Monta o Recordset de acordo com os atributos preenchidos
		'-------------------------------------------------------------
		
		Dim mSQL As String
		
		On Error GoTo L0
		
		mSQL = ""
		
		' Gera o SQL de seleção
		If mvarCn Is Nothing Then
			' A missing connection is reported by message box and Retorno 2 before any recordset
			' is touched.
			MsgBox6("oFornecedor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		' Closes a set left by an earlier MontaSet so the field can take the new one.
		If Not mvarDset Is Nothing Then mvarDset.Close()
		
		mSQL = "SELECT *"
		mSQL = mSQL & " FROM "
		mSQL = mSQL & "TRN_FORNECEDOR"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & "frnCodEmpresa = '" & Replace(mfrnCodEmpresa, "'", "''") & "'"
		' Example: with CodEmpresa 01 and TotalSet True, the query ends WHERE frnCodEmpresa = '01'
		' ORDER BY TRN_FORNECEDOR.frnCodPrestador. With TotalSet False, the ORDER BY is replaced
		' by an AND on the current CodPrestador.
		If mvarTotalSet Then
			mSQL = mSQL & " ORDER BY "
			mSQL = mSQL & "TRN_FORNECEDOR.frnCodPrestador"
		Else
			mSQL = mSQL & " AND "
			mSQL = mSQL & "TRN_FORNECEDOR.frnCodPrestador = '" & Replace(mfrnCodPrestador, "'", "''") & "'"
		End If
		
		'+------------------+
		'| Abertura do Set  |
		'+------------------+
		mvarDset = mvarCn.Execute(mSQL,  , 0)
		
		' An empty result sets Retorno 1 and leaves every property, including the key values used
		' for the query, as it was.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Loads only the first row; LeProximo loads the later rows one at a time.
		Call sMoveDados()
		
		Exit Sub
L0: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
	End Sub
	
	Public Sub Salva(ByVal pModo As Short)
		'----------------------------------------------------------------
		'| Salva as alterações de um registro novo ou existente.
		'| PARÂMETROS: pModo=1 (inclusão) ou 0 (Alteração/Default)
		'----------------------------------------------------------------
		
		Dim mSQL As String
		Dim mDSet As ADODB.Recordset
		Dim mModo As Short
		
		On Error GoTo L3
		
		'+-------------------------------------------------------+
		'   Se inclusão, verifica se já não existe um de mesma
		'   chave.
		'+-------------------------------------------------------+
		mSQL = "SELECT *"
		mSQL = mSQL & " FROM "
		mSQL = mSQL & "TRN_FORNECEDOR"
		mSQL = mSQL & " WHERE "
		mSQL = mSQL & "frnCodEmpresa = '" & Replace(mfrnCodEmpresa, "'", "''") & "'"
		mSQL = mSQL & " AND "
		mSQL = mSQL & "frnCodPrestador = '" & Replace(mfrnCodPrestador, "'", "''") & "'"
		
		' Looks up the current key to pick the statement. No row with pModo 1 means insert, and an
		' existing row with any other pModo means update.
		mDSet = mvarCn.Execute(mSQL,  , 0)
		
		' The two mismatches write nothing. Updating a missing key shows message 45 and inserting
		' an existing key shows message 15, each with Retorno 2. When mCustomID is CST0021, no
		' message is shown and both return 45.
		If mDSet.EOF Then
			If pModo = 1 Then
				mModo = 1
			Else
				Select Case mCustomID
					Case "CST0021"
						mvarRetorno = 45
					Case Else
						Call CR77Lib.oErr.CR_Msg(45, 16, "Método: Salva")
						mvarRetorno = 2
				End Select
				' Jumps to L2 instead of exiting, so the lookup recordset is still closed.
				GoTo L2
			End If
		Else
			If pModo <> 1 Then
				mModo = 0
			Else
				Select Case mCustomID
					Case "CST0021"
						mvarRetorno = 45
					Case Else
						Call CR77Lib.oErr.CR_Msg(15, 16, "Método: Salva")
						mvarRetorno = 2
				End Select
				GoTo L2
			End If
		End If
		
		' The insert lists all sixteen columns in the same order as the values. The key, number,
		' complement, state and CEP have quotes doubled by Replace, and the other text goes
		' through CR77Lib.oLib.CR_fCheckTexto.
		If mModo = 1 Then 'INCLUSÃO
			mSQL = "INSERT INTO TRN_FORNECEDOR"
			mSQL = mSQL & "("
			mSQL = mSQL & "frnCodEmpresa,"
			mSQL = mSQL & "frnCodPrestador,"
			mSQL = mSQL & "frnRazaoSocial,"
			mSQL = mSQL & "frnCGCCompleto,"
			mSQL = mSQL & "frnInscrEstadual,"
			mSQL = mSQL & "frnInscrMunicipal,"
			mSQL = mSQL & "frnEndRua,"
			mSQL = mSQL & "frnEndNumero,"
			mSQL = mSQL & "frnEndComplem,"
			mSQL = mSQL & "frnEndBairro,"
			mSQL = mSQL & "frnEndCidade,"
			mSQL = mSQL & "frnEndEstado,"
			mSQL = mSQL & "frnEndCEP,"
			mSQL = mSQL & "frnTelefone,"
			mSQL = mSQL & "frnFax,"
			mSQL = mSQL & "frnHabilitado"
			mSQL = mSQL & ") VALUES ("
			mSQL = mSQL & "'" & Replace(mfrnCodEmpresa, "'", "''") & "',"
			mSQL = mSQL & "'" & Replace(mfrnCodPrestador, "'", "''") & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnRazaoSocial) & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnCGCCompleto) & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnInscrEstadual) & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnInscrMunicipal) & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnEndRua) & "',"
			mSQL = mSQL & "'" & Replace(mfrnEndNumero, "'", "''") & "',"
			mSQL = mSQL & "'" & Replace(mfrnEndComplem, "'", "''") & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnEndBairro) & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnEndCidade) & "',"
			mSQL = mSQL & "'" & Replace(mfrnEndEstado, "'", "''") & "',"
			mSQL = mSQL & "'" & Replace(mfrnEndCEP, "'", "''") & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnTelefone) & "',"
			mSQL = mSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mfrnFax) & "',"
			' Habilitado is appended without quotes as a number, so a value of 1 ends the list
			' with ,1).
			mSQL = mSQL & mfrnHabilitado
			mSQL = mSQL & ")"
		Else 'Modo ALTERAÇÃO
			' Rewrites every non-key column of the matched row. The key columns appear only in
			' WHERE, so Salva cannot change a key.
			mSQL = "UPDATE TRN_FORNECEDOR SET "
			mSQL = mSQL & "frnRazaoSocial = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnRazaoSocial) & "',"
			mSQL = mSQL & "frnCGCCompleto = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnCGCCompleto) & "',"
			mSQL = mSQL & "frnInscrEstadual = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnInscrEstadual) & "',"
			mSQL = mSQL & "frnInscrMunicipal = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnInscrMunicipal) & "',"
			mSQL = mSQL & "frnEndRua = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnEndRua) & "',"
			mSQL = mSQL & "frnEndNumero = '" & Replace(mfrnEndNumero, "'", "''") & "',"
			mSQL = mSQL & "frnEndComplem = '" & Replace(mfrnEndComplem, "'", "''") & "',"
			mSQL = mSQL & "frnEndBairro = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnEndBairro) & "',"
			mSQL = mSQL & "frnEndCidade = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnEndCidade) & "',"
			mSQL = mSQL & "frnEndEstado = '" & Replace(mfrnEndEstado, "'", "''") & "',"
			mSQL = mSQL & "frnEndCEP = '" & Replace(mfrnEndCEP, "'", "''") & "',"
			mSQL = mSQL & "frnTelefone = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnTelefone) & "',"
			mSQL = mSQL & "frnFax = '" & CR77Lib.oLib.CR_fCheckTexto(mfrnFax) & "',"
			mSQL = mSQL & "frnHabilitado = " & mfrnHabilitado
			mSQL = mSQL & " WHERE "
			mSQL = mSQL & "frnCodEmpresa = '" & Replace(mfrnCodEmpresa, "'", "''") & "'"
			mSQL = mSQL & " AND "
			mSQL = mSQL & "frnCodPrestador = '" & Replace(mfrnCodPrestador, "'", "''") & "'"
		End If
		
		mvarCn.Execute(mSQL)
		mvarRetorno = 0
' Reached on success, on a rejected mode and, through Resume L2, after an error, so the lookup
' recordset is closed on each path.
L2: 
		If Not mDSet Is Nothing Then mDSet.Close()
		mDSet = Nothing
		Exit Sub
L3: 
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
		mvarRetorno = 2
		' Clears the error state and continues at the cleanup with Retorno already set to 2.
		Resume L2
		Resume
	End Sub
	
	Private Sub sMoveDados()
		'---------------------------------------------------------------------
		'| Procedimento para mover os dados do Recordset para as propriedades
		'---------------------------------------------------------------------
		
		On Error GoTo L0
		
		' Guards the calls from MontaSet and LeProximo. With no current row, Retorno is 1 and
		' nothing is copied.
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		Else
			If mvarDset.EOF Then
				mvarRetorno = 1
				Exit Sub
			End If
		End If
		
		' Prefixing an empty string makes each field value concatenate into a String before
		' assignment.
		mfrnCodEmpresa = "" & mvarDset.Fields("frnCodEmpresa").Value
		mfrnCodPrestador = "" & mvarDset.Fields("frnCodPrestador").Value
		mfrnRazaoSocial = "" & mvarDset.Fields("frnRazaoSocial").Value
		mfrnCGCCompleto = "" & mvarDset.Fields("frnCGCCompleto").Value
		mfrnInscrEstadual = "" & mvarDset.Fields("frnInscrEstadual").Value
		mfrnInscrMunicipal = "" & mvarDset.Fields("frnInscrMunicipal").Value
		mfrnEndRua = "" & mvarDset.Fields("frnEndRua").Value
		mfrnEndNumero = "" & mvarDset.Fields("frnEndNumero").Value
		mfrnEndComplem = "" & mvarDset.Fields("frnEndComplem").Value
		mfrnEndBairro = "" & mvarDset.Fields("frnEndBairro").Value
		mfrnEndCidade = "" & mvarDset.Fields("frnEndCidade").Value
		mfrnEndEstado = "" & mvarDset.Fields("frnEndEstado").Value
		mfrnEndCEP = "" & mvarDset.Fields("frnEndCEP").Value
		mfrnTelefone = "" & mvarDset.Fields("frnTelefone").Value
		mfrnFax = "" & mvarDset.Fields("frnFax").Value
		' Concatenates "0" with the field value and relies on Option Strict Off to convert the
		' text back to Short, so a value of 1 gives "01", stored as 1.
		mfrnHabilitado = 0 & mvarDset.Fields("frnHabilitado").Value
		
		' This 0 becomes the result of MontaSet or LeProximo when a row is copied.
		mvarRetorno = 0
		
		Exit Sub
L0: 
		Call CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: sMoveDados")
		mvarRetorno = 2
	End Sub
	
	Private Sub Class_Initialize_VB6()
		
	End Sub
	
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		' Closes only the recordset this object opened. The connection given through BD is left
		' open for its owner.
		If Not mvarDset Is Nothing Then mvarDset.Close()
		mvarDset = Nothing
		
	End Sub
	''' <summary>
	''' Fields start from their declared defaults, empty strings and zero, since the initialize
	''' routine does nothing.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Class_Initialize_VB6()
	End Sub
	''' <summary>
	''' Runs the terminate routine to release the recordset, then suppresses finalization.
	''' </summary>
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
	''' <summary>
	''' The disposing flag is not consulted, so both paths close the recordset the same way.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
	
End Class

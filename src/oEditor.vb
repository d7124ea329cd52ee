' Reads and maintains rows of TRN_BIB_EDITOR, keyed by editor code, over an ADODB connection that
' the caller supplies. MontaSet queries the table and loads the first row into the private fields
' through sMoveDados, and LeProximo steps through the remaining rows. Salva and Exclui write or
' remove rows using the current field values. Results are reported through Retorno: 0 for success,
' 1 for no row, 2 for an error, and 45 when Salva's mode does not match whether the row exists.
' DBEsquema is prefixed to every table name, so it has to be set before any query.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class oEditor
	Implements System.IDisposable
	
	Private mvarCn As ADODB.Connection = Nothing
	
	Private mvarDset As ADODB.Recordset = Nothing
	Private mvarRetorno As Short
	''' <summary>
	''' Prefix joined directly to TRN_BIB_EDITOR with no separator, so it must carry its own
	''' trailing dot; e.g. "LIB." yields LIB.TRN_BIB_EDITOR, and the empty default leaves the name
	''' unqualified.
	''' </summary>
	Private mvarEsquema As String = ""
	Private mvarTotalSet As Boolean
	
    '***** CODIGO DE USUARIO INICIA A PARTIR DAQUI *****
	Private medtCodEditor As String = ""
	Private medtNome As String = ""
	Private medtEndereco As String = ""
    '***** FIM DO CODIGO DE USUARIO *****

	Public Property CodEditor() As String
		Get
			CodEditor = medtCodEditor
		End Get
		Set(ByVal value As String)
			medtCodEditor = value
		End Set
	End Property
	Public Property Nome() As String
		Get
			Nome = medtNome
		End Get
		Set(ByVal value As String)
			medtNome = value
		End Set
	End Property
	Public Property Endereco() As String
		Get
			Endereco = medtEndereco
		End Get
		Set(ByVal value As String)
			medtEndereco = value
		End Set
	End Property
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal value As ADODB.Connection)
			mvarCn = value
			' Assigning the connection turns list mode on; set TotalSet to False afterwards to
			' load a single editor.
			mvarTotalSet = True
		End Set
	End Property
	
	
	Public ReadOnly Property Retorno() As Short
		Get
			Retorno = mvarRetorno
		End Get
	End Property
	
	Public WriteOnly Property DBEsquema() As String
		Set(ByVal Value As String)
			mvarEsquema = Value
		End Set
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			mvarTotalSet = Value
		End Set
	End Property
	
	Public Sub MontaSet()
		
		Dim IStrSql As String
		
		IStrSql = ""
		If mvarCn Is Nothing Then
			MsgBox6("oEditor:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Erro_Execute
		
		If Not mvarDset Is Nothing Then
			' Closes and drops the previous recordset so that a repeated call starts fresh.
			mvarDset.Close()
			mvarDset = Nothing
		End If
		
		IStrSql = "SELECT * FROM " & mvarEsquema & "TRN_BIB_EDITOR "
		
		' Single mode filters by CodEditor; list mode has no WHERE clause and returns every editor
		' ordered by code.
		If Not mvarTotalSet Then
			IStrSql = IStrSql & " WHERE edtCodEditor='" & Replace(medtCodEditor, "'", "''") & "'"
		Else 
			IStrSql = IStrSql & " ORDER BY edtCodEditor ASC"
		End If
		
		mvarDset = mvarCn.Execute(IStrSql, , 0)
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		sMoveDados()
		Exit Sub
		
Erro_Execute: 
		
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	Public Sub Salva(ByVal pModo As Short)
		
		Dim IRst As ADODB.Recordset
		Dim IStrSql As String
		Dim iModo As Short
		
		IStrSql = ""
		
		On Error GoTo Erro_Execute
		
		IStrSql = "SELECT * FROM " & mvarEsquema & "TRN_BIB_EDITOR "
		IStrSql = IStrSql & " WHERE edtCodEditor='" & Replace(medtCodEditor, "'", "''") & "'"
		
		IRst = mvarCn.Execute(IStrSql, , 0)
		
		
		' Both conflicting cases return 45: pModo 1 for an existing code, or an update request for
		' a missing one.
		If IRst.EOF Then
			If pModo = 1 Then
				iModo = 1
			Else 
				mvarRetorno = 45
				GoTo Libera
			End If
		Else 
			If pModo = 1 Then
				mvarRetorno = 45
				GoTo Libera
			Else 
				iModo = 0
			End If
		End If
		
		'Grava os dados
		If iModo = 1 Then
			IStrSql = "INSERT INTO " & mvarEsquema & "TRN_BIB_EDITOR("
			IStrSql = IStrSql & "edtCodEditor,"
			IStrSql = IStrSql & "edtNome,"
			IStrSql = IStrSql & "edtEndereco)"
			IStrSql = IStrSql & " VALUES ("
			IStrSql = IStrSql & "'" & Replace(medtCodEditor, "'", "''") & "',"
			IStrSql = IStrSql & "'" & Replace(medtNome, "'", "''") & "',"
			IStrSql = IStrSql & "'" & Replace(medtEndereco, "'", "''") & "')"
		Else 
			' The update rewrites only name and address; the editor code is the key and is not
			' changed.
			IStrSql = "UPDATE " & mvarEsquema & "TRN_BIB_EDITOR SET "
			IStrSql = IStrSql & " edtNome ='" & Replace(medtNome, "'", "''") & "',"
			IStrSql = IStrSql & " edtEndereco ='" & Replace(medtEndereco, "'", "''") & "'"
			IStrSql = IStrSql & " WHERE "
			IStrSql = IStrSql & " edtCodEditor ='" & Replace(medtCodEditor, "'", "''") & "'"
		End If
		
		mvarCn.Execute(IStrSql, , -1)
		
		mvarRetorno = 0
		
' Shared exit for success, mode conflict and, through Resume Libera, errors, so the lookup
' recordset is closed on each of these paths.
Libera: 
		
		If Not IRst Is Nothing Then
			IRst.Close()
		End If
		IRst = Nothing
		Exit Sub
		
Erro_Execute: 
		
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Libera
		
	End Sub
	
	Private Sub sMoveDados()
		
		On Error GoTo Erro_MoveDados
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
        'CODIGO DE USUARIO INICIA A PARTIR DAQUI
		If IsDBNull(mvarDset.Fields("edtCodEditor").Value) Then
			medtCodEditor = ""
		Else
			medtCodEditor = CStr(mvarDset.Fields("edtCodEditor").Value)
		End If
		If IsDBNull(mvarDset.Fields("edtNome").Value) Then
			medtNome = ""
		Else
			medtNome = CStr(mvarDset.Fields("edtNome").Value)
		End If
		If IsDBNull(mvarDset.Fields("edtEndereco").Value) Then
			medtEndereco = ""
		Else
			medtEndereco = CStr(mvarDset.Fields("edtEndereco").Value)
		End If
        'FIM DO CODIGO DE USUARIO
		
		mvarRetorno = 0
		Exit Sub
		
Erro_MoveDados: 
		
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
	End Sub
	
	Public Sub Exclui()
		
		Dim IStrSql As String
		
		IStrSql = ""
		
		On Error GoTo Erro_Execute
		
		' Deletes only the editor row; no related table is touched here.
		IStrSql = "DELETE FROM " & mvarEsquema & "TRN_BIB_EDITOR "
		IStrSql = IStrSql & " WHERE edtCodEditor='" & Replace(medtCodEditor, "'", "''") & "'"
		
		mvarCn.Execute(IStrSql, , -1)
		mvarRetorno = 0
		Exit Sub
		
Erro_Execute: 
		
		CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		
	End Sub
	
	Public Sub LeProximo()
		'Muda o registro na tabela para o próximo
		'registro
		
		On Error Resume Next
		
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
	Public Sub New()
		MyBase.New()
		
		Class_Initialize_VB6()
	End Sub
	
	Private Sub Class_Terminate_VB6()
		'***** CODIGO DE USUARIO *****
		' O TRATAMENTO PARA A DESTRUIÇÃO DA INSTÂNCIA DESTA CLASSE DEVE SER
		' COLOCADO AQUI.
		'***** FIM DO CODIGO DE USUARIO *****
		
		On Error Resume Next
		
		' Closes only the recordset; the connection from BD is left open for its owner.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

' Reads, inserts, updates and deletes rows of TRN_DIAGNOSTICO over an ADODB connection that the
' caller supplies. The private fields mirror one row and are exposed as properties. MontaSet runs
' a query and copies the first row into those fields through sMoveDados, and LeProximo then steps
' the same recordset forward one row at a time. Salva and Exclui build SQL from the current field
' values, keyed by company code and diagnostic number. Errors are caught and reported through
' CR_TrataErros, and public calls report their outcome in Retorno, which callers read after each
' call.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class oDiagnostico
	Implements System.IDisposable
	
	Private mvarCn As ADODB.Connection = Nothing
	
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Status of the last operation: 0 success, 1 no row found or recordset exhausted, 2 missing
	''' connection or a caught error; Salva also sets 45 or 15 when the requested mode conflicts
	''' with whether the row exists.
	''' </summary>
	Private mvarRetorno As Short
	''' <summary>
	''' When True, MontaSet lists every diagnostic of the company ordered by number; when False it
	''' fetches only the one matching NroDiagnostico.
	''' </summary>
	Private mvarTotalSet As Boolean
	''' <summary>
	''' Passed with the date to CR_FormatDataEdit when Salva writes dgnDataDiagnostico.
	''' </summary>
	Private mvarTipoBanco As Short
    '
    '***** CODIGO DE USUARIO INICIA A PARTIR DAQUI *****
    '
	Private mdgnCodEmpresa As String = ""
	Private mdgnNroDiagnostico As String = ""
	''' <summary>
	''' Held as Object because sMoveDados stores an empty string for a NULL column and the raw field
	''' value otherwise; Salva tests both forms.
	''' </summary>
	Private mdgnDataDiagnostico As Object
	Private mdgnDescricao As String = ""
	Private mdgnResponsavel As String = ""
    '
    '***** FIM DO CODIGO DE USUARIO *****
    '
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mdgnCodEmpresa
		End Get
		Set(ByVal value As String)
			mdgnCodEmpresa = value
		End Set
	End Property
	Public Property NroDiagnostico() As String
		Get
			NroDiagnostico = mdgnNroDiagnostico
		End Get
		Set(ByVal value As String)
			mdgnNroDiagnostico = value
		End Set
	End Property
	Public Property DataDiagnostico() As Object
		Get
			DataDiagnostico = mdgnDataDiagnostico
		End Get
		Set(ByVal value As Object)
			mdgnDataDiagnostico = value
		End Set
	End Property
	Public Property Descricao() As String
		Get
			Descricao = mdgnDescricao
		End Get
		Set(ByVal value As String)
			mdgnDescricao = value
		End Set
	End Property
	Public Property Responsavel() As String
		Get
			Responsavel = mdgnResponsavel
		End Get
		Set(ByVal value As String)
			mdgnResponsavel = value
		End Set
	End Property
	Public Property BD() As ADODB.Connection
		Get
			BD = mvarCn
		End Get
		Set(ByVal value As ADODB.Connection)
			mvarCn = value
			' Setting the connection also switches to list mode, so a caller that wants a single
			' record must set TotalSet to False after BD, not before.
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
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	
	Public Sub MontaSet()
		
		Dim IStrSql As String
		
		IStrSql = ""
		' Without a connection it reports 2 at once, before the error handler is armed.
		If mvarCn Is Nothing Then
			MsgBox6("oDiagnostico:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
			mvarRetorno = 2
			Exit Sub
		End If
		
		On Error GoTo Erro_Execute
		
		' When the instance is reused, the previous recordset is closed before it is replaced.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		
		IStrSql = "SELECT *"
		IStrSql = IStrSql & " FROM TRN_DIAGNOSTICO"
		' Single quotes are doubled so the value stays one SQL literal, e.g. a'b is sent as
		' 'a''b'.
		IStrSql = IStrSql & " WHERE dgnCodEmpresa='" & Replace(mdgnCodEmpresa, "'", "''") & "'"
		
		If Not mvarTotalSet Then
			IStrSql = IStrSql & " AND dgnNroDiagnostico='" & Replace(mdgnNroDiagnostico, "'", "''") & "'"
		Else 
			IStrSql = IStrSql & " ORDER BY dgnNroDiagnostico ASC"
		End If
		
		mvarDset = mvarCn.Execute(IStrSql, , 0)
		
		' An empty result leaves the property fields holding their earlier values, with Retorno 1.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		' Copies the first row into the fields and sets Retorno to 0, or to 2 on a read error;
		' later rows come from LeProximo.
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
		
		IStrSql = "SELECT * FROM TRN_DIAGNOSTICO"
		IStrSql = IStrSql & " WHERE "
		IStrSql = IStrSql & " dgnCodEmpresa ='" & Replace(mdgnCodEmpresa, "'", "''") & "'"
		IStrSql = IStrSql & " AND dgnNroDiagnostico ='" & Replace(mdgnNroDiagnostico, "'", "''") & "'"
		
		' The existence check drives the mode: pModo 1 asks for an insert, and any other value
		' asks for an update.
		IRst = mvarCn.Execute(IStrSql, , 0)
		
		
		' A new key with pModo 1 inserts; a new key otherwise gives 45; an existing key with pModo
		' 1 gives 15; an existing key otherwise updates. The update never changes the key columns.
		If IRst.EOF Then
			If pModo = 1 Then
				iModo = 1
			Else 
				mvarRetorno = 45
				GoTo Libera
			End If
		Else 
			If pModo = 1 Then
				mvarRetorno = 15
				GoTo Libera
			Else 
				iModo = 0
			End If
		End If
		
		'Grava os dados
		If iModo = 1 Then
			IStrSql = "INSERT INTO TRN_DIAGNOSTICO("
			IStrSql = IStrSql & " dgnCodEmpresa,"
			IStrSql = IStrSql & " dgnNroDiagnostico,"
			IStrSql = IStrSql & " dgnDataDiagnostico,"
			IStrSql = IStrSql & " dgnDescricao,"
			IStrSql = IStrSql & "dgnResponsavel)"
			IStrSql = IStrSql & " VALUES ("
			IStrSql = IStrSql & "'" & Replace(mdgnCodEmpresa, "'", "''") & "',"
			IStrSql = IStrSql & "'" & Replace(mdgnNroDiagnostico, "'", "''") & "',"
			' An empty date, such as the empty string that sMoveDados stores for NULL, is written
			' as SQL NULL.
			If Trim(CStr(mdgnDataDiagnostico)) = "" Then
				IStrSql = IStrSql & "NULL,"
			Else 
				IStrSql = IStrSql & CR77Lib.oLib.CR_FormatDataEdit(mdgnDataDiagnostico, mvarTipoBanco) & ","
			End If
			IStrSql = IStrSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdgnDescricao) & "',"
			IStrSql = IStrSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mdgnResponsavel) & "')"
		Else 
			IStrSql = "UPDATE TRN_DIAGNOSTICO SET "
			' The update path uses a date test instead, so any value that is not a date, not just
			' an empty one, clears the column.
			If Not IsDate6(mdgnDataDiagnostico) Then
				IStrSql = IStrSql & "dgnDataDiagnostico = NULL,"
			Else 
				IStrSql = IStrSql & "dgnDataDiagnostico = " & CR77Lib.oLib.CR_FormatDataEdit(mdgnDataDiagnostico, mvarTipoBanco) & ","
			End If
			IStrSql = IStrSql & "dgnDescricao ='" & CR77Lib.oLib.CR_fCheckTexto(mdgnDescricao) & "',"
			IStrSql = IStrSql & "dgnResponsavel ='" & CR77Lib.oLib.CR_fCheckTexto(mdgnResponsavel) & "'"
			IStrSql = IStrSql & " WHERE "
			IStrSql = IStrSql & " dgnCodEmpresa ='" & Replace(mdgnCodEmpresa, "'", "''") & "'"
			IStrSql = IStrSql & " AND dgnNroDiagnostico ='" & Replace(mdgnNroDiagnostico, "'", "''") & "'"
		End If
		
		mvarCn.Execute(IStrSql, , -1)
		
		mvarRetorno = 0
		
' Reached on success, on a mode conflict and, through Resume, after an error, so the lookup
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
		
        '
        '***** CODIGO DE USUARIO INICIA A PARTIR DAQUI *****
        '
		If IsDBNull(mvarDset.Fields("dgnCodEmpresa").Value) Then
			mdgnCodEmpresa = ""
		Else
			mdgnCodEmpresa = CStr(mvarDset.Fields("dgnCodEmpresa").Value)
		End If
		If IsDBNull(mvarDset.Fields("dgnNroDiagnostico").Value) Then
			mdgnNroDiagnostico = ""
		Else
			mdgnNroDiagnostico = CStr(mvarDset.Fields("dgnNroDiagnostico").Value)
		End If
		If IsDBNull(mvarDset.Fields("dgnDataDiagnostico").Value) Then
			mdgnDataDiagnostico = ""
		Else
			mdgnDataDiagnostico = mvarDset.Fields("dgnDataDiagnostico").Value
		End If
		If IsDBNull(mvarDset.Fields("dgnDescricao").Value) Then
			mdgnDescricao = ""
		Else
			mdgnDescricao = CStr(mvarDset.Fields("dgnDescricao").Value)
		End If
		If IsDBNull(mvarDset.Fields("dgnResponsavel").Value) Then
			mdgnResponsavel = ""
		Else
			mdgnResponsavel = CStr(mvarDset.Fields("dgnResponsavel").Value)
		End If
        '
        '***** FIM DO CODIGO DE USUARIO *****
        '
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
		
		' Rows of TRN_FATOR_DIAGN for the same company and number are deleted first, then the
		' diagnostic itself; the two statements run as separate executions on the connection.
		IStrSql = "DELETE FROM TRN_FATOR_DIAGN "
		IStrSql = IStrSql & " WHERE fdgCodEmpresa='" & Replace(mdgnCodEmpresa, "'", "''") & "'"
		IStrSql = IStrSql & " AND fdgNroDiagnostico='" & Replace(mdgnNroDiagnostico, "'", "''") & "'"
		mvarCn.Execute(IStrSql, , -1)
		
		IStrSql = "DELETE FROM TRN_DIAGNOSTICO"
		IStrSql = IStrSql & " WHERE dgnCodEmpresa='" & Replace(mdgnCodEmpresa, "'", "''") & "'"
		IStrSql = IStrSql & " AND dgnNroDiagnostico='" & Replace(mdgnNroDiagnostico, "'", "''") & "'"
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
		
		' Only the recordset is closed; the connection given through BD belongs to the caller and
		' stays open.
		If Not mvarDset Is Nothing Then
			mvarDset.Close()
		End If
		mvarDset = Nothing
		
	End Sub
    ''' <summary>
    ''' Runs the same cleanup as the VB6 terminate routine and skips finalization.
    ''' </summary>
    Public Sub Dispose() Implements System.IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

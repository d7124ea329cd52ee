' Maps rows of the TRN_MOVIM_RECURSO table onto one property per column, over an ADODB connection.
' A caller assigns BD (and TipoBanco for date formatting), fills the key properties, then calls
' MontaSet to load all movements of one company and resource, newest first, and steps through them
' with LeProximo; both copy the current row into the fields through sMoveDados. Salva inserts or
' updates one row keyed by company, resource, date, movement type and entry number, and
' GetNroLancLivre proposes the next free entry number for that key. Most calls report through
' Retorno: 0 success, 1 no row, 2 error, with 15 and 45 coming only from Salva.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VB = Microsoft.VisualBasic
Friend Class oMovRecurso
	Implements IDisposable
	
	''' <summary>
	''' Connection supplied through BD; nothing in this class opens or closes it.
	''' </summary>
	Private mvarCn As Connection = Nothing
	''' <summary>
	''' Recordset opened by MontaSet and walked by LeProximo; it is closed before being replaced and
	''' again on Dispose.
	''' </summary>
	Private mvarDset As Recordset = Nothing
	''' <summary>
	''' Status of the last MontaSet, LeProximo or Salva call: 0 ok, 1 no row, 2 error, and 15 or 45
	''' from Salva.
	''' </summary>
	Private mvarRetorno As Short
	Private mvarTotalSet As Boolean
	''' <summary>
	''' Passed unchanged to the CR77Lib date formatting calls in Salva and GetNroLancLivre.
	''' </summary>
	Private mvarTipoBanco As Short
	
	
	Private mtmrCodEmpresa As String = ""
	Private mtmrCodRecurso As String = ""
	''' <summary>
	''' Kept as a string; Salva inserts NULL when it is blank after trimming.
	''' </summary>
	Private mtmrDataMovimento As String
	Private mtmrTipoMovimento As Short
	''' <summary>
	''' Separates rows that share company, resource, date and type; GetNroLancLivre supplies the
	''' next value.
	''' </summary>
	Private mtmrNroLancamento As Short
	Private mtmrQuantidade As Double
	Private mtmrPreco As Double
	Private mtmrDocumento As String = ""
	Private mtmrResponsavel As String = ""
	
	Public Property CodEmpresa() As String
		Get
			CodEmpresa = mtmrCodEmpresa
		End Get
		Set(ByVal Value As String)
			mtmrCodEmpresa = Value
		End Set
	End Property
	
	Public Property CodRecurso() As String
		Get
			CodRecurso = mtmrCodRecurso
		End Get
		Set(ByVal Value As String)
			mtmrCodRecurso = Value
		End Set
	End Property
	
	Public Property DataMovimento() As String
		Get
			DataMovimento = mtmrDataMovimento
		End Get
		Set(ByVal Value As String)
			mtmrDataMovimento = Value
		End Set
	End Property
	
	Public Property TipoMovimento() As Short
		Get
			TipoMovimento = mtmrTipoMovimento
		End Get
		Set(ByVal Value As Short)
			mtmrTipoMovimento = Value
		End Set
	End Property
	
	Public Property NroLancamento() As Short
		Get
			NroLancamento = mtmrNroLancamento
		End Get
		Set(ByVal Value As Short)
			mtmrNroLancamento = Value
		End Set
	End Property
	
	Public Property Quantidade() As Double
		Get
			Quantidade = mtmrQuantidade
		End Get
		Set(ByVal Value As Double)
			mtmrQuantidade = Value
		End Set
	End Property
	
	Public Property Preco() As Double
		Get
			Preco = mtmrPreco
		End Get
		Set(ByVal Value As Double)
			mtmrPreco = Value
		End Set
	End Property
	
	Public Property Documento() As String
		Get
			Documento = mtmrDocumento
		End Get
		Set(ByVal Value As String)
			mtmrDocumento = Value
		End Set
	End Property
	
	Public Property Responsavel() As String
		Get
			Responsavel = mtmrResponsavel
		End Get
		Set(ByVal Value As String)
			mtmrResponsavel = Value
		End Set
	End Property
	
	
	Public Property BD() As ADODB.Connection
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
		Set(ByVal Value As Short)
			mvarTipoBanco = Value
		End Set
	End Property
	

Public Sub MontaSet()
Dim sSQL As String
sSQL = ""

' A missing connection is reported by message box and Retorno 2 before the error handler is armed,
' so no database call is attempted.
If mvarCn Is Nothing Then
	VBLibrary.VB6Methods.MsgBox6("oMovRecurso:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
	mvarRetorno = 2
	Exit Sub
End If

On Error GoTo MontaSet_Err

' Closes the recordset left by a previous MontaSet so repeated calls do not leave an open cursor
' behind.
If Not mvarDset Is Nothing Then
	mvarDset.Close()
End If

sSQL = "SELECT *"
sSQL = sSQL & " FROM TRN_MOVIM_RECURSO"
' Single quotes are doubled so the value stays inside the SQL literal, e.g. a'b becomes 'a''b'.
sSQL = sSQL & " WHERE tmrCodEmpresa='" & Replace(mtmrCodEmpresa, "'", "''") & "'"
sSQL = sSQL & " AND tmrCodRecurso='" & Replace(mtmrCodRecurso, "'", "''") & "'"
' Newest first, so the row loaded right away is the latest movement.
sSQL = sSQL & " ORDER BY tmrDataMovimento DESC"

mvarDset = mvarCn.Execute(sSQL, , 0)
' With no rows, Retorno is 1 and the fields keep whatever the caller set.
If mvarDset.EOF Then
	mvarRetorno = 1
	GoTo MontaSet_Exit
End If

Call sMoveDados()

MontaSet_Exit: 
Exit Sub

MontaSet_Err: 
' Any database error goes to the shared CR77Lib handler, and the caller sees Retorno 2.
CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
mvarRetorno = 2
Resume MontaSet_Exit
End Sub
	
''' <summary>
''' Copies the current row into the fields, turning NULL into "" or 0. Key fields are overwritten
''' too, so after MontaSet CodEmpresa and CodRecurso hold the row's own values.
''' </summary>
Private Sub sMoveDados()
On Error GoTo MoveDados_Err

If mvarDset Is Nothing Then
	mvarRetorno = 1
	GoTo MoveDados_Exit
End If

If mvarDset.EOF Then
	mvarRetorno = 1
	GoTo MoveDados_Exit
End If

If (IsDbNull(mvarDset.Fields("tmrCodEmpresa").Value)) Then
	mtmrCodEmpresa = ""
Else
	mtmrCodEmpresa = mvarDset.Fields("tmrCodEmpresa").Value
End If

If (IsDbNull(mvarDset.Fields("tmrCodRecurso").Value)) Then
	mtmrCodRecurso = ""
Else
	mtmrCodRecurso = mvarDset.Fields("tmrCodRecurso").Value
End If

If (IsDbNull(mvarDset.Fields("tmrDataMovimento").Value)) Then
	mtmrDataMovimento = ""
Else
	mtmrDataMovimento = mvarDset.Fields("tmrDataMovimento").Value
End If

If (IsDbNull(mvarDset.Fields("tmrTipoMovimento").Value)) Then
	mtmrTipoMovimento = 0
Else
	mtmrTipoMovimento = mvarDset.Fields("tmrTipoMovimento").Value
End If

If (IsDbNull(mvarDset.Fields("tmrNroLancamento").Value)) Then
	mtmrNroLancamento = 0
Else
	mtmrNroLancamento = mvarDset.Fields("tmrNroLancamento").Value
End If

If (IsDbNull(mvarDset.Fields("tmrQuantidade").Value)) Then
	mtmrQuantidade = 0
Else
	' Numeric columns pass through CR_fFormataValor before being stored as Double.
	mtmrQuantidade = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("tmrQuantidade").Value)
End If

If (IsDbNull(mvarDset.Fields("tmrPreco").Value)) Then
	mtmrPreco = 0
Else
	mtmrPreco = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("tmrPreco").Value)
End If

If (IsDbNull(mvarDset.Fields("tmrDocumento").Value)) Then
	mtmrDocumento = ""
Else
	mtmrDocumento = mvarDset.Fields("tmrDocumento").Value
End If

If (IsDbNull(mvarDset.Fields("tmrResponsavel").Value)) Then
	mtmrResponsavel = ""
Else
	mtmrResponsavel = mvarDset.Fields("tmrResponsavel").Value
End If

' Reached only when every column was read without error.
mvarRetorno = 0


MoveDados_Exit: 
Exit Sub

MoveDados_Err: 
CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
mvarRetorno = 2
Resume MoveDados_Exit
End Sub

''' <summary>
''' pModo 1 asks for an insert; any other value asks for an update.
''' </summary>
Public Sub Salva(ByVal pModo As Short)
Dim sSQL As String
Dim mModo As Short
Dim rs As ADODB.Recordset

sSQL = ""

On Error GoTo Salva_Err

sSQL = "SELECT * FROM TRN_MOVIM_RECURSO"
sSQL = sSQL & " WHERE "
sSQL = sSQL & " tmrCodEmpresa ='" & Replace(mtmrCodEmpresa, "'", "''") & "'"
sSQL = sSQL & " AND tmrCodRecurso ='" & Replace(mtmrCodRecurso, "'", "''") & "'"
sSQL = sSQL & " AND tmrDataMovimento = " & CR77Lib.oLib.CR_FormatData(mtmrDataMovimento, mvarTipoBanco)
sSQL = sSQL & " AND tmrTipoMovimento = " & CStr(mtmrTipoMovimento)
sSQL = sSQL & " AND tmrNroLancamento = " & CStr(mtmrNroLancamento)

' Looks up the exact five-part key first, to decide between INSERT and UPDATE or refuse.
rs = mvarCn.Execute(sSQL, , 0)
' No row with pModo 1 inserts, and no row with another mode gives 45 with nothing written. An
' existing row with pModo 1 gives 15, and an existing row with another mode updates. For example,
' Salva(1) on a key already stored returns 15.
If rs.EOF Then
	If pModo = 1 Then
		mModo = 1
	Else
		mvarRetorno = 45
		GoTo Salva_Exit
	End If
Else
	If pModo <> 1 Then
		mModo = 0
	Else
		mvarRetorno = 15
		GoTo Salva_Exit
	End If
End If

If mModo = 1 Then
	sSQL = "INSERT INTO TRN_MOVIM_RECURSO("
	sSQL = sSQL & " tmrCodEmpresa,"
	sSQL = sSQL & " tmrCodRecurso,"
	sSQL = sSQL & " tmrDataMovimento,"
	sSQL = sSQL & " tmrTipoMovimento,"
	sSQL = sSQL & " tmrNroLancamento,"
	sSQL = sSQL & " tmrQuantidade,"
	sSQL = sSQL & " tmrPreco,"
	sSQL = sSQL & " tmrDocumento,"
	sSQL = sSQL & "tmrResponsavel)"
	sSQL = sSQL & " VALUES ("
	sSQL = sSQL & "'" & Replace(mtmrCodEmpresa, "'", "''") & "',"
	sSQL = sSQL & "'" & Replace(mtmrCodRecurso, "'", "''") & "',"
	If Trim(mtmrDataMovimento) = "" Then
		sSQL = sSQL & "NULL,"
	Else
		sSQL = sSQL & CR77Lib.oLib.CR_FormatDataEdit(mtmrDataMovimento, mvarTipoBanco, "") & ","
	End If
	sSQL = sSQL & CStr(mtmrTipoMovimento) & ","
	sSQL = sSQL & CStr(mtmrNroLancamento) & ","
	' Numbers go through CStr and then CR_DesformatVlr before being placed in the SQL text.
	sSQL = sSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mtmrQuantidade)) & ","
	sSQL = sSQL & CR77Lib.oLib.CR_DesformatVlr(CStr(mtmrPreco)) & ","
	' The text columns are escaped through CR_fCheckTexto rather than the Replace used for the key
	' columns.
	sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtmrDocumento) & "',"
	sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mtmrResponsavel) & "')"
Else
	' Only quantity, price, document and responsible change; the key columns appear only in the
	' WHERE clause.
	sSQL = "UPDATE TRN_MOVIM_RECURSO SET "
	sSQL = sSQL & "tmrQuantidade = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mtmrQuantidade)) & ","
	sSQL = sSQL & "tmrPreco = " & CR77Lib.oLib.CR_DesformatVlr(CStr(mtmrPreco)) & ","
	sSQL = sSQL & "tmrDocumento ='" & CR77Lib.oLib.CR_fCheckTexto(mtmrDocumento) & "',"
	sSQL = sSQL & "tmrResponsavel ='" & CR77Lib.oLib.CR_fCheckTexto(mtmrResponsavel) & "'"
	sSQL = sSQL & " WHERE "
	sSQL = sSQL & " tmrCodEmpresa ='" & Replace(mtmrCodEmpresa, "'", "''") & "'"
	sSQL = sSQL & " AND tmrCodRecurso ='" & Replace(mtmrCodRecurso, "'", "''") & "'"
	sSQL = sSQL & " AND tmrDataMovimento = " & CR77Lib.oLib.CR_FormatData(mtmrDataMovimento, mvarTipoBanco)
	sSQL = sSQL & " AND tmrTipoMovimento = " & CStr(mtmrTipoMovimento)
	sSQL = sSQL & " AND tmrNroLancamento = " & CStr(mtmrNroLancamento)
	
End If
mvarCn.Execute(sSQL)

' Set only after the write returned without raising an error.
mvarRetorno = 0

Salva_Exit: 
' The lookup recordset is closed on every exit, including the 15 and 45 refusals and the error
' path.
If Not rs Is Nothing Then
	rs.Close()
End If
rs = Nothing
Exit Sub

Salva_Err: 
CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
mvarRetorno = 2
Resume Salva_Exit
End Sub
	
''' <summary>
''' Returns the highest entry number for the company, resource, date and type, plus one. Numbers 1,
''' 2 and 5 give 6, and no rows (MAX is NULL) give 1. Errors give -1, and Retorno is not changed.
''' </summary>
Public Function GetNroLancLivre() As Short
Dim sSQL As String
Dim rs As ADODB.Recordset

sSQL = ""

On Error GoTo GetNroLancLivre_Err

sSQL = "SELECT MAx(tmrNroLancamento) As M "
sSQL = sSQL & " FROM TRN_MOVIM_RECURSO"
sSQL = sSQL & " WHERE tmrCodEmpresa='" & Replace(mtmrCodEmpresa, "'", "''") & "'"
sSQL = sSQL & " AND tmrCodRecurso='" & Replace(mtmrCodRecurso, "'", "''") & "'"
sSQL = sSQL & " AND tmrDataMovimento=" & CR77Lib.oLib.CR_FormatData(mtmrDataMovimento, mvarTipoBanco)
sSQL = sSQL & " AND tmrTipoMovimento=" & CStr(mtmrTipoMovimento)

rs = mvarCn.Execute(sSQL, , 0)

If (rs.EOF) Then
	GetNroLancLivre = 1
Else
	If (IsDbNull(rs.Fields("M").Value)) Then
		GetNroLancLivre = 1
	Else
		' A stored maximum of 32767 plus one does not fit in Short, so the overflow reaches the
		' handler and the function returns -1.
		GetNroLancLivre = rs.Fields("M").Value + 1
	End If
End If

GetNroLancLivre_Exit: 
If Not rs Is Nothing Then
	rs.Close()
End If
rs = Nothing
Exit Function

GetNroLancLivre_Err: 
CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: GetNroLancLivre")
GetNroLancLivre = -1
Resume GetNroLancLivre_Exit
End Function
	
Public Sub LeProximo()
	' Errors from MoveNext are ignored here, while sMoveDados keeps its own handler and sets
	' Retorno 2.
	On Error Resume Next
	
	If mvarDset Is Nothing Then
		mvarRetorno = 1
		Exit Sub
	End If
	
	mvarDset.MoveNext()
	' Past the last row, Retorno becomes 1 and the fields keep the previous row's values.
	If mvarDset.EOF Then
		mvarRetorno = 1
		Exit Sub
	End If
	
	Call sMoveDados()
	
End Sub

   Private Sub Class_Initialize_VB6()
End Sub

Private Sub Class_Terminate_VB6()
	' *******************************************************************************
	' Rotina de Terminate da classe
	' *******************************************************************************
	On Error Resume Next
	' Errors are suppressed so a recordset that is already closed does not stop the cleanup.
	If Not mvarDset Is Nothing Then
		mvarDset.Close()
	End If
	mvarDset = Nothing
End Sub

Public Sub New()
	MyBase.New()
	Class_Initialize_VB6()
End Sub
   Public Overloads Sub Dispose() Implements IDisposable.Dispose
       Dispose(True)
       GC.SuppressFinalize(Me)
   End Sub
   ''' <summary>
   ''' The disposing flag is ignored; only the recordset is released, and the connection is left to
   ''' its owner.
   ''' </summary>
   Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
       Class_Terminate_VB6()
   End Sub
End Class

' Maps rows of the RELDOC_DETAL table onto the class fields and back, through an ADO connection
' handed in via BD. MontaSet builds and runs a SELECT, keeps the recordset open and copies its
' current row into the fields through sMoveDados, and LeProximo then advances the same recordset
' row by row. Salva and Exclui build INSERT, UPDATE or DELETE statements keyed on CodIdent and
' CodDetal, so after MontaSet or LeProximo they act on the row last loaded. MontaSet, Salva,
' Exclui and LeProximo report through Retorno: 0 for success, 1 for no row, 2 for an error, plus
' the Salva codes noted there.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports CR77Lib
Imports CR77Lib.oLib
Friend Class o77RelDocUsuarioDetalhe
	Implements IDisposable
	
	Private mvarCn As ADODB.Connection = Nothing
	Private mvarDset As ADODB.Recordset = Nothing
	''' <summary>
	''' Result of the last MontaSet, Salva, Exclui, LeProximo or sMoveDados call; NroRegistros
	''' returns its own value and leaves this unchanged.
	''' </summary>
	Private mvarRetorno As Short
	
	'Variaveis Locais para Getters
	Private mvarTipoBanco As Short
	''' <summary>
	''' Used by MontaSet only when TpAcesso is 0, where it chooses between one detail row and all
	''' details of CodIdent. The BD setter turns it on, so TotalSet = False must be set after BD to
	''' get a single row.
	''' </summary>
	Private mvarTotalSet As Boolean
	''' <summary>
	''' Zero makes MontaSet select by key. Any other value switches it to the scope filter that uses
	''' the profile list, NroModulo and IdDono.
	''' </summary>
	Private mvarTpAcesso As Short
	
	'Variaveis Locais para Setters /Getters
	Private mrldCodIdent As String = ""
	Private mrldCodDetal As String = ""
	Private mrldDenominacao As String = ""
	Private mrldNomeExt As String = ""
	Private mrldNroTabelas As Short
	Private mrldReserva As String = ""
	Private mrldEscopo As Short
	Private mrldNroModulo As Short
	Private mrldNivelAcesso As Short
	Private mrldIdDono As String = ""

	Public Property CodIdent() As String
		Get
			CodIdent = mrldCodIdent
		End Get
		Set(ByVal Value As String)
			mrldCodIdent = Value
		End Set
	End Property

	Public Property CodDetal() As String
		Get
			CodDetal = mrldCodDetal
		End Get
		Set(ByVal Value As String)
			mrldCodDetal = Value
		End Set
	End Property

	Public Property Denominacao() As String
		Get
			Denominacao = mrldDenominacao
		End Get
		Set(ByVal Value As String)
			mrldDenominacao = Value
		End Set
	End Property

	Public Property NomeExt() As String
		Get
			NomeExt = mrldNomeExt
		End Get
		Set(ByVal Value As String)
			mrldNomeExt = Value
		End Set
	End Property

	Public Property NroTabelas() As Short
		Get
			NroTabelas = mrldNroTabelas
		End Get
		Set(ByVal Value As Short)
			mrldNroTabelas = Value
		End Set
	End Property

	Public Property Reserva() As String
		Get
			Reserva = mrldReserva
		End Get
		Set(ByVal Value As String)
			mrldReserva = Value
		End Set
	End Property
	
	Public Property Escopo() As Short
		Get
			Escopo = mrldEscopo
		End Get
		Set(ByVal Value As Short)
			mrldEscopo = Value
		End Set
	End Property
	
	Public Property NroModulo() As Short
		Get
			NroModulo = mrldNroModulo
		End Get
		Set(ByVal Value As Short)
			mrldNroModulo = Value
		End Set
	End Property
	
	Public Property NivelAcesso() As Short
		Get
			NivelAcesso = mrldNivelAcesso
		End Get
		Set(ByVal Value As Short)
			mrldNivelAcesso = Value
		End Set
	End Property
	
	Public Property IdDono() As String
		Get
			IdDono = mrldIdDono
		End Get
		Set(ByVal Value As String)
			' Stored upper-case so that it matches the upper-cased owner MontaSet puts in its
			' scope-2 filter. sMoveDados writes the field directly and keeps the column's case.
			mrldIdDono = UCase(Value)
		End Set
	End Property
	
	Public Property BD() As ADODB.Connection
		Get
			
			BD = mvarCn
			
		End Get
		Set(ByVal Value As ADODB.Connection)
			
			mvarCn = Value
			' Assigning a connection also turns TotalSet on, so by default a key-access MontaSet
			' lists every detail of CodIdent.
			mvarTotalSet = True
			
		End Set
	End Property
	
	Public ReadOnly Property Retorno() As Short
		Get
			
			Retorno = mvarRetorno
			
		End Get
	End Property
	
	Public WriteOnly Property TipoBanco() As Short
		Set(ByVal Value As Short)
			
			mvarTipoBanco = Value
			
		End Set
	End Property
	
	Public WriteOnly Property TpAcesso() As Short
		Set(ByVal Value As Short)
			
			mvarTpAcesso = Value
			
		End Set
	End Property
	
	Public WriteOnly Property TotalSet() As Boolean
		Set(ByVal Value As Boolean)
			
			mvarTotalSet = Value
			
		End Set
	End Property
	
	
	''' <summary>
	''' Counts RELDOC_DETAL rows for the given identifier without touching the open recordset or the
	''' current fields. Returns -1 when no connection is set or the query fails.
	''' </summary>
	Public Function NroRegistros(ByVal pCodIndent As String) As Integer
		
		Dim sSQL As String
        Dim rs As Recordset
		
		
		On Error GoTo Trata_Erro
		
		sSQL = ""
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oRelatDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            NroRegistros = -1
            Exit Function
        End If

        'Inicialização
        NroRegistros = 0

        sSQL = "SELECT count(*) as C FROM RELDOC_DETAL "
        sSQL = sSQL & " WHERE rldCodIdent='" & fSqlTexto(pCodIndent) & "'"

        rs = mvarCn.Execute(sSQL)
        ' Prefixing "0" turns a Null count into "0" and, for example, a count of 7 into "07",
        ' which the implicit conversion reads back as 7.
        NroRegistros = 0 & rs.Fields("c").Value

Termina:
		On Error Resume Next
		If (Not rs Is Nothing) Then
			rs.Close()
		End If
		rs = Nothing
		Exit Function
		
Trata_Erro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: NroRegistros")
        NroRegistros = -1
		Resume Termina
		
	End Function
	
	''' <summary>
	''' psLstPrfl is a comma-separated profile list, used only when TpAcesso is nonzero; a blank
	''' list leaves the profile branch out of the scope filter.
	''' </summary>
	Public Sub MontaSet(Optional ByVal psLstPrfl As String = "")
		
		'***********************************************************************
		'Descrição: Montar um Set Adodb de acordo com parâmetros passados
		
		Dim sSQL As String
		
		On Error GoTo Trata_Erro
		
		sSQL = ""
		' Without a connection nothing is queried: the user gets a message box and Retorno becomes
		' 2.
		If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oRelatDetalhe:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If
		
		'Fechando objetos abertos
		If Not (mvarDset Is Nothing) Then
			' The previous recordset is closed before the new query, so LeProximo never walks an
			' older result.
			mvarDset.Close()
			mvarDset = Nothing
		End If

        sSQL = "SELECT * FROM RELDOC_DETAL "
        sSQL = sSQL & " WHERE rldCodIdent = '" & fSqlTexto(mrldCodIdent) & "'"

        ' Key access: with TotalSet off it fetches the single row for CodIdent and CodDetal; with
        ' it on it fetches every detail of CodIdent in CodDetal order.
        If mvarTpAcesso = 0 Then
            If Not mvarTotalSet Then
                sSQL = sSQL & " AND rldCodDetal = '" & fSqlTexto(mrldCodDetal) & "'"
            Else
                sSQL = sSQL & " ORDER BY rldCodDetal"
            End If
        Else
            ' Scope filter: rows with scope 0 or Null are always included. Scope 1 rows are
            ' included only when their owner is in the profile list and their module equals
            ' NroModulo. Scope 2 rows are included only when IdDono owns them.
            sSQL = sSQL & " AND ((rldEscopo=0 OR rldEscopo is NULL) "
            ' Skipping this branch when the rebuilt list is empty keeps an empty IN () out of the
            ' SQL.
            If fListaSqlTexto(psLstPrfl) <> "" Then
                sSQL = sSQL & " OR (rldEscopo=1 AND rldIdDono IN (" & fListaSqlTexto(psLstPrfl) & ")" & " AND rldNroModulo=" & mrldNroModulo & ")"
            End If
            sSQL = sSQL & " OR (rldEscopo=2 AND rldIdDono='" & fSqlTexto(UCase(mrldIdDono)) & "'))"

            sSQL = sSQL & " ORDER BY rldCodDetal"
        End If

        mvarDset = mvarCn.Execute(sSQL)
		' An empty result sets Retorno to 1, leaves the fields with their previous values and
		' leaves the recordset open at EOF.
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		' Loads the first row into the fields and sets Retorno to 0.
		Call sMoveDados()
		
		Exit Sub
		
Trata_Erro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' pModo = 1 requests an insert; any other value requests an update of the row keyed by
	''' CodIdent and CodDetal. The existence check below first decides whether the request fits.
	''' </summary>
	Public Sub Salva(ByVal pModo As Short)
		
		Dim sSQL As String
		Dim rs As Recordset
		Dim sModo As Short
		
		On Error GoTo Trata_Erro
		
		sSQL = ""
		
		sSQL = "SELECT * FROM RELDOC_DETAL"
		sSQL = sSQL & " WHERE "
        sSQL = sSQL & " rldCodIdent ='" & fSqlTexto(mrldCodIdent) & "'"
		
		sSQL = sSQL & " AND rldCodDetal ='" & fSqlTexto(mrldCodDetal) & "'"
		
		rs = mvarCn.Execute(sSQL)
		
		' Mismatch codes: inserting an existing key gives Retorno 15, updating a missing one gives
		' 45, and in both cases nothing is written.
		If rs.EOF Then
			If pModo = 1 Then
				sModo = 1
			Else
				mvarRetorno = 45
				GoTo Termina
			End If
		Else
			If pModo <> 1 Then
				sModo = 0
			Else
				mvarRetorno = 15
				GoTo Termina
			End If
		End If
		
		'Parte2: Gravação/Inserção de dados
		
		If sModo = 1 Then
			sSQL = "INSERT INTO RELDOC_DETAL("
			sSQL = sSQL & " rldCodIdent,"
            sSQL = sSQL & " rldCodDetal,"
            sSQL = sSQL & " rldDenominacao,"
			sSQL = sSQL & " rldNomeExt,"
			sSQL = sSQL & " rldNroTabelas,"
			sSQL = sSQL & " rldReserva,"
            sSQL = sSQL & " rldEscopo,"
            sSQL = sSQL & " rldNroModulo,"
			sSQL = sSQL & " rldNivelAcesso,"
			sSQL = sSQL & "rldIdDono)"
			sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & fSqlTexto(mrldCodIdent) & "',"
			sSQL = sSQL & "'" & fSqlTexto(mrldCodDetal) & "',"
            ' Key columns go through fSqlTexto, while the free-text columns go through
            ' CR_fCheckTexto from CR77Lib.
            sSQL = sSQL & "'" & CR_fCheckTexto(mrldDenominacao) & "',"
            sSQL = sSQL & "'" & CR_fCheckTexto(mrldNomeExt) & "',"
            sSQL = sSQL & mrldNroTabelas & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(mrldReserva) & "',"
            sSQL = sSQL & mrldEscopo & ","
            sSQL = sSQL & mrldNroModulo & ","
            sSQL = sSQL & mrldNivelAcesso & ","
            sSQL = sSQL & "'" & CR_fCheckTexto(mrldIdDono) & "')"
		Else
            ' The update rewrites every non-key column from the fields, so each field must already
            ' hold the intended value, for example as loaded by MontaSet.
            sSQL = "UPDATE RELDOC_DETAL SET "
            sSQL = sSQL & "rldDenominacao ='" & CR_fCheckTexto(mrldDenominacao) & "',"
            sSQL = sSQL & "rldNomeExt ='" & CR_fCheckTexto(mrldNomeExt) & "',"
            sSQL = sSQL & "rldNroTabelas = " & mrldNroTabelas & ","
            sSQL = sSQL & "rldReserva ='" & CR_fCheckTexto(mrldReserva) & "',"
            sSQL = sSQL & "rldEscopo = " & mrldEscopo & ","
            sSQL = sSQL & "rldNroModulo = " & mrldNroModulo & ","
            sSQL = sSQL & "rldNivelAcesso = " & mrldNivelAcesso & ","
            sSQL = sSQL & "rldIdDono ='" & CR_fCheckTexto(mrldIdDono) & "'"
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " rldCodIdent ='" & fSqlTexto(mrldCodIdent) & "'"
			
			sSQL = sSQL & " AND rldCodDetal ='" & fSqlTexto(mrldCodDetal) & "'"
		End If
		
		' adExecuteNoRecords tells ADO not to build a recordset for the statement.
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)
		mvarRetorno = 0
		
Termina: 
		On Error Resume Next
		If (Not rs Is Nothing) Then
			rs.Close()
		End If
		rs = Nothing
		
		Exit Sub
		
Trata_Erro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
		mvarRetorno = 2
		Resume Termina
		
	End Sub
	''' <summary>
	''' Copies the current recordset row into the fields. Null text becomes "", a Null NroTabelas
	''' becomes 0, and a Null NroModulo or NivelAcesso becomes -1, which keeps a missing module or
	''' level apart from zero.
	''' </summary>
	Private Sub sMoveDados()
		
		
		On Error GoTo Trata_Erro
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
			Exit Sub
		End If
		If mvarDset.EOF Then
			mvarRetorno = 1
			Exit Sub
		End If
		
		If IsDbNull(mvarDset.Fields("rldCodIdent").Value) Then
            mrldCodIdent = ""
        Else
            mrldCodIdent = mvarDset.Fields("rldCodIdent").Value
		End If

		If IsDbNull(mvarDset.Fields("rldCodDetal").Value) Then
			mrldCodDetal = ""
		Else
            mrldCodDetal = mvarDset.Fields("rldCodDetal").Value
        End If

        If IsDbNull(mvarDset.Fields("rldDenominacao").Value) Then
            mrldDenominacao = ""
        Else
            mrldDenominacao = mvarDset.Fields("rldDenominacao").Value
        End If

        If IsDbNull(mvarDset.Fields("rldNomeExt").Value) Then
            mrldNomeExt = ""
        Else
            mrldNomeExt = mvarDset.Fields("rldNomeExt").Value
		End If

        If IsDbNull(mvarDset.Fields("rldNroTabelas").Value) Then
            mrldNroTabelas = 0
        Else
            mrldNroTabelas = mvarDset.Fields("rldNroTabelas").Value
        End If

        If IsDbNull(mvarDset.Fields("rldReserva").Value) Then
            mrldReserva = ""
        Else
            mrldReserva = mvarDset.Fields("rldReserva").Value
        End If
        ' Uses the same "0" prefix as NroRegistros: Null gives 0, and 2 becomes "02" and then 2.
        mrldEscopo = 0 & mvarDset.Fields("rldEscopo").Value
        If IsDbNull(mvarDset.Fields("rldNroModulo").Value) Then
            mrldNroModulo = -1
        Else
            mrldNroModulo = mvarDset.Fields("rldNroModulo").Value
        End If
        If IsDbNull(mvarDset.Fields("rldNivelAcesso").Value) Then
            mrldNivelAcesso = -1
        Else
            mrldNivelAcesso = mvarDset.Fields("rldNivelAcesso").Value
        End If
        ' Concatenating with "" maps Null to an empty string. The value bypasses the IdDono
        ' setter, so it is not upper-cased.
        mrldIdDono = "" & mvarDset.Fields("rldIdDono").Value
		
		mvarRetorno = 0
		
		Exit Sub
		
Trata_Erro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
		mvarRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Deletes only the row matching both CodIdent and CodDetal; Retorno is 0 even when no row
	''' matched.
	''' </summary>
	Public Sub Exclui()
		
		Dim sSQL As String
		
		On Error GoTo Trata_Erro
		
		sSQL = ""
		
		sSQL = "DELETE FROM RELDOC_DETAL " & " WHERE" & " rldCodIdent='" & fSqlTexto(mrldCodIdent) & "'"
		sSQL = sSQL & " AND rldCodDetal ='" & fSqlTexto(mrldCodDetal) & "'"
		
		'Executando SQL
		mvarCn.Execute(sSQL, , ADODB.CommandTypeEnum.adCmdText Or ADODB.ExecuteOptionEnum.adExecuteNoRecords)

        mvarRetorno = 0

Termina: 
		Exit Sub
		
Trata_Erro: 
		oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
		mvarRetorno = 2
		Resume Termina
		
	End Sub
	
	''' <summary>
	''' Errors are swallowed here. Retorno becomes 1 at the end of the recordset and becomes 0 only
	''' through sMoveDados.
	''' </summary>
	Public Sub LeProximo()
		
		'***********************************************************************************
		'Metodo...: LeProximo
		'Parametros.: -
		'Objetivo.: Posicionar no Proximo registro da coleção caso exista
		'***********************************************************************************
		
		On Error Resume Next
		
		If mvarDset Is Nothing Then
			mvarRetorno = 1
		Else
			mvarDset.MoveNext()
			If mvarDset.EOF Then
				mvarRetorno = 1
			Else
				'Se chego aki esta tudo OK
				Call sMoveDados()
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Doubles each single quote so that the value stays inside its SQL string literal, for example
	''' O'X becomes O''X.
	''' </summary>
	Private Function fSqlTexto(ByVal pTexto As String) As String
		fSqlTexto = Replace(pTexto, "'", "''")
	End Function
	
	''' <summary>
	''' Splits the list on commas that are outside quotes. Inside single quotes, spaces are kept and
	''' a doubled quote stands for one quote; unquoted whitespace is dropped. Each item is
	''' re-escaped and quoted, so "ADM, 'O''X', B C" becomes 'ADM','O''X','BC'.
	''' </summary>
	Private Function fListaSqlTexto(ByVal pLista As String) As String
		'Remonta a lista de perfis como literais de texto separados por virgula
		Dim lItens As New System.Collections.Generic.List(Of String)
		Dim sAtual As New System.Text.StringBuilder
		Dim bAspas As Boolean = False
		Dim i As Integer = 0
		Dim c As Char
		
		If pLista Is Nothing OrElse Trim(pLista) = "" Then
			fListaSqlTexto = ""
			Exit Function
		End If
		
		Do While i < pLista.Length
			c = pLista.Chars(i)
			If bAspas Then
				If c = "'"c Then
					If i + 1 < pLista.Length AndAlso pLista.Chars(i + 1) = "'"c Then
						sAtual.Append(c)
						i += 1
					Else
						bAspas = False
					End If
				Else
					sAtual.Append(c)
				End If
			ElseIf c = "'"c Then
				' Text after a closing quote joins the same item, so 'A'B yields the single item
				' AB.
				bAspas = True
			ElseIf c = ","c Then
				' Empty items survive as '', for example "A,,B" gives 'A','','B'.
				lItens.Add("'" & fSqlTexto(sAtual.ToString()) & "'")
				sAtual.Length = 0
			ElseIf Not Char.IsWhiteSpace(c) Then
				sAtual.Append(c)
			End If
			i += 1
		Loop
		' The text after the last comma is always added, so a trailing comma yields a final ''
		' item.
		lItens.Add("'" & fSqlTexto(sAtual.ToString()) & "'")
		
		fListaSqlTexto = String.Join(",", lItens.ToArray())
	End Function
	
	Private Sub Class_Initialize_VB6()
	End Sub
	
	''' <summary>
	''' Closes only the recordset; the connection set through BD is left open for whoever supplied
	''' it.
	''' </summary>
	Private Sub Class_Terminate_VB6()
		
		On Error Resume Next
		
		If Not (mvarDset Is Nothing) Then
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
	''' The disposing flag is not consulted; both paths close the recordset the same way.
	''' </summary>
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
		Class_Terminate_VB6()
	End Sub
End Class

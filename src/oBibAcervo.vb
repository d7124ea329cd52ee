' Keeps one record of the TRN_BIB_ACERVO table in memory as properties and moves it to and from
' the database through a caller-supplied ADO connection. MontaSet opens a recordset and copies its
' first row into the fields through sMoveDados, and LeProximo advances that same recordset and
' copies each next row. Salva and Exclui build SQL from the current field values and run it
' directly. Every public operation reports its outcome through Retorno instead of raising, so
' callers check it after each call. BD must be assigned before MontaSet, Salva or Exclui, and
' CodObra must be set before Salva or Exclui.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class oBibAcervo
    Implements IDisposable

    '-----------------------VARIAVEIS LOCAIS----------------------
    Private mvarCn As ADODB.Connection = Nothing
    ''' <summary>
    ''' Forward cursor opened by MontaSet and advanced by LeProximo; it stays open between calls and
    ''' is closed when MontaSet replaces it or when the object is disposed.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Status of the last operation: 0 success, 1 no row or end of data, 2 error, 15 insert refused
    ''' because the key exists, 45 update refused because the key is absent.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When True, MontaSet loads the whole table; when False, it loads only the rows whose
    ''' bibCodObra equals CodObra.
    ''' </summary>
    Private mvarTotalSet As Boolean
    'DECLARACAO DE PROPRIEDADES LOCAIS COM VALORES DEFAULT
    Private mbibCodObra As Integer
    Private mbibCodClassificacao As String = ""
    Private mbibTitulo As String = ""
    Private mbibSubTitulo As String = ""
    Private mbibAutores As String = ""
    Private mbibCodEditor As String = ""
    Private mbibLocal As String = ""
    Private mbibDataPublicacao As String = ""
    Private mbibComplemento As String = ""
    Private mbibNroExemplares As Short
    'DECLARACAO DOS CAMPOS DA TABELA ASSOCIADA
    Public Property CodObra() As Integer
        Get
            CodObra = mbibCodObra
        End Get
        Set(ByVal vNewValue As Integer)
            mbibCodObra = vNewValue
        End Set
    End Property
    Public Property CodClassificacao() As String
        Get
            CodClassificacao = mbibCodClassificacao
        End Get
        Set(ByVal vNewValue As String)
            mbibCodClassificacao = vNewValue
        End Set
    End Property
    Public Property Titulo() As String
        Get
            Titulo = mbibTitulo
        End Get
        Set(ByVal vNewValue As String)
            mbibTitulo = vNewValue
        End Set
    End Property
    Public Property SubTitulo() As String
        Get
            SubTitulo = mbibSubTitulo
        End Get
        Set(ByVal vNewValue As String)
            mbibSubTitulo = vNewValue
        End Set
    End Property
    Public Property Autores() As String
        Get
            Autores = mbibAutores
        End Get
        Set(ByVal vNewValue As String)
            mbibAutores = vNewValue
        End Set
    End Property
    Public Property CodEditor() As String
        Get
            CodEditor = mbibCodEditor
        End Get
        Set(ByVal vNewValue As String)
            mbibCodEditor = vNewValue
        End Set
    End Property
    Public Property PLocal() As String
        Get
            PLocal = mbibLocal
        End Get
        Set(ByVal vNewValue As String)
            mbibLocal = vNewValue
        End Set
    End Property
    Public Property DataPublicacao() As String
        Get
            DataPublicacao = mbibDataPublicacao
        End Get
        Set(ByVal vNewValue As String)
            mbibDataPublicacao = vNewValue
        End Set
    End Property
    Public Property Complemento() As String
        Get
            Complemento = mbibComplemento
        End Get
        Set(ByVal vNewValue As String)
            mbibComplemento = vNewValue
        End Set
    End Property
    Public Property NroExemplares() As Short
        Get
            NroExemplares = mbibNroExemplares
        End Get
        Set(ByVal vNewValue As Short)
            mbibNroExemplares = vNewValue
        End Set
    End Property
    '-----------------------OBJETOS PUBLICOS----------------------
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vNewValue As ADODB.Connection)
            ' Assigning a connection also switches MontaSet to whole-table mode, so a
            ' single-record load needs TotalSet = False after BD, not before.
            mvarCn = vNewValue
            mvarTotalSet = True
        End Set
    End Property
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal vNewValue As Boolean)
            mvarTotalSet = vNewValue
        End Set
    End Property
    Public Sub MontaSet()
        ' DESCRICAO: Monta dataset responsavel para navegacao e/ou manutencao da tabela
        Dim vSql As String

        vSql = ""
        ' This check runs before the error handler is armed, so a missing connection is reported
        ' by a message box and Retorno 2 rather than through CR_TrataErros.
        If mvarCn Is Nothing Then
            MsgBox6("oBibAcervo:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_MontaSet

        ' Closing the earlier cursor first means that calling MontaSet again restarts navigation
        ' from the first row of a fresh query.
        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing

        vSql = "SELECT  * "
        vSql = vSql & " FROM TRN_BIB_ACERVO "
        ' Example: with TotalSet False and CodObra 17, the query ends in WHERE bibCodObra=17 ORDER
        ' BY bibCodObra ASC, so only rows with that key come back.
        If Not mvarTotalSet Then
            vSql = vSql & " WHERE bibCodObra=" & CStr(mbibCodObra)
        End If
        vSql = vSql & " ORDER BY bibCodObra ASC"

        mvarDset = mvarCn.Execute(vSql, , 0)

        ' An empty result leaves every property with its previous value and sets Retorno to 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If
        ' Copies the first row into the properties; sMoveDados sets Retorno to 0 when the copy
        ' succeeds.
        sMoveDados()

        Exit Sub

Erro_MontaSet:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    Public Sub Salva(ByVal pModo As Short)
        ' DESCRICAO: Realiza INSERT ou UPDATE do registro, conforme parametro pModo
        '            pModo=1 -> INCLUSAO   (INSERT)
        '            pModo=2 -> ALTERACAO  (UPDATE)
        Dim vSql As String
        Dim vModo As Short
        Dim rs As ADODB.Recordset

        vSql = ""
        On Error GoTo Erro_Salva

        'VERIFICA SE JA EXISTE ESSE REGISTRO
        vSql = "SELECT * FROM TRN_BIB_ACERVO"
        vSql = vSql & " WHERE "
        vSql = vSql & " bibCodObra = " & mbibCodObra

        ' The existence check by key decides the actual command: pModo 1 requires no row
        ' (otherwise Retorno 15), and any other pModo requires a row (otherwise Retorno 45). For
        ' example, pModo 2 with CodObra 17 and no stored row 17 returns 45 without writing
        ' anything.
        rs = mvarCn.Execute(vSql, , 0)
        If rs.EOF Then
            If pModo = 1 Then
                vModo = 1
            Else
                'TENTATIVA DE UPDATE SEM EXISTIR O REGISTRO
                mvarRetorno = 45
                GoTo Sai_Salva
            End If
        Else
            'TENTATIVA DE INCLUSAO COM REGISTRO JA EXISTENTE
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Sai_Salva
            Else
                ' vModo 0 selects the UPDATE branch; it is reached only when the row exists and
                ' pModo is not 1.
                vModo = 0
            End If
        End If

        If vModo = 1 Then 'INSERT
            'MONTA COMANDO SQL PARA INSERT
            vSql = "INSERT INTO TRN_BIB_ACERVO("
            vSql = vSql & " bibCodObra,"
            vSql = vSql & " bibCodClassificacao,"
            vSql = vSql & " bibTitulo,"
            vSql = vSql & " bibSubTitulo,"
            vSql = vSql & " bibAutores,"
            vSql = vSql & " bibCodEditor,"
            vSql = vSql & " bibLocal,"
            vSql = vSql & " bibDataPublicacao,"
            vSql = vSql & " bibComplemento,"
            vSql = vSql & "bibNroExemplares)"
            vSql = vSql & " VALUES ("
            ' Numeric columns are concatenated without quotes. Text columns are wrapped in quotes
            ' after CR_fCheckTexto, while CodEditor and DataPublicacao have each single quote
            ' doubled instead, so O'Neil is written as 'O''Neil' and stored as O'Neil.
            vSql = vSql & CStr(mbibCodObra) & ","
            vSql = vSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mbibCodClassificacao) & "',"
            vSql = vSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mbibTitulo) & "',"
            vSql = vSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mbibSubTitulo) & "',"
            vSql = vSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mbibAutores) & "',"
            vSql = vSql & "'" & Replace(mbibCodEditor, "'", "''") & "',"
            vSql = vSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mbibLocal) & "',"
            vSql = vSql & "'" & Replace(mbibDataPublicacao, "'", "''") & "',"
            vSql = vSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mbibComplemento) & "',"
            vSql = vSql & CStr(mbibNroExemplares) & ")"
        Else 'UPDATE
            'MONTA COMANDO SQL PARA UPDATE
            'CLAUSULA OBRIGATORIA WHERE PARA EVITAR 
            'ATUALIZA‚ÂŸO DE REGISTROS INDESEJADOS
            vSql = "UPDATE TRN_BIB_ACERVO SET "
            ' bibCodObra is absent from the SET list, so an update rewrites every other column
            ' from the current properties and keeps the key as it is.
            vSql = vSql & "bibCodClassificacao ='" & CR77Lib.oLib.CR_fCheckTexto(mbibCodClassificacao) & "',"
            vSql = vSql & "bibTitulo ='" & CR77Lib.oLib.CR_fCheckTexto(mbibTitulo) & "',"
            vSql = vSql & "bibSubTitulo ='" & CR77Lib.oLib.CR_fCheckTexto(mbibSubTitulo) & "',"
            vSql = vSql & "bibAutores ='" & CR77Lib.oLib.CR_fCheckTexto(mbibAutores) & "',"
            vSql = vSql & "bibCodEditor ='" & Replace(mbibCodEditor, "'", "''") & "',"
            vSql = vSql & "bibLocal ='" & CR77Lib.oLib.CR_fCheckTexto(mbibLocal) & "',"
            vSql = vSql & "bibDataPublicacao ='" & Replace(mbibDataPublicacao, "'", "''") & "',"
            vSql = vSql & "bibComplemento ='" & CR77Lib.oLib.CR_fCheckTexto(mbibComplemento) & "',"
            vSql = vSql & "bibNroExemplares = " & CStr(mbibNroExemplares)

            vSql = vSql & " WHERE "
            vSql = vSql & " bibCodObra = " & mbibCodObra
        End If

        'EXECUTA COMANDO SQL 
        mvarCn.Execute(vSql, , -1)

        ' Reached only after the command ran without error; 0 does not report how many rows were
        ' affected.
        mvarRetorno = 0

Sai_Salva:

        ' Shared exit for success, refusal and error: the existence-check recordset is closed here
        ' on every path, and the guard covers an error raised before rs was assigned.
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Sub

Erro_Salva:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
        mvarRetorno = 2
        ' Resume clears the pending error and sends control through the cleanup above, so rs is
        ' still closed.
        Resume Sai_Salva
    End Sub
    ''' <summary>
    ''' Copies the recordset's current row into the private fields, turning database NULL into an
    ''' empty string or 0; MontaSet and LeProximo call it only after confirming that a row is there.
    ''' </summary>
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

        'RECUPERA CAMPOS CHAVE
        If (IsDBNull(mvarDset.Fields("bibCodObra").Value)) Then
            mbibCodObra = 0
        Else
            mbibCodObra = CInt(mvarDset.Fields("bibCodObra").Value)
        End If
        'RECUPERA DEMAIS CAMPOS
        If (IsDBNull(mvarDset.Fields("bibCodClassificacao").Value)) Then
            mbibCodClassificacao = ""
        Else
            mbibCodClassificacao = mvarDset.Fields("bibCodClassificacao").Value
        End If
        If (IsDBNull(mvarDset.Fields("bibTitulo").Value)) Then
            mbibTitulo = ""
        Else
            mbibTitulo = mvarDset.Fields("bibTitulo").Value
        End If
        If (IsDBNull(mvarDset.Fields("bibSubTitulo").Value)) Then
            mbibSubTitulo = ""
        Else
            mbibSubTitulo = mvarDset.Fields("bibSubTitulo").Value
        End If
        If (IsDBNull(mvarDset.Fields("bibAutores").Value)) Then
            mbibAutores = ""
        Else
            mbibAutores = mvarDset.Fields("bibAutores").Value
        End If
        If (IsDBNull(mvarDset.Fields("bibCodEditor").Value)) Then
            mbibCodEditor = ""
        Else
            mbibCodEditor = mvarDset.Fields("bibCodEditor").Value
        End If
        If (IsDBNull(mvarDset.Fields("bibLocal").Value)) Then
            mbibLocal = ""
        Else
            mbibLocal = mvarDset.Fields("bibLocal").Value
        End If
        If (IsDBNull(mvarDset.Fields("bibDataPublicacao").Value)) Then
            mbibDataPublicacao = ""
        Else
            mbibDataPublicacao = mvarDset.Fields("bibDataPublicacao").Value
        End If
        If (IsDBNull(mvarDset.Fields("bibComplemento").Value)) Then
            mbibComplemento = ""
        Else
            mbibComplemento = mvarDset.Fields("bibComplemento").Value
        End If
        If (IsDBNull(mvarDset.Fields("bibNroExemplares").Value)) Then
            mbibNroExemplares = 0
        Else
            mbibNroExemplares = CShort(mvarDset.Fields("bibNroExemplares").Value)
        End If
        mvarRetorno = 0
        Exit Sub

Erro_MoveDados:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    ''' <summary>
    ''' Deletes by CodObra alone, without loading the row first. Retorno 0 means the DELETE ran,
    ''' even if no row had that key, and the in-memory properties are left untouched.
    ''' </summary>
    Public Sub Exclui()

        Dim vSql As String

        vSql = ""
        On Error GoTo Erro_Exclui

        'MONTA COMANDO SQL PARA DELETE DO DATASET
        vSql = "DELETE "
        vSql = vSql & " FROM TRN_BIB_ACERVO "
        vSql = vSql & " WHERE bibCodObra=" & CStr(mbibCodObra)
        mvarCn.Execute(vSql, , -1)
        mvarRetorno = 0

        Exit Sub
Erro_Exclui:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
    End Sub
    Public Sub LeProximo()
        ' Errors here are skipped rather than reported, so Retorno comes only from the checks
        ' below or from sMoveDados.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Advances the cursor opened by MontaSet; once past the last row Retorno is 1, which
        ' callers use as the signal to end a read loop.
        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()
    End Sub
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Closes only the recordset; the connection belongs to whoever assigned BD and is never closed
    ''' by this class.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            Call mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Disposing closes any cursor that MontaSet left open, so callers reading with LeProximo
    ''' dispose the object when done.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

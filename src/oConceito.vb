' Holds one TRN_CONCEITO record as properties and moves it to and from the database over a
' caller-supplied ADO connection. MontaSet loads the whole table ordered by category and code and
' copies the first row into the fields through sMoveDados, and LeProximo walks the same cursor.
' Salva and Exclui build SQL from the current field values: the lookup matches conCodConceito
' alone, while the update and the delete also match conCategoria. Outcomes are reported through
' Retorno, not exceptions, and BD must be set before any database call.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Friend Class oConceito
    Implements IDisposable

    '-----------------------VARIAVEIS LOCAIS----------------------
    Private mvarCn As ADODB.Connection = Nothing
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' 0 success, 1 no row or end of data, 2 error, 15 insert refused because the code exists, 45
    ''' update refused because the code is absent.
    ''' </summary>
    Private mvarRetorno As Short
    Private mvarTotalSet As Boolean
    'DECLARACAO DE PROPRIEDADES LOCAIS COM VALORES DEFAULT
    Private mconCodConceito As String = ""
    Private mconCategoria As Short
    Private mconDenominacao As String = ""
    Private mconIntervaloNotas As String = ""
    ''' <summary>
    ''' Single values are loaded through CR_fFormataValor and written through CR_DesformatVlr, and
    ''' they appear unquoted in the SQL.
    ''' </summary>
    Private mconNotaMinima As Single
    Private mconNotaMaxima As Single
    'DECLARACAO DOS CAMPOS DA TABELA ASSOCIADA
    Public Property CodConceito() As String
        Get
            CodConceito = mconCodConceito
        End Get
        Set(ByVal vNewValue As String)
            mconCodConceito = vNewValue
        End Set
    End Property
    Public Property Categoria() As Short
        Get
            Categoria = mconCategoria
        End Get
        Set(ByVal vNewValue As Short)
            mconCategoria = vNewValue
        End Set
    End Property
    Public Property Denominacao() As String
        Get
            Denominacao = mconDenominacao
        End Get
        Set(ByVal vNewValue As String)
            mconDenominacao = vNewValue
        End Set
    End Property
    Public Property IntervaloNotas() As String
        Get
            IntervaloNotas = mconIntervaloNotas
        End Get
        Set(ByVal vNewValue As String)
            mconIntervaloNotas = vNewValue
        End Set
    End Property
    Public Property NotaMinima() As Single
        Get
            NotaMinima = mconNotaMinima
        End Get
        Set(ByVal vNewValue As Single)
            mconNotaMinima = vNewValue
        End Set
    End Property
    Public Property NotaMaxima() As Single
        Get
            NotaMaxima = mconNotaMaxima
        End Get
        Set(ByVal vNewValue As Single)
            mconNotaMaxima = vNewValue
        End Set
    End Property
    '-----------------------OBJETOS PUBLICOS----------------------
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal vNewValue As ADODB.Connection)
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
        Dim vSql As String

        vSql = ""
        ' Checked before the error handler is armed, so a missing connection shows a message box
        ' and sets Retorno 2.
        If mvarCn Is Nothing Then
            MsgBox6("oConceito:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Erro_MontaSet

        If Not mvarDset Is Nothing Then mvarDset.Close()
        mvarDset = Nothing

        vSql = "SELECT * FROM TRN_CONCEITO"

        ' Example: rows with category 1 come before category 2, and within a category the codes
        ' sort ascending, so LeProximo visits them in that order.
        vSql = vSql & " ORDER BY conCategoria, conCodConceito ASC"

        mvarDset = mvarCn.Execute(vSql, , 0)

        ' An empty table leaves the properties unchanged and sets Retorno 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()

        Exit Sub

Erro_MontaSet:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MontaSet")
        mvarRetorno = 2
    End Sub
    Public Sub Salva(ByVal pModo As Short)
        Dim vSql As String
        Dim vModo As Short
        Dim rs As ADODB.Recordset

        vSql = ""
        On Error GoTo Erro_Salva

        'VERIFICA SE JA EXISTE ESSE REGISTRO
        vSql = "SELECT * FROM TRN_CONCEITO"
        vSql = vSql & " WHERE "
        ' The existence check uses the code alone; for example, pModo 1 with code A returns 15 if
        ' any stored row has code A, whatever its category.
        vSql = vSql & " conCodConceito ='" & Replace(mconCodConceito, "'", "''") & "'"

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
                ' Any pModo other than 1 with an existing row becomes an update.
                vModo = 0
            End If
        End If

        If vModo = 1 Then 'INSERT
            'MONTA COMANDO SQL PARA INSERT
            vSql = "INSERT INTO TRN_CONCEITO("
            vSql = vSql & " conCodConceito,"
            vSql = vSql & " conCategoria,"
            vSql = vSql & " conDenominacao,"
            vSql = vSql & " conIntervaloNotas,"
            vSql = vSql & " conNotaMinima,"
            vSql = vSql & "conNotaMaxima)"
            vSql = vSql & " VALUES ("
            vSql = vSql & "'" & Replace(mconCodConceito, "'", "''") & "',"
            ' Categoria is a Short concatenated as a bare number; the two limits go through
            ' CR_DesformatVlr and are also unquoted.
            vSql = vSql & mconCategoria & ","
            vSql = vSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mconDenominacao) & "',"
            vSql = vSql & "'" & CR77Lib.oLib.CR_fCheckTexto(mconIntervaloNotas) & "',"
            vSql = vSql & CR77Lib.oLib.CR_DesformatVlr(mconNotaMinima) & ","
            vSql = vSql & CR77Lib.oLib.CR_DesformatVlr(mconNotaMaxima) & ")"
        Else 'UPDATE
            'MONTA COMANDO SQL PARA UPDATE
            'CLAUSULA OBRIGATORIA WHERE PARA EVITAR 
            'ATUALIZA‚ÂŸO DE REGISTROS INDESEJADOS
            vSql = "UPDATE TRN_CONCEITO SET "
            ' conCodConceito and conCategoria are absent from SET, so an update never moves a
            ' record to another code or category; both narrow the WHERE below instead.
            vSql = vSql & "conDenominacao ='" & CR77Lib.oLib.CR_fCheckTexto(mconDenominacao) & "',"
            vSql = vSql & "conIntervaloNotas ='" & CR77Lib.oLib.CR_fCheckTexto(mconIntervaloNotas) & "',"
            vSql = vSql & "conNotaMinima = " & CR77Lib.oLib.CR_DesformatVlr(mconNotaMinima) & ","
            vSql = vSql & "conNotaMaxima = " & CR77Lib.oLib.CR_DesformatVlr(mconNotaMaxima)

            vSql = vSql & " WHERE "
            vSql = vSql & " conCodConceito ='" & Replace(mconCodConceito, "'", "''") & "'"
            vSql = vSql & " AND conCategoria = " & mconCategoria
        End If

        'EXECUTA COMANDO SQL 
        mvarCn.Execute(vSql, , -1)

        ' Set only after the command ran; it does not report how many rows changed.
        mvarRetorno = 0

Sai_Salva:

        ' Common exit that closes the lookup recordset on success, refusal and error alike,
        ' guarded for the case where rs was never assigned.
        If Not rs Is Nothing Then rs.Close()
        rs = Nothing
        Exit Sub

Erro_Salva:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Salva")
        mvarRetorno = 2
        ' Resume clears the error so that the cleanup label runs normally.
        Resume Sai_Salva
    End Sub
    ''' <summary>
    ''' Copies the current row into the fields, with database NULL becoming an empty string or 0;
    ''' MontaSet and LeProximo call it once a row is confirmed.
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
        If (IsDBNull(mvarDset.Fields("conCodConceito").Value)) Then
            mconCodConceito = ""
        Else
            mconCodConceito = mvarDset.Fields("conCodConceito").Value
        End If
        If (IsDBNull(mvarDset.Fields("conCategoria").Value)) Then
            mconCategoria = 0
        Else
            ' Assigned without an explicit conversion, since Option Strict Off lets the value
            ' convert to Short implicitly; a failed conversion sends control to the handler with
            ' Retorno 2.
            mconCategoria = mvarDset.Fields("conCategoria").Value
        End If
        If (IsDBNull(mvarDset.Fields("conDenominacao").Value)) Then
            mconDenominacao = ""
        Else
            mconDenominacao = mvarDset.Fields("conDenominacao").Value
        End If
        If (IsDBNull(mvarDset.Fields("conIntervaloNotas").Value)) Then
            mconIntervaloNotas = ""
        Else
            mconIntervaloNotas = mvarDset.Fields("conIntervaloNotas").Value
        End If
        If (IsDBNull(mvarDset.Fields("conNotaMinima").Value)) Then
            mconNotaMinima = 0
        Else
            mconNotaMinima = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("conNotaMinima").Value)
        End If
        If (IsDBNull(mvarDset.Fields("conNotaMaxima").Value)) Then
            mconNotaMaxima = 0
        Else
            mconNotaMaxima = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("conNotaMaxima").Value)
        End If
        mvarRetorno = 0
        Exit Sub

Erro_MoveDados:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    Public Sub Exclui()
        Dim vSql As String

        vSql = ""
        On Error GoTo Erro_Exclui

        'MONTA COMANDO SQL PARA DELETE DO DATASET
        vSql = "DELETE FROM TRN_CONCEITO"
        ' Deletes only a row that matches both code and category; Retorno 0 means the command ran,
        ' whether or not a row matched.
        vSql = vSql & " WHERE conCodConceito='" & Replace(mconCodConceito, "'", "''") & "'"
        vSql = vSql & " AND concategoria=" & mconCategoria
        mvarCn.Execute(vSql, , -1)
        mvarRetorno = 0

        Exit Sub
Erro_Exclui:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, , "Método: Exclui")
        mvarRetorno = 2
    End Sub
    Public Sub LeProximo()
        ' Errors are ignored here, so Retorno comes only from the checks below or from sMoveDados.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Moves the MontaSet cursor; Retorno 1 once past the last row ends a caller's read loop.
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
    ''' Closes only the recordset; the connection assigned through BD is never closed by this class.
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
    ''' Disposing closes any cursor that MontaSet left open.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

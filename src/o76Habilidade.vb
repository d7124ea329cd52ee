Option Strict Off
Option Explicit On

''' <summary>
''' Holds one row of the table named by CodAssunto, keyed by cadCodDetAssunto. MontaSet opens a
''' recordset and loads its first row into the properties, and LeProximo walks the rest. Salva
''' inserts or updates the current row and Exclui deletes it. Every method reports its outcome
''' through Retorno rather than by raising an error.
''' </summary>
Friend Class o76Habilidade
    Implements System.IDisposable

    '**Variáveis Locais
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' The only recordset this class keeps open. MontaSet closes any earlier one before reopening
    ''' it, and Class_Terminate_VB6 closes it on Dispose.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' Outcome codes: 0 means a row was loaded or a command ran, 1 means no row or the end of the
    ''' set, and 2 means an error. Salva also uses 15 when inserting a key that already exists, and
    ''' 45 when updating a key that is missing.
    ''' </summary>
    Private mvarRetorno As Short

    '** Banco de Dados
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' False by default. In that state MontaSet fetches only the row whose key is CodDetAssunto.
    ''' True fetches every row, sorted as pOrdem asks.
    ''' </summary>
    Private mvarTotalSet As Boolean

    ''' <summary>
    ''' Used as the table name in every statement, not as a column value. fNomeTabela checks it
    ''' before any SQL is built.
    ''' </summary>
    Private mcadCodAssunto As String
    Private mcadCodDetAssunto As String
    Private mcadDenominacao As String
    Private mcadCodNivel As String
    Private mcadReserva As String
    Private mcadOrigem As Short
    Private mcadCodGrupoFator As String
    Private mcadDenominacaoGrupo As String
    '**Propriedades Públicas
    Public Property CodAssunto() As String
        Get
            CodAssunto = mcadCodAssunto
        End Get
        Set(ByVal value As String)
            mcadCodAssunto = value
        End Set
    End Property

    Public Property CodDetAssunto() As String
        Get
            CodDetAssunto = mcadCodDetAssunto
        End Get
        Set(ByVal value As String)
            mcadCodDetAssunto = value
        End Set
    End Property

    Public Property Denominacao() As String
        Get
            Denominacao = mcadDenominacao
        End Get
        Set(ByVal value As String)
            mcadDenominacao = value
        End Set
    End Property
    Public Property CodGrupoFator() As String
        Get
            CodGrupoFator = mcadCodGrupoFator
        End Get
        Set(ByVal value As String)
            mcadCodGrupoFator = value
        End Set
    End Property

    Public Property DenominacaoGrupo() As String
        Get
            DenominacaoGrupo = mcadDenominacaoGrupo
        End Get
        Set(ByVal value As String)
            mcadDenominacaoGrupo = value
        End Set
    End Property

    Public Property CodNivel() As String
        Get
            CodNivel = mcadCodNivel
        End Get
        Set(ByVal value As String)
            mcadCodNivel = value
        End Set
    End Property
    Public Property Origem() As Short
        Get
            Origem = mcadOrigem
        End Get
        Set(ByVal Value As Short)
            mcadOrigem = Value
        End Set
    End Property
    Public Property Reserva() As String
        Get
            Reserva = mcadReserva
        End Get
        Set(ByVal value As String)
            mcadReserva = value
        End Set
    End Property
    ''' <summary>
    ''' MontaSet checks this connection first. Salva and Exclui do not check it, so with no
    ''' connection they reach their error handlers and set Retorno 2.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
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

    '*** Métodos Públicos ***
    '***********************************************************************************************
    ' Sub   :   MontaSet
    '
    ' Finalidade : Montar o dataset que será utilizado pela classe
    ' Parametros : pOrdem - 0 = por código , outro = por denominação
    ' Retorno    : Nenhum
    '***********************************************************************************************
    Public Sub MontaSet(ByVal pOrdem As Short)
        Dim sSQL As String = ""
        Dim bObjErr As Short

        On Error GoTo Err_Rotina

        ' Error 1002 is shown for a missing connection and Retorno becomes 2 before any SQL is
        ' built.
        If mvarCn Is Nothing Then
            'Erro na Propriedade BDConexao
            bObjErr = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        ' Closing the previous set first means a failed query leaves no stale rows for LeProximo
        ' to read.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        ' An invalid CodAssunto raises error 5 inside fNomeTabela, which lands in Err_Rotina with
        ' Retorno 2.
        sSQL = "SELECT * FROM " & fNomeTabela() & " "
        If mvarTotalSet = False Then
            ' In single-row mode pOrdem is ignored. Doubling quotes keeps the key inside its
            ' literal, so a'b becomes a''b.
            sSQL = sSQL & " WHERE cadCodDetAssunto ='" & Replace(mcadCodDetAssunto, "'", "''") & "'"
        Else
            ' Both orders group by cadCodGrupoFator first. pOrdem 0 then sorts by code, and any
            ' other value sorts by denomination.
            If pOrdem = 0 Then
                sSQL = sSQL & " order by cadCodGrupoFator, cadCodDetAssunto ASC"
            Else
                sSQL = sSQL & " order by cadCodGrupoFator, cadDenominacao ASC"
            End If
        End If

        mvarDset = mvarCn.Execute(sSQL)

        ' An empty result also clears mvarDset, so a later LeProximo returns 1 at once.
        If mvarDset.EOF = True Then
            mvarDset.Close()
            mvarDset = Nothing
            mvarRetorno = 1
            Exit Sub
        End If

        ' Retorno 0 comes from sMoveDados, not from this method, so a failed move leaves 2 here.
        sMoveDados()

        Exit Sub
Err_Rotina:
        bObjErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2
    End Sub

    '***********************************************************************************************
    ' Sub   :   Salva
    '
    ' Finalidade     :   Gravar a parametrização
    ' Parametros     :   Modo - 1 = inclusão , 0 = atualização
    ' Retornos      :   Nenhum
    '
    '
    '***********************************************************************************************
    Public Sub Salva(ByVal pModo As Short)
        Dim sSQL As String = ""
        Dim iModo As Short
        Dim Reg As ADODB.Recordset

        On Error GoTo Trata_Erro

        ' The existence check runs before choosing INSERT or UPDATE. This makes pModo a claim that
        ' the lookup confirms.
        sSQL = "SELECT * FROM " & fNomeTabela()
        sSQL = sSQL & " WHERE cadCodDetAssunto ='" & Replace(mcadCodDetAssunto, "'", "''") & "'"
        Reg = mvarCn.Execute(sSQL)

        ' pModo 1 on a missing key inserts, and pModo 0 on an existing key updates. The two
        ' mismatches set Retorno 45 or 15 and jump past the write.
        If Reg.EOF = True Then
            If pModo = 1 Then
                iModo = 1
            Else
                'Registro inexistente
                mvarRetorno = 45
                GoTo Err_Rotina
            End If
        Else
            If pModo = 1 Then
                'Registro já existente
                mvarRetorno = 15
                GoTo Err_Rotina
            Else
                iModo = 0
            End If
        End If


        ' cadOrigem is concatenated unquoted because it is numeric. Reserva is never written, so
        ' it does not round-trip through the table.
        If iModo = 1 Then
            sSQL = "INSERT INTO " & fNomeTabela()
            sSQL = sSQL & " (cadCodDetAssunto,"
            sSQL = sSQL & "  cadDenominacao"
            sSQL = sSQL & ",cadCodNIVEL,cadOrigem,cadCodGrupoFator,cadDenominacaoGrupo)"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & Replace(mcadCodDetAssunto, "'", "''") & "',"
            sSQL = sSQL & "'" & oLib.CR_fCheckTexto(mcadDenominacao) & "'"
            sSQL = sSQL & ",'" & Replace(mcadCodNivel, "'", "''") & "'"
            sSQL = sSQL & "," & mcadOrigem
            sSQL = sSQL & ",'" & Replace(mcadCodGrupoFator, "'", "''") & "'"
            sSQL = sSQL & ",'" & oLib.CR_fCheckTexto(mcadDenominacaoGrupo) & "')"
        Else
            ' The key column is only matched, never set. Changing a code therefore needs Exclui
            ' followed by an insert.
            sSQL = "UPDATE " & fNomeTabela()
            sSQL = sSQL & " SET cadDenominacao ='" & oLib.CR_fCheckTexto(mcadDenominacao) & "'"
            sSQL = sSQL & ",cadCodNivel='" & Replace(mcadCodNivel, "'", "''") & "'"
            sSQL = sSQL & ",cadOrigem=" & mcadOrigem
            sSQL = sSQL & ",cadCodGrupoFator='" & Replace(mcadCodGrupoFator, "'", "''") & "'"
            sSQL = sSQL & ",cadDenominacaoGrupo='" & oLib.CR_fCheckTexto(mcadDenominacaoGrupo) & "'"
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " cadCodDetAssunto ='" & Replace(mcadCodDetAssunto, "'", "''") & "'"
        End If

        mvarCn.Execute(sSQL)
        mvarRetorno = 0
' Reached after success and after both mismatch jumps, so Reg is closed on every path. Retorno
' keeps the value set before the jump.
Err_Rotina:
        If Not Reg Is Nothing Then
            Reg.Close()
        End If
        Reg = Nothing
        Exit Sub
Trata_Erro:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        ' Returns through Err_Rotina so the lookup recordset is still closed after a failure.
        Resume Err_Rotina
    End Sub

    '++
    'Procedimento     : sMoveDados
    'Tipo             : Private
    'Entrada          : Não há
    'Saída            : Não há
    'Descrição        : Mover os dados contidos no dataset para o objeto.
    'Observação       : Verifica se é possível a mudança do registro.
    '--
    Private Sub sMoveDados()
        On Error GoTo Err_Rotina

        ' Verifica se é possível mover o dataset
        If mvarDset Is Nothing Then
            ' Erro ao mover o Recordset
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF = True Then
            ' Erro ao mover o Recordset
            mvarRetorno = 1
            Exit Sub
        End If

        ' Each NULL column becomes "" or 0, so properties never hold DBNull. CodAssunto is not
        ' reloaded, so the table name stays as set.
        If IsDBNull(mvarDset.Fields("cadCodDetAssunto").Value) Then
            mcadCodDetAssunto = ""
        Else
            mcadCodDetAssunto = mvarDset.Fields("cadCodDetAssunto").Value
        End If

        If IsDBNull(mvarDset.Fields("cadDenominacao").Value) Then
            mcadDenominacao = ""
        Else
            mcadDenominacao = mvarDset.Fields("cadDenominacao").Value
        End If

        If IsDBNull(mvarDset.Fields("cadCodNivel").Value) Then
            mcadCodNivel = ""
        Else
            mcadCodNivel = mvarDset.Fields("cadCodNivel").Value
        End If

        If IsDBNull(mvarDset.Fields("cadOrigem").Value) Then
            mcadOrigem = 0
        Else
            ' The value is converted implicitly to Short. A value outside -32768 to 32767
            ' overflows and lands in Err_Rotina with Retorno 2.
            mcadOrigem = mvarDset.Fields("cadOrigem").Value
        End If

        If IsDBNull(mvarDset.Fields("cadCodGrupoFator").Value) Then
            mcadCodGrupoFator = ""
        Else
            mcadCodGrupoFator = mvarDset.Fields("cadCodGrupoFator").Value
        End If

        If IsDBNull(mvarDset.Fields("cadDenominacaoGrupo").Value) Then
            mcadDenominacaoGrupo = ""
        Else
            mcadDenominacaoGrupo = mvarDset.Fields("cadDenominacaoGrupo").Value
        End If


        mvarRetorno = 0
        Exit Sub
Err_Rotina:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
    End Sub
    '***********************************************************************************************
    ' Sub   :   Exclui
    '
    ' Finalidade : Exclusão do registro no banco de dados
    ' Parametros :   Nenhum
    ' Retorno    :   Nenhum
    '***********************************************************************************************
    Public Sub Exclui()
        Dim sSQL As String = ""

        On Error GoTo Err_Rotina

        ' Deletes every row with this CodDetAssunto. The affected count is not checked, so a
        ' missing key still gives Retorno 0.
        sSQL = "DELETE FROM " & fNomeTabela() & " WHERE cadCodDetAssunto ='" & Replace(mcadCodDetAssunto, "'", "''") & "'"
        mvarCn.Execute(sSQL)

        mvarRetorno = 0
        Exit Sub
Err_Rotina:
        oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
    End Sub

    '***********************************************************************************************
    ' Sub   :   LeProximo
    '
    ' Finalidade : Leitura do próximo no retorno da pesquisa - MONTASET
    ' Parametros : Nenhum
    ' Retorno    : Nenhum
    '***********************************************************************************************
    Public Sub LeProximo()
        ' Errors are swallowed here, so after a failed read Retorno keeps whatever sMoveDados last
        ' set.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' The move happens before the read because MontaSet already loaded the first row. The set
        ' stays open at EOF, and each further call returns 1 again.
        mvarDset.MoveNext()

        If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()
    End Sub

    ''' <summary>
    ''' Accepts only letters, digits, underscore and dot, so a value such as dbo.T1 passes and T 1
    ''' raises error 5. An empty or Nothing value raises the same error.
    ''' </summary>
    Private Function fNomeTabela() As String
        Dim c As Char

        If mcadCodAssunto Is Nothing OrElse mcadCodAssunto = "" Then
            Err.Raise(5)
        End If
        For Each c In mcadCodAssunto
            If Not (Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "."c) Then
                Err.Raise(5)
            End If
        Next
        fNomeTabela = mcadCodAssunto
    End Function

    Private Sub Class_Initialize_VB6()
        Dim bObjErr As Short

        On Error Resume Next
        ' Errors from this initialisation are ignored, so a failure there does not stop the object
        ' from being built.
        bObjErr = CR_Inicializa(App6)
    End Sub

    ''' <summary>
    ''' Only the recordset is closed. The connection belongs to whoever set BD and stays open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    '==========================================================================================================
    'AUXILIARES
    '==========================================================================================================

    Public Sub New()
        ' Strings start as "" rather than Nothing, so Replace and the name check get a real value.
        ' Origem starts at 0 and TotalSet at False.
        MyBase.New()
        mvarCn = Nothing
        mvarDset = Nothing
        mcadCodAssunto = ""
        mcadCodDetAssunto = ""
        mcadDenominacao = ""
        mcadCodNivel = ""
        mcadReserva = ""
        mcadCodGrupoFator = ""
        mcadDenominacaoGrupo = ""
        Class_Initialize_VB6()
    End Sub


    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    ''' <summary>
    ''' The disposing flag is not consulted, so both Dispose paths run the same cleanup.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub

End Class

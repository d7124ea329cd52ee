Option Strict Off
Option Explicit On

Friend Class o76DisciplinaInstrutor
    Implements System.IDisposable

    '**Variáveis Locais
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Holds the join read by MontaSet. LeProximo steps through it, and sMoveDados copies the
    ''' current row into the key fields, Nome and Origem.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    ''' <summary>
    ''' 0 means a row was read or a write succeeded, 1 means there are no more rows, and 2 means an
    ''' error was reported.
    ''' </summary>
    Private mvarRetorno As Short

    ''' <summary>
    ''' These three act as the filter for MontaSet, Salva and Exclui, but sMoveDados overwrites them
    ''' with each row read. After a read they describe that row, not the values the caller set.
    ''' </summary>
    Private mtidCodEmpresa As String
    Private mtidCodDisciplina As String
    Private mtidCodInstrutor As String
    ''' <summary>
    ''' Nome and Origem are filled only by sMoveDados from the joined instructor row; Salva and
    ''' Exclui never use them.
    ''' </summary>
    Private mitrNome As String
    Private mitrOrigem As Short


    '**Propriedades Públicas
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mtidCodEmpresa
        End Get
        Set(ByVal Value As String)
            mtidCodEmpresa = Value
        End Set
    End Property

    Public Property CodDisciplina() As String
        Get
            CodDisciplina = mtidCodDisciplina
        End Get
        Set(ByVal Value As String)
            mtidCodDisciplina = Value
        End Set
    End Property

    Public Property CodInstrutor() As String
        Get
            CodInstrutor = mtidCodInstrutor
        End Get
        Set(ByVal Value As String)
            mtidCodInstrutor = Value
        End Set
    End Property

    Public ReadOnly Property Nome() As String
        Get
            Nome = mitrNome
        End Get
    End Property

    Public ReadOnly Property Origem() As Short
        Get
            Origem = mitrOrigem
        End Get
    End Property

    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mvarCn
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
    '*** Métodos Públicos ***
    '***********************************************************************************************
    ' Sub   :   MontaSet
    '
    ' Finalidade : Montar o dataset que será utilizado pela classe
    ' Parametros : Nenhum
    ' Retorno    : Nenhum
    '***********************************************************************************************
    Public Sub MontaSet()
        Dim sSQL As String = ""
        Dim bObjErr As Short

        On Error GoTo Err_Rotina

        ' Error 1002 is reported here before any earlier recordset is closed, so that recordset
        ' stays as it was.
        If mvarCn Is Nothing Then
            'Erro na Propriedade BDConexao
            bObjErr = oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        sSQL = "SELECT * "
        sSQL = sSQL & " FROM TRN_DISC_INSTRUTOR,TRN_INSTRUTOR"
        ' Each quote in a value is doubled, so a company code O'X is sent as 'O''X' and cannot end
        ' the literal.
        sSQL = sSQL & " WHERE tidCodEmpresa='" & Replace(mtidCodEmpresa, "'", "''") & "'"
        ' The join keeps only association rows whose instructor exists for the same company, so an
        ' association without a TRN_INSTRUTOR row is not listed.
        sSQL = sSQL & " AND tidCodEmpresa=itrCodEmpresa"
        sSQL = sSQL & " AND tidCodDisciplina='" & Replace(mtidCodDisciplina, "'", "''") & "'"
        sSQL = sSQL & " AND tidCodInstrutor=itrCodInstrutor"
        ' LeProximo therefore returns instructors in ascending code order.
        sSQL = sSQL & " ORDER BY tidCodInstrutor ASC"

        mvarDset = mvarCn.Execute(sSQL)

        ' With no matching row, Retorno is 1 and the key fields keep the filter values the caller
        ' set.
        If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' The first row is copied at once, and sMoveDados sets Retorno to 0.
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
        Dim sSQL As String
        Dim iModo As Short
        Dim Reg As ADODB.Recordset
        Dim bObjErr As Short

        On Error GoTo Err_Rotina

        ' The exact three-part key is looked up first to decide whether to insert.
        sSQL = "SELECT * FROM TRN_DISC_INSTRUTOR"
        sSQL = sSQL & " WHERE tidCodEmpresa='" & Replace(mtidCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND tidCodDisciplina='" & Replace(mtidCodDisciplina, "'", "''") & "'"
        sSQL = sSQL & " AND tidCodInstrutor='" & Replace(mtidCodInstrutor, "'", "''") & "'"
        Reg = mvarCn.Execute(sSQL)

        ' An existing row always reports error 15 and returns 2, whatever pModo is. A missing row
        ' is inserted only when pModo is 1; any other pModo reports error 45. Salva therefore
        ' never changes an existing row.
        If Reg.EOF = True Then
            If pModo = 1 Then
                iModo = 1
            Else
                'Registro inexistente
                bObjErr = oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                Reg.Close()
                Exit Sub
            End If
        Else
            '  Registro já existente
            bObjErr = oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
            mvarRetorno = 2
            Reg.Close()
            Exit Sub
        End If


        ' iModo can only be 1 here, because both other branches exit before this point.
        If iModo = 1 Then
            sSQL = "INSERT INTO TRN_DISC_INSTRUTOR"
            sSQL = sSQL & " (tidCodEmpresa,tidCodDisciplina,tidCodInstrutor) "
            sSQL = sSQL & " VALUES ('" & Replace(mtidCodEmpresa, "'", "''") & "',"
            sSQL = sSQL & "         '" & Replace(mtidCodDisciplina, "'", "''") & "',"
            sSQL = sSQL & "         '" & Replace(mtidCodInstrutor, "'", "''") & "')"
            ' Only the three key columns are written. Nome and Origem belong to TRN_INSTRUTOR and
            ' are not saved by this class.
            mvarCn.Execute(sSQL)
        End If

        Reg.Close()
        Reg = Nothing

        mvarRetorno = 0
Sai_Rotina:
        Exit Sub
Err_Rotina:
        '   Erro do sistema
        bObjErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2
        ' If the failure came after the lookup opened, that recordset is closed here; Resume then
        ' leaves through Sai_Rotina with Retorno still 2.
        If Not Reg Is Nothing Then
            If Reg.State <> ADODB.ObjectStateEnum.adStateClosed Then Reg.Close()
        End If
        Resume Sai_Rotina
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
        Dim bObjErr As Short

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


        ' These two values come from the TRN_INSTRUTOR columns of the joined row.
        mitrNome = mvarDset.Fields("itrNome").Value
        mitrOrigem = mvarDset.Fields("itrOrigem").Value

        ' A Null key column becomes "" and replaces the filter value the caller set earlier.
        If IsDBNull(mvarDset.Fields("tidCodEmpresa").Value) Then
            mtidCodEmpresa = ""
        Else
            mtidCodEmpresa = mvarDset.Fields("tidCodEmpresa").Value
        End If

        If IsDBNull(mvarDset.Fields("tidCodDisciplina").Value) Then
            mtidCodDisciplina = ""
        Else
            mtidCodDisciplina = mvarDset.Fields("tidCodDisciplina").Value
        End If

        If IsDBNull(mvarDset.Fields("tidCodInstrutor").Value) Then
            mtidCodInstrutor = ""
        Else
            mtidCodInstrutor = mvarDset.Fields("tidCodInstrutor").Value
        End If

        mvarRetorno = 0
        Exit Sub
Err_Rotina:
        bObjErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MoveDados", 0)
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
        Dim sSQL As String
        Dim bObjErr As Short

        On Error GoTo Err_Rotina

        ' The delete uses the same exact key as Salva. A key that matches no row still ends with
        ' Retorno 0, because Execute raises no error when nothing is deleted.
        sSQL = "DELETE FROM TRN_DISC_INSTRUTOR"
        sSQL = sSQL & " WHERE tidCodEmpresa='" & Replace(mtidCodEmpresa, "'", "''") & "'"
        sSQL = sSQL & " AND tidCodDisciplina='" & Replace(mtidCodDisciplina, "'", "''") & "'"
        sSQL = sSQL & " AND tidCodInstrutor='" & Replace(mtidCodInstrutor, "'", "''") & "'"
        mvarCn.Execute(sSQL)

        mvarRetorno = 0
        Exit Sub
Err_Rotina:
        bObjErr = oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Exclui", 0)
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
        ' Errors are suppressed here, so a failing MoveNext does not reach the error handler; the
        ' end of the set or a missing recordset gives Retorno 1.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If
        mvarDset.MoveNext()

        If mvarDset.EOF = True Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()
    End Sub

    Private Sub Class_Initialize_VB6()
        Dim bObjErr As Short

        On Error Resume Next
        ' The result of CR_Inicializa is kept in a local that is not read, and any error it raises
        ' is ignored.
        bObjErr = CR_Inicializa(App6)
    End Sub

    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        ' Only the recordset is released; the connection given through BDConexao stays open for
        ' its owner.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub

    '==========================================================================================================
    'AUXILIARES
    '==========================================================================================================

    Public Sub New()
        MyBase.New()
        ' The strings start as "" so the properties return no Nothing before the first read;
        ' mitrOrigem keeps its default of 0.
        mvarCn = Nothing
        mvarDset = Nothing
        mtidCodEmpresa = ""
        mtidCodDisciplina = ""
        mtidCodInstrutor = ""
        mitrNome = ""
        Class_Initialize_VB6()
    End Sub


    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Dispose(True) runs Class_Terminate_VB6. The disposing flag is not read, so the cleanup
        ' is the same whatever value is passed.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

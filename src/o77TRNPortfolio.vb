' Maps rows of the table TRN_FORNECEDOR_PORTFOLIO to properties, using the company, provider and
' course codes as the key, and reads, inserts, updates or deletes them through an ADO connection
' that the caller supplies via BD. MontaSet runs a query, keeps the recordset open and copies its
' first row into the fields through sMoveDados. LeProximo advances that same recordset, so
' MontaSet must run first. Salva and Exclui build SQL from the current field values. Outcomes are
' reported in Retorno: 0 is success, 1 is no row or end of the set, 2 is an error, and 45 is a
' Salva rejection when CustomID is "CST0021".
Option Strict Off
Option Explicit On

Friend Class o77TRNPortfolio
    Implements IDisposable

    ''' <summary>
    ''' Connection owned by the caller; it is set through BD and never closed by this class.
    ''' </summary>
    Private mvarCn As ADODB.Connection
    ''' <summary>
    ''' Recordset from the last MontaSet, shared with LeProximo and sMoveDados, and closed by
    ''' Class_Terminate_VB6 or by the next MontaSet.
    ''' </summary>
    Private mvarDset As ADODB.Recordset
    Private mvarRetorno As Short
    ''' <summary>
    ''' True makes MontaSet list every course of the company and provider; False restricts it to the
    ''' course in mprtCodCurso.
    ''' </summary>
    Private mvarTotalSet As Boolean
    Private mvarTipoBanco As Short
    ''' <summary>
    ''' When this is "CST0021", Salva sets Retorno to 45 without calling CR_Msg, instead of showing
    ''' a message and returning 2.
    ''' </summary>
    Private mCustomID As String = ""

    Private mprtCodEmpresa As String = ""
    Private mprtCodPrestador As String = ""
    Private mprtCodCurso As String = ""
    Private mprtTituloCurso As String = ""
    Private mprtCargaHoraria As Double
    ''' <summary>
    ''' On save this is split into 12 columns of 250 characters, so text past character 3000 is not
    ''' stored.
    ''' </summary>
    Private mprtDescricao As String = ""
    ''' <summary>
    ''' On save this is split into 4 columns of 250 characters, so text past character 1000 is not
    ''' stored.
    ''' </summary>
    Private mprtObservacao As String = ""
    Private mprtHabilitado As Short

    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mprtCodEmpresa
        End Get
        Set(ByVal Value As String)
            mprtCodEmpresa = Value
        End Set
    End Property
    Public Property CodPrestador() As String
        Get
            CodPrestador = mprtCodPrestador
        End Get
        Set(ByVal Value As String)
            mprtCodPrestador = Value
        End Set
    End Property
    Public Property CodCurso() As String
        Get
            CodCurso = mprtCodCurso
        End Get
        Set(ByVal Value As String)
            mprtCodCurso = Value
        End Set
    End Property
    Public Property TituloCurso() As String
        Get
            TituloCurso = mprtTituloCurso
        End Get
        Set(ByVal Value As String)
            mprtTituloCurso = Value
        End Set
    End Property
    Public Property Descricao() As String
        Get
            Descricao = mprtDescricao
        End Get
        Set(ByVal Value As String)
            mprtDescricao = Value
        End Set
    End Property
    Public Property CargaHoraria() As Double
        Get
            CargaHoraria = mprtCargaHoraria
        End Get
        Set(ByVal Value As Double)
            mprtCargaHoraria = Value
        End Set
    End Property
    Public Property Observacao() As String
        Get
            Observacao = mprtObservacao
        End Get
        Set(ByVal Value As String)
            mprtObservacao = Value
        End Set
    End Property
    Public Property Habilitado() As Short
        Get
            Habilitado = mprtHabilitado
        End Get
        Set(ByVal Value As Short)
            mprtHabilitado = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True, so TotalSet = False must be assigned
    ''' after BD to get a single-course query.
    ''' </summary>
    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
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

    Public WriteOnly Property CustomID() As String
        Set(ByVal Value As String)
            mCustomID = Value
        End Set
    End Property

    ''' <summary>
    ''' Deletes the row matching all three key codes. Retorno is 0 even if no row matched, because
    ''' the affected count is not checked.
    ''' </summary>
    Public Sub Exclui()
        On Error GoTo Trata_Erro

        Dim lSQL As String

        lSQL = "DELETE FROM TRN_FORNECEDOR_PORTFOLIO"
        lSQL = lSQL & " WHERE "
        ' Doubling single quotes keeps a code such as A'B inside the SQL literal as 'A''B'.
        lSQL = lSQL & "prtCodEmpresa = '" & Replace(mprtCodEmpresa, "'", "''") & "'"
        lSQL = lSQL & " AND "
        lSQL = lSQL & "prtCodCurso = '" & Replace(mprtCodCurso, "'", "''") & "'"
        lSQL = lSQL & " AND "
        lSQL = lSQL & "prtCodPrestador = '" & Replace(mprtCodPrestador, "'", "''") & "'"

        mvarCn.Execute(lSQL)
        mvarRetorno = 0
        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

    End Sub


    Public Sub LeProximo()
        'Executa ROLL-NEXT e retorna o próximo registro do Conjunto de Dados que
        'established during the last active MontaSet event. You can imagine a
        'pointer being placed on the current record after a MontaSet event. The
        'LeProximo event simply advances the pointer by one record. The movement
        'of the pointer is of course affected by Conjunto de Dads sorting, filtering
        'and permissions.

        On Error Resume Next

        ' No set exists when MontaSet has not run or failed before opening one; 1 tells the caller
        ' to stop looping.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Under On Error Resume Next, a failing MoveNext is ignored and the EOF test below still
        ' decides the result.
        mvarDset.MoveNext()

        ' Past the last row, the properties keep the previous row's values and only Retorno
        ' changes to 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
        Else
            sMoveDados()
        End If

    End Sub

    Public Sub MontaSet()
        'Método que retorna Conjunto de Dados de acordo com filtro setado no Conjunto
        'de Dados. Move o "ponteiro" do registro corrente para o primeiro, tornando-
        'o o ponto de partida para um eventual loop ou queries subseqüentes.
        On Error GoTo Trata_Erro

        Dim lSQL As String

        lSQL = ""

        ' Without a connection, nothing is queried and the caller gets a message box plus Retorno
        ' 2.
        If mvarCn Is Nothing Then
            VBLibrary.VB6Methods.MsgBox6("oPortfolio:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        ' Closing the old set makes a repeated MontaSet restart from the new query, and LeProximo
        ' then walks the new set.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        lSQL = "SELECT *"
        lSQL = lSQL & " FROM "
        lSQL = lSQL & "TRN_FORNECEDOR_PORTFOLIO"
        lSQL = lSQL & " WHERE "
        lSQL = lSQL & " prtCodEmpresa = '" & Replace(mprtCodEmpresa, "'", "''") & "'"
        lSQL = lSQL & " AND prtCodPrestador = '" & Replace(mprtCodPrestador, "'", "''") & "'"

        ' With TotalSet True, the query returns all courses ordered by prtCodCurso. With False,
        ' only the row for mprtCodCurso is returned, with no ORDER BY.
        If mvarTotalSet Then
            lSQL = lSQL & " ORDER BY "
            lSQL = lSQL & " TRN_FORNECEDOR_PORTFOLIO.prtCodCurso ASC"
        Else
            lSQL = lSQL & " AND "
            lSQL = lSQL & " TRN_FORNECEDOR_PORTFOLIO.prtCodCurso = '" & Replace(mprtCodCurso, "'", "''") & "'"
        End If

        ' The returned recordset stays open in mvarDset so LeProximo can keep moving through it.
        mvarDset = mvarCn.Execute(lSQL, , 0)

        ' An empty result leaves the properties unchanged and returns 1.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Loads the first row, and sMoveDados sets Retorno to 0 on success.
        sMoveDados()

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
    End Sub

    ''' <summary>
    ''' pModo 1 means insert; any other value means update. The existing-row lookup below decides
    ''' whether the requested mode is allowed.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Trata_Erro

        Dim lSQL As String
        Dim lRs As ADODB.Recordset
        Dim lOperacao As Short

        lSQL = "SELECT *"
        lSQL = lSQL & " FROM "
        lSQL = lSQL & "TRN_FORNECEDOR_PORTFOLIO"
        lSQL = lSQL & " WHERE "
        lSQL = lSQL & "prtCodEmpresa = '" & Replace(mprtCodEmpresa, "'", "''") & "'"
        lSQL = lSQL & " AND prtCodPrestador = '" & Replace(mprtCodPrestador, "'", "''") & "'"
        lSQL = lSQL & " AND "
        lSQL = lSQL & "prtCodCurso = '" & Replace(mprtCodCurso, "'", "''") & "'"

        ' lRs is only used to test for existence. It is closed at Trata_Sair on every exit path.
        lRs = mvarCn.Execute(lSQL, , 0)

        ' The four cases are: no row with mode 1 inserts; no row with another mode rejects with
        ' message 45; a row with mode 1 rejects with message 15; a row with another mode updates.
        If lRs.EOF Then
            If pModo = 1 Then
                lOperacao = 1
            Else
                Select Case mCustomID
                    Case "CST0021" : mvarRetorno = 45
                    Case Else
                        Call CR77Lib.oErr.CR_Msg(45, 16, "Método: Salva")
                        mvarRetorno = 2
                End Select
                ' Jumps past the SQL execution so nothing is written, but lRs is still closed.
                GoTo Trata_Sair
            End If
        Else
            If pModo = 1 Then
                Select Case mCustomID
                    Case "CST0021" : mvarRetorno = 45
                    Case Else
                        Call CR77Lib.oErr.CR_Msg(15, 16, "Método: Salva")
                        mvarRetorno = 2
                End Select
                GoTo Trata_Sair
            Else
                lOperacao = 0
            End If
        End If

        ' lOperacao was set only on the two allowed paths, 1 for insert and 0 for update.
        If lOperacao = 1 Then
            lSQL = "INSERT INTO TRN_FORNECEDOR_PORTFOLIO"
            lSQL = lSQL & "("
            lSQL = lSQL & "prtCodEmpresa,"
            lSQL = lSQL & "prtCodPrestador,"
            lSQL = lSQL & "prtCodCurso,"
            lSQL = lSQL & "prtTituloCurso,"
            lSQL = lSQL & "prtCargaHoraria,"
            lSQL = lSQL & "prtDescricao,"
            lSQL = lSQL & "prtDescricao1,"
            lSQL = lSQL & "prtDescricao2,"
            lSQL = lSQL & "prtDescricao3,"
            lSQL = lSQL & "prtDescricao4,"
            lSQL = lSQL & "prtDescricao5,"
            lSQL = lSQL & "prtDescricao6,"
            lSQL = lSQL & "prtDescricao7,"
            lSQL = lSQL & "prtDescricao8,"
            lSQL = lSQL & "prtDescricao9,"
            lSQL = lSQL & "prtDescricao10,"
            lSQL = lSQL & "prtDescricao11,"
            lSQL = lSQL & "prtObservacao1,"
            lSQL = lSQL & "prtObservacao2,"
            lSQL = lSQL & "prtObservacao3,"
            lSQL = lSQL & "prtObservacao4,"
            lSQL = lSQL & "prtHabilitado"
            lSQL = lSQL & ")"
            lSQL = lSQL & " VALUES "
            lSQL = lSQL & "("
            lSQL = lSQL & "'" & Replace(mprtCodEmpresa, "'", "''") & "',"
            lSQL = lSQL & "'" & Replace(mprtCodPrestador, "'", "''") & "',"
            lSQL = lSQL & "'" & Replace(mprtCodCurso, "'", "''") & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mprtTituloCurso) & "',"
            ' Invariant culture writes 12.5 as 12.5 and not 12,5, which would add an extra value
            ' to the VALUES list.
            lSQL = lSQL & mprtCargaHoraria.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            ' Mid returns an empty string past the end, so a 300-character description fills
            ' prtDescricao with characters 1–250, prtDescricao1 with 251–300, and the remaining
            ' ten columns with empty strings.
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 251, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 501, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 751, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1001, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1251, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1501, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1751, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 2001, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 2251, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 2501, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 2751, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtObservacao, 1, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtObservacao, 251, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtObservacao, 501, 250)) & "',"
            lSQL = lSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtObservacao, 751, 250)) & "',"
            ' The flag is numeric, so it is written without quotes.
            lSQL = lSQL & mprtHabilitado
            lSQL = lSQL & ")"
        Else
            ' The key columns are not changed. Only the title, hours, text chunks and flag are
            ' overwritten, and every chunk column is rewritten, so a shortened text clears the
            ' trailing columns.
            lSQL = "UPDATE TRN_FORNECEDOR_PORTFOLIO SET "
            lSQL = lSQL & "prtTituloCurso = '" & CR77Lib.oLib.CR_fCheckTexto(mprtTituloCurso) & "',"
            lSQL = lSQL & "prtCargaHoraria = " & mprtCargaHoraria.ToString(System.Globalization.CultureInfo.InvariantCulture) & ","
            lSQL = lSQL & "prtDescricao = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1, 250)) & "',"
            lSQL = lSQL & "prtDescricao1 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 251, 250)) & "',"
            lSQL = lSQL & "prtDescricao2 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 501, 250)) & "',"
            lSQL = lSQL & "prtDescricao3 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 751, 250)) & "',"
            lSQL = lSQL & "prtDescricao4 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1001, 250)) & "',"
            lSQL = lSQL & "prtDescricao5 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1251, 250)) & "',"
            lSQL = lSQL & "prtDescricao6 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1501, 250)) & "',"
            lSQL = lSQL & "prtDescricao7 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 1751, 250)) & "',"
            lSQL = lSQL & "prtDescricao8 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 2001, 250)) & "',"
            lSQL = lSQL & "prtDescricao9 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 2251, 250)) & "',"
            lSQL = lSQL & "prtDescricao10 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 2501, 250)) & "',"
            lSQL = lSQL & "prtDescricao11 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtDescricao, 2751, 250)) & "',"
            lSQL = lSQL & "prtObservacao1 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtObservacao, 1, 250)) & "',"
            lSQL = lSQL & "prtObservacao2 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtObservacao, 251, 250)) & "',"
            lSQL = lSQL & "prtObservacao3 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtObservacao, 501, 250)) & "',"
            lSQL = lSQL & "prtObservacao4 = '" & CR77Lib.oLib.CR_fCheckTexto(Mid(mprtObservacao, 751, 250)) & "',"
            lSQL = lSQL & "prtHabilitado = " & mprtHabilitado
            lSQL = lSQL & " WHERE "
            lSQL = lSQL & "prtCodEmpresa = '" & Replace(mprtCodEmpresa, "'", "''") & "'"
            lSQL = lSQL & " AND "
            lSQL = lSQL & "prtCodCurso = '" & Replace(mprtCodCurso, "'", "''") & "'"
            lSQL = lSQL & " AND "
            lSQL = lSQL & "prtCodPrestador = '" & Replace(mprtCodPrestador, "'", "''") & "'"
        End If

        ' The statement chosen above runs only when the mode check allowed it.
        mvarCn.Execute(lSQL)

        mvarRetorno = 0

' This point is reached on success, on a rejected mode, and after an error through Resume, so
' cleanup happens once for all cases.
Trata_Sair:

        If Not lRs Is Nothing Then
            lRs.Close()
        End If

        lRs = Nothing
        Exit Sub

Trata_Erro:
        ' Errors here go through CR_ExibeErros, unlike Exclui and MontaSet, which use
        ' CR_TrataErros.
        Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2
        ' Clears the error state and continues at Trata_Sair so lRs is still closed.
        Resume Trata_Sair
        Resume

    End Sub

    Private Sub sMoveDados()
        ' *******************************************************************************
        ' Move as colunas do Conjunto de Dados para as propriedades da Classe
        ' Não mova qualquer código/subrotina/função de regra de negócio para dentro deste
        ' código.
        ' *******************************************************************************

        On Error GoTo Trata_Erro

        ' Guards calls made when no set is open, returning 1 like an empty result.
        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Concatenating with "" makes the assignment a string.
        mprtCodEmpresa = "" & mvarDset.Fields("prtCodEmpresa").Value
        mprtCodPrestador = "" & mvarDset.Fields("prtCodPrestador").Value
        mprtCodCurso = "" & mvarDset.Fields("prtCodCurso").Value
        mprtTituloCurso = "" & mvarDset.Fields("prtTituloCurso").Value
        ' Prefixing "0" builds text that the implicit conversion under Option Strict Off turns
        ' into a number. For example, 12.5 becomes "012.5", which converts to 12.5.
        mprtCargaHoraria = 0 & mvarDset.Fields("prtCargaHoraria").Value
        ' Joins the chunk columns back in the same order Salva split them, so a text saved as 300
        ' characters reads back as characters 1–250 followed by 251–300.
        mprtDescricao = "" & mvarDset.Fields("prtDescricao").Value & mvarDset.Fields("prtDescricao1").Value & mvarDset.Fields("prtDescricao2").Value & mvarDset.Fields("prtDescricao3").Value
        mprtDescricao &= mvarDset.Fields("prtDescricao4").Value & mvarDset.Fields("prtDescricao5").Value
        mprtDescricao &= mvarDset.Fields("prtDescricao6").Value & mvarDset.Fields("prtDescricao7").Value
        mprtDescricao &= mvarDset.Fields("prtDescricao8").Value & mvarDset.Fields("prtDescricao9").Value
        mprtDescricao &= mvarDset.Fields("prtDescricao10").Value & mvarDset.Fields("prtDescricao11").Value
        ' Observation is rebuilt from its four chunk columns the same way, with no separator
        ' between chunks.
        mprtObservacao = "" & mvarDset.Fields("prtObservacao1").Value & mvarDset.Fields("prtObservacao2").Value & mvarDset.Fields("prtObservacao3").Value & mvarDset.Fields("prtObservacao4").Value
        ' Same "0" prefix conversion as the hours field. A stored 1 becomes "01", which converts
        ' to 1.
        mprtHabilitado = 0 & mvarDset.Fields("prtHabilitado").Value

        mvarRetorno = 0

        Exit Sub

Trata_Erro:
        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: sMoveDados")

        mvarRetorno = 2
    End Sub

    Private Sub Class_Initialize_VB6()

    End Sub

    ''' <summary>
    ''' Releases only the recordset, not the caller's connection. Errors are ignored so cleanup
    ''' cannot raise.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        ' Clearing the reference makes a second call skip Close.
        mvarDset = Nothing
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Runs the same cleanup when the object is collected without Dispose having been called.
    ''' </summary>
    Protected Overrides Sub Finalize()
        Class_Terminate_VB6()
        MyBase.Finalize()
    End Sub
    ''' <summary>
    ''' After explicit cleanup, SuppressFinalize keeps Finalize from running the same work again.
    ''' </summary>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not checked, so both paths release the recordset the same way.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

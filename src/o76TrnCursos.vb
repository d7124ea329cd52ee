' Loads, lists, saves and deletes course rows of the TRN_CURSO table through an ADO connection,
' and keeps the current row's columns in private fields exposed as properties. A caller assigns
' BDConexao first, sets CodEmpresa and the filter properties, then calls MontaSet, which builds
' and runs a SELECT and copies the first row through sMoveDados. LeProximo then walks the same
' open recordset one row at a time. Salva writes the fields back as an INSERT or UPDATE, Exclui
' removes the course and its linked rows, and BuscaCargaHoraria sums the hours of the course's
' disciplines. Most operations report their outcome in Retorno: 0 success, 1 no row, 2 error.
Option Strict Off
Option Explicit On

Friend Class o76TrnCursos
    Implements IDisposable
    'local variable(s) to hold property value(s)
    Private mvarCn As ADODB.Connection = Nothing 'local copy
    ''' <summary>
    ''' Recordset left open by the last MontaSet and advanced by LeProximo; the next MontaSet and
    ''' Dispose close it.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing 'local copy
    ''' <summary>
    ''' Status read through Retorno: 0 after a row was loaded or a write succeeded, 1 when there is
    ''' no row to load, 2 after an error or a rejected save.
    ''' </summary>
    Private mvarRetorno As Short
    ''' <summary>
    ''' When False, MontaSet mode 0 filters by CodCurso and loads a single course; when True it
    ''' lists every course of the company. Assigning BDConexao sets it to True.
    ''' </summary>
    Private mvarTotalSet As Boolean
    ''' <summary>
    ''' Sort order for MontaSet listings: True sorts by crsCodCurso, False by crsTituloCurso.
    ''' </summary>
    Private mvarOrdem As Boolean
    Private mClasseBD As Short
    ''' <summary>
    ''' Together with mcrsCodCurso, forms the key that Salva, Exclui and single-course MontaSet use
    ''' in their WHERE clauses.
    ''' </summary>
    Private mcrsCodEmpresa As String = ""
    Private mcrsCodCurso As String = ""
    Private mcrsTituloCurso As String = ""
    Private mcrsCategoria As String = ""
    Private mcrsArea As String = ""
    Private mcrsInterno As Short
    Private mcrsDescricao As String = ""
    Private mcrsCargaHoraria As Double
    Private mcrsNumeroVagas As Short
    Private mcrsTipoEstrutura As Short
    Private mcrsDescricao1 As String = ""
    Private mcrsDescricao2 As String = ""
    Private mcrsDescricao3 As String = ""
    Private mcrsFormaTreinamento As String = ""
    Private mcrsMetodoTecnica As String = ""
    Private mcrsTipoTreinamento As String = ""
    Private mcrsObservacao1 As String = ""
    Private mcrsObservacao2 As String = ""
    Private mcrsObservacao3 As String = ""
    Private mcrsObservacao4 As String = ""
    Private mcrsExigido As Short
    Private mcrsValidade As Short
    Private mcrsTreinamento As Short
    ''' <summary>
    ''' When not blank, MontaSet joins TRN_CURSO_GRUPO_VINC and keeps only courses linked to this
    ''' group code.
    ''' </summary>
    Private mcrsCodCursoGrupo As String = ""
    Private mcrsDescricao4 As String = ""
    Private mcrsDescricao5 As String = ""
    Private mcrsDescricao6 As String = ""
    Private mcrsDescricao7 As String = ""
    Private mcrsDescricao8 As String = ""
    Private mcrsDescricao9 As String = ""
    Private mcrsDescricao10 As String = ""
    Private mcrsDescricao11 As String = ""
    Private mIdExisteValidade As Boolean
    ''' <summary>
    ''' Used two ways: MontaSet reads it as a filter (1 keeps rows whose crsHabilitado is 0 or
    ''' Null), and Salva writes it to crsHabilitado. sMoveDados overwrites it with each loaded row's
    ''' value, so a later MontaSet filters by whatever the last loaded row held unless the caller
    ''' sets Habilitado again.
    ''' </summary>
    Private mcrsHabilitado As Short
    Private mcrsCriterioAprov As String = ""
    Private mcrsPublicoAlvo As String = ""
    ''' <summary>
    ''' Set when BDConexao is assigned and crsCriterioAprov exists in TRN_CURSO. sMoveDados reads
    ''' crsPublicoAlvo and crsCriterioAprov only when it is True. No code here sets it back to
    ''' False.
    ''' </summary>
    Private mExisteCriterioAprov As Boolean
    Private mcrsPeriodicidadeVencimento As Short
    Private mcrscodTreiCap As String = ""
    Private mcrsmodTreiCap As Short
    Private mcrstpTreiCap As Short
    ''' <summary>
    ''' MontaSet treats 1 as "only rows with crsHabilitado 0 or Null". Any other value applies no
    ''' filter.
    ''' </summary>
    Public Property Habilitado() As Short
        Get
            Habilitado = mcrsHabilitado
        End Get
        Set(ByVal Value As Short)
            mcrsHabilitado = Value
        End Set
    End Property
    Public Property CodEmpresa() As String
        Get
            CodEmpresa = mcrsCodEmpresa
        End Get
        Set(ByVal Value As String)
            mcrsCodEmpresa = Value
        End Set
    End Property
    ''' <summary>
    ''' Write-only group filter consumed by MontaSet. Leaving it blank skips the join with
    ''' TRN_CURSO_GRUPO_VINC.
    ''' </summary>
    Public WriteOnly Property CodCursoGrupo() As String
        Set(ByVal Value As String)
            mcrsCodCursoGrupo = Value
        End Set
    End Property
    Public Property CodCurso() As String
        Get
            CodCurso = mcrsCodCurso
        End Get
        Set(ByVal Value As String)
            mcrsCodCurso = Value
        End Set
    End Property
    Public Property TituloCurso() As String
        Get
            TituloCurso = mcrsTituloCurso
        End Get
        Set(ByVal Value As String)
            mcrsTituloCurso = Value
        End Set
    End Property
    Public Property Categoria() As String
        Get
            Categoria = mcrsCategoria
        End Get
        Set(ByVal Value As String)
            mcrsCategoria = Value
        End Set
    End Property
    Public Property Area() As String
        Get
            Area = mcrsArea
        End Get
        Set(ByVal Value As String)
            mcrsArea = Value
        End Set
    End Property
    Public Property FormaTreinamento() As String
        Get
            FormaTreinamento = mcrsFormaTreinamento
        End Get
        Set(ByVal Value As String)
            mcrsFormaTreinamento = Value
        End Set
    End Property
    Public Property MetodoTecnica() As String
        Get
            MetodoTecnica = mcrsMetodoTecnica
        End Get
        Set(ByVal Value As String)
            mcrsMetodoTecnica = Value
        End Set
    End Property
    Public Property TipoTreinamento() As String
        Get
            TipoTreinamento = mcrsTipoTreinamento
        End Get
        Set(ByVal Value As String)
            mcrsTipoTreinamento = Value
        End Set
    End Property
    Public Property Interno() As Short
        Get
            Interno = mcrsInterno
        End Get
        Set(ByVal Value As Short)
            mcrsInterno = Value
        End Set
    End Property
    Public Property Descricao() As String
        Get
            Descricao = mcrsDescricao
        End Get
        Set(ByVal Value As String)
            mcrsDescricao = Value
        End Set
    End Property
    Public Property Descricao1() As String
        Get
            Descricao1 = mcrsDescricao1
        End Get
        Set(ByVal Value As String)
            mcrsDescricao1 = Value
        End Set
    End Property
    Public Property Descricao4() As String
        Get
            Descricao4 = mcrsDescricao4
        End Get
        Set(ByVal Value As String)
            mcrsDescricao4 = Value
        End Set
    End Property
    Public Property Descricao5() As String
        Get
            Descricao5 = mcrsDescricao5
        End Get
        Set(ByVal Value As String)
            mcrsDescricao5 = Value
        End Set
    End Property
    Public Property Descricao6() As String
        Get
            Descricao6 = mcrsDescricao6
        End Get
        Set(ByVal Value As String)
            mcrsDescricao6 = Value
        End Set
    End Property
    Public Property Descricao7() As String
        Get
            Descricao7 = mcrsDescricao7
        End Get
        Set(ByVal Value As String)
            mcrsDescricao7 = Value
        End Set
    End Property
    Public Property Descricao8() As String
        Get
            Descricao8 = mcrsDescricao8
        End Get
        Set(ByVal Value As String)
            mcrsDescricao8 = Value
        End Set
    End Property
    Public Property Descricao9() As String
        Get
            Descricao9 = mcrsDescricao9
        End Get
        Set(ByVal Value As String)
            mcrsDescricao9 = Value
        End Set
    End Property
    Public Property Descricao10() As String
        Get
            Descricao10 = mcrsDescricao10
        End Get
        Set(ByVal Value As String)
            mcrsDescricao10 = Value
        End Set
    End Property
    Public Property Descricao11() As String
        Get
            Descricao11 = mcrsDescricao11
        End Get
        Set(ByVal Value As String)
            mcrsDescricao11 = Value
        End Set
    End Property
    Public Property Observacao1() As String
        Get
            Observacao1 = mcrsObservacao1
        End Get
        Set(ByVal Value As String)
            mcrsObservacao1 = Value
        End Set
    End Property
    Public Property Observacao2() As String
        Get
            Observacao2 = mcrsObservacao2
        End Get
        Set(ByVal Value As String)
            mcrsObservacao2 = Value
        End Set
    End Property
    Public Property Observacao3() As String
        Get
            Observacao3 = mcrsObservacao3
        End Get
        Set(ByVal Value As String)
            mcrsObservacao3 = Value
        End Set
    End Property
    Public Property Observacao4() As String
        Get
            Observacao4 = mcrsObservacao4
        End Get
        Set(ByVal Value As String)
            mcrsObservacao4 = Value
        End Set
    End Property
    Public Property Descricao2() As String
        Get
            Descricao2 = mcrsDescricao2
        End Get
        Set(ByVal Value As String)
            mcrsDescricao2 = Value
        End Set
    End Property
    Public Property Descricao3() As String
        Get
            Descricao3 = mcrsDescricao3
        End Get
        Set(ByVal Value As String)
            mcrsDescricao3 = Value
        End Set
    End Property
    ''' <summary>
    ''' Salva writes it unquoted after passing it through CR77Lib.oLib.CR_fDesformatVlr. sMoveDados
    ''' fills it through CR77Lib.oLib.CR_fFormataValor.
    ''' </summary>
    Public Property CargaHoraria() As Double
        Get
            CargaHoraria = mcrsCargaHoraria
        End Get
        Set(ByVal Value As Double)
            mcrsCargaHoraria = Value
        End Set
    End Property
    Public Property NumeroVagas() As Short
        Get
            NumeroVagas = mcrsNumeroVagas
        End Get
        Set(ByVal Value As Short)
            mcrsNumeroVagas = Value
        End Set
    End Property
    Public Property Validade() As Short
        Get
            Validade = mcrsValidade
        End Get
        Set(ByVal Value As Short)
            mcrsValidade = Value
        End Set
    End Property
    Public Property Treinamento() As Short
        Get
            Treinamento = mcrsTreinamento
        End Get
        Set(ByVal Value As Short)
            mcrsTreinamento = Value
        End Set
    End Property
    ''' <summary>
    ''' Salva writes this number inside quotes, as a text literal, in both INSERT and UPDATE.
    ''' sMoveDados reads a Null column as 0.
    ''' </summary>
    Public Property PeriodicidadeVencimento() As Short
        Get
            PeriodicidadeVencimento = mcrsPeriodicidadeVencimento
        End Get
        Set(ByVal Value As Short)
            mcrsPeriodicidadeVencimento = Value
        End Set
    End Property
    Public Property Exigido() As Short
        Get
            Exigido = mcrsExigido
        End Get
        Set(ByVal Value As Short)
            mcrsExigido = Value
        End Set
    End Property
    Public Property CriterioAprov() As String
        Get
            CriterioAprov = mcrsCriterioAprov
        End Get
        Set(ByVal Value As String)
            mcrsCriterioAprov = Value
        End Set
    End Property
    Public Property PublicoAlvo() As String
        Get
            PublicoAlvo = mcrsPublicoAlvo
        End Get
        Set(ByVal Value As String)
            mcrsPublicoAlvo = Value
        End Set
    End Property
    Public Property TipoEstrutura() As Short
        Get
            TipoEstrutura = mcrsTipoEstrutura
        End Get
        Set(ByVal Value As Short)
            mcrsTipoEstrutura = Value
        End Set
    End Property
    ''' <summary>
    ''' Assigning a connection also sets mvarTotalSet to True. A caller who wants MontaSet mode 0 to
    ''' load one course by CodCurso must therefore set TotalSet to False after this assignment, not
    ''' before. The setter also checks once whether the optional crsCriterioAprov column exists, and
    ''' sMoveDados relies on that check.
    ''' </summary>
    Public Property BDConexao() As ADODB.Connection
        Get
            BDConexao = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            mvarTotalSet = True
            ' verificar se a coluna para gravar o criterio de aprovação existe
            If CR77Lib.f77ExisteColunaTabela("TRN_CURSO", "crsCriterioAprov") Then
                mExisteCriterioAprov = True
            End If
        End Set
    End Property
    Public WriteOnly Property BDClasse() As Short
        Set(ByVal Value As Short)
            mClasseBD = Value
        End Set
    End Property
    ''' <summary>
    ''' Read after each call to learn the outcome, using the 0/1/2 codes kept in mvarRetorno.
    ''' </summary>
    Public ReadOnly Property Retorno() As Short
        Get
            Retorno = mvarRetorno
        End Get
    End Property
    ''' <summary>
    ''' Overrides the True that BDConexao sets. Only MontaSet with pModo 0 reads it.
    ''' </summary>
    Public WriteOnly Property TotalSet() As Boolean
        Set(ByVal Value As Boolean)
            mvarTotalSet = Value
        End Set
    End Property
    Public WriteOnly Property OrdemSet() As Boolean
        Set(ByVal New_Value As Boolean)
            mvarOrdem = New_Value
        End Set
    End Property
    ''' <summary>
    ''' Builds and runs the course query. With pModo 0 it loads one course by CodCurso, or every
    ''' course of the company in mvarOrdem order when TotalSet is on. Any other pModo matches titles
    ''' containing pArgum, sorted the same way. For example, with company "01", Habilitado 1, no
    ''' group, pModo 0 and TotalSet False, the query is "SELECT * FROM TRN_CURSO WHERE
    ''' crsCodEmpresa='01' AND (crsHabilitado = 0 OR crsHabilitado Is Null) AND crsCodCurso='A1'"
    ''' when CodCurso is "A1".
    ''' </summary>
    Public Sub MontaSet(ByVal pModo As Short, ByVal pArgum As String)
        On Error GoTo MontaSet_Error
        Dim sSQL As String = ""

        ' Without a connection the method shows error 1002, returns 2 and leaves any previous
        ' recordset untouched.
        If mvarCn Is Nothing Then
            CR77Lib.oErr.CR_ExibeErros(1002, "", 16, "Método: MontaSet", 1)
            mvarRetorno = 2
            Exit Sub
        End If

        ' Closes the earlier listing before it is replaced, so LeProximo never keeps walking a
        ' recordset from an older query.
        If Not mvarDset Is Nothing Then
            If mvarDset.State = ADODB.ObjectStateEnum.adStateOpen Then mvarDset.Close()
        End If
        mvarDset = Nothing

        sSQL = "SELECT * FROM TRN_CURSO"
        ' Adds the link table as a second FROM source. The join conditions appear further down in
        ' the WHERE clause, where crsCodEmpresa and crsCodCurso are matched against that table's
        ' CodEmpresa and CodCurso.
        If Trim(mcrsCodCursoGrupo) <> "" Then
            sSQL = sSQL & ",TRN_CURSO_GRUPO_VINC"
        End If
        ' Every query is limited to one company. Values pass through fTrataAspas so embedded
        ' single quotes stay inside the literal.
        sSQL = sSQL & " WHERE crsCodEmpresa='" & fTrataAspas(mcrsCodEmpresa) & "'"
        If mcrsHabilitado = 1 Then
            sSQL = sSQL & " AND (crsHabilitado = 0 OR crsHabilitado Is Null)"
        End If
        If Trim(mcrsCodCursoGrupo) <> "" Then
            sSQL = sSQL & " AND crsCodEmpresa = CodEmpresa"
            sSQL = sSQL & " AND crsCodCurso = CodCurso"
            sSQL = sSQL & " AND CodCursoGrupo = '" & fTrataAspas(mcrsCodCursoGrupo) & "'"
        End If
        ' Mode 0 with TotalSet off adds no ORDER BY, because the key filter yields at most one
        ' row.
        If pModo = 0 Then
            If Not mvarTotalSet Then
                sSQL = sSQL & " AND crsCodCurso='" & fTrataAspas(mcrsCodCurso) & "'"
            Else
                If mvarOrdem Then
                    sSQL = sSQL & " ORDER BY crsCodCurso ASC"
                Else
                    sSQL = sSQL & " ORDER BY crsTituloCurso ASC"
                End If
            End If
        Else
            ' The argument is wrapped in % on both sides, so it matches anywhere in the title. An
            ' empty pArgum becomes '%%' and matches every title of the company.
            sSQL = sSQL & " AND crsTituloCurso LIKE '%" & fTrataAspas(pArgum) & "%'"
            If mvarOrdem Then
                sSQL = sSQL & " ORDER BY crsCodCurso ASC"
            Else
                sSQL = sSQL & " ORDER BY crsTituloCurso ASC"
            End If
        End If

        ' Only the new recordset is stored. Fields are copied afterwards by sMoveDados, which also
        ' sets Retorno to 0 on success.
        mvarDset = mvarCn.Execute(sSQL, , 0)

        ' No match leaves Retorno at 1 and the property fields keep whatever they held before the
        ' call.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        sMoveDados()
        Exit Sub

' Any ADO or conversion error is shown through CR_ExibeErros and reported as Retorno 2. mvarDset
' may then be Nothing or hold the new result, depending on where the failure happened.
MontaSet_Error:

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: MontaSet", 0)
        mvarRetorno = 2

    End Sub
    ''' <summary>
    ''' Returns the total of dcpCargaHoraria for the disciplines linked to the course in
    ''' TRN_CURSO_DISCIP, joined to TRN_DISCIPLINA on company and discipline code. It works from its
    ''' own arguments and a separate recordset, so the current listing in mvarDset and Retorno stay
    ''' unchanged. Errors are logged through CR_TrataErros and the result becomes 0.
    ''' </summary>
    Public Function BuscaCargaHoraria(ByVal pEmp As String, ByVal pCdCurso As String) As Double
        On Error GoTo TemRegistro_error

        Dim sSQL As String
        Dim tADODYN As ADODB.Recordset

        sSQL = "SELECT sum(dcpCargaHoraria) as S "
        sSQL = sSQL & " FROM TRN_CURSO_DISCIP,TRN_DISCIPLINA"
        sSQL = sSQL & " WHERE tcdCodEmpresa='" & fTrataAspas(pEmp) & "'"
        sSQL = sSQL & " AND tcdCodCurso='" & fTrataAspas(pCdCurso) & "'"
        sSQL = sSQL & " AND tcdCodEmpresa=dcpCodEmpresa"
        sSQL = sSQL & " AND tcdCodDisciplina=dcpCodDisciplina"

        tADODYN = mvarCn.Execute(sSQL, , 0)


        If tADODYN.EOF Then
            BuscaCargaHoraria = 0
        Else
            ' The "" prefix turns the field into a string before CR_fFormataValor, whose result is
            ' assigned to the Double return value.
            BuscaCargaHoraria = CR77Lib.oLib.CR_fFormataValor("" & tADODYN.Fields("S").Value)
        End If

' Reached both after success and, through Resume, after an error, so the temporary recordset is
' closed on every path.
TemRegistro_goodbye:

        If Not tADODYN Is Nothing Then
            tADODYN.Close()
        End If

        tADODYN = Nothing

        Exit Function

TemRegistro_error:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: BuscaCargaHoraria")

        BuscaCargaHoraria = 0

        Resume TemRegistro_goodbye
    End Function
    ''' <summary>
    ''' Writes the current fields to TRN_CURSO. pModo 1 inserts only and rejects an existing key
    ''' with error 15. Other values update only and reject a missing key with error 45. pModo -1
    ''' inserts when the key is missing and updates when it exists. For example, Salva(0) on a key
    ''' not yet in the table shows error 45 and returns 2 without writing anything.
    ''' </summary>
    Public Sub Salva(ByVal pModo As Short)
        On Error GoTo Salva_Error

        Dim sSQL As String
        Dim tADODYN As ADODB.Recordset
        Dim vIncluir As Short

        ' Existence check on the same company and course key used by the UPDATE's WHERE clause.
        ' Its result alone chooses between INSERT and UPDATE.
        sSQL = "SELECT * FROM TRN_CURSO"
        sSQL = sSQL & " WHERE "
        sSQL = sSQL & " crsCodEmpresa ='" & fTrataAspas(mcrsCodEmpresa) & "'"
        sSQL = sSQL & " AND crsCodCurso ='" & fTrataAspas(mcrsCodCurso) & "'"

        tADODYN = mvarCn.Execute(sSQL, , 0)

        If tADODYN.EOF Then
            If pModo = 1 Or pModo = -1 Then
                vIncluir = 1
            Else
                CR77Lib.oErr.CR_ExibeErros(45, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo Salva_Exit
            End If
        Else
            If pModo = 1 Then
                CR77Lib.oErr.CR_ExibeErros(15, "", 16, "Método: Salva", 1)
                mvarRetorno = 2
                GoTo Salva_Exit
            Else
                vIncluir = 0
            End If
        End If

        If vIncluir = 1 Then
            ' The column list and the VALUES list below must stay in the same order and count.
            ' Each optional pair sits at the same position in both, guarded by the same column
            ' test.
            sSQL = "INSERT INTO TRN_CURSO("
            sSQL = sSQL & " crsCodEmpresa,"
            sSQL = sSQL & " crsCodCurso,"
            sSQL = sSQL & " crsTituloCurso,"
            sSQL = sSQL & " crsCategoria,"
            sSQL = sSQL & " crsArea,"
            sSQL = sSQL & " crsInterno,"
            sSQL = sSQL & " crsDescricao,"
            sSQL = sSQL & " crsCargaHoraria,"
            sSQL = sSQL & " crsNumeroVagas,"
            sSQL = sSQL & " crsTipoEstrutura,"
            sSQL = sSQL & " crsDescricao1,"
            sSQL = sSQL & " crsDescricao2,"
            sSQL = sSQL & " crsDescricao3,"
            sSQL = sSQL & " crsFormaTreinamento,"
            sSQL = sSQL & " crsMetodoTreinamento,"
            sSQL = sSQL & " crsTipoTreinamento,crsObservacao1,crsObservacao2,"
            sSQL = sSQL & " crsObservacao3,crsObservacao4, crsExigido, crsTreinamento,"
            sSQL = sSQL & " crsDescricao4, crsDescricao5,crsDescricao6, crsDescricao7, crsDescricao8,"
            sSQL = sSQL & " crsDescricao9,crsDescricao10, crsDescricao11, crsHabilitado"
            ' Tested again on every save, rather than reusing mExisteCriterioAprov, so the column
            ' list and value list both depend on the live table definition.
            If CR77Lib.f77ExisteColunaTabela("TRN_CURSO", "crsCriterioAprov") Then
                sSQL = sSQL & ", crsPublicoAlvo, crsCriterioAprov"
            End If
            sSQL = sSQL & ", crsPeriodicidadeVencimento,"
            sSQL = sSQL & "crscodTreiCap,"
            sSQL = sSQL & "crsmodTreiCap,"
            sSQL = sSQL & "crstpTreiCap"
            sSQL = sSQL & ")"
            sSQL = sSQL & " VALUES ("
            sSQL = sSQL & "'" & fTrataAspas(mcrsCodEmpresa) & "',"
            sSQL = sSQL & "'" & fTrataAspas(mcrsCodCurso) & "',"
            ' Title, description and observation texts pass through CR77Lib.oLib.CR_fCheckTexto.
            ' Codes and short texts pass through fTrataAspas.
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsTituloCurso) & "',"
            sSQL = sSQL & "'" & fTrataAspas(mcrsCategoria) & "',"
            sSQL = sSQL & "'" & fTrataAspas(mcrsArea) & "',"
            ' Numeric columns are concatenated without quotes, using the Short or Double value
            ' converted to text.
            sSQL = sSQL & CStr(mcrsInterno) & ","
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao) & "',"
            sSQL = sSQL & CR77Lib.oLib.CR_fDesformatVlr(mcrsCargaHoraria) & ","
            sSQL = sSQL & CStr(mcrsNumeroVagas) & ","
            sSQL = sSQL & CStr(mcrsTipoEstrutura) & ","
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao1) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao2) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao3) & "',"
            sSQL = sSQL & "'" & fTrataAspas(mcrsFormaTreinamento) & "',"
            sSQL = sSQL & "'" & fTrataAspas(mcrsMetodoTecnica) & "',"
            sSQL = sSQL & "'" & fTrataAspas(mcrsTipoTreinamento) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsObservacao1) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsObservacao2) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsObservacao3) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsObservacao4) & "',"
            sSQL = sSQL & CStr(mcrsExigido) & ","
            sSQL = sSQL & CStr(mcrsTreinamento) & ","
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao4) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao5) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao6) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao7) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao8) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao9) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao10) & "',"
            sSQL = sSQL & "'" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao11) & "',"
            ' No trailing comma here. The commas for the optional pair and for
            ' crsPeriodicidadeVencimento are written at the start of the following pieces, so the
            ' list stays valid whether or not the pair is included.
            sSQL = sSQL & mcrsHabilitado
            If CR77Lib.f77ExisteColunaTabela("TRN_CURSO", "crsCriterioAprov") Then
                sSQL = sSQL & ",'" & fTrataAspas(mcrsPublicoAlvo) & "'"
                sSQL = sSQL & ",'" & fTrataAspas(mcrsCriterioAprov) & "'"
            End If
            sSQL = sSQL & ",'" & mcrsPeriodicidadeVencimento & "',"
            sSQL = sSQL & "'" & fTrataAspas(mcrscodTreiCap) & "',"
            sSQL = sSQL & mcrsmodTreiCap & ","
            sSQL = sSQL & mcrstpTreiCap
            sSQL = sSQL & ")"
        Else
            ' The key columns are only in the WHERE clause, never in SET. Changing CodEmpresa or
            ' CodCurso before Salva therefore targets a different row instead of renaming the
            ' loaded one.
            sSQL = "UPDATE TRN_CURSO SET "
            sSQL = sSQL & "crsTituloCurso ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsTituloCurso) & "',"
            sSQL = sSQL & "crsCategoria ='" & fTrataAspas(mcrsCategoria) & "',"
            sSQL = sSQL & "crsArea ='" & fTrataAspas(mcrsArea) & "',"
            sSQL = sSQL & "crsInterno = " & CStr(mcrsInterno) & ","
            sSQL = sSQL & "crsDescricao ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao) & "',"
            sSQL = sSQL & "crsCargaHoraria=" & CR77Lib.oLib.CR_fDesformatVlr(mcrsCargaHoraria) & ","
            sSQL = sSQL & "crsNumeroVagas=" & CStr(mcrsNumeroVagas) & ","
            sSQL = sSQL & "crsTipoEstrutura=" & CStr(mcrsTipoEstrutura) & ","
            sSQL = sSQL & "crsDescricao1 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao1) & "',"
            sSQL = sSQL & "crsDescricao2 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao2) & "',"
            sSQL = sSQL & "crsDescricao3 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao3) & "',"
            sSQL = sSQL & "crsFormaTreinamento ='" & fTrataAspas(mcrsFormaTreinamento) & "',"
            ' The property MetodoTecnica maps to the column crsMetodoTreinamento, the same mapping
            ' sMoveDados uses when reading.
            sSQL = sSQL & "crsMetodoTreinamento ='" & fTrataAspas(mcrsMetodoTecnica) & "',"
            sSQL = sSQL & "crsTipoTreinamento ='" & fTrataAspas(mcrsTipoTreinamento) & "',"
            sSQL = sSQL & "crsObservacao1 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsObservacao1) & "',"
            sSQL = sSQL & "crsObservacao2 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsObservacao2) & "',"
            sSQL = sSQL & "crsObservacao3 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsObservacao3) & "',"
            sSQL = sSQL & "crsObservacao4 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsObservacao4) & "',"
            sSQL = sSQL & "crsExigido =" & CStr(mcrsExigido) & ","
            sSQL = sSQL & "crsTreinamento =" & CStr(mcrsTreinamento) & ","
            sSQL = sSQL & "crsDescricao4 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao4) & "',"
            sSQL = sSQL & "crsDescricao5 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao5) & "',"
            sSQL = sSQL & "crsDescricao6 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao6) & "',"
            sSQL = sSQL & "crsDescricao7 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao7) & "',"
            sSQL = sSQL & "crsDescricao8 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao8) & "',"
            sSQL = sSQL & "crsDescricao9 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao9) & "',"
            sSQL = sSQL & "crsDescricao10 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao10) & "',"
            sSQL = sSQL & "crsDescricao11 ='" & CR77Lib.oLib.CR_fCheckTexto(mcrsDescricao11) & "',"
            sSQL = sSQL & "crsHabilitado =" & mcrsHabilitado
            If CR77Lib.f77ExisteColunaTabela("TRN_CURSO", "crsCriterioAprov") Then
                sSQL = sSQL & ",crsPublicoAlvo ='" & fTrataAspas(mcrsPublicoAlvo) & "'"
                sSQL = sSQL & ",crsCriterioAprov ='" & fTrataAspas(mcrsCriterioAprov) & "'"
            End If
            sSQL = sSQL & ",crsPeriodicidadeVencimento ='" & mcrsPeriodicidadeVencimento & "'"
            sSQL = sSQL & ",crscodTreiCap ='" & CR77Lib.oLib.CR_fCheckTexto(mcrscodTreiCap) & "'"
            sSQL = sSQL & ",crsmodTreiCap =" & mcrsmodTreiCap
            sSQL = sSQL & ",crstpTreiCap =" & mcrstpTreiCap
            sSQL = sSQL & " WHERE "
            sSQL = sSQL & " crsCodEmpresa ='" & fTrataAspas(mcrsCodEmpresa) & "'"
            sSQL = sSQL & " AND crsCodCurso ='" & fTrataAspas(mcrsCodCurso) & "'"
        End If

        ' A single statement does the write. Retorno becomes 0 only if it runs without raising an
        ' error.
        mvarCn.Execute(sSQL)

        mvarRetorno = 0

' Both rejected-mode exits (via GoTo) and the error handler (via Resume) pass through here, so the
' existence-check recordset is always closed.
Salva_Exit:

        If Not tADODYN Is Nothing Then
            tADODYN.Close()
        End If

        tADODYN = Nothing

        Exit Sub

Salva_Error:

        CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: Salva", 0)
        mvarRetorno = 2

        Resume Salva_Exit
    End Sub
    ''' <summary>
    ''' Copies the current row of mvarDset into the fields. Most text columns become "" when Null
    ''' and most numeric flags become 0. It sets Retorno to 0 on success, 1 when there is no row,
    ''' and 2 on a failed read or conversion.
    ''' </summary>
    Private Sub sMoveDados()
        On Error GoTo MoveDados_Error

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        ' Each column is checked with IsDBNull before assignment, because assigning DBNull to a
        ' String or Short field would raise a conversion error and end the copy early.
        If IsDBNull(mvarDset.Fields("crsCodEmpresa").Value) Then
            mcrsCodEmpresa = ""
        Else
            mcrsCodEmpresa = mvarDset.Fields("crsCodEmpresa").Value
        End If
        If IsDBNull(mvarDset.Fields("crsCodCurso").Value) Then
            mcrsCodCurso = ""
        Else
            mcrsCodCurso = mvarDset.Fields("crsCodCurso").Value
        End If
        If IsDBNull(mvarDset.Fields("crsTituloCurso").Value) Then
            mcrsTituloCurso = ""
        Else
            mcrsTituloCurso = mvarDset.Fields("crsTituloCurso").Value
        End If
        If IsDBNull(mvarDset.Fields("crsCategoria").Value) Then
            mcrsCategoria = ""
        Else
            mcrsCategoria = mvarDset.Fields("crsCategoria").Value
        End If
        If IsDBNull(mvarDset.Fields("crsArea").Value) Then
            mcrsArea = ""
        Else
            mcrsArea = mvarDset.Fields("crsArea").Value
        End If
        If IsDBNull(mvarDset.Fields("crsInterno").Value) Then
            mcrsInterno = 0
        Else
            mcrsInterno = mvarDset.Fields("crsInterno").Value
        End If
        If IsDBNull(mvarDset.Fields("CRSDESCRICAO").Value) Then
            mcrsDescricao = ""
        Else
            mcrsDescricao = mvarDset.Fields("CRSDESCRICAO").Value
        End If
        ' Passed straight to CR_fFormataValor without an IsDBNull check, unlike the columns around
        ' it.
        mcrsCargaHoraria = CR77Lib.oLib.CR_fFormataValor(mvarDset.Fields("crsCargaHoraria").Value)
        ' Prefixing "0" builds a string that Option Strict Off converts back to Short. A column
        ' value of 25 gives "025", which converts to 25, and a Null column gives "0", which
        ' converts to 0.
        mcrsNumeroVagas = 0 & mvarDset.Fields("crsNumeroVagas").Value
        mcrsTipoEstrutura = 0 & mvarDset.Fields("crsTipoEstrutura").Value
        If IsDBNull(mvarDset.Fields("crsDescricao1").Value) Then
            mcrsDescricao1 = ""
        Else
            mcrsDescricao1 = mvarDset.Fields("crsDescricao1").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao2").Value) Then
            mcrsDescricao2 = ""
        Else
            mcrsDescricao2 = mvarDset.Fields("crsDescricao2").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao3").Value) Then
            mcrsDescricao3 = ""
        Else
            mcrsDescricao3 = mvarDset.Fields("crsDescricao3").Value
        End If
        If IsDBNull(mvarDset.Fields("crsFormaTreinamento").Value) Then
            mcrsFormaTreinamento = ""
        Else
            mcrsFormaTreinamento = mvarDset.Fields("crsFormaTreinamento").Value
        End If
        ' Read into mcrsMetodoTecnica, which the MetodoTecnica property exposes. Salva writes it
        ' back to this same column.
        If IsDBNull(mvarDset.Fields("crsMetodoTreinamento").Value) Then
            mcrsMetodoTecnica = ""
        Else
            mcrsMetodoTecnica = mvarDset.Fields("crsMetodoTreinamento").Value
        End If
        If IsDBNull(mvarDset.Fields("crsTipoTreinamento").Value) Then
            mcrsTipoTreinamento = ""
        Else
            mcrsTipoTreinamento = mvarDset.Fields("crsTipoTreinamento").Value
        End If
        If IsDBNull(mvarDset.Fields("crsObservacao1").Value) Then
            mcrsObservacao1 = ""
        Else
            mcrsObservacao1 = mvarDset.Fields("crsObservacao1").Value
        End If
        If IsDBNull(mvarDset.Fields("crsObservacao2").Value) Then
            mcrsObservacao2 = ""
        Else
            mcrsObservacao2 = mvarDset.Fields("crsObservacao2").Value
        End If
        If IsDBNull(mvarDset.Fields("crsObservacao3").Value) Then
            mcrsObservacao3 = ""
        Else
            mcrsObservacao3 = mvarDset.Fields("crsObservacao3").Value
        End If
        If IsDBNull(mvarDset.Fields("crsObservacao4").Value) Then
            mcrsObservacao4 = ""
        Else
            mcrsObservacao4 = mvarDset.Fields("crsObservacao4").Value
        End If
        If IsDBNull(mvarDset.Fields("crsExigido").Value) Then
            mcrsExigido = 0
        Else
            mcrsExigido = mvarDset.Fields("crsExigido").Value
        End If
        If IsDBNull(mvarDset.Fields("crsTreinamento").Value) Then
            mcrsTreinamento = 0
        Else
            mcrsTreinamento = mvarDset.Fields("crsTreinamento").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao4").Value) Then
            mcrsDescricao4 = ""
        Else
            mcrsDescricao4 = mvarDset.Fields("crsDescricao4").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao5").Value) Then
            mcrsDescricao5 = ""
        Else
            mcrsDescricao5 = mvarDset.Fields("crsDescricao5").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao6").Value) Then
            mcrsDescricao6 = ""
        Else
            mcrsDescricao6 = mvarDset.Fields("crsDescricao6").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao7").Value) Then
            mcrsDescricao7 = ""
        Else
            mcrsDescricao7 = mvarDset.Fields("crsDescricao7").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao8").Value) Then
            mcrsDescricao8 = ""
        Else
            mcrsDescricao8 = mvarDset.Fields("crsDescricao8").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao9").Value) Then
            mcrsDescricao9 = ""
        Else
            mcrsDescricao9 = mvarDset.Fields("crsDescricao9").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao10").Value) Then
            mcrsDescricao10 = ""
        Else
            mcrsDescricao10 = mvarDset.Fields("crsDescricao10").Value
        End If
        If IsDBNull(mvarDset.Fields("crsDescricao11").Value) Then
            mcrsDescricao11 = ""
        Else
            mcrsDescricao11 = mvarDset.Fields("crsDescricao11").Value
        End If
        ' Converted with CShort, so a stored value outside the Short range raises an error and
        ' leads to Retorno 2.
        If IsDBNull(mvarDset.Fields("crsHabilitado").Value) Then
            mcrsHabilitado = 0
        Else
            mcrsHabilitado = CShort(mvarDset.Fields("crsHabilitado").Value)
        End If
        ' Reading these two columns only when the check in BDConexao found crsCriterioAprov avoids
        ' a missing-field error on tables without them. When skipped, both fields keep their
        ' previous values.
        If mExisteCriterioAprov Then
            If IsDBNull(mvarDset.Fields("crsPublicoAlvo").Value) Then
                mcrsPublicoAlvo = ""
            Else
                mcrsPublicoAlvo = "" & mvarDset.Fields("crsPublicoAlvo").Value
            End If
            If IsDBNull(mvarDset.Fields("crsCriterioAprov").Value) Then
                mcrsCriterioAprov = ""
            Else
                mcrsCriterioAprov = "" & mvarDset.Fields("crsCriterioAprov").Value
            End If
        End If
        If IsDBNull(mvarDset.Fields("crsPeriodicidadeVencimento").Value) Then
            mcrsPeriodicidadeVencimento = 0
        Else
            mcrsPeriodicidadeVencimento = CShort(mvarDset.Fields("crsPeriodicidadeVencimento").Value)
        End If
        ' No IsDBNull test. The "" and 0 prefixes convert a Null column to "" and 0.
        mcrscodTreiCap = "" & mvarDset.Fields("crscodTreiCap").Value
        mcrsmodTreiCap = 0 & mvarDset.Fields("crsmodTreiCap").Value
        mcrstpTreiCap = 0 & mvarDset.Fields("crstpTreiCap").Value

        mvarRetorno = 0

        Exit Sub

' Fields copied before the failing column already hold the new row's values, while later ones
' still hold the previous row's. With Retorno 2, the properties therefore describe no single row.
MoveDados_Error:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2

    End Sub
    Public Property codTreiCap() As String
        Get
            codTreiCap = mcrscodTreiCap
        End Get
        Set(ByVal Value As String)
            mcrscodTreiCap = Value
        End Set
    End Property
    Public Property modTreiCap() As Short
        Get
            modTreiCap = mcrsmodTreiCap
        End Get
        Set(ByVal Value As Short)
            mcrsmodTreiCap = Value
        End Set
    End Property
    Public Property tpTreiCap() As Short
        Get
            tpTreiCap = mcrstpTreiCap
        End Get
        Set(ByVal Value As Short)
            mcrstpTreiCap = Value
        End Set
    End Property
    ''' <summary>
    ''' Deletes the course row first, then its rows in TRN_CURSO_DISCIP, TRN_CURSO_PROGRAMA,
    ''' TRN_CURSO_PREREQ and TRN_CURSO_HABILIDADE, all matched on the same company and course key.
    ''' Each statement runs on its own. If one raises an error, the handler stops the sequence with
    ''' Retorno 2 and the deletes already executed remain.
    ''' </summary>
    Public Sub Exclui()
        Dim sSQL As String = ""

        On Error GoTo Exclui_Error

        sSQL = "DELETE FROM TRN_CURSO"
        sSQL = sSQL & " WHERE crsCodEmpresa='" & fTrataAspas(mcrsCodEmpresa) & "'"
        sSQL = sSQL & " AND crsCodCurso='" & fTrataAspas(mcrsCodCurso) & "'"
        mvarCn.Execute(sSQL)

        sSQL = "DELETE "
        sSQL = sSQL & " FROM TRN_CURSO_DISCIP"
        sSQL = sSQL & " WHERE tcdCodEmpresa='" & fTrataAspas(mcrsCodEmpresa) & "'"
        sSQL = sSQL & " AND tcdCodCurso='" & fTrataAspas(mcrsCodCurso) & "'"
        mvarCn.Execute(sSQL)

        sSQL = "DELETE FROM TRN_CURSO_PROGRAMA"
        sSQL = sSQL & " WHERE cpgCodEmpresa ='" & fTrataAspas(mcrsCodEmpresa) & "'"
        sSQL = sSQL & " AND cpgCodCurso ='" & fTrataAspas(mcrsCodCurso) & "'"
        mvarCn.Execute(sSQL)

        sSQL = "DELETE FROM TRN_CURSO_PREREQ"
        sSQL = sSQL & " WHERE cprCodEmpresa ='" & fTrataAspas(mcrsCodEmpresa) & "'"
        sSQL = sSQL & " AND cprCodCurso ='" & fTrataAspas(mcrsCodCurso) & "'"
        mvarCn.Execute(sSQL)

        ' desvincular das habilidades (INVs)
        sSQL = "DELETE FROM TRN_CURSO_HABILIDADE"
        sSQL = sSQL & " WHERE chcCodEmpresa ='" & fTrataAspas(mcrsCodEmpresa) & "'"
        sSQL = sSQL & " AND chcCodCurso ='" & fTrataAspas(mcrsCodCurso) & "'"
        mvarCn.Execute(sSQL)

        mvarRetorno = 0

        Exit Sub

Exclui_Error:

        CR77Lib.oErr.CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2

        Exit Sub
    End Sub
    ''' <summary>
    ''' Advances the recordset opened by MontaSet and loads the next row. A typical loop calls
    ''' MontaSet, reads the properties while Retorno is 0, then calls LeProximo. Retorno 1 marks the
    ''' end of the list.
    ''' </summary>
    Public Sub LeProximo()
        ' Errors here are ignored rather than reported. If MoveNext fails, execution continues to
        ' the EOF test, and any status then comes from sMoveDados.
        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        End If

        mvarDset.MoveNext()

        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        Else
            sMoveDados()
        End If

    End Sub
    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a SQL string literal, turning "it's"
    ''' into "it''s". The "" prefix turns Nothing into an empty string before Replace.
    ''' </summary>
    Private Function fTrataAspas(ByVal pValor As String) As String
        fTrataAspas = Replace("" & pValor, "'", "''")
    End Function
    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Runs the cleanup once and tells the garbage collector not to call a finalizer for this
    ''' object.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
    ''' <summary>
    ''' The disposing flag is not examined; the recordset cleanup runs on every call.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
    ''' <summary>
    ''' Resume Next lets cleanup continue when Close fails, for example on a recordset that was
    ''' never opened or is already closed. The connection in mvarCn is not closed here.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
        End If
        mvarDset = Nothing
    End Sub
    ''' <summary>
    ''' Runs the empty initializer. The connection and all filters must still be set through
    ''' properties before any query method is called.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_VB6()
    End Sub
End Class

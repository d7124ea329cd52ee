' Maps rows of the CURSO table, keyed by person code, course code and start date, onto an object
' whose properties a caller fills or reads. A caller assigns an ADODB connection through BD.
' MontaSet then either loads the one row matching the key or opens every row for the person, and
' LeProximo walks that recordset, with sMoveDados copying each row into the fields. Salva and
' Exclui build INSERT, UPDATE or DELETE statements from the current field values. The public
' operations report their outcome through Retorno instead of raising: 0 for success, 1 when no row
' is available, 2 after an error passed to CR_TrataErros, plus two codes that only Salva sets.
Option Strict Off
Option Explicit On
Imports VBLibrary.VB6Methods
Imports CR77Lib.oLib
Imports CR77Lib.oErr
Friend Class oCurricCurso
    Implements IDisposable

    'Base de Dados
    Private mvarCn As ADODB.Connection = Nothing 'local copy
    ''' <summary>
    ''' Recordset opened by MontaSet and advanced by LeProximo. It stays open between calls and is
    ''' closed when MontaSet runs again or the object is disposed.
    ''' </summary>
    Private mvarDset As ADODB.Recordset = Nothing
    ''' <summary>
    ''' Outcome of the last operation, read through Retorno. No method resets it on entry, so a
    ''' caller should read it right after the call it concerns.
    ''' </summary>
    Private mvarRetorno As Short 'retorno de funções - local copy
    ''' <summary>
    ''' When True, MontaSet selects all of the person's courses. When False, it selects only the row
    ''' matching person, course code and date.
    ''' </summary>
    Private mvarTotalSet As Boolean 'local copy
    ''' <summary>
    ''' Passed with every date to CR_FormatData or CR_FormatDataEdit when dates are written into SQL
    ''' text. It is not read anywhere else.
    ''' </summary>
    Private mvarTipoBanco As Short 'local copy

    'Propriedades
    Private mcurCodPessoa As Integer 'local copy
    Private mcurCodCurso As String = "" 'local copy
    ''' <summary>
    ''' Object rather than Date because sMoveDados stores the database value when present and an
    ''' empty string when the column is null. Salva's insert writes a blank value as NULL. It is
    ''' also part of the key in every WHERE clause.
    ''' </summary>
    Private mcurData As Object 'local copy
    ''' <summary>
    ''' Same convention as mcurData: an empty string here makes Salva write NULL to curDataTermino
    ''' on both insert and update.
    ''' </summary>
    Private mcurDataFim As Object 'local copy
    Private mcurDenominCurso As String = "" 'local copy
    Private mcurCodArea As String = "" 'local copy
    Private mcurEntidade As String = "" 'local copy
    Private mcurCidade As String = "" 'local copy
    Private mcurEstado As String = "" 'local copy
    Private mcurPais As String = "" 'local copy
    Private mcurCargaHoraria As Short 'local copy
    Private mcurEscala As Short 'local copy
    Private mcurAproveitamento As String = "" 'local copy
    Private mcurObservacao As String = "" 'local copy
    Private mcurReserva As String = "" 'local copy
    Private mcurCodEvento As String = "" 'local copy
    ''' <summary>
    ''' Defaults to 1 when loaded from a null column, unlike the other numeric fields, which default
    ''' to 0.
    ''' </summary>
    Private mcurSituacao As Short 'local copy
    '----------------------------------

    Public Property CodPessoa() As Integer
        Get
            CodPessoa = mcurCodPessoa
        End Get
        Set(ByVal Value As Integer)
            mcurCodPessoa = Value
        End Set
    End Property
    Public Property CodCurso() As String
        Get
            CodCurso = mcurCodCurso
        End Get
        Set(ByVal Value As String)
            mcurCodCurso = Value
        End Set
    End Property
    Public Property Data() As Object
        Get
            Data = mcurData
        End Get
        Set(ByVal Value As Object)
            mcurData = Value
        End Set
    End Property
    Public Property DataTermino() As Object
        Get
            DataTermino = mcurDataFim
        End Get
        Set(ByVal Value As Object)
            mcurDataFim = Value
        End Set
    End Property
    Public Property DenominCurso() As String
        Get
            DenominCurso = mcurDenominCurso
        End Get
        Set(ByVal Value As String)
            mcurDenominCurso = Value
        End Set
    End Property
    Public Property CodArea() As String
        Get
            CodArea = mcurCodArea
        End Get
        Set(ByVal Value As String)
            mcurCodArea = Value
        End Set
    End Property
    Public Property Entidade() As String
        Get
            Entidade = mcurEntidade
        End Get
        Set(ByVal Value As String)
            mcurEntidade = Value
        End Set
    End Property
    Public Property Cidade() As String
        Get
            Cidade = mcurCidade
        End Get
        Set(ByVal Value As String)
            mcurCidade = Value
        End Set
    End Property
    Public Property Estado() As String
        Get
            Estado = mcurEstado
        End Get
        Set(ByVal Value As String)
            mcurEstado = Value
        End Set
    End Property
    Public Property Pais() As String
        Get
            Pais = mcurPais
        End Get
        Set(ByVal Value As String)
            mcurPais = Value
        End Set
    End Property
    Public Property CargaHoraria() As Short
        Get
            CargaHoraria = mcurCargaHoraria
        End Get
        Set(ByVal Value As Short)
            mcurCargaHoraria = Value
        End Set
    End Property
    Public Property Aproveitamento() As String
        Get
            Aproveitamento = mcurAproveitamento
        End Get
        Set(ByVal Value As String)
            mcurAproveitamento = Value
        End Set
    End Property
    Public Property Escala() As Short
        Get
            Escala = mcurEscala
        End Get
        Set(ByVal Value As Short)
            mcurEscala = Value
        End Set
    End Property
    Public Property Observacao() As String
        Get
            Observacao = mcurObservacao
        End Get
        Set(ByVal Value As String)
            mcurObservacao = Value
        End Set
    End Property
    Public Property Reserva() As String
        Get
            Reserva = mcurReserva
        End Get
        Set(ByVal Value As String)
            mcurReserva = Value
        End Set
    End Property
    Public Property CodEvento() As String
        Get
            CodEvento = mcurCodEvento
        End Get
        Set(ByVal Value As String)
            mcurCodEvento = Value
        End Set
    End Property
    Public Property Situacao() As Short
        Get
            Situacao = mcurSituacao
        End Get
        Set(ByVal Value As Short)
            mcurSituacao = Value
        End Set
    End Property
    '----------------------------------

    Public Property BD() As ADODB.Connection
        Get
            BD = mvarCn
        End Get
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
            ' Supplying a connection switches MontaSet to whole-set mode. A caller wanting a
            ' single-row lookup must assign TotalSet = False after BD, not before, or the
            ' assignment is overwritten.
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
    '---------------------
    Public Sub MontaSet()
        ' Opens the recordset and loads its first row into the fields. Without a connection it
        ' shows a message, sets Retorno to 2 and never queries. Example: with CodPessoa 7 and
        ' TotalSet True, the query returns every CURSO row for person 7. With TotalSet False, it
        ' also filters on CodCurso and Data, so only rows sharing that full key come back.
        Dim mcurSql As String

        If mvarCn Is Nothing Then
            MsgBox6("oCurricCurso:Banco de Dados não informado!", MsgBoxStyle.Critical, "Método: MontaSet")
            mvarRetorno = 2
            Exit Sub
        End If

        On Error GoTo Trata_Erro

        ' Closing the previous recordset first lets the same object be reused for several lookups
        ' without leaving an earlier cursor open.
        If Not mvarDset Is Nothing Then
            mvarDset.Close()
            mvarDset = Nothing
        End If

        mcurSql = "SELECT * FROM CURSO"
        mcurSql = mcurSql & " WHERE "
        ' CodPessoa is an Integer, so it goes in without quotes. Text values have single quotes
        ' doubled so they stay inside their literal.
        mcurSql = mcurSql & " curCodPessoa = " & CStr(mcurCodPessoa)
        If Not mvarTotalSet Then
            mcurSql = mcurSql & " AND curCodCurso ='" & Replace(mcurCodCurso, "'", "''") & "'"
            mcurSql = mcurSql & " AND curData = " & CR_FormatData(mcurData, mvarTipoBanco)
        Else
            ' ORDER BY follows the person filter directly, so LeProximo visits rows newest curData
            ' first, with ties ordered by course code.
            mcurSql = mcurSql & " ORDER BY curData DESC,curCodCurso ASC"
        End If

        mvarDset = mvarCn.Execute(mcurSql, , 0)

        ' An empty result leaves the fields holding their previous values, so callers must check
        ' Retorno before reading properties.
        If mvarDset.EOF Then
            mvarRetorno = 1
            Exit Sub
        End If

        Call sMoveDados()
        Exit Sub
Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MontaSet")
        mvarRetorno = 2
        Exit Sub
    End Sub
    '---------------------
    Public Sub Salva(ByVal pModo As Short)
        ' Writes the current field values, choosing INSERT or UPDATE from pModo and from whether
        ' the key row already exists. pModo 1 only inserts and sets Retorno 15 if the row exists.
        ' -1 inserts when the row is missing and updates otherwise. Any other value only updates
        ' and sets Retorno 45 when the row is missing. Example: pModo -1 with an existing row for
        ' person 7, course A1 and that date gives mcurTipoOp 0 and an UPDATE.
        Dim mcurRss As ADODB.Recordset, mcurSql As String, mcurTipoOp As Short

        On Error GoTo Trata_Erro

        mcurSql = "SELECT * FROM CURSO"
        mcurSql = mcurSql & " WHERE "
        mcurSql = mcurSql & " curCodPessoa = " & CStr(mcurCodPessoa)
        mcurSql = mcurSql & " AND curCodCurso ='" & Replace(mcurCodCurso, "'", "''") & "'"
        mcurSql = mcurSql & " AND curData = " & CR_FormatData(mcurData, mvarTipoBanco)

        ' This probe recordset only decides between insert and update. It is closed at Fim_Salva
        ' on every path, including the early exits and errors.
        mcurRss = mvarCn.Execute(mcurSql, , 0)

        If mcurRss.EOF Then
            If pModo = 1 Or pModo = -1 Then
                mcurTipoOp = 1
            Else
                mvarRetorno = 45
                GoTo Fim_Salva
            End If
        Else
            If pModo = 1 Then
                mvarRetorno = 15
                GoTo Fim_Salva
            Else
                mcurTipoOp = 0
            End If
        End If

        If mcurTipoOp = 1 Then
            ' The INSERT writes all seventeen columns, key columns included, with values in the
            ' same order as this column list. Some text fields pass through CR_fCheckTexto and the
            ' rest only have quotes doubled. Keep each field's treatment the same in the UPDATE
            ' branch.
            mcurSql = "INSERT INTO CURSO("
            mcurSql = mcurSql & "curCodPessoa,"
            mcurSql = mcurSql & "curCodCurso,"
            mcurSql = mcurSql & "curData,"
            mcurSql = mcurSql & "curDataTermino,"
            mcurSql = mcurSql & "curDenominCurso,"
            mcurSql = mcurSql & "curCodArea,"
            mcurSql = mcurSql & "curEntidade,"
            mcurSql = mcurSql & "curCidade,"
            mcurSql = mcurSql & "curEstado,"
            mcurSql = mcurSql & "curPais,"
            mcurSql = mcurSql & "curCargaHoraria,"
            mcurSql = mcurSql & "curAproveitamento,"
            mcurSql = mcurSql & "curEscala,"
            mcurSql = mcurSql & "curObservacao,"
            mcurSql = mcurSql & "curReserva,"
            mcurSql = mcurSql & "curCodEvento,"
            mcurSql = mcurSql & "curSituacao)"

            mcurSql = mcurSql & " VALUES ("
            'CodPessoa-------------
            mcurSql = mcurSql & mcurCodPessoa & ","
            'CodCurso--------------
            mcurSql = mcurSql & "'" & Replace(mcurCodCurso, "'", "''") & "',"
            'Data
            If Trim(mcurData) = "" Then
                mcurSql = mcurSql & "NULL,"
            Else
                mcurSql = mcurSql & CR_FormatDataEdit(mcurData, mvarTipoBanco, "") & ","
            End If
            'DataTermino
            If Trim(mcurDataFim) = "" Then
                mcurSql = mcurSql & "NULL,"
            Else
                mcurSql = mcurSql & CR_FormatDataEdit(mcurDataFim, mvarTipoBanco, "") & ","
            End If
            'DenominCurso-------------
            mcurSql = mcurSql & "'" & CR_fCheckTexto(mcurDenominCurso) & "',"
            'CodArea--------------
            mcurSql = mcurSql & "'" & Replace(mcurCodArea, "'", "''") & "',"
            'Entidade-------------
            mcurSql = mcurSql & "'" & CR_fCheckTexto(mcurEntidade) & "',"
            'Cidade-------------
            mcurSql = mcurSql & "'" & CR_fCheckTexto(mcurCidade) & "',"
            'Estado----------
            mcurSql = mcurSql & "'" & Replace(mcurEstado, "'", "''") & "',"
            'Pais-------------
            mcurSql = mcurSql & "'" & CR_fCheckTexto(mcurPais) & "',"
            'CargaHoraria---------------
            mcurSql = mcurSql & mcurCargaHoraria & ","
            'Aproveitamento-------------
            mcurSql = mcurSql & "'" & Replace(mcurAproveitamento, "'", "''") & "',"
            'Escala-------------
            mcurSql = mcurSql & mcurEscala & ","
            'Observacao----------
            mcurSql = mcurSql & "'" & CR_fCheckTexto(mcurObservacao) & "',"
            'Reserva-------------
            mcurSql = mcurSql & "'" & CR_fCheckTexto(mcurReserva) & "',"
            'CodEvento-------------
            mcurSql = mcurSql & "'" & Replace(mcurCodEvento, "'", "''") & "',"
            'Situacao---------------
            mcurSql = mcurSql & mcurSituacao & ")"

        Else
            ' The UPDATE sets every non-key column. curCodPessoa, curCodCurso and curData appear
            ' only in the WHERE clause, so the key of an existing row cannot be changed through
            ' Salva.
            mcurSql = "UPDATE CURSO SET "

            'UPDATE-Campo DataTermino--------
            If Trim(mcurDataFim) = "" Then
                mcurSql = mcurSql & "curDataTermino = NULL,"
            Else
                mcurSql = mcurSql & "curDataTermino =" & CR_FormatDataEdit(mcurDataFim, mvarTipoBanco, "") & ","
            End If

            'UPDATE-Campo DenominCurso-------------
            mcurSql = mcurSql & "curDenominCurso ='" & CR_fCheckTexto(mcurDenominCurso) & "',"
            'UPDATE-Campo CodArea--------------
            mcurSql = mcurSql & "curCodArea ='" & Replace(mcurCodArea, "'", "''") & "',"
            'UPDATE-Campo Entidade-------------
            mcurSql = mcurSql & "curEntidade ='" & CR_fCheckTexto(mcurEntidade) & "',"
            'UPDATE-Campo Cidade-------------
            mcurSql = mcurSql & "curCidade ='" & CR_fCheckTexto(mcurCidade) & "',"
            'UPDATE-Campo Estado----------
            mcurSql = mcurSql & "curEstado ='" & Replace(mcurEstado, "'", "''") & "',"
            'UPDATE-Campo Pais-------------
            mcurSql = mcurSql & "curPais ='" & CR_fCheckTexto(mcurPais) & "',"
            'UPDATE-Campo CargaHoraria---------------
            mcurSql = mcurSql & "curCargaHoraria = " & mcurCargaHoraria & ","
            'UPDATE-Campo Aproveitamento-------------
            mcurSql = mcurSql & "curAproveitamento ='" & Replace(mcurAproveitamento, "'", "''") & "',"
            'UPDATE-Campo Escala-------------
            mcurSql = mcurSql & "curEscala =" & mcurEscala & ","
            'UPDATE-Campo Observacao----------
            mcurSql = mcurSql & "curObservacao ='" & CR_fCheckTexto(mcurObservacao) & "',"
            'UPDATE-Campo Reserva-------------
            mcurSql = mcurSql & "curReserva ='" & CR_fCheckTexto(mcurReserva) & "',"
            'UPDATE-Campo Eventos--------
            mcurSql = mcurSql & "curCodEvento='" & Replace(mcurCodEvento, "'", "''") & "',"
            'UPDATE-Campo Situacao---------------
            mcurSql = mcurSql & "curSituacao=" & mcurSituacao

            'UPDATE-WHERE
            mcurSql = mcurSql & " WHERE "
            mcurSql = mcurSql & " curCodPessoa = " & CStr(mcurCodPessoa)
            mcurSql = mcurSql & " AND curCodCurso ='" & Replace(mcurCodCurso, "'", "''") & "'"
            mcurSql = mcurSql & " AND curData = " & CR_FormatData(mcurData, mvarTipoBanco)
        End If

        ' Retorno becomes 0 only after Execute returns. A failure jumps to Trata_Erro instead.
        mvarCn.Execute(mcurSql, , -1)
        mvarRetorno = 0

Fim_Salva:
        If Not mcurRss Is Nothing Then
            mcurRss.Close()
        End If
        mcurRss = Nothing
        Exit Sub

' Resume Fim_Salva, rather than Exit Sub, clears the error state and still closes the probe
' recordset before leaving.
Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Salva")
        mvarRetorno = 2
        Resume Fim_Salva
    End Sub

    ''' <summary>
    ''' Copies the current row of mvarDset into the fields, replacing null columns with empty
    ''' strings or 0, except curSituacao, which becomes 1. Retorno is 1 when there is no recordset
    ''' or it is past the last row, and 0 after a full copy. It is 2 if a column read fails, in
    ''' which case fields before the failing column have already been overwritten.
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

        If IsDBNull(mvarDset.Fields("curCodPessoa").Value) Then
            mcurCodPessoa = 0
        Else
            mcurCodPessoa = mvarDset.Fields("curCodPessoa").Value
        End If

        If IsDBNull(mvarDset.Fields("curCodCurso").Value) Then
            mcurCodCurso = ""
        Else
            mcurCodCurso = mvarDset.Fields("curCodCurso").Value
        End If

        If IsDBNull(mvarDset.Fields("curData").Value) Then
            mcurData = ""
        Else
            mcurData = mvarDset.Fields("curData").Value
        End If

        If IsDBNull(mvarDset.Fields("curDataTermino").Value) Then
            mcurDataFim = ""
        Else
            mcurDataFim = mvarDset.Fields("curDataTermino").Value
        End If

        If IsDBNull(mvarDset.Fields("curDenominCurso").Value) Then
            mcurDenominCurso = ""
        Else
            mcurDenominCurso = mvarDset.Fields("curDenominCurso").Value
        End If

        If IsDBNull(mvarDset.Fields("curCodArea").Value) Then
            mcurCodArea = ""
        Else
            mcurCodArea = mvarDset.Fields("curCodArea").Value
        End If

        If IsDBNull(mvarDset.Fields("curEntidade").Value) Then
            mcurEntidade = ""
        Else
            mcurEntidade = mvarDset.Fields("curEntidade").Value
        End If

        If IsDBNull(mvarDset.Fields("curCidade").Value) Then
            mcurCidade = ""
        Else
            mcurCidade = mvarDset.Fields("curCidade").Value
        End If

        If IsDBNull(mvarDset.Fields("curEstado").Value) Then
            mcurEstado = ""
        Else
            mcurEstado = mvarDset.Fields("curEstado").Value
        End If

        If IsDBNull(mvarDset.Fields("curPais").Value) Then
            mcurPais = ""
        Else
            mcurPais = mvarDset.Fields("curPais").Value
        End If

        If IsDBNull(mvarDset.Fields("curCargaHoraria").Value) Then
            mcurCargaHoraria = 0
        Else
            mcurCargaHoraria = mvarDset.Fields("curCargaHoraria").Value
        End If

        If IsDBNull(mvarDset.Fields("curAproveitamento").Value) Then
            mcurAproveitamento = ""
        Else
            mcurAproveitamento = mvarDset.Fields("curAproveitamento").Value
        End If

        If IsDBNull(mvarDset.Fields("curEscala").Value) Then
            mcurEscala = 0
        Else
            mcurEscala = mvarDset.Fields("curEscala").Value
        End If

        If IsDBNull(mvarDset.Fields("curObservacao").Value) Then
            mcurObservacao = ""
        Else
            mcurObservacao = mvarDset.Fields("curObservacao").Value
        End If

        If IsDBNull(mvarDset.Fields("curReserva").Value) Then
            mcurReserva = ""
        Else
            mcurReserva = mvarDset.Fields("curReserva").Value
        End If

        ' Unlike the other columns, curCodEvento is not checked with IsDBNull. Instead it is
        ' concatenated onto an empty string to produce a String.
        mcurCodEvento = "" & mvarDset.Fields("curCodEvento").Value

        If IsDBNull(mvarDset.Fields("curSituacao").Value) Then
            mcurSituacao = 1
        Else
            mcurSituacao = mvarDset.Fields("curSituacao").Value
        End If

        mvarRetorno = 0
        Exit Sub
Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: MoveDados")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Deletes the row matching CodPessoa, CodCurso and Data. Retorno is 0 whenever the statement
    ''' runs, whether or not a row matched. The fields and any open recordset are left as they were.
    ''' </summary>
    Public Sub Exclui()
        Dim mcurSql As String

        On Error GoTo Trata_Erro

        mcurSql = "DELETE FROM CURSO"
        mcurSql = mcurSql & " WHERE "
        mcurSql = mcurSql & " curCodPessoa = " & CStr(mcurCodPessoa)
        mcurSql = mcurSql & " AND curCodCurso ='" & Replace(mcurCodCurso, "'", "''") & "'"
        mcurSql = mcurSql & " AND curData = " & CR_FormatData(mcurData, mvarTipoBanco)

        mvarCn.Execute(mcurSql, , -1)
        mvarRetorno = 0
        Exit Sub
Trata_Erro:
        Call CR_TrataErros(Err.Number, Err.Description, 0, "Método: Exclui")
        mvarRetorno = 2
        Exit Sub
    End Sub

    ''' <summary>
    ''' Advances the recordset opened by MontaSet and loads the next row. Call it after MontaSet in
    ''' whole-set mode; Retorno 1 means no further row. Errors are suppressed here, though
    ''' sMoveDados still reports its own through Retorno 2.
    ''' </summary>
    Public Sub LeProximo()

        On Error Resume Next

        If mvarDset Is Nothing Then
            mvarRetorno = 1
            Exit Sub
        Else
            mvarDset.MoveNext()
            If mvarDset.EOF Then
                mvarRetorno = 1
                Exit Sub
            End If
        End If

        Call sMoveDados()
    End Sub
    '---------------------

    Private Sub Class_Initialize_VB6()
    End Sub
    ''' <summary>
    ''' Releases only the recordset. The connection came from the caller through BD and is left
    ''' open.
    ''' </summary>
    Private Sub Class_Terminate_VB6()
        On Error Resume Next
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
    ''' The disposing flag is not used. Every call runs the same cleanup in Class_Terminate_VB6.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(disposing As Boolean)
        Class_Terminate_VB6()
    End Sub
End Class

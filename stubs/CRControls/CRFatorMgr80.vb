' Replaces the maker's factors manager CRFatorMgr80 (CRGerenciadorFatores): factors of a group
' and their grades, in the program's tables CAD_GRUPO_FATOR, CAD_FATOR and CAD_FATOR_GRAU,
' maintained in a plain dialog or chosen from it.
Imports System.Windows.Forms

Namespace CRFatorMgr80

    ''' <summary>CR_ModoOperacao: 0 (the default) maintains factors; crFATORedita chooses one.</summary>
    Public Enum crEnumFATORModo
        crFATORedita = 1
    End Enum

    Public Class CRGerenciadorFatores
        Public Property CR_BDConexao As ADODB.Connection
        Public Property CR_BDClasse As Short
        Public Property CR_DirRoot As String = ""
        Public Property CR_ModoOperacao As crEnumFATORModo
        ''' <summary>The group shown; when choosing, the only group offered.</summary>
        Public Property CR_CodGrupoFator As String = ""
        Public Property CR_CodFator As String = ""
        Public Property CR_DenominacaoFator As String = ""
        Public Property CR_OrdemGrau As Short

        ''' <summary>True when the factor groups can be read.</summary>
        Public Function CR_Inicializa() As Boolean
            Try
                CR_BDConexao.Execute("SELECT CodGrupoFator FROM CAD_GRUPO_FATOR").Close()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' Shows the dialog. When choosing, True with CR_CodFator, CR_DenominacaoFator and
        ''' CR_OrdemGrau (0 when no grade is picked) of the factor chosen; False when none is.
        ''' Mode and group hold for this call only: the menu's maintenance shares the manager.
        ''' </summary>
        Public Function CR_Exibe() As Boolean
            Dim escolhe As Boolean = (CR_ModoOperacao = crEnumFATORModo.crFATORedita)
            If escolhe Then CR_CodFator = "" : CR_DenominacaoFator = "" : CR_OrdemGrau = 0
            Dim dlg As New FatoresDialogo(CR_BDConexao, CR_CodGrupoFator, escolhe)
            Dim escolheu As Boolean = (dlg.ShowDialog() = DialogResult.OK)
            If escolheu Then
                CR_CodFator = dlg.txCodFator.Text
                CR_DenominacaoFator = dlg.txDenominacao.Text
                CR_OrdemGrau = If(dlg.lvGraus.SelectedItems.Count = 0, 0S, CShort(dlg.lvGraus.SelectedItems(0).Text))
            End If
            dlg.Dispose()
            CR_ModoOperacao = 0
            CR_CodGrupoFator = ""
            Return escolheu
        End Function
    End Class

    ''' <summary>
    ''' The factors dialog: a group, its factors and the grades of the factor selected; a factor
    ''' or grade is saved (added or changed) from its boxes and deleted by its button.
    ''' </summary>
    Public Class FatoresDialogo
        Inherits Form

        Public ReadOnly cbGrupo As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
        Public ReadOnly lvFatores As New ListView
        Public ReadOnly lvGraus As New ListView
        Public ReadOnly txCodFator As New TextBox
        Public ReadOnly txDenominacao As New TextBox
        Public ReadOnly txOrdem As New TextBox
        Public ReadOnly txDescricao As New TextBox
        Public ReadOnly cmdSalvaFator As New Button
        Public ReadOnly cmdExcluiFator As New Button
        Public ReadOnly cmdSalvaGrau As New Button
        Public ReadOnly cmdExcluiGrau As New Button
        Public ReadOnly cmdSeleciona As New Button
        Public ReadOnly cmdFecha As New Button
        Private ReadOnly cn As ADODB.Connection
        Private ReadOnly grupos As New List(Of String)

        Public Sub New(ByVal cn As ADODB.Connection, ByVal grupo As String, ByVal escolhe As Boolean)
            Me.cn = cn
            Text = If(escolhe, "Seleção de Fator", "Fatores e Graus")
            Width = 640 : Height = 470
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
            Poe(New Label With {.Text = "Grupo:", .AutoSize = True}, 8, 12, 50, 20)
            Poe(cbGrupo, 60, 8, 560, 21)
            Lista(lvFatores, "Fator", "Denominação", 8, 36, 300, 270)
            Lista(lvGraus, "Grau", "Descrição", 316, 36, 304, 270)
            Poe(txCodFator, 8, 314, 80, 20)
            Poe(txDenominacao, 92, 314, 216, 20)
            Poe(txOrdem, 316, 314, 50, 20)
            Poe(txDescricao, 370, 314, 250, 20)
            Poe(Botao(cmdSalvaFator, "Salva Fator"), 8, 342, 100, 26)
            Poe(Botao(cmdExcluiFator, "Exclui Fator"), 112, 342, 100, 26)
            Poe(Botao(cmdSalvaGrau, "Salva Grau"), 316, 342, 100, 26)
            Poe(Botao(cmdExcluiGrau, "Exclui Grau"), 420, 342, 100, 26)
            Poe(Botao(cmdSeleciona, "Seleciona"), 436, 396, 90, 26)
            Poe(Botao(cmdFecha, "Fecha"), 530, 396, 90, 26)
            cmdSeleciona.Visible = escolhe
            cmdFecha.DialogResult = DialogResult.Cancel
            CancelButton = cmdFecha

            Dim rs As ADODB.Recordset = cn.Execute("SELECT CodGrupoFator, DenominacaoGrupo FROM CAD_GRUPO_FATOR ORDER BY CodGrupoFator")
            Do While Not rs.EOF
                Dim codigo As String = CRControls.Texto(rs.Fields(0).Value)
                If Not escolhe OrElse grupo = "" OrElse codigo = grupo Then
                    grupos.Add(codigo)
                    cbGrupo.Items.Add(codigo & " - " & CRControls.Texto(rs.Fields(1).Value))
                End If
                rs.MoveNext()
            Loop
            rs.Close()

            AddHandler cbGrupo.SelectedIndexChanged, Sub() MostraFatores()
            AddHandler lvFatores.SelectedIndexChanged, Sub() MostraGraus()
            AddHandler lvGraus.SelectedIndexChanged, Sub()
                                                         If lvGraus.SelectedItems.Count = 0 Then Exit Sub
                                                         txOrdem.Text = lvGraus.SelectedItems(0).Text
                                                         txDescricao.Text = lvGraus.SelectedItems(0).SubItems(1).Text
                                                     End Sub
            AddHandler cmdSalvaFator.Click, Sub() SalvaFator()
            AddHandler cmdExcluiFator.Click, Sub() ExcluiFator()
            AddHandler cmdSalvaGrau.Click, Sub() SalvaGrau()
            AddHandler cmdExcluiGrau.Click, Sub() ExcluiGrau()
            AddHandler cmdSeleciona.Click, Sub() If lvFatores.SelectedItems.Count > 0 Then DialogResult = DialogResult.OK
            AddHandler lvFatores.DoubleClick, Sub() If escolhe Then cmdSeleciona.PerformClick()
            cbGrupo.SelectedIndex = Math.Max(grupos.IndexOf(grupo), If(grupos.Count > 0, 0, -1))
        End Sub

        Private Function Grupo() As String
            Return If(cbGrupo.SelectedIndex < 0, "", grupos(cbGrupo.SelectedIndex))
        End Function

        Private Sub MostraFatores()
            Preenche(lvFatores, CRControls.Executa(cn, "SELECT CodFator, DenominacaoFator FROM CAD_FATOR WHERE CodGrupoFator = ? ORDER BY CodFator", Grupo()))
            txCodFator.Text = "" : txDenominacao.Text = ""
            MostraGraus()
        End Sub

        Private Sub MostraGraus()
            If lvFatores.SelectedItems.Count > 0 Then
                txCodFator.Text = lvFatores.SelectedItems(0).Text
                txDenominacao.Text = lvFatores.SelectedItems(0).SubItems(1).Text
            End If
            Preenche(lvGraus, CRControls.Executa(cn, "SELECT OrdemGrau, DescricaoGrau FROM CAD_FATOR_GRAU WHERE CodFator = ? ORDER BY OrdemGrau", txCodFator.Text))
            txOrdem.Text = "" : txDescricao.Text = ""
        End Sub

        Private Sub SalvaFator()
            If Grupo() = "" OrElse Trim(txCodFator.Text) = "" Then Exit Sub
            Dim codigo As String = Trim(txCodFator.Text)
            If Existe("SELECT CodFator FROM CAD_FATOR WHERE CodGrupoFator = ? AND CodFator = ?", Grupo(), codigo) Then
                CRControls.Executa(cn, "UPDATE CAD_FATOR SET DenominacaoFator = ? WHERE CodGrupoFator = ? AND CodFator = ?", txDenominacao.Text, Grupo(), codigo)
            Else
                CRControls.Executa(cn, "INSERT INTO CAD_FATOR (CodGrupoFator, CodFator, DenominacaoFator) VALUES (?, ?, ?)", Grupo(), codigo, txDenominacao.Text)
            End If
            MostraFatores()
            Seleciona(lvFatores, codigo)
        End Sub

        Private Sub ExcluiFator()
            If lvFatores.SelectedItems.Count = 0 Then Exit Sub
            If VBLibrary.VB6Methods.MsgBox6("Exclui o fator " & txCodFator.Text & " e seus graus?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Confirmação") <> MsgBoxResult.Yes Then Exit Sub
            Dim codigo As String = lvFatores.SelectedItems(0).Text
            CRControls.Executa(cn, "DELETE FROM CAD_FATOR_GRAU WHERE CodFator = ?", codigo)
            CRControls.Executa(cn, "DELETE FROM CAD_FATOR WHERE CodGrupoFator = ? AND CodFator = ?", Grupo(), codigo)
            MostraFatores()
        End Sub

        Private Sub SalvaGrau()
            If lvFatores.SelectedItems.Count = 0 OrElse Not IsNumeric(txOrdem.Text) Then Exit Sub
            Dim fator As String = lvFatores.SelectedItems(0).Text
            Dim ordem As Short = CShort(txOrdem.Text)
            If Existe("SELECT OrdemGrau FROM CAD_FATOR_GRAU WHERE CodFator = ? AND OrdemGrau = ?", fator, ordem) Then
                CRControls.Executa(cn, "UPDATE CAD_FATOR_GRAU SET DescricaoGrau = ? WHERE CodFator = ? AND OrdemGrau = ?", txDescricao.Text, fator, ordem)
            Else
                CRControls.Executa(cn, "INSERT INTO CAD_FATOR_GRAU (CodFator, OrdemGrau, DescricaoGrau) VALUES (?, ?, ?)", fator, ordem, txDescricao.Text)
            End If
            MostraGraus()
            Seleciona(lvGraus, CStr(ordem))
        End Sub

        Private Sub ExcluiGrau()
            If lvFatores.SelectedItems.Count = 0 OrElse lvGraus.SelectedItems.Count = 0 Then Exit Sub
            CRControls.Executa(cn, "DELETE FROM CAD_FATOR_GRAU WHERE CodFator = ? AND OrdemGrau = ?", lvFatores.SelectedItems(0).Text, lvGraus.SelectedItems(0).Text)
            MostraGraus()
        End Sub

        Private Function Existe(ByVal texto As String, ByVal ParamArray valores() As Object) As Boolean
            Dim rs As ADODB.Recordset = CRControls.Executa(cn, texto, valores)
            Existe = Not rs.EOF
            rs.Close()
        End Function

        Private Shared Sub Preenche(ByVal lv As ListView, ByVal rs As ADODB.Recordset)
            lv.Items.Clear()
            Do While Not rs.EOF
                lv.Items.Add(New ListViewItem(New String() {CRControls.Texto(rs.Fields(0).Value), CRControls.Texto(rs.Fields(1).Value)}))
                rs.MoveNext()
            Loop
            rs.Close()
        End Sub

        Private Shared Sub Seleciona(ByVal lv As ListView, ByVal codigo As String)
            For Each item As ListViewItem In lv.Items
                If item.Text = codigo Then item.Selected = True
            Next
        End Sub

        Private Sub Lista(ByVal lv As ListView, ByVal col1 As String, ByVal col2 As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
            lv.View = View.Details
            lv.FullRowSelect = True
            lv.MultiSelect = False
            lv.HideSelection = False
            lv.Columns.Add(col1, 70)
            lv.Columns.Add(col2, w - 80)
            Poe(lv, x, y, w, h)
        End Sub

        Private Shared Function Botao(ByVal b As Button, ByVal texto As String) As Button
            b.Text = texto
            Return b
        End Function

        Private Sub Poe(ByVal c As Control, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
            c.SetBounds(x, y, w, h)
            Controls.Add(c)
        End Sub
    End Class
End Namespace

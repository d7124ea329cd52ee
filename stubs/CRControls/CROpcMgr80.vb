' Replaces the maker's options manager CROpcMgr80 (CRGerenciadorOpcoes): the module's options,
' kept in table SIS_OPCAO_MODULO (db/schema_crcontrols.sql) by module and option number, read by
' number and changed in a plain dialog.
Imports System.Windows.Forms

Namespace CROpcMgr80

    Public Class CRGerenciadorOpcoes
        Public Property CR_Conexao As ADODB.Connection
        Public Property CR_NroModulo As Short
        Public Property CR_ClasseBD As Short
        Public Property CR_UserNivel As Short
        Public Property CR_UserID As String = ""
        Public Property CR_NomeComputador As String = ""
        Public Property CR_AuditAtiva As Boolean
        Public Property CR_MostraTitulo As Boolean

        ''' <summary>True when the module's options can be read.</summary>
        Public Function CR_Inicializa() As Boolean
            Try
                Le().Close()
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>The option's stored value; "0" when the module has no such option.</summary>
        Public Function CR_GetValorOpcao(ByVal nroOpcao As Integer) As String
            Dim rs As ADODB.Recordset = CRControls.Executa(CR_Conexao,
                "SELECT Valor FROM SIS_OPCAO_MODULO WHERE NroModulo = ? AND NroOpcao = ?", CR_NroModulo, nroOpcao)
            Dim valor As String = If(rs.EOF, "0", CRControls.Texto(rs.Fields(0).Value))
            rs.Close()
            Return valor
        End Function

        ''' <summary>Shows the module's options; Salva stores their values.</summary>
        Public Sub CR_Exibe()
            Dim rs As ADODB.Recordset = Le()
            Dim dlg As New OpcoesDialogo
            Do While Not rs.EOF
                dlg.Adiciona(CInt(rs.Fields(0).Value), CRControls.Texto(rs.Fields(1).Value), CRControls.Texto(rs.Fields(2).Value))
                rs.MoveNext()
            Loop
            rs.Close()
            If dlg.ShowDialog() = DialogResult.OK Then
                For Each tx As TextBox In dlg.Valores
                    CRControls.Executa(CR_Conexao, "UPDATE SIS_OPCAO_MODULO SET Valor = ? WHERE NroModulo = ? AND NroOpcao = ?",
                                       tx.Text, CR_NroModulo, tx.Tag)
                Next
            End If
            dlg.Dispose()
        End Sub

        Private Function Le() As ADODB.Recordset
            Return CRControls.Executa(CR_Conexao,
                "SELECT NroOpcao, Descricao, Valor FROM SIS_OPCAO_MODULO WHERE NroModulo = ? ORDER BY NroOpcao", CR_NroModulo)
        End Function
    End Class

    ''' <summary>The options dialog: one line per option (number, description, value).</summary>
    Public Class OpcoesDialogo
        Inherits Form

        ''' <summary>The value boxes; each Tag holds its option number.</summary>
        Public ReadOnly Valores As New List(Of TextBox)
        Public ReadOnly Salva As New Button With {.Text = "Salva", .Width = 84}
        Public ReadOnly Cancela As New Button With {.Text = "Cancela", .Width = 84}
        Private ReadOnly linhas As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2, .AutoScroll = True}

        Public Sub New()
            Text = "Opções do Módulo"
            Width = 560 : Height = 360
            StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
            linhas.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 70))
            linhas.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 30))
            Dim rodape As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
            rodape.Controls.Add(Cancela)
            rodape.Controls.Add(Salva)
            Controls.Add(linhas)
            Controls.Add(rodape)
            AcceptButton = Salva
            CancelButton = Cancela
            Salva.DialogResult = DialogResult.OK
            Cancela.DialogResult = DialogResult.Cancel
        End Sub

        Friend Sub Adiciona(ByVal nro As Integer, ByVal descricao As String, ByVal valor As String)
            Dim tx As New TextBox With {.Text = valor, .Tag = nro, .Dock = DockStyle.Fill}
            linhas.Controls.Add(New Label With {.Text = nro & " - " & descricao, .AutoSize = True, .Anchor = AnchorStyles.Left Or AnchorStyles.Top})
            linhas.Controls.Add(tx)
            Valores.Add(tx)
        End Sub
    End Class
End Namespace

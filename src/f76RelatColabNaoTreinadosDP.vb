' Declares the state of a partial form class derived from VBLibrary.VB6Form: an ADODB recordset,
' an integer, sixteen dynamic arrays, a Boolean flag, and designer-held arrays of command and
' option buttons.
Option Strict Off
Option Explicit On

Imports CRAudit80.DialogAuditoria

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76RelatColabNaoTreinadosDP
	Inherits VBLibrary.VB6Form
	
	
	''' <summary>
	''' The recordset is declared without New, so it stays Nothing until something assigns it.
	''' </summary>
	Dim dset As ADODB.Recordset
	Dim wCodPessoa As Integer


	''' <summary>
	''' The arrays are declared without bounds, so each is Nothing until a ReDim or assignment; only
	''' vtFilial and vtSitCurso hold Short.
	''' </summary>
	Dim vtSituacao() As String
	Dim vtFilial() As Short
	Dim vtLotacao() As String
	Dim vtCargo() As String
	Dim vtCurso() As String
	Dim vtArea() As String
	Dim vtGrupoCurso() As String
	Dim vtLocal() As String
	Dim vtCentroCusto() As String
	Dim vtInstrutor() As String
	Dim vtTipo() As String
	Dim vtFormaTrein() As String
	Dim vtFornec() As String
	Dim vtAgEvento() As String
	Dim vtTpPes() As String
	Dim vtSitCurso() As Short

    ''' <summary>
    ''' Starts as False until set.
    ''' </summary>
    Private bExisteValidade As Boolean
	

	'Relatórios Gerenciador

#Region "Windows Form Designer generated code "
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' These control arrays are Public, so code outside the form can reach them too.
	''' </summary>
	Public cmdDesmarcaTodos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public cmdMarcaTodos As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public cmdDesmarca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public cmdMarca As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public opColNTrein As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public opVerif As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public OptCrit As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
#End Region 
End Class

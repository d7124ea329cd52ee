' Declares part of a designer-generated form class derived from VBLibrary.VB6Form, holding private
' state fields and public control arrays of command and option buttons.
Option Strict Off
Option Explicit On

Imports VBLibrary
Imports VB = Microsoft.VisualBasic
Imports CRCustom80
Imports VB2XsdMigration

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f77PlanoCapDetalhe
    Inherits VBLibrary.VB6Form

''' <summary>
''' Short fields hold 16-bit values from -32768 to 32767 and start at zero, as Boolean fields start
''' False.
''' </summary>
Private liModoOper As Short
Private lfLoading As Boolean
Private lfDemitido As Boolean
Private llCodPessoa As Integer
Private liNroFilial As Short

''' <summary>
''' Integer, unlike the Short fields above, allows 32-bit values.
''' </summary>
Private llContPessoas As Integer
Private Opc As Short

Private OrcamTotal As Double

'ADICIONADO PARA CONTROLAR O LOTE DE COLABORADORES QUE SERAO GERADOS
Private liModoGera As Short

Private liModoLimpa As Short

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Each control array groups buttons of one type under one name.
    ''' </summary>
    Public cmdPList As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
    Public optVerif As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optLimpeza As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
    Public optSelecao As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

End Class

' Holds two fixed strings of 30 characters in a structure, and Clone gives a copy whose fields are
' replaced by their own Clone results.
Option Strict Off
Option Explicit On
'Informacao sobre os objetos
Friend Structure TD_tabSimb
       Implements ICloneable

       Dim tabela As VBLibrary.VB6FixedString
       Dim Chave As VBLibrary.VB6FixedString


       ''' <summary>
       ''' The argument is ignored; it exists so that a constructor can run InitializeUDT, because a
       ''' default structure leaves both fields Nothing.
       ''' </summary>
       Public Sub New(ByVal dummyArg As Boolean)
           InitializeUDT()
       End Sub


       Public Sub InitializeUDT()
           tabela = New VBLibrary.VB6FixedString(30)
           Chave = New VBLibrary.VB6FixedString(30)
       End Sub


       Public Function Clone() As TD_tabSimb
           Dim result As TD_tabSimb
           ' Assigning Me copies the structure, but both fields still point to the source's string
           ' objects until the next two lines replace them.
           result = Me
           result.tabela = tabela.Clone
           result.Chave = Chave.Clone
           Return result
       End Function


       Private Function ICloneable_Clone() As Object Implements ICloneable.Clone
           Return Clone()
       End Function
   End Structure

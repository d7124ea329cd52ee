Option Strict Off
Option Explicit On
''' <summary>
''' DOCUMENTO_DETALHE of the employee documents. f77CadDocumentoNew hands it only the
''' connection and the database class; its reads of the table go through CR77Lib.oModObj.
''' </summary>
Friend Class o77DocColabDetalhe
    Private mvarCn As ADODB.Connection
    Private mvarTipoBanco As Short

    Public WriteOnly Property BD() As ADODB.Connection
        Set(ByVal Value As ADODB.Connection)
            mvarCn = Value
        End Set
    End Property
    Public WriteOnly Property TipoBanco() As Short
        Set(ByVal Value As Short)
            mvarTipoBanco = Value
        End Set
    End Property
End Class

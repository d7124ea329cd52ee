' Plain property holder for one e-mail configuration record. Each property reads and writes its
' own private field, with no database access and no checks, except that TipoEmail converts between
' a string and a stored Short.
Option Explicit On
Option Strict On

Imports VB = Microsoft.VisualBasic
Imports CR77Lib
''' <summary>
''' The class is Public, so code outside this assembly can create these records and read them.
''' </summary>
Public Class o77CadastroEmail
    Const ctObj As String = "o77CadastroEmail"


    'Variavel privada para guardar o value da propriedade pública
    Private mCodTipoEmail As String = ""
    ''' <summary>
    ''' String fields start as empty strings, so their getters return "" rather than Nothing before
    ''' any assignment.
    ''' </summary>
    Private mDescricao As String = ""
    Private mCodEmailCorp As String = ""
    ''' <summary>
    ''' Numeric fields start at 0 until they are set.
    ''' </summary>
    Private mCodAssinatura As Integer 'INTEGER(4)
    Private mTipoEmail As Short ' (Prest SubContratado Faturamento) INTEGER(2)
    Private mHabilitado As Short ' (1-Ativo 0-Inativo) INTEGER(2)
    Private mAutomatico As Short ' (1-Envio Automatico) INTEGER(2)
    Private mAnexoEmail As String = ""

    ''' <summary>
    ''' Ten independent text slots. No code here joins them or gives them an order, so how they are
    ''' combined is up to the caller.
    ''' </summary>
    Private mTextoEmail1 As String = ""
    Private mTextoEmail2 As String = ""
    Private mTextoEmail3 As String = ""
    Private mTextoEmail4 As String = ""
    Private mTextoEmail5 As String = ""
    Private mTextoEmail6 As String = ""
    Private mTextoEmail7 As String = ""
    Private mTextoEmail8 As String = ""
    Private mTextoEmail9 As String = ""
    Private mTextoEmail10 As String = ""
    '-Atributos Públicos--------------------------------------

    Public Sub New()
        MyBase.New()
    End Sub

    Public Property CodTipoEmail() As String
        Get
            CodTipoEmail = mCodTipoEmail
        End Get
        Set(ByVal value As String)
            mCodTipoEmail = value
        End Set
    End Property

    Public Property Descricao() As String
        Get
            Descricao = mDescricao
        End Get
        Set(ByVal value As String)
            mDescricao = value
        End Set
    End Property

    Public Property CodEmailCorp() As String
        Get
            CodEmailCorp = mCodEmailCorp
        End Get
        Set(ByVal value As String)
            mCodEmailCorp = value
        End Set
    End Property

    Public Property CodAssinatura() As Integer
        Get
            CodAssinatura = mCodAssinatura
        End Get
        Set(ByVal value As Integer)
            mCodAssinatura = value
        End Set
    End Property

    ''' <summary>
    ''' Exposed as a string but stored as a Short, so a read returns the number's text: setting "07"
    ''' reads back as "7".
    ''' </summary>
    Public Property TipoEmail() As String
        Get
            TipoEmail = CStr(mTipoEmail)
        End Get
        Set(ByVal value As String)
            ' CShort raises an error on text that is not numeric or lies outside -32768 to 32767,
            ' and it rounds fractions, so "2.6" is stored as 3.
            mTipoEmail = CShort(value)
        End Set
    End Property

    ''' <summary>
    ''' Holds any Short it is given; the 1/0 meaning noted on the field is not enforced here.
    ''' </summary>
    Public Property Habilitado() As Short
        Get
            Habilitado = mHabilitado
        End Get
        Set(ByVal value As Short)
            mHabilitado = value
        End Set
    End Property

    ''' <summary>
    ''' Like Habilitado, it accepts any Short value, with no check against the single meaning given
    ''' in the field comment.
    ''' </summary>
    Public Property Automatico() As Short
        Get
            Automatico = mAutomatico
        End Get
        Set(ByVal value As Short)
            mAutomatico = value
        End Set
    End Property

    Public Property AnexoEmail() As String
        Get
            AnexoEmail = mAnexoEmail
        End Get
        Set(ByVal value As String)
            mAnexoEmail = value
        End Set
    End Property

    ''' <summary>
    ''' Each TextoEmail property maps one-to-one to its own field, from TextoEmail1 with
    ''' mTextoEmail1 through TextoEmail10 with mTextoEmail10.
    ''' </summary>
    Public Property TextoEmail1() As String
        Get
            TextoEmail1 = mTextoEmail1
        End Get
        Set(ByVal value As String)
            mTextoEmail1 = value
        End Set
    End Property

    Public Property TextoEmail2() As String
        Get
            TextoEmail2 = mTextoEmail2
        End Get
        Set(ByVal value As String)
            mTextoEmail2 = value
        End Set
    End Property

    Public Property TextoEmail3() As String
        Get
            TextoEmail3 = mTextoEmail3
        End Get
        Set(ByVal value As String)
            mTextoEmail3 = value
        End Set
    End Property

    Public Property TextoEmail4() As String
        Get
            TextoEmail4 = mTextoEmail4
        End Get
        Set(ByVal value As String)
            mTextoEmail4 = value
        End Set
    End Property

    Public Property TextoEmail5() As String
        Get
            TextoEmail5 = mTextoEmail5
        End Get
        Set(ByVal value As String)
            mTextoEmail5 = value
        End Set
    End Property

    Public Property TextoEmail6() As String
        Get
            TextoEmail6 = mTextoEmail6
        End Get
        Set(ByVal value As String)
            mTextoEmail6 = value
        End Set
    End Property

    Public Property TextoEmail7() As String
        Get
            TextoEmail7 = mTextoEmail7
        End Get
        Set(ByVal value As String)
            mTextoEmail7 = value
        End Set
    End Property

    Public Property TextoEmail8() As String
        Get
            TextoEmail8 = mTextoEmail8
        End Get
        Set(ByVal value As String)
            mTextoEmail8 = value
        End Set
    End Property

    Public Property TextoEmail9() As String
        Get
            TextoEmail9 = mTextoEmail9
        End Get
        Set(ByVal value As String)
            mTextoEmail9 = value
        End Set
    End Property

    Public Property TextoEmail10() As String
        Get
            TextoEmail10 = mTextoEmail10
        End Get
        Set(ByVal value As String)
            mTextoEmail10 = value
        End Set
    End Property

End Class

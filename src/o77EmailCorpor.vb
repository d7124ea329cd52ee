''' <summary>
''' Holds a corporate e-mail entry as four plain strings: code, description, address and password.
''' It has no checks or database access of its own. The constructor starts every field as an empty
''' string, so a property read before any assignment returns "" rather than Nothing.
''' </summary>
Public Class o77EmailCorpor
	Const ctObj As String = "o77EmailCorpor"
	'local storage for properties
	Private mCodEmailCorp As String
	Private mDescricao As String
	Private mEmailCorporativo As String
	Private mSenhaEmail As String


	Public Property CodEmailCorp() As String
		Get
			CodEmailCorp = mCodEmailCorp
		End Get
		Set(ByVal pValue As String)
			mCodEmailCorp = pValue
		End Set
	End Property
	Public Property Descricao() As String
		Get
			Descricao = mDescricao
		End Get
		Set(ByVal pValue As String)
			mDescricao = pValue
		End Set
	End Property
	Public Property EmailCorporativo() As String
		Get
			EmailCorporativo = mEmailCorporativo
		End Get
		Set(ByVal pValue As String)
			mEmailCorporativo = pValue
		End Set
	End Property
	Public Property SenhaEmail() As String
		Get
			SenhaEmail = mSenhaEmail
		End Get
		Set(ByVal pValue As String)
			mSenhaEmail = pValue
		End Set
	End Property

	Public Sub New()
		mCodEmailCorp = ""
		mDescricao = ""
		mEmailCorporativo = ""
		mSenhaEmail = ""
	End Sub
End Class

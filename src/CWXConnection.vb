' Holds one set of connection settings (index, network server, database, logon, user ID, password
' and interface location) as read/write properties. Each setter stores its value unchanged, with
' no validation or behaviour of its own.
Option Strict Off
Option Explicit On
Public Class CWXConnection

	''' <summary>
	''' Until set, mIndex is 0 and the String fields are Nothing.
	''' </summary>
	Private mIndex As Integer
	Private mNetworkServer As String
	Private mDatabase As String
	Private mLogon As String
	Private mUserID As String
	Private mPassword As String
	Private mInterfaceLocation As String

	Public Property Index() As Integer
		Get
			' Assigning to the property name sets the return value, the older Visual Basic form of
			' Return.
			Index = mIndex
		End Get
		Set(ByVal Value As Integer)
			mIndex = Value
		End Set
	End Property

	Public Property NetworkServer() As String
		Get
			NetworkServer = mNetworkServer
		End Get
		Set(ByVal Value As String)
			mNetworkServer = Value
		End Set
	End Property

	Public Property Database() As String
		Get
			Database = mDatabase
		End Get
		Set(ByVal Value As String)
			mDatabase = Value
		End Set
	End Property

	Public Property Logon() As String
		Get
			Logon = mLogon
		End Get
		Set(ByVal Value As String)
			mLogon = Value
		End Set
	End Property

	Public Property UserID() As String
		Get
			UserID = mUserID
		End Get
		Set(ByVal Value As String)
			mUserID = Value
		End Set
	End Property

	Public Property Password() As String
		Get
			Password = mPassword
		End Get
		Set(ByVal Value As String)
			mPassword = Value
		End Set
	End Property

	Public Property InterfaceLocation() As String
		Get
			InterfaceLocation = mInterfaceLocation
		End Get
		Set(ByVal Value As String)
			mInterfaceLocation = Value
		End Set
	End Property
End Class

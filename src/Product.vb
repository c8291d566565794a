' Holds one product's data for a Products collection. It stores the owning collection, a position
' number, the database ID, the name, the switch position and the standard time. The Add overload
' in Products that builds a product fills every field: Index counts from one, SwitchPosition from
' zero. Products.Load takes StandardTime from the "Std Speed" column.
Option Explicit On
Public Class Product

    Private mParent As Products 'reference to collection manager
    ''' <summary>
    ''' Products.Add sets this to Count + 1 before inserting, so the first product has 1.
    ''' </summary>
    Private mIndex As Integer
    Private mGroupItemID As Integer 'SQL db ID of the product
    Private mProductName As String 'products name
    Private mSwitchPosition As Integer 'switch position of this particular product (the position in the switch)
    ''' <summary>
    ''' Products.Load fills this from the "Std Speed" value that the per-machine function returns.
    ''' </summary>
    Private mStandardTime As Single

    'set and get parent
    Public Property Parent() As Products
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As Products)
            mParent = Value
        End Set
    End Property

    Public Property Index() As Integer
        Get
            Index = mIndex
        End Get
        Set(ByVal Value As Integer)
            mIndex = Value
        End Set
    End Property

    Public Property GroupItemID() As Integer
        Get
            GroupItemID = mGroupItemID
        End Get
        Set(ByVal Value As Integer)
            mGroupItemID = Value
        End Set
    End Property

    Public Property ProductName() As String
        Get
            ProductName = mProductName
        End Get
        Set(ByVal Value As String)
            mProductName = Value
        End Set
    End Property

    Public Property SwitchPosition() As Integer
        Get
            SwitchPosition = mSwitchPosition
        End Get
        Set(ByVal Value As Integer)
            mSwitchPosition = Value
        End Set
    End Property

    Public Property StandardTime() As Single
        Get
            StandardTime = mStandardTime
        End Get
        Set(ByVal Value As Single)
            mStandardTime = Value
        End Set
    End Property

End Class

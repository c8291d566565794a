' Keeps the product list of one Machine. Load empties the list, resets NumberOfProducts, and reads
' the GroupItem rows of one group in ListOrder order. Each row's standard speed comes from a SQL
' function whose name is built from Parent.MachineName, so Parent must be set before Load is
' called. Each row kept goes through the field-based Add, which gives it a 1-based Index and a
' 0-based SwitchPosition from the running counter. Any error is shown through startMsgBox, and the
' load stops there.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient

Public Class Products
    Inherits CollectionBase

  Private mParent As Machine 'reference to parent
  Private mNumberOfProducts As Integer

  Public Property Parent() As Machine
    Get
      Parent = mParent
    End Get
    Set(ByVal Value As Machine)
      mParent = Value
    End Set
  End Property

  Public Property NumberOfProducts() As Integer
    Get
      NumberOfProducts = mNumberOfProducts
    End Get
    Set(ByVal Value As Integer)
      mNumberOfProducts = Value
    End Set
  End Property

    Public Function Add(ByVal Value As Product) As Product
        Value.Parent = Me
        InnerList.Add(Value)
        Return Value
    End Function

  Public Function Add(ByVal mGroupItemID As Integer, ByVal mProductName As String, ByVal mStandardTime As Single) As Product
    Dim a As Product = New Product()
    Try

      With a
        .Parent = Me
        .Index = [Count] + 1
        .GroupItemID = mGroupItemID
        .ProductName = mProductName
        'switch position
        .SwitchPosition = NumberOfProducts
        NumberOfProducts = NumberOfProducts + 1
        .StandardTime = mStandardTime
        InnerList.Add(a)
      End With
    Catch ex As Exception
      startMsgBox(ex.Message)
    End Try
    Add = a
  End Function

  Default Public ReadOnly Property Item(ByVal vntIndexKey As Integer) As Product
    Get
      Item = InnerList.Item(vntIndexKey)
    End Get
  End Property

  Default Public ReadOnly Property Item(ByVal thisProduct As Product) As Product
    Get
      ' If the product is not in the list, IndexOf returns -1 and reading item -1 throws
      ' ArgumentOutOfRangeException.
      Dim i As Integer = InnerList.IndexOf(thisProduct)
      Return InnerList.Item(i)
    End Get
  End Property


  Public Sub Remove(ByVal thisProduct As Product)
    InnerList.Remove(thisProduct)
  End Sub

  Public Sub Remove(ByVal Index As Integer)
    Dim vntIndexKey As Product 'as a Product object for now
    vntIndexKey = InnerList.Item(Index)
    If Not vntIndexKey Is Nothing Then
      InnerList.Remove(vntIndexKey)
    End If
  End Sub

  Public Sub Load(ByVal mGroupName As String, ByVal mScadaConnection As SqlConnection)
    Dim sqlCommand As SqlCommand
    Dim SQL As String
    Dim dbReader As SqlDataReader = Nothing


    Try
      'first of all, delete all the previous entries
      Clear()
            NumberOfProducts = 0


            SQL = "SELECT [GroupItemID], " & vbNewLine
            SQL = SQL & "[ItemNumber], " & vbNewLine
            ' Each "]" in the machine name is doubled so the name stays inside the bracketed
            ' function name.
            SQL = SQL & "[Std Speed] = (dbo.[StandardSpeed_" & Replace(Parent.MachineName, "]", "]]") & "] (GroupItem.ItemNumber)) " & vbNewLine
            SQL = SQL & "FROM [GroupItem] " & vbNewLine
            SQL = SQL & "WHERE [GroupName] = @GroupName " & vbNewLine
            ' Rows with no ListOrder are left out.
            SQL = SQL & "AND NOT [ListOrder] IS NULL " & vbNewLine
            SQL = SQL & "ORDER BY [ListOrder] "

      'load all products
      sqlCommand = New SqlCommand(SQL, mScadaConnection)
      ' A Nothing group name is sent as an empty string.
      sqlCommand.Parameters.AddWithValue("@GroupName", If(mGroupName, ""))
      dbReader = sqlCommand.ExecuteReader

      'Add all the products form the recordset
      While dbReader.Read
        ' Rows named "No Production" or "No Report" are skipped, so they use no switch position.
        If (dbReader("ItemNumber").ToString() <> "No Production") And dbReader("ItemNumber").ToString() <> "No Report" Then
          ' A DBNull ID or speed makes the conversion throw, which ends the loop and keeps the
          ' products read so far.
          Add(CInt(dbReader("GroupItemID")), dbReader("ItemNumber").ToString(), CSng(dbReader("Std Speed")))
        End If
      End While

      dbReader.Close()
      sqlCommand.Dispose()

    Catch e As Exception
      startMsgBox(e.Message, e.Source.ToString + " - ProductsLoad", MessageBoxButtons.OK, MessageBoxIcon.Hand)

    Finally
      If Not dbReader Is Nothing Then dbReader.Close()
    End Try
  End Sub
End Class

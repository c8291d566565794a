' Models the stoppage codes a machine can report as a two-level tree: StoppageCategories holds
' StoppageCategory entries, and each category owns a Stoppages collection of Stoppage codes.
' StoppageCategories.Load fills the categories for a group name, and Stoppages.Load fills one
' category's codes for the same group and category ID. Each Load clears its list and restarts its
' numbering first. Both numbering Add methods give 'No Value' SwitchPosition 5000, 'Undefined
' Minutes' 6000 and everything else a running counter from 0. They record the special entries on
' the shared StoppageCategories object, which a stoppage collection reaches through Parent.Parent.
Option Strict On
''' <summary>
''' One delay code. When filled by Stoppages.Load, StoppageID carries the GroupDelayID column and
''' StoppageCode the ACode column.
''' </summary>
Public Class Stoppage
    Private mParent As Stoppages
    Private mIndex As Integer
    Private mStoppageID As Integer
    Private mStoppageName As String
    Private mStoppageCode As String
    Private mSwitchPosition As Integer
    Private mProductChangeOver As Boolean
    'stoppage parent
    Public Property Parent() As Stoppages
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As Stoppages)
            mParent = Value
        End Set
    End Property
    'stoppage index
    Public Property Index() As Integer
        Get
            Index = mIndex
        End Get
        Set(ByVal Value As Integer)
            mIndex = Value
        End Set
    End Property
    'stoppage id
    Public Property StoppageID() As Integer
        Get
            StoppageID = mStoppageID
        End Get
        Set(ByVal Value As Integer)
            mStoppageID = Value
        End Set
    End Property
    'stoppage is a product changeover
    Public Property IsProductChangeOver() As Boolean
        Get
            IsProductChangeOver = mProductChangeOver
        End Get
        Set(ByVal Value As Boolean)
            mProductChangeOver = Value
        End Set
    End Property
    'stoppage name
    Public Property StoppageName() As String
        Get
            StoppageName = mStoppageName
        End Get
        Set(ByVal Value As String)
            mStoppageName = Value
        End Set
    End Property
    'stoppage code
    Public Property StoppageCode() As String
        Get
            StoppageCode = mStoppageCode
        End Get
        Set(ByVal Value As String)
            mStoppageCode = Value
        End Set
    End Property
    'Stoppage Configuration Stoppage Switch
    Public Property SwitchPosition() As Integer
        Get
            SwitchPosition = mSwitchPosition
        End Get
        Set(ByVal Value As Integer)
            mSwitchPosition = Value
        End Set
    End Property
End Class
''' <summary>
''' Categories for one Machine. Besides the list it keeps the next switch position in
''' NumberOfCategories and references to the special 'No Value' and 'Undefined Minutes' categories
''' and stoppages.
''' </summary>
Public Class StoppageCategories
    Inherits Collections.CollectionBase
    Private mParent As Machine
    ''' <summary>
    ''' Counts only ordinary categories; the two special names do not advance it.
    ''' </summary>
    Private mNumberOfCategories As Integer
    Private mDefaultStoppageCategory As StoppageCategory
    Private mUndefinedStoppageCategory As StoppageCategory
    ''' <summary>
    ''' Written by Stoppages.Add in any child category, so when several categories contain a
    ''' stoppage named 'No Value' the last one added wins.
    ''' </summary>
    Private mDefaultStoppage As Stoppage
    Private mUndefinedStoppage As Stoppage
    'StoppageCategories parent
    Public Property Parent() As Machine
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As Machine)
            mParent = Value
        End Set
    End Property
    'Number of stoppage categories
    Public Property NumberOfCategories() As Integer
        Get
            NumberOfCategories = mNumberOfCategories
        End Get
        Set(ByVal Value As Integer)
            mNumberOfCategories = Value
        End Set
    End Property
    'default stoppage category
    Public Property DefaultStoppageCategory() As StoppageCategory
        Get
            DefaultStoppageCategory = mDefaultStoppageCategory
        End Get
        Set(ByVal Value As StoppageCategory)
            mDefaultStoppageCategory = Value
        End Set
    End Property
    'undefined stoppage category
    Public Property UndefinedStoppageCategory() As StoppageCategory
        Get
            UndefinedStoppageCategory = mUndefinedStoppageCategory
        End Get
        Set(ByVal Value As StoppageCategory)
            mUndefinedStoppageCategory = Value
        End Set
    End Property
    'default stoppage
    Public Property DefaultStoppage() As Stoppage
        Get
            DefaultStoppage = mDefaultStoppage
        End Get
        Set(ByVal Value As Stoppage)
            mDefaultStoppage = Value
        End Set
    End Property
    'undefined stoppage
    Public Property UndefinedStoppage() As Stoppage
        Get
            UndefinedStoppage = mUndefinedStoppage
        End Get
        Set(ByVal Value As Stoppage)
            mUndefinedStoppage = Value
        End Set
    End Property
    'stoppage categroy add
    Public Function Add(ByVal Value As StoppageCategory) As StoppageCategory
        ' Attaches a prebuilt category without numbering it or checking for the special names, so
        ' DefaultStoppageCategory, UndefinedStoppageCategory and NumberOfCategories are unchanged.
        Value.Parent = Me
        Me.InnerList.Add(Value)
        Return Value
    End Function
    'stoppage category add
    Public Function Add(ByVal mStoppageCategoryID As String, ByVal mStoppageCategoryName As String) As StoppageCategory
        Dim newItem As New StoppageCategory
        Try
            With newItem
                .Parent = Me
                .Index = Me.Count + 1
                .StoppageCategoryID = mStoppageCategoryID
                .StoppageCategoryName = mStoppageCategoryName
                ' Names are compared after Trim, while the name is stored as passed. Fixed
                ' positions keep the special categories clear of the running numbers: Alpha, No
                ' Value, Beta get 0, 5000, 1, and NumberOfCategories ends at 2.
                If Trim(mStoppageCategoryName) = "No Value" Then
                    .SwitchPosition = 5000
                ElseIf Trim(mStoppageCategoryName) = "Undefined Minutes" Then
                    .SwitchPosition = 6000
                Else
                    .SwitchPosition = NumberOfCategories
                    NumberOfCategories += 1
                End If
            End With
            Me.InnerList.Add(newItem)
            ' Set after the item is in the list; a later 'No Value' category replaces an earlier
            ' one.
            If Trim(mStoppageCategoryName) = "No Value" Then
                DefaultStoppageCategory = newItem
            End If
            If Trim(mStoppageCategoryName) = "Undefined Minutes" Then
                UndefinedStoppageCategory = newItem
            End If
        Catch eAdd As Exception
            startMsgBox(eAdd.Message)
        End Try
        Return newItem
    End Function
    'stoppage category item
    Default Public ReadOnly Property Item(ByVal vntIndexKey As Integer) As StoppageCategory
        Get
            ' An index at or beyond Count returns Nothing instead of throwing. A negative index
            ' still reaches the list and raises its out-of-range error.
            If InnerList.Count <= vntIndexKey Then
                Return Nothing
            End If
            Item = CType(Me.InnerList.Item(vntIndexKey), StoppageCategory)
        End Get
    End Property
    'get item by class
    Default Public ReadOnly Property Item(ByVal thisStoppageCategory As StoppageCategory) As StoppageCategory
        Get
            Dim position As Integer
            position = InnerList.IndexOf(thisStoppageCategory)
            Item = CType(Me.InnerList.Item(position), StoppageCategory)
        End Get
    End Property
    'removal functions
    Public Sub Remove(ByVal thisStoppageCategory As StoppageCategory)
        InnerList.Remove(thisStoppageCategory)
    End Sub
    ''' <summary>
    ''' Removal does not renumber Index or SwitchPosition or lower NumberOfCategories.
    ''' </summary>
    Public Sub Remove(ByVal Index As Integer)
        Dim deleteItem As StoppageCategory
        deleteItem = CType(InnerList.Item(Index), StoppageCategory)
        If Not (deleteItem Is Nothing) Then
            InnerList.Remove(deleteItem)
        End If
    End Sub
    'load stoppage categories
    Public Sub Load(ByVal mGroupName As String, ByVal mScadaConnection As Data.SqlClient.SqlConnection)
        Dim SQLString As String
        Dim SQLComm As Data.SqlClient.SqlCommand = Nothing
        Dim SQLReader As Data.SqlClient.SqlDataReader = Nothing
        Try
            ' Reset so a reload starts switch numbering at 0 again. The default and undefined
            ' category references are not cleared, so they keep pointing at old objects if the new
            ' data lacks those names.
            Clear()
            NumberOfCategories = 0
            '/----------------------------------------------------------------------------\
            '|    Add all stoppage categories except the Product Changeover Time          |
            '\----------------------------------------------------------------------------/
            SQLString = "SELECT  DISTINCT "
            SQLString = SQLString & "[Category].[CategoryID], "
            SQLString = SQLString & "[Category].[Description] "
            SQLString = SQLString & "FROM [DelayCode]"
            SQLString = SQLString & "INNER JOIN Category ON DelayCode.CategoryID = Category.CategoryID "
            SQLString = SQLString & "WHERE [DelayCode].[GroupName] = @GroupName "
            ' Category IDs CC, GEN and NSH are left out of this pass. CC is loaded separately
            ' below, while GEN and NSH are not loaded at all.
            SQLString = SQLString & "AND NOT [Category].[CategoryID] = 'CC' "
            SQLString = SQLString & "AND NOT [Category].[CategoryID] = 'GEN' "
            SQLString = SQLString & "AND NOT [Category].[CategoryID] = 'NSH' "
            SQLString = SQLString & "ORDER BY [Category].[Description] ASC"
            SQLComm = New Data.SqlClient.SqlCommand(SQLString, mScadaConnection)
            ' A Nothing group name is sent as an empty string so the parameter always has a value;
            ' the query then matches rows with an empty GroupName.
            SQLComm.Parameters.AddWithValue("@GroupName", If(mGroupName, String.Empty))
            SQLReader = SQLComm.ExecuteReader
            While SQLReader.Read()
                Me.Add(CStr(SQLReader("CategoryID")), Trim(CStr(SQLReader("Description"))))
            End While
            SQLReader.Close()
            SQLComm.Dispose()
            '/----------------------------------------------------------------------------\
            '|    Add the product changeover to the top of the list                       |
            '\----------------------------------------------------------------------------/
            SQLString = "SELECT  DISTINCT "
            SQLString = SQLString & "[Category].[CategoryID], "
            SQLString = SQLString & "[Category].[Description] "
            SQLString = SQLString & "FROM [DelayCode]"
            SQLString = SQLString & "INNER JOIN Category ON DelayCode.CategoryID = Category.CategoryID "
            SQLString = SQLString & "WHERE [DelayCode].[GroupName] = @GroupName "
            SQLString = SQLString & "AND [Category].[CategoryID] = 'CC' "
            SQLComm = New Data.SqlClient.SqlCommand(SQLString, mScadaConnection)
            SQLComm.Parameters.AddWithValue("@GroupName", If(mGroupName, String.Empty))
            SQLReader = SQLComm.ExecuteReader
            While SQLReader.Read()
                Me.Add(CStr(SQLReader("CategoryID")), Trim(CStr(SQLReader("Description"))))
            End While
            SQLReader.Close()
            SQLComm.Dispose()
        Catch eStoppageCategoriesLoad As Exception
            startMsgBox(eStoppageCategoriesLoad.Message, eStoppageCategoriesLoad.Source.ToString & " - StoppageCategoriesLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If SQLReader IsNot Nothing Then SQLReader.Close()
            If SQLComm IsNot Nothing Then SQLComm.Dispose()
        End Try
    End Sub
End Class

''' <summary>
''' One category. SwitchPosition is its fixed or sequential number from StoppageCategories.Add, and
''' MachineStoppages holds its codes once Stoppages.Load is called on it.
''' </summary>
Public Class StoppageCategory
    Private mParent As StoppageCategories
    ''' <summary>
    ''' Created in New, so it is not Nothing for a category built with New unless a caller replaces
    ''' it.
    ''' </summary>
    Public MachineStoppages As Stoppages
    Private mIndex As Integer
    Private mStoppageCategoryID As String
    Private mStoppageCategoryName As String
    Private mSwitchPosition As Integer
    'stoppage category parent
    Public Property Parent() As StoppageCategories
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As StoppageCategories)
            mParent = Value
        End Set
    End Property
    'stoppage category index
    Public Property Index() As Integer
        Get
            Index = mIndex
        End Get
        Set(ByVal Value As Integer)
            mIndex = Value
        End Set
    End Property
    'stoppage category id
    Public Property StoppageCategoryID() As String
        Get
            StoppageCategoryID = mStoppageCategoryID
        End Get
        Set(ByVal Value As String)
            mStoppageCategoryID = Value
        End Set
    End Property
    'stoppage category name
    Public Property StoppageCategoryName() As String
        Get
            StoppageCategoryName = mStoppageCategoryName
        End Get
        Set(ByVal Value As String)
            mStoppageCategoryName = Value
        End Set
    End Property
    'stoppage switch position
    Public Property SwitchPosition() As Integer
        Get
            SwitchPosition = mSwitchPosition
        End Get
        Set(ByVal Value As Integer)
            mSwitchPosition = Value
        End Set
    End Property
    'instance initialisation
    Sub New()
        ' This back reference lets Stoppages.Add climb to this category and then to its
        ' StoppageCategories. That second step needs this category's Parent, which both
        ' StoppageCategories.Add overloads set.
        MachineStoppages = New Stoppages
        MachineStoppages.Parent = Me
    End Sub
End Class

''' <summary>
''' Codes of one category; NumberOfStoppages is the next switch position for ordinary codes.
''' </summary>
Public Class Stoppages
    Inherits Collections.CollectionBase
    Private mParent As StoppageCategory
    Private mNumberOfStoppages As Integer
    'stoppages parent
    Public Property Parent() As StoppageCategory
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As StoppageCategory)
            mParent = Value
        End Set
    End Property
    'Number of stoppages
    Public Property NumberOfStoppages() As Integer
        Get
            NumberOfStoppages = mNumberOfStoppages
        End Get
        Set(ByVal Value As Integer)
            mNumberOfStoppages = Value
        End Set
    End Property
    'Stoppage Add
    Public Function Add(ByVal Value As Stoppage) As Stoppage
        ' Attaches without numbering and without updating DefaultStoppage or UndefinedStoppage on
        ' the owning categories.
        Value.Parent = Me
        Me.InnerList.Add(Value)
        Return Value
    End Function
    'Stoppage Add
    Public Function Add(ByVal mStoppageID As Integer, ByVal mStoppageName As String, ByVal mStoppageCode As String, ByVal mIsProductChangeOver As Boolean) As Stoppage
        Dim newItem As New Stoppage
        Try
            With newItem
                .Parent = Me
                .Index = Me.Count + 1
                .StoppageID = mStoppageID
                .StoppageName = mStoppageName
                .StoppageCode = mStoppageCode
                ' The scheme matches the categories: 'No Value' gets 5000, 'Undefined Minutes'
                ' 6000 and the rest 0, 1, 2 in load order. Load sorts by description, so Belt,
                ' Jam, No Value get 0, 1, 5000.
                If Trim(mStoppageName) = "No Value" Then
                    .SwitchPosition = 5000
                ElseIf Trim(mStoppageName) = "Undefined Minutes" Then
                    .SwitchPosition = 6000
                Else
                    .SwitchPosition = NumberOfStoppages
                    NumberOfStoppages += 1
                End If
                .IsProductChangeOver = mIsProductChangeOver
            End With
            Me.InnerList.Add(newItem)
            If Trim(mStoppageName) = "No Value" Then
                ' Reaching the shared StoppageCategories needs this collection's Parent and that
                ' category's Parent to be set. If either is Nothing, the exception is caught below
                ' after the stoppage is already in the list.
                Me.Parent.Parent.DefaultStoppage = newItem
            End If
            If Trim(mStoppageName) = "Undefined Minutes" Then
                Me.Parent.Parent.UndefinedStoppage = newItem
            End If
        Catch eAdd As Exception
            ' The message is shown and the new item is returned regardless.
            startMsgBox(eAdd.Message)
        End Try
        Return newItem
    End Function
    'stoppage item
    Default Public ReadOnly Property Item(ByVal vntIndexKey As Integer) As Stoppage
        Get
            ' There is no bounds check here, unlike StoppageCategories.Item, so an out-of-range
            ' index throws.
            Item = CType(Me.InnerList.Item(vntIndexKey), Stoppage)
        End Get
    End Property
    'get item by class
    Default Public ReadOnly Property Item(ByVal thisStoppage As Stoppage) As Stoppage
        Get
            Dim position As Integer
            position = InnerList.IndexOf(thisStoppage)
            Item = CType(Me.InnerList.Item(position), Stoppage)
        End Get
    End Property
    'removal functions
    Public Sub Remove(ByVal thisStoppage As Stoppage)
        InnerList.Remove(thisStoppage)
    End Sub
    Public Sub Remove(ByVal Index As Integer)
        Dim deleteItem As Stoppage
        deleteItem = CType(InnerList.Item(Index), Stoppage)
        If Not (deleteItem Is Nothing) Then
            InnerList.Remove(deleteItem)
        End If
    End Sub
    'stoppages load
    Public Sub Load(ByVal mGroupName As String, ByVal mStoppageCategoryID As String, ByRef mScadaConnection As Data.SqlClient.SqlConnection)
        Dim SQLString As String
        Dim SQLComm As Data.SqlClient.SqlCommand = Nothing
        Dim SQLReader As Data.SqlClient.SqlDataReader = Nothing
        Dim blnIsProductChange As Boolean
        Try
            ' Clears the codes and restarts numbering. The DefaultStoppage and UndefinedStoppage
            ' references on the StoppageCategories are left as they were.
            Clear()
            NumberOfStoppages = 0
            '/----------------------------------------------------------------------------\
            '|    Add stoppages for the stoppage category                                 |
            '\----------------------------------------------------------------------------/
            SQLString = "SELECT "
            SQLString = SQLString & "[DelayCode].[GroupDelayID], "
            SQLString = SQLString & "[DelayCode].[ACode] as [StoppageCode], "
            SQLString = SQLString & "[DelayCode].[Description] as [StoppageName] "
            SQLString = SQLString & "FROM [DelayCode] "
            SQLString = SQLString & "WHERE [DelayCode].[GroupName] = @GroupName "
            SQLString = SQLString & "AND [DelayCode].[CategoryID] = @CategoryID "
            ' Ordering by description makes the sequential switch positions follow the
            ' alphabetical order of the names.
            SQLString = SQLString & "ORDER BY [DelayCode].[Description] "
            SQLComm = New Data.SqlClient.SqlCommand(SQLString, mScadaConnection)
            SQLComm.Parameters.AddWithValue("@GroupName", If(mGroupName, String.Empty))
            SQLComm.Parameters.AddWithValue("@CategoryID", If(mStoppageCategoryID, String.Empty))
            SQLReader = SQLComm.ExecuteReader
            While SQLReader.Read()
                ' Codes count as product changeovers exactly when the category ID is CC, the one
                ' StoppageCategories.Load adds in its second pass. The flag depends only on the
                ' argument, so it is the same for all rows.
                If mStoppageCategoryID = "CC" Then
                    blnIsProductChange = True
                Else
                    blnIsProductChange = False
                End If
                ' Names are trimmed before Add so the special-name checks match padded values,
                ' while the ACode value is stored untrimmed.
                Me.Add(CInt(SQLReader("GroupDelayID")), Trim(CStr(SQLReader("StoppageName"))), CStr(SQLReader("StoppageCode")), blnIsProductChange)
            End While
            SQLReader.Close()
            SQLComm.Dispose()
        Catch eStoppagesLoad As Exception
            startMsgBox(eStoppagesLoad.Message, eStoppagesLoad.Source.ToString & " - StoppagesLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If SQLReader IsNot Nothing Then SQLReader.Close()
            If SQLComm IsNot Nothing Then SQLComm.Dispose()
        End Try
    End Sub

End Class

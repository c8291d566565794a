' Holds the shifts configured for one PLC and writes a shift's switch position back to the
' database. Shifts.Load clears the collection. It then reads the 'No Shift' row, followed by the
' other shifts linked to the PLC through ShiftNamePLC, and passes each row to Add, which numbers
' them. Add hands out SwitchPosition from the running NumberOfShifts counter, so the load order
' fixes the numbering: 'No Shift' takes 0 and the configured shifts follow as 1, 2 and so on in
' ShiftNameID order. Shift.Save then writes one shift's SwitchPosition to its ShiftName row.
Option Strict On
''' <summary>
''' One shift row. ShiftNameID keys the ShiftName table, Index is its 1-based place when added
''' through the numbering Shifts.Add, and SwitchPosition is the value Save writes back.
''' </summary>
Public Class Shift
    Private mParent As Shifts
    Private mIndex As Integer
    Private mShiftNameID As Integer
    Private mShiftName As String
    Private mSwitchPosition As Integer
    'shift parent
    Public Property Parent() As Shifts
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As Shifts)
            mParent = Value
        End Set
    End Property
    'shift index
    Public Property Index() As Integer
        Get
            Index = mIndex
        End Get
        Set(ByVal Value As Integer)
            mIndex = Value
        End Set
    End Property
    'Shift Configuration Shift Name
    Public Property ShiftNameID() As Integer
        Get
            ShiftNameID = mShiftNameID
        End Get
        Set(ByVal Value As Integer)
            mShiftNameID = Value
        End Set
    End Property
    'shift name
    Public Property ShiftName() As String
        Get
            ShiftName = mShiftName
        End Get
        Set(ByVal Value As String)
            mShiftName = Value
        End Set
    End Property
    'Shift Configuration Shift Switch
    Public Property SwitchPosition() As Integer
        Get
            SwitchPosition = mSwitchPosition
        End Get
        Set(ByVal Value As Integer)
            mSwitchPosition = Value
        End Set
    End Property
    'save function
    Public Sub Save()
        ' Updates only the SwitchPosition column of the row whose ShiftNameID matches this shift,
        ' through the connection held in conCore, which must already be open for ExecuteNonQuery
        ' to run.
        Dim SQLString As String
        Dim SQLCommand As System.Data.SqlClient.SqlCommand
        Try
            '/----------------------------------------------------------------------------\
            '|    Update the shift switch position in the database                        |
            '\----------------------------------------------------------------------------/
            SQLString = "UPDATE [ShiftName] "
            SQLString = SQLString & "SET [SwitchPosition] = '" & Me.SwitchPosition & "' "
            SQLString = SQLString & "WHERE [ShiftNameID] = " & Me.ShiftNameID & " "
            SQLCommand = New System.Data.SqlClient.SqlCommand _
                    (SQLString, conCore)
            SQLCommand.ExecuteNonQuery()
        Catch esave As Exception
            ' Errors are shown in a critical message box and swallowed, so a caller cannot tell
            ' from Save whether the update happened.
            MsgBox(esave.Message, MsgBoxStyle.Critical, esave.Source.ToString & " - ShiftsLoad")
        End Try
    End Sub
End Class

''' <summary>
''' Ordered collection of Shift objects for one Machine. Besides the list it keeps NumberOfShifts,
''' the next switch position to hand out, and ShiftDefaultID, the ShiftNameID of the 'No Shift'
''' entry.
''' </summary>
Public Class Shifts
    Inherits Collections.CollectionBase
    Private mParent As Machine
    Private mShiftDefaultID As Integer
    Private mNumberOfShifts As Integer
    'shifts parent
    Public Property Parent() As Machine
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As Machine)
            mParent = Value
        End Set
    End Property
    'number of shifts
    Public Property NumberOfShifts() As Integer
        Get
            NumberOfShifts = mNumberOfShifts
        End Get
        Set(ByVal Value As Integer)
            mNumberOfShifts = Value
        End Set
    End Property
    ''' <summary>
    ''' Set only by the numbering Add when a shift named exactly 'No Shift' arrives. Load does not
    ''' reset it, so it keeps its previous value if the new data has no such row.
    ''' </summary>
    Public Property ShiftDefaultID() As Integer
        Get
            ShiftDefaultID = mShiftDefaultID
        End Get
        Set(ByVal Value As Integer)
            mShiftDefaultID = Value
        End Set
    End Property
    'shift Add
    Public Function Add(ByVal Value As Shift) As Shift
        ' Attaches an existing shift without touching its Index or SwitchPosition and without
        ' advancing NumberOfShifts, so those stay whatever the caller set.
        Value.Parent = Me
        Me.InnerList.Add(Value)
        Return Value
    End Function
    'Shift Add
    Public Function Add(ByVal mShiftNameID As Integer, ByVal mShiftName As String) As Shift
        ' Index is 1-based (Count + 1 before the insert), while InnerList and Item are 0-based, so
        ' Item(0).Index is 1.
        Dim newItem As New Shift
        Try
            With newItem
                .Parent = Me
                .Index = Me.Count + 1
                .ShiftNameID = mShiftNameID
                .ShiftName = mShiftName
                ' The comparison is exact and case-sensitive under the default binary text
                ' compare. Load trims names before calling, so padding from the database does not
                ' block the match.
                If mShiftName = "No Shift" Then
                    ShiftDefaultID = mShiftNameID
                End If
                ' Each shift takes the counter's current value and then bumps it; with
                ' NumberOfShifts = 2 the new shift gets SwitchPosition 2 and the counter becomes
                ' 3.
                .SwitchPosition = NumberOfShifts
                NumberOfShifts += 1
            End With
            Me.InnerList.Add(newItem)
        Catch eAdd As Exception
            ' The message is shown and the item is still returned below, even though it may not
            ' have reached the list.
            startMsgBox(eAdd.Message)
        End Try
        Return newItem
    End Function
    'shift item
    Default Public ReadOnly Property Item(ByVal vntIndexKey As Integer) As Shift
        Get
            ' Indexing is 0-based on the underlying list, unlike Shift.Index.
            Item = CType(Me.InnerList.Item(vntIndexKey), Shift)
        End Get
    End Property
    'get item by class
    Default Public ReadOnly Property Item(ByVal thisShift As Shift) As Shift
        Get
            Dim position As Integer
            position = InnerList.IndexOf(thisShift)
            Item = CType(Me.InnerList.Item(position), Shift)
        End Get
    End Property
    'removal functions
    Public Sub Remove(ByVal thisShift As Shift)
        InnerList.Remove(thisShift)
    End Sub
    ''' <summary>
    ''' Removal by either overload leaves the remaining shifts' Index and SwitchPosition values and
    ''' NumberOfShifts unchanged.
    ''' </summary>
    Public Sub Remove(ByVal Index As Integer)
        Dim deleteItem As Shift
        deleteItem = CType(InnerList.Item(Index), Shift)
        If Not (deleteItem Is Nothing) Then
            InnerList.Remove(deleteItem)
        End If
    End Sub
    'shift load
    Public Sub Load(ByVal mPLCID As Integer, ByVal mScadaConnection As Data.SqlClient.SqlConnection)
        Dim SQLString As String
        Dim SQLComm As Data.SqlClient.SqlCommand = Nothing
        Dim SQLReader As Data.SqlClient.SqlDataReader = Nothing
        Try
            ' Clearing and resetting the counter make Load repeatable: a second call rebuilds the
            ' list and restarts switch positions at 0.
            Clear()
            NumberOfShifts = 0
            '/----------------------------------------------------------------------------\
            '|    Add a no shift                                                          |
            '\----------------------------------------------------------------------------/
            SQLString = "SELECT "
            SQLString = SQLString & "[ShiftName].[ShiftNameID], "
            SQLString = SQLString & "[ShiftName].[ShiftName] "
            SQLString = SQLString & "FROM [ShiftName] "
            SQLString = SQLString & "INNER JOIN [ShiftNamePLC] ON [ShiftNamePLC].[ShiftNameID] = [ShiftName].[ShiftNameID] "
            SQLString = SQLString & "WHERE [ShiftNamePLC].[PLCID] = " & mPLCID & " "
            SQLString = SQLString & "AND [ShiftName].[ShiftName] = 'No Shift' "
            SQLString = SQLString & "ORDER BY [ShiftName].[ShiftNameID] ASC "
            SQLComm = New Data.SqlClient.SqlCommand(SQLString, mScadaConnection)
            ' This query runs first so 'No Shift' is added while the counter is 0. It becomes
            ' SwitchPosition 0 and Index 1 and sets ShiftDefaultID.
            SQLReader = SQLComm.ExecuteReader
            While SQLReader.Read()
                Me.Add(CInt(SQLReader("ShiftNameID")), Trim(CStr(SQLReader("ShiftName"))))
            End While
            ' The reader must be closed before the second ExecuteReader on the same connection,
            ' since a SqlConnection allows only one open reader unless multiple active result sets
            ' are enabled.
            SQLReader.Close()
            SQLComm.Dispose()
            '/----------------------------------------------------------------------------\
            '|    Add a the shifts configured                                             |
            '\----------------------------------------------------------------------------/
            SQLString = "SELECT "
            SQLString = SQLString & "[ShiftName].[ShiftNameID], "
            SQLString = SQLString & "[ShiftName].[ShiftName] "
            SQLString = SQLString & "FROM [ShiftName] "
            SQLString = SQLString & "INNER JOIN [ShiftNamePLC] ON [ShiftNamePLC].[ShiftNameID] = [ShiftName].[ShiftNameID] "
            SQLString = SQLString & "WHERE [ShiftNamePLC].[PLCID] = " & mPLCID & " "
            ' Leaves out the 'No Shift' row already added so it is not numbered twice. These rows
            ' continue the counter, so two configured shifts get 1 and 2.
            SQLString = SQLString & "AND [ShiftName].[ShiftName] <> 'No Shift' "
            SQLString = SQLString & "ORDER BY [ShiftName].[ShiftNameID] ASC "
            SQLComm = New Data.SqlClient.SqlCommand(SQLString, mScadaConnection)
            SQLReader = SQLComm.ExecuteReader
            While SQLReader.Read()
                Me.Add(CInt(SQLReader("ShiftNameID")), Trim(CStr(SQLReader("ShiftName"))))
            End While
            SQLReader.Close()
            SQLComm.Dispose()
        Catch eShiftsLoad As Exception
            startMsgBox(eShiftsLoad.Message, eShiftsLoad.Source.ToString & " - ShiftsLoad", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' These cover an exception part way through. After a normal run, closing the already
            ' closed reader and disposing the disposed command again does no harm.
            If SQLReader IsNot Nothing Then SQLReader.Close()
            If SQLComm IsNot Nothing Then SQLComm.Dispose()
        End Try
    End Sub
End Class

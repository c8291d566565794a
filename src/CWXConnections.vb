''' <summary>
''' Keeps a list of database connection settings and stores it under a per-user registry key as
''' comma-joined values named Connection1, Connection2 and so on, plus a UseDropDown flag. Load
''' reads those numbered values in order, parses their quoted fields and adds each one as an item.
''' Save writes a chosen connection as Connection1 and numbers the others after it, and
''' Remove(Index) drops an item and rewrites the numbering. Registry numbers start at one, while
''' each item's Index is its zero-based position. All registry access goes through the private
''' helpers, which open and close the key on each call.
''' </summary>
Public Class CWXConnections
    Inherits CollectionBase

    Public Function Add(ByVal Value As CWXConnection) As CWXConnection

        ' Index is left as the item already carries it, so it may not match the item's position in
        ' the list.
        InnerList.Add(Value)
        Return Value

    End Function


    Public Function Add(ByRef NetworkServer As String _
    , ByRef Database As String _
    , ByRef Logon As String _
    , ByRef UserID As String _
    , ByRef Password As String _
    , ByRef InterfaceLocation As String _
    , Optional ByRef sKey As String = "") As CWXConnection

        Dim objItem As New CWXConnection()

        With objItem
            ' Set before the add, so Index is the zero-based position the item takes, e.g. 0 for
            ' the first item.
            .Index = MyBase.Count ' THE COLLECTIONBASE OBJECT HAS A COUNT PROPERTY TOO.
            .NetworkServer = NetworkServer
            .Database = Database
            .Logon = Logon
            .UserID = UserID
            .Password = Password
            .InterfaceLocation = InterfaceLocation
            InnerList.Add(objItem)
            Return objItem
        End With

    End Function

    Public Function Item(ByVal Index As Integer) As CWXConnection

        Return (CType(MyBase.InnerList.Item(Index), CWXConnection))

    End Function

    Public Function Item(ByVal thisCWXConnection As CWXConnection) As CWXConnection

        ' IndexOf returns -1 for an item not in the list, and the lookup then throws; for a listed
        ' item the same object comes back.
        Dim intIndex As Integer = MyBase.InnerList.IndexOf(thisCWXConnection)
        Return (CType(MyBase.InnerList.Item(intIndex), CWXConnection))

    End Function

    Public Sub Remove(ByVal thisCWXConnection As CWXConnection)

        MyBase.InnerList.Remove(thisCWXConnection)

    End Sub

    Public Sub Remove(ByVal Index As Integer)
        Dim i As Integer, aConnectionKey As String
        Dim thisResolvers As CWXConnections
        Dim thisResolver As CWXConnection
        Dim thisKey As Microsoft.Win32.RegistryKey
        Dim DeleteKey As String
        ' An Index outside 0 to Count-1 throws here, before the list or registry is touched.
        Dim thisCWXConnection As CWXConnection = DirectCast(MyBase.InnerList.Item(Index), CWXConnection)

        If Not thisCWXConnection Is Nothing Then
            MyBase.InnerList.Remove(thisCWXConnection)
            'Renumber the Registry Keys
            removeRegKeyValue("Connection" & (Index + 1))

            ' Rewrites every remaining item as Connection1 upward and resets its Index; e.g.
            ' removing Index 1 of three items rewrites Connection1 and Connection2 from the two
            ' items left.
            i = 0
            For Each thisResolver In Me
                i = i + 1
                thisResolver.Index = i - 1
                SetRegKeyValue("Connection" & i, JoinFields(thisResolver.NetworkServer, thisResolver.Database, thisResolver.Logon, thisResolver.UserID, thisResolver.Password, thisResolver.InterfaceLocation))
            Next
            ' i is now the first number past the rewritten values; any ConnectionN from there up
            ' to the key's value count is deleted, which clears the old last entry (Connection3 in
            ' the example).
            i = i + 1
            aConnectionKey = "SOFTWARE\\Syvodor Systems\\Interface"
            thisKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(aConnectionKey)
            For i2 As Int32 = i To thisKey.ValueCount
                If Not thisKey.GetValue("Connection" & i2) Is Nothing Then
                    DeleteKey = "Connection" & i2
                    removeRegKeyValue(DeleteKey)
                End If
            Next

            thisKey.Close()

        End If

    End Sub

    Public Sub Load(ByRef UseDropDown As Boolean)
        Dim i As Int32
        Dim subStrings() As String

        i = 1
        ' UseDropDown is an out value: it is true unless the stored flag is exactly No, including
        ' when the flag is missing.
        UseDropDown = True
        If GetRegKeyValue("UseDropDown") = "No" Then UseDropDown = False
        ' Values are read from Connection1 upward and reading stops at the first missing or empty
        ' one, so a gap hides later entries; items are appended to whatever the list already
        ' holds.
        Do While GetRegKeyValue("Connection" & i) <> ""
            ' A field holding a comma or a quote is saved in quotes (JoinFields); a value that the
            ' quotes do not fit is split at every comma, as before.
            Try
                Using parser As New FileIO.TextFieldParser(New IO.StringReader(GetRegKeyValue("Connection" & i))) With {.Delimiters = {","}, .TrimWhiteSpace = False}
                    subStrings = parser.ReadFields()
                End Using
            Catch eFormat As FileIO.MalformedLineException
                subStrings = Split(GetRegKeyValue("Connection" & i), ",")
            End Try
            With Me
                ' UBound 5 means six fields; with seven fields the seventh is dropped, and any
                ' other count adds nothing.
                Select Case UBound(subStrings)
                    Case 6
                        .Add(subStrings(0), subStrings(1), subStrings(2), subStrings(3), subStrings(4), subStrings(5), "")
                    Case 5
                        .Add(subStrings(0), subStrings(1), subStrings(2), subStrings(3), subStrings(4), subStrings(5), "")
                End Select
            End With

            i = i + 1
        Loop
        ' With nothing loaded, a placeholder entry is added in memory only; Save skips it by its
        ' ServerName server.
        If Me.Count = 0 Then
            Me.Add("ServerName", "DataBaseName", "NT", "NT", "", "", "")
            UseDropDown = True
        End If
    End Sub

    Public Sub Save(ByRef cNetworkServer As String, ByRef cDatabase As String, ByRef cLogon As String, ByRef cUID As String, ByRef cPWD As String, ByRef cInterfaceLocation As String)
        Dim i3 As Int32

        ' The given connection always becomes Connection1, so the latest saved one comes first on
        ' the next Load; it is not added to this list.
        SetRegKeyValue("Connection1", JoinFields(cNetworkServer, cDatabase, cLogon, cUID, cPWD, cInterfaceLocation))
        Dim i As Int32 = 2
        Dim aConnectionKey As String
        Dim thisKey As Microsoft.Win32.RegistryKey
        Dim thisResolvers As CWXConnections
        Dim thisResolver As CWXConnection
        Dim DeleteKey As String

        ' Other items follow from Connection2, skipping the placeholder and any item that matches
        ' the saved one in all six fields, so it is not stored twice.
        For Each thisResolver In Me
            If thisResolver.NetworkServer = "ServerName" Then
            Else
                If thisResolver.NetworkServer = cNetworkServer And thisResolver.Database = cDatabase And thisResolver.Logon = cLogon And thisResolver.UserID = cUID And thisResolver.Password = cPWD And thisResolver.InterfaceLocation = cInterfaceLocation Then

                Else
                    SetRegKeyValue("Connection" & i, JoinFields(thisResolver.NetworkServer, thisResolver.Database, thisResolver.Logon, thisResolver.UserID, thisResolver.Password, thisResolver.InterfaceLocation))
                    i = i + 1
                End If
            End If
        Next
        aConnectionKey = "SOFTWARE\\Syvodor Systems\\Interface"
        thisKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(aConnectionKey)
        ' Each pass checks the value named by i, the first number past those just written, and
        ' deletes it if present.
        For i3 = i To (thisKey.ValueCount - 1)
            If Not thisKey.GetValue("Connection" & i) Is Nothing Then
                DeleteKey = "Connection" & i
                removeRegKeyValue(DeleteKey)
            End If
        Next

        thisKey.Close()
        thisKey = Nothing
    End Sub

    ' The fields joined by commas; one holding a comma or a quote goes in quotes, its quotes
    ' doubled, so that Load reads it back whole (a server "name,port" or a password with a comma).
    Private Function JoinFields(ByVal ParamArray fields() As String) As String
        ' Example: a password p,w"x becomes "p,w""x", which the TextFieldParser in Load reads back
        ' as p,w"x.
        For f As Integer = 0 To UBound(fields)
            If InStr(fields(f), ",") > 0 Or InStr(fields(f), Chr(34)) > 0 Then fields(f) = Chr(34) & Replace(fields(f), Chr(34), Chr(34) & Chr(34)) & Chr(34)
        Next
        Return Join(fields, ",")
    End Function

    Private Function GetRegKeyValue(ByRef sValueName As String) As String
        Dim aConnectionKey As String
        Dim thisKey As Microsoft.Win32.RegistryKey
        aConnectionKey = "SOFTWARE\\Syvodor Systems\\Interface"
        ' CreateSubKey opens the key or creates it, so a first run reads without error; a value
        ' that is not present reads as empty.
        thisKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(aConnectionKey)
        GetRegKeyValue = CStr(thisKey.GetValue(sValueName))
        thisKey.Close()
        thisKey = Nothing
    End Function

    Private Sub SetRegKeyValue(ByRef sValueName As String, ByRef sValue As String)
        Dim aConnectionKey As String
        Dim thisKey As Microsoft.Win32.RegistryKey
        aConnectionKey = "SOFTWARE\\Syvodor Systems\\Interface"
        thisKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(aConnectionKey)
        ' Stored as a string value, replacing any earlier value of that name.
        thisKey.SetValue(sValueName, sValue)
        thisKey.Close()
        thisKey = Nothing
    End Sub

    Private Sub removeRegKeyValue(ByRef sValueName As String)
        Dim aConnectionKey As String
        Dim thisKey As Microsoft.Win32.RegistryKey
        aConnectionKey = "SOFTWARE\\Syvodor Systems\\Interface"
        thisKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(aConnectionKey)
        ' A value that was never saved, such as that of Load's default entry, is no error.
        thisKey.DeleteValue(sValueName, False)
        thisKey.Close()
        thisKey = Nothing
    End Sub
End Class

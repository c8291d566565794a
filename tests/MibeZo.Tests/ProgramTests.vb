''' <summary>
''' Jobs of the program that need neither the database nor a PLC, and the rules they rest on. They
''' run after ProgramFixture has started the program: Mono's WindowsFormsSynchronizationContext posts
''' through one control made on the thread that makes the process's first control, and the program's
''' polls come back to its window through it, so the forms made here must not be the first.
''' </summary>
<Collection("Program")>
Public Class ProgramTests

    Private Shared Function LoadConnections() As CWXConnections
        Dim thisConnections As New CWXConnections
        thisConnections.Load(True)
        Return thisConnections
    End Function

    <Fact>
    Public Sub ForgettingASavedConnectionRenumbersTheOthers()
        Dim thisConnections As CWXConnections = LoadConnections()
        Do While thisConnections.Item(0).NetworkServer <> "ServerName"
            thisConnections.Remove(0)
            thisConnections = LoadConnections()
        Loop
        ' Each save puts its connection first, so A, B and C end up as C, B, A.
        For Each sServer As String In New String() {"A", "B", "C"}
            LoadConnections().Save(sServer, "Db" & sServer, "SQL", "user", "pwd", "")
        Next
        LoadConnections().Remove(1)

        thisConnections = LoadConnections()
        Assert.Equal(2, thisConnections.Count)
        Assert.Equal("C", thisConnections.Item(0).NetworkServer)
        Assert.Equal("A", thisConnections.Item(1).NetworkServer)
        Assert.Equal("DbA", thisConnections.Item(1).Database)
        Assert.Equal(1, thisConnections.Item(1).Index)
        thisConnections.Remove(1)
        thisConnections.Remove(0)
    End Sub

    <Fact>
    Public Sub FrameChecksumMakesTheXorOfTheFrameHex30()
        Dim thisMachine As New Machine
        Dim sData() As Char = ("<^>" & Chr(7) & "0" & New String("0"c, 18) & "(H)").ToCharArray()
        sData(4) = Chr(thisMachine.CRC_Send(sData, 25))
        Dim check As Integer = 0
        For Each c As Char In sData
            check = check Xor AscW(c)
        Next
        Assert.Equal(&H30, check)
        ' Nineteen "0"s (byte 4 and the payload) leave one &H30 beside the header, slave and command.
        Assert.Equal(&H3C Xor &H5E Xor &H3E Xor 7 Xor &H30 Xor &H28 Xor &H48 Xor &H29, AscW(sData(4)))
    End Sub

    <Fact>
    Public Sub SqlDateTextIsToTheSecondAndRemovingSecondsKeepsTheMinute()
        Dim thisDate As New Date(2026, 12, 15, 17, 5, 42)
        Assert.Equal("2026-12-15 17:05:42", DateTimeToSqlString(thisDate))
        Assert.Equal(thisDate, CDate(DateTimeToSqlString(thisDate)))
        Assert.Equal(New Date(2026, 12, 15, 17, 5, 0), DateTimeRemoveSeconds(thisDate))
    End Sub

    <Fact>
    Public Sub CountersOnlyExactOffIsOff()
        Dim thisCounters As New frmCounters
        Assert.Equal(0, thisCounters.GetOnOffValue("OFF"))
        Assert.Equal(1, thisCounters.GetOnOffValue("off"))
        Assert.Equal(1, thisCounters.GetOnOffValue("ON"))
        Assert.Equal("OFF", thisCounters.GetOnOffString(0))
        Assert.Equal("ON", thisCounters.GetOnOffString(-1))
    End Sub

    <Fact>
    Public Sub FactorsStayBelowAThousandAndBlanksBecomeOne()
        Dim thisFactor As New frmFactor
        Dim keyPress = GetType(frmFactor).GetMethod("txtMultiplicationFactor0_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        ' A digit goes in at the caret: after "100", then before the point of "100.5".
        thisFactor.txtMultiplicationFactor0.Text = "100"
        thisFactor.txtMultiplicationFactor0.SelectionStart = 3
        Dim e As New KeyPressEventArgs("0"c)
        keyPress.Invoke(thisFactor, New Object() {Nothing, e})
        Assert.Equal(Chr(0), e.KeyChar)
        thisFactor.txtMultiplicationFactor0.Text = "100.5"
        thisFactor.txtMultiplicationFactor0.SelectionStart = 3
        e = New KeyPressEventArgs("0"c)
        keyPress.Invoke(thisFactor, New Object() {Nothing, e})
        Assert.Equal(Chr(0), e.KeyChar)
        thisFactor.txtMultiplicationFactor0.Text = "99.9"
        thisFactor.txtMultiplicationFactor0.SelectionStart = 4
        e = New KeyPressEventArgs("9"c)
        keyPress.Invoke(thisFactor, New Object() {Nothing, e})
        Assert.Equal("9"c, e.KeyChar)

        thisFactor.txtMultiplicationFactor1.Text = " "
        thisFactor.Show()
        thisFactor.OK_Button.PerformClick()
        Assert.Equal("1", thisFactor.txtMultiplicationFactor1.Text)
        Assert.Equal("99.9", thisFactor.txtMultiplicationFactor0.Text)
    End Sub

End Class

''' <summary>
''' Start-up through the connect dialog to the main window with this PC's machines.
''' </summary>
<Collection("Program")>
Public Class StartupTests
    Private ReadOnly Program As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        Program = fixture
    End Sub

    <Fact>
    Public Sub StartUpOpensTheDatabaseAndATabPerMachineOfThisPC()
        Program.OnUi(Sub()
                         Assert.Equal(ConnectionState.Open, conCore.State)
                         Assert.Equal("Core_BSContainers", conCore.Database, ignoreCase:=True)
                         Assert.False(Program.Scada.LoadReadOnly)
                         Assert.True(Program.Scada.thisCommPort.IsOpen)
                         Dim names As New List(Of String)
                         For Each page As TabPage In Program.Scada.TabControl1.TabPages
                             names.Add(page.Text)
                         Next
                         Assert.Equal(New String() {"Press1", "Press2"}, names.ToArray())
                         Assert.Same(Program.Scada.TabControl1.TabPages(0).Tag, Program.Scada.mMachine)
                         Assert.Equal(MibeZo.My.MySettings.Default.Core_BSContainersConnectionString, conCore.ConnectionString)
                     End Sub)
    End Sub

End Class

''' <summary>
''' Start-up through the connect dialog to the main window with this PC's machines.
''' </summary>
<Collection("Program")>
Public Class StartupTests
    ''' <summary>
    ''' The fixture is shared by every test in the "Program" collection, so these tests see one
    ''' running program and its main form (Program.Scada) and do not run in parallel with each
    ''' other.
    ''' </summary>
    Private ReadOnly Program As ProgramFixture

    Public Sub New(ByVal fixture As ProgramFixture)
        Program = fixture
    End Sub

    <Fact>
    Public Sub StartUpOpensTheDatabaseAndATabPerMachineOfThisPC()
        ' OnUi runs the lambda on the program's UI thread, because WinForms controls and the
        ' program's shared connection are read from the thread that owns them.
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
                         ' Assert.Same compares references, so the first tab's Tag must hold the
                         ' very Machine object exposed as mMachine.
                         Assert.Same(Program.Scada.TabControl1.TabPages(0).Tag, Program.Scada.mMachine)
                         Assert.Equal(MibeZo.My.MySettings.Default.Core_BSContainersConnectionString, conCore.ConnectionString)
                     End Sub)
    End Sub

    <Fact>
    Public Sub OnAPcWithNoSavedConnectionTheOfferedDefaultCanBeRemovedAndASavedOneKeepsItsCommas()
        Const sKey As String = "SOFTWARE\\Syvodor Systems\\Interface"
        ' Every registry value whose name starts with "Connection" is copied here and then
        ' deleted, so the dialog behaves as on a PC with nothing saved, and all of them are
        ' written back at the end.
        Dim saved As New Dictionary(Of String, Object)
        ' These three are filled inside UI-thread callbacks and asserted only after OnUi returns,
        ' outside the dialog's handlers.
        Dim failure As Exception = Nothing
        Dim left As Integer = -1
        Dim password As String = Nothing
        Program.OnUi(Sub()
                         Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(sKey)
                             For Each name In key.GetValueNames().Where(Function(n) n.StartsWith("Connection"))
                                 saved(name) = key.GetValue(name)
                                 key.DeleteValue(name)
                             Next
                         End Using
                         Dim connections As New CWXConnections
                         connections.Load(True)
                         Dim dialog As New frmConnect With {.thisConnectionCollection = connections}
                         ' The handler must be registered before ShowDialog, which blocks until
                         ' the dialog hides. Inside it, the message-box handler is registered
                         ' before Remove is clicked and answers the confirmation by pressing the
                         ' button whose text, with the "&" accelerator marker removed, is "Yes".
                         ProgramFixture.WhenShown(Of frmConnect)(Sub(d)
                                                                     ProgramFixture.WhenShown(Function(m) m.GetType().Name = "MessageBoxForm",
                                                                                              Sub(m) m.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick())
                                                                     ' An exception from Remove is stored rather than
                                                                     ' thrown, so the dialog still hides, ShowDialog
                                                                     ' returns and the registry gets restored.
                                                                     Try
                                                                         d.cmdRemove.PerformClick()
                                                                     Catch ex As Exception
                                                                         failure = ex
                                                                     End Try
                                                                     left = connections.Count
                                                                     d.Hide()
                                                                 End Sub)
                         dialog.ShowDialog()
                         dialog.Dispose()
                         ' As frmScada_Load does after its own connect dialog: Mono leaves the main form disabled.
                         Program.Scada.Enabled = True
                         ' As after a connect, the connection is saved; one with a comma in its password loads whole.
                         connections.Save("127.0.0.1", "BSContainers", "SQL", "scada", "sc,ada", "")
                         Dim reloaded As New CWXConnections
                         reloaded.Load(True)
                         password = reloaded.Item(0).Password
                         Using key = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(sKey)
                             ' Only Connection1, the value written by Save, is removed (False
                             ' means no error if it is absent) before the original values are
                             ' restored.
                             key.DeleteValue("Connection1", False)
                             For Each pair In saved : key.SetValue(pair.Key, pair.Value) : Next
                         End Using
                     End Sub)
        Assert.Null(failure)
        Assert.Equal(0, left)
        Assert.Equal("sc,ada", password)
    End Sub

End Class

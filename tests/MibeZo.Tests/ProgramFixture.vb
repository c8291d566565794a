Imports System.Threading

''' <summary>
''' Starts the program's main form once for the tests that need the database and the PLC panel
''' stand-ins (stubs/start): the connect dialog is answered with a saved connection to
''' 127.0.0.1 (MIBEZO_SQL_PORT), and the form runs its own message loop on a thread of its own.
''' Test code that touches the program runs on that thread through OnUi.
''' </summary>
Public Class ProgramFixture
    Implements IDisposable

    Public Scada As frmScada
    Public ReadOnly State As String = If(Environment.GetEnvironmentVariable("MIBEZO_STATE"), "/tmp/mibezo-state")

    Public Sub New()
        ' The program opens its port (COM7) relative to the folder it runs in: the repository root.
        Dim root As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.File.Exists(IO.Path.Combine(root, "MibeZo.sln"))
            root = IO.Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Environment.CurrentDirectory = root
        Dim sPort As String = Environment.GetEnvironmentVariable("MIBEZO_SQL_PORT")
        Dim thisConnections As New CWXConnections
        thisConnections.Load(True)
        Dim sServer As String = "127.0.0.1" & If(String.IsNullOrEmpty(sPort), "", "," & sPort)
        thisConnections.Save(sServer, "BSContainers", "SQL", "scada", "scada", "")

        Dim ready As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 ' The connection is typed into the dialog, as the user does.
                                 WhenShown(Of frmConnect)(Sub(f)
                                                              f.cboInterface.Text = sServer
                                                              f.cboDataBaseName.Text = "BSContainers"
                                                              f.chbLogonWithNT.Checked = False
                                                              f.cboLogonUserName.Text = "scada"
                                                              f.txtLogonPassword.Text = "scada"
                                                              f.comOK.PerformClick()
                                                          End Sub)
                                 Scada = New frmScada
                                 AddHandler Scada.Shown, Sub() ready.Set()
                                 Application.Run(Scada)
                             End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        If Not ready.WaitOne(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("the main window did not open")
    End Sub

    Public Function OnUi(Of T)(ByVal work As Func(Of T)) As T
        Return CType(Scada.Invoke(work), T)
    End Function

    Public Sub OnUi(ByVal work As Action)
        Scada.Invoke(work)
    End Sub

    ''' <summary>
    ''' Run on the UI thread before code that shows a dialog: once a form of type TForm is open,
    ''' answer runs on it (from inside the dialog's own message loop).
    ''' </summary>
    Public Shared Sub WhenShown(Of TForm As Form)(ByVal answer As Action(Of TForm))
        WhenShown(Function(f) TypeOf f Is TForm, Sub(f) answer(CType(f, TForm)))
    End Sub

    ''' <summary>
    ''' The same for the first visible form that match accepts, such as a library's dialog.
    ''' </summary>
    Public Shared Sub WhenShown(ByVal match As Func(Of Form, Boolean), ByVal answer As Action(Of Form))
        Dim watch As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler watch.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Visible AndAlso match(f) Then
                                           watch.Stop()
                                           answer(f)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        watch.Start()
    End Sub


    ''' <summary>
    ''' Clicks a point of a control with the X pointer, as the user's mouse does (twice for a
    ''' double-click): xdotool moves the pointer there and presses the left button, and the window
    ''' under it takes the events through Mono's own handling. Call it from the test's thread.
    ''' </summary>
    Public Sub Click(ByVal target As Control, ByVal point As Drawing.Point, Optional ByVal clicks As Integer = 1)
        Dim p As Drawing.Point = OnUi(Function() target.PointToScreen(point))
        Xdotool("mousemove " & p.X & " " & p.Y & " click --repeat " & clicks & " --delay 80 1")
    End Sub

    ''' <summary>The middle of a grid cell, for Click.</summary>
    Public Function CellPoint(ByVal grid As DataGridView, ByVal column As Integer, ByVal row As Integer) As Drawing.Point
        Return OnUi(Function()
                        Dim r As Drawing.Rectangle = grid.GetCellDisplayRectangle(column, row, False)
                        Return New Drawing.Point(r.X + r.Width \ 2, r.Y + r.Height \ 2)
                    End Function)
    End Function

    ''' <summary>
    ''' Presses keys on the keyboard (xdotool key names such as "Tab", "Delete", "Return") or, with
    ''' typing, types the text: the window with the focus takes them as from the user's keyboard.
    ''' </summary>
    Public Sub Keys(ByVal names As String, Optional ByVal typing As Boolean = False)
        Xdotool(If(typing, "type --delay 50 """ & names & """", "key --delay 50 " & names))
    End Sub

    ''' <summary>Runs xdotool with the arguments (for what Click and Keys do not cover) and waits as they do.</summary>
    Public Sub Xdotool(ByVal args As String)
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False})
            p.WaitForExit()
        End Using
        ' The events reach the program through the X queue, not through Invoke: give it time to take them.
        Thread.Sleep(300)
    End Sub

    ''' <summary>
    ''' Sends one operator line to the PLC panel stand-in and, for "status", returns its answer.
    ''' </summary>
    Public Function Panel(ByVal line As String) As String
        Dim before As Long = PanelLogLength()
        ' plc.in is a FIFO, which Mono cannot open for appending (that seeks).
        Using w As New IO.StreamWriter(New IO.FileStream(IO.Path.Combine(State, "plc.in"), IO.FileMode.Open, IO.FileAccess.Write))
            w.Write(line & vbLf)
        End Using
        If Not line.StartsWith("status") Then Return ""
        For i As Integer = 1 To 50
            Thread.Sleep(100)
            For Each l As String In PanelLog(before).Split(ChrW(10))
                If l.Contains("status slave=") Then Return l
            Next
        Next
        Return ""
    End Function

    Public Function PanelLogLength() As Long
        Return New IO.FileInfo(IO.Path.Combine(State, "plc.log")).Length
    End Function

    ''' <summary>What the panel stand-in logged (frames, replies, status lines) since a length of its log.</summary>
    Public Function PanelLog(ByVal since As Long) As String
        Using s As New IO.FileStream(IO.Path.Combine(State, "plc.log"), IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
            s.Seek(since, IO.SeekOrigin.Begin)
            Return New IO.StreamReader(s, Text.Encoding.GetEncoding(28591)).ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' Polls a condition on the UI thread until it holds or the time runs out.
    ''' </summary>
    Public Function WaitFor(ByVal condition As Func(Of Boolean), ByVal seconds As Integer) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            If OnUi(condition) Then Return True
            Thread.Sleep(200)
        Loop While Now < until
        Return False
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Scada IsNot Nothing Then OnUi(Sub() Scada.Close())
    End Sub
End Class

<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

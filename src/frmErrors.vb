Imports System.Data.SqlClient
''' <summary>
''' Lists rows of dbo.Errors in DataGridErrors over conCore, and deletes either one row by id or a
''' range of ids.
''' </summary>
Public Class frmErrors
    Dim i As Integer = 0
    ''' <summary>
    ''' Chooses the query: 0 latest rows, 1 one day, 2 date range, 3 date and time range. The radio
    ''' button handlers set it.
    ''' </summary>
    Public bydate As Int32 = 0
    ''' <summary>
    ''' Records which view last filled the grid: 1 latest, 2 or 3 date based. The delete handlers
    ''' use it to reload the same view.
    ''' </summary>
    Public lastViewChoice As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub frmErrors_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The designer already checks rbutRecent, so this raises no CheckedChanged and bydate
        ' keeps its initial 0.
        rbutRecent.Checked = True
        DTPStart.CustomFormat = "dd/MM/yyyy"
        DTPEnd.CustomFormat = "dd/MM/yyyy"
        DTPStart.Width = 85
        DTPEnd.Width = 85
        DTPEnd.Visible = False
    End Sub

    Sub Return100Errors()


        Try
            ' Highest ErrorID first. The row count comes from numUpDown, which the designer starts
            ' at 100.
            Dim sql As String = "SELECT  TOP (@top) * FROM [dbo].[Errors] ORDER BY [ErrorID] desc "
            Dim cmd As New SqlCommand(sql, conCore)
            cmd.Parameters.AddWithValue("@top", CInt(numUpDown.Value))
            Dim da As New SqlDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds, "Results")
            DataGridErrors.DataSource = ds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        lastViewChoice = 1

    End Sub

    Sub ReturnDateErrors(ByVal value As Boolean)
        Dim sql As String = "SELECT  * FROM [dbo].[Errors] ORDER BY [ErrorID] ASC "
        ' The day view matches only the year, month and day parts of TimeHappened, so the time
        ' part of DTPStart is ignored.
        If bydate = 1 Then 'specific user date
            sql = "SELECT  * FROM [dbo].[Errors] where YEAR([TimeHappened]) = @year" _
             & " AND MONTH([TimeHappened]) = @month" _
             & " AND DAY([TimeHappened]) = @day" _
             & " ORDER BY [ErrorID] ASC"
        End If
        If bydate = 2 Then
            'new version 
            sql = "SELECT  * FROM [dbo].[Errors] where [TimeHappened] >= @start and [TimeHappened] < @end ORDER BY [ErrorID] ASC"
        End If
        If bydate = 3 Then 'time specific
            sql = "SELECT  * FROM [dbo].[Errors] where [TimeHappened] between @start" _
             & " and @end" _
             & " ORDER BY [ErrorID] ASC"
        End If
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim ds As DataSet
        Try
            cmd = New SqlCommand(sql, conCore)
            If bydate = 1 Then
                cmd.Parameters.AddWithValue("@year", DTPStart.Value.Year)
                cmd.Parameters.AddWithValue("@month", DTPStart.Value.Month)
                cmd.Parameters.AddWithValue("@day", DTPStart.Value.Day)
            End If
            If bydate = 2 Then
                ' .Date cuts both pickers to midnight. A start of 01/03 and an end of 05/03
                ' covers 01/03 00:00 up to, but not including, 06/03 00:00.
                cmd.Parameters.AddWithValue("@start", DTPStart.Value.Date)
                cmd.Parameters.AddWithValue("@end", DTPEnd.Value.Date.AddDays(1))
            End If
            If bydate = 3 Then
                cmd.Parameters.AddWithValue("@start", DTPStart.Value)
                cmd.Parameters.AddWithValue("@end", DTPEnd.Value)
            End If

            da = New SqlDataAdapter(cmd)
            ds = New DataSet
            da.Fill(ds, "Results")
            DataGridErrors.DataSource = ds.Tables(0)
        Catch ex As Exception
            ' Shows the error, leaves the grid as it was and skips setting lastViewChoice.
            MessageBox.Show(ex.Message, ex.Source.ToString, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        lastViewChoice = 2
    End Sub

    Private Sub DeleteError(ByVal value As Int32) '

        Try
            Dim sql As String = "DELETE FROM [dbo].[Errors] WHERE [ErrorID] = @id"
            Dim cmd As New SqlCommand(sql, conCore)
            cmd.Parameters.AddWithValue("@id", value)
            Dim answer As Integer
            answer = cmd.ExecuteNonQuery()

        Catch ex As SqlException
            MsgBox(ex.Message, MsgBoxStyle.Critical, "SQL Error")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

        End Try


    End Sub

    ''' <summary>
    ''' Deletes every row whose ErrorID lies between the two values, inclusive, whether or not that
    ''' row is shown in the grid. The swap lets callers pass the ids in either order, so 250 and 151
    ''' become BETWEEN 151 AND 250.
    ''' </summary>
    Private Sub DeleteMany(ByVal firstValue As Int32, ByVal secondValue As Int32, ByVal secondtime As Boolean) '
        'select smallest value and add value
        'delete all errors form this value to largest val
        Dim temp As Integer = 0
        If firstValue > secondValue Then
            temp = secondValue
            secondValue = firstValue
            firstValue = temp
        End If

        Try
            Dim sql As String = "DELETE FROM [dbo].[Errors] WHERE [ErrorID] BETWEEN @first AND @second"
            Dim cmd As SqlCommand = New SqlCommand(sql, conCore)
            cmd.Parameters.AddWithValue("@first", firstValue)
            cmd.Parameters.AddWithValue("@second", secondValue)
            Dim answer As Integer
            answer = cmd.ExecuteNonQuery()

        Catch ex As SqlException
            ' secondtime stops the retry below from retrying again. The retry takes the ids in
            ' grid rows 0 and 99, the first hundred rows as currently sorted, then reloads the
            ' date view.
            If secondtime = True Then
                MsgBox("Error still persists, please contact help desk", , "SQL Error")
            Else
                MsgBox("Unable to delete this many entries at once - 100 deleted.", _
                MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "100 deleted instead")
                Dim first As Integer = DataGridErrors.Item(0, 0).Value
                Dim second As Integer = DataGridErrors.Item(0, 99).Value
                DeleteMany(first, second, True)
                ReturnDateErrors(False)

            End If


        Catch ex As ArgumentOutOfRangeException

            Dim first As Integer
            Dim second As Integer

            Dim dt As DataTable
            Dim noOfRows As Integer

            dt = DataGridErrors.DataSource
            noOfRows = dt.Rows.Count
            first = DataGridErrors.Item(0, 0).Value
            second = DataGridErrors.Item(0, noOfRows - 1).Value


            DeleteMany(first, second, False)


        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "General Error")

        End Try

    End Sub

    Private Sub rbutDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbutDate.CheckedChanged

        lblTime.Visible = False
        rbutUntilDate.Visible = True
        rbutUntilDate.Enabled = True
        DTPStart.CustomFormat = "dd/MM/yyyy"
        DTPEnd.CustomFormat = "dd/MM/yyyy"
        DTPStart.Width = 85
        DTPEnd.Width = 85
        DTPEnd.Visible = True
        bydate = 1 'ie one day only
        lastViewChoice = 2
        ReturnDateErrors(False)
        cmdDelError.Visible = False
        cmdDeleteAll.Visible = False

    End Sub

    Private Sub cmbView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbView.Click
        lblLoading.Visible = True
        cmdDelError.Visible = True
        cmdDeleteAll.Visible = True
        If bydate = 1 Then : ReturnDateErrors(True)
        End If
        If bydate = 0 Then : Return100Errors()
        End If
        If bydate = 2 Then : ReturnDateErrors(True)
        End If
        If bydate = 3 Then : ReturnDateErrors(True)
        End If

        lblLoading.Visible = False

    End Sub

    Private Sub rbutRecent_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbutRecent.CheckedChanged

        lblTime.Visible = False

        DTPStart.CustomFormat = "dd/MM/yyyy"
        DTPEnd.CustomFormat = "dd/MM/yyyy"
        DTPStart.Width = 85
        DTPEnd.Width = 85
        DTPEnd.Visible = False
        rbutUntilDate.Enabled = False

        rbutUntilDate.Visible = False

        bydate = 0
    End Sub

    Private Sub rbutUntilDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbutUntilDate.CheckedChanged
        bydate = 2
        DTPStart.CustomFormat = "dd/MM/yyyy"
        DTPEnd.CustomFormat = "dd/MM/yyyy"
        DTPStart.Width = 85
        DTPEnd.Width = 85
        DTPEnd.Visible = True
        lastViewChoice = 3
    End Sub

    ' Mono's grid selects the row whose header is clicked but leaves the current row where it was
    ' (Windows makes that row current), and Delete takes the current row.
    Private Sub DataGridErrors_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridErrors.MouseUp
        Dim hit As DataGridView.HitTestInfo = DataGridErrors.HitTest(e.X, e.Y)
        If hit.Type = DataGridViewHitTestType.RowHeader Then
            DataGridErrors.CurrentCell = DataGridErrors.Rows(hit.RowIndex).Cells(0)
            DataGridErrors.Rows(hit.RowIndex).Selected = True
        End If
    End Sub

    ' Mono's NumericUpDown writes back the number it has taken with its ChangingText flag set, and an
    ' unchanged text leaves the flag set, so it takes the next number typed for its own write and Value
    ' keeps the count before (Windows takes each). Each change of the text is the user's edit here.
    Private Sub numUpDown_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles numUpDown.TextChanged
        If frmEditorCore.onMono Then GetType(UpDownBase).GetProperty("UserEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(numUpDown, True)
    End Sub

    Private Sub cmdDelError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelError.Click
        'checks for current row, then gets the value in that row, this being the ref ID for the file to be
        'deleted in dell error.

        Dim rowSelected As Integer = 0
        Dim ref As Integer = 0
        lblLoading.Text = "Deleting..."
        lblLoading.Visible = True
        If DataGridErrors.CurrentRow Is Nothing Then
            rowSelected = -1
        Else
            rowSelected = DataGridErrors.CurrentRow.Index
        End If

        ' With no current row there is nothing to delete, so the handler hides lblLoading and
        ' stops.
        If rowSelected = -1 Then : lblLoading.Visible = False : Exit Sub 'problem is if the last entry has been chosen, the one with the cursor gives a value out 
        Else
            ' Column 0 is read as the ErrorID of the selected row.
            ref = DataGridErrors.Item(0, rowSelected).Value
        End If

        DeleteError(ref)
        ' lastViewChoice decides the reload: 1 for the latest view, 2 or 3 for the date views.
        If lastViewChoice = 1 Then : Return100Errors()
        End If
        If lastViewChoice = 2 Or lastViewChoice = 3 Then : ReturnDateErrors(True)
        End If

        cmdDelError.Visible = True
        cmdDeleteAll.Visible = True
        lblLoading.Visible = False
        lblLoading.Text = "Loading..."

    End Sub

    Private Sub cmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAll.Click
        'caters for this database being alter: so any erros wouldnt delete all values inbetween because the for
        'zero iterations  of the deletemany problem
        'ie the first and last values in the datagrid
        'also checks if there are less than zero rows, automatically refills the datagrid
        On Error GoTo Catcher
        lblLoading.Text = "Deleting..."
        lblLoading.Visible = True
        Dim first As Integer
        Dim second As Integer
        Dim counter As Integer = 0
        Dim dt As DataTable
        Dim NofRows As Integer
        dt = DataGridErrors.DataSource
        NofRows = dt.Rows.Count
        counter = NofRows - 1
        ' Column 0 of the first and last grid rows gives the id range handed to DeleteMany.
        If NofRows > 0 Then 'ie there exist some rows of data to delete 
            first = DataGridErrors.Item(0, 0).Value
            second = DataGridErrors.Item(0, counter).Value
            DeleteMany(first, second, False)
            ' In the latest view, Yes loads the next TOP n rows. No runs ReturnDateErrors, which
            ' returns every row when bydate is 0.
            If lastViewChoice = 1 Then 'set from the choice of which view has been made as can only delete when viewing
                If MessageBox.Show("Would you like to see the next set of errors?", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    Return100Errors()
                    cmdDelError.Visible = True
                    cmdDeleteAll.Visible = True

                Else : ReturnDateErrors(False) : cmdDelError.Visible = False : cmdDeleteAll.Visible = False
                    'offers to see the next 100rows rather than just not show the errorgird
                End If
                'delete button becomes visible again when rows are present 
            ElseIf lastViewChoice <> 1 Then
                ReturnDateErrors(False)
                cmdDelError.Visible = False
                cmdDeleteAll.Visible = False

                'if the other option was chosen no reason to offe to see the next set of errors
            End If
        Else 'if no rows are present then delete all
            ReturnDateErrors(True)
        End If
        ' Setting Checked to False raises rbutDate_CheckedChanged. That sets bydate to 1, reruns
        ' the one-day query and hides both delete buttons.
        If rbutDate.Checked Then : rbutDate.Checked = False
        End If 'checks the radio for specific date otherwise could have an error where u select the wrong
        'day for deletion
        lblLoading.Visible = False
        lblLoading.Text = "Loading..."
        Exit Sub
Catcher:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "General Error")

    End Sub

    Private Sub cmdGoBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGoBack.Click
        Dispose()
        Me.Close()
    End Sub

    ''' <summary>
    ''' The time view shows hours and minutes in both pickers and passes the full values as the
    ''' range bounds.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        bydate = 3
        rbutUntilDate.Visible = False
        DTPStart.CustomFormat = "dd/MM/yyyy HH:mm"
        DTPEnd.CustomFormat = "dd/MM/yyyy HH:mm"
        DTPStart.Width = 122
        DTPEnd.Width = 122
        DTPEnd.Visible = True
        lblTime.Visible = True
    End Sub

#Region "Automatic Form Resizer"
    ''' <summary>
    ''' The grid height only changes while the form is taller than 424 pixels. For a height of 600
    ''' with Panel1 43 high, Panel1.Top becomes 527 and the grid, starting at 78, becomes 449 high.
    ''' </summary>
    Private Sub frmErrors_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        If Me.Width - 20 > 0 Then : DataGridErrors.Width = Me.Width - 20 : End If
        If Me.Height - 424 > 0 Then
            Panel1.Top = Me.Height - Panel1.Height - 30
            DataGridErrors.Height = Me.Height - DataGridErrors.Top - Panel1.Height - 30
        End If
    End Sub
#End Region
End Class

Option Strict Off
Option Explicit On
''' <summary>
''' Holds the shift periods of one machine. Add the changeover shift first, because only that call
''' sets PeriodsDate and ChangeoverShift, which every later shift is placed against.
''' </summary>
Public Class Periods
    Inherits CollectionBase

    Private mParent As Machine
    Private mChangeoverShift As Period
    Private mPeriodsDate As Date 'contains the date of the shift start


    Public Property Parent() As Machine
        Get
            Parent = mParent
        End Get
        Set(ByVal Value As Machine)
            mParent = Value
        End Set
    End Property

    Public Property ChangeoverShift() As Period
        Get
            ChangeoverShift = mChangeoverShift
        End Get
        Set(ByVal Value As Period)
            mChangeoverShift = Value
        End Set
    End Property

    Public Property PeriodsDate() As Date
        Get
            PeriodsDate = mPeriodsDate
        End Get
        Set(ByVal Value As Date)
            mPeriodsDate = Value
        End Set
    End Property


    Public Function Add(ByVal Value As Period) As Period
        Value.Parent = Me
        InnerList.Add(Value)
        Return Value
    End Function

    Public Function Add(ByVal mShiftName As String, ByVal mShiftTime As Date, ByVal mShiftDurationMinutes As Integer, ByVal mShiftChange As Boolean) As Period
        Dim a As Period = New Period()
        Try

            With a
                ' GridRow is the 1-based position this period will take in the list.
                .GridRow = [Count] + 1
                .Parent = Me
                .PeriodName = mShiftName
                ' Keeps only the time of day; the date part of the argument is dropped.
                .ShiftTime = CDate(mShiftTime.ToShortTimeString)
                .ShiftDurationMinutes = mShiftDurationMinutes
                .ShiftChange = mShiftChange
                If mShiftChange = True Then
                    Parent.ShiftChangeoverNumber = .GridRow
                    ' Times of day are compared. With changeover at 06:00 and now 03:00 the shift
                    ' day began yesterday. With changeover at 06:30 and now 06:10 it also began
                    ' yesterday.
                    If (Now.TimeOfDay >= .ShiftTime.TimeOfDay) Then
                        PeriodsDate = Now
                    Else
                        PeriodsDate = Now.AddDays(-1)
                    End If

                End If
                'set the start of the period
                If UCase(mShiftName) = "TOTAL" Then
                    ' The "TOTAL" period (any case) starts at its time on the following day.
                    .PeriodStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, PeriodsDate.Date.AddDays(1))
                Else
                    .PeriodStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, PeriodsDate.Date)
                End If
                'set the start of the shift (if it lies before the changeover shift, add one day)
                If ChangeoverShift Is Nothing Then
                    .ShiftStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, PeriodsDate.Date)
                Else
                    ' A shift whose clock time falls before the changeover start belongs to the
                    ' next day. With changeover on the 10th at 06:00, a 22:00 shift stays on the
                    ' 10th, while 02:00 becomes the 11th at 02:00.
                    If ChangeoverShift.ShiftStart > DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, PeriodsDate.Date) Then
                        .ShiftStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes + 60 * 24, PeriodsDate.Date)
                    Else
                        .ShiftStart = DateAdd(DateInterval.Minute, .ShiftTime.TimeOfDay.TotalMinutes, PeriodsDate.Date)
                    End If
                End If
                ' A duration of zero makes end equal start, so that period is never active.
                .ShiftEnd = DateAdd(DateInterval.Minute, mShiftDurationMinutes, .ShiftStart)

                If mShiftChange = True Then
                    ChangeoverShift = a
                End If
                ' Runs before the new period is in the list, so the new period is not checked
                ' here.
                setActivePeriod()

                InnerList.Add(a)
            End With
        Catch ex As Exception
            ' On failure the period is returned but not added to the list.
            startMsgBox(ex.Message)
        End Try
        Add = a
    End Function

    'item name or values as numeric
    Public Function Item(ByVal Index As Integer) As Period
        Item = InnerList.Item(Index)
    End Function

    Public Function Item(ByVal thisShift As Period) As Period
        Dim i As Integer = InnerList.IndexOf(thisShift)
        ' An unknown period gives index -1, which makes Item throw.
        Item = InnerList.Item(i)
    End Function

    'removes item by reference
    Public Sub Remove(ByVal thisShift As Period)
        InnerList.Remove(thisShift)
    End Sub

    Public Sub Remove(ByVal Index As Integer)
        Dim a As Period = InnerList.Item(Index)
        If Not a Is Nothing Then
            InnerList.Remove(a)
        End If
    End Sub

    ''' <summary>
    ''' Sets Parent.CurrentPeriod to the last period with start &lt;= Now &lt; end. The name
    ''' "Total" (any case) is skipped. If no period matches, CurrentPeriod keeps its old value.
    ''' </summary>
    Public Sub setActivePeriod()
        Dim ap As Period
        For Each ap In Me
            If UCase(ap.PeriodName) <> "TOTAL" Then 'it's not the total
                ap.Status = ""
                If Now() >= ap.ShiftStart And Now() < ap.ShiftEnd Then
                    Parent.CurrentPeriod = ap
                End If
            End If
        Next
    End Sub

End Class

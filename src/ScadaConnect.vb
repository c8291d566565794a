Option Strict Off
Option Explicit On

''' <summary>
''' The workstation and database this program runs for, and the date forms its SQL uses.
''' </summary>
Public Module ScadaConnect

    ''' <summary>
    ''' This computer's name, matched against InterfaceAdmin.PCName.
    ''' </summary>
    Public PCName As String = ""

    ''' <summary>
    ''' The database name without its "Core_" prefix.
    ''' </summary>
    Public sDatabase As String = ""

    ''' <summary>
    ''' A date as the unquoted text of an SQL literal, to the second.
    ''' </summary>
    Public Function DateTimeToSqlString(ByVal thisDate As Date) As String
        Return thisDate.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function DateTimeRemoveSeconds(ByVal thisDate As Date) As Date
        Return New Date(thisDate.Year, thisDate.Month, thisDate.Day, thisDate.Hour, thisDate.Minute, 0)
    End Function

End Module

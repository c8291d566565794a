' Loads the machine's shifts by PLCID, then its products and stoppage categories by GroupName,
' then each category's own stoppages through the shared conCore connection.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Partial Public Class Machine

	'-----------------------------------------------------------------------------------------------------------------------------------------
    Public Sub LoadReload()

        Dim DataCategory As StoppageCategory

        MachineShifts.Load(PLCID, conCore)
        MachineProducts.Load(GroupName, conCore)
        MachineStoppageCategories.Load(GroupName, conCore)


        ' Runs only after the categories above are loaded, since it walks that freshly filled
        ' collection.
        For Each DataCategory In MachineStoppageCategories
            DataCategory.MachineStoppages.Load(GroupName, DataCategory.StoppageCategoryID, conCore)
        Next

    End Sub

End Class

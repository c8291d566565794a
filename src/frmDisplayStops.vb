Public Class frmDisplayStops

    ''' <summary>
    ''' No data source is set here, so both grids stay empty until bound.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class

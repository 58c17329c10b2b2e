''' <summary>
''' Viewer starts with no report; callers must set its ReportSource.
''' </summary>
Public Class Form7

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

End Class

''' <summary>
''' Checks Form7's designed client size, and that the program's entry point opens it with a viewer
''' filling its client area and no report source.
''' </summary>
Public Class Form7Tests

    <Fact>
    Public Sub ProgramStartsOnReportViewer()
        Using built As New Form7
            Assert.Equal(New Size(992, 622), built.ClientSize)
        End Using

        Dim shown As Form = Nothing
        Dim viewer As CrystalReportViewer = Nothing
        Dim fills As Boolean
        Dim closeWhenShown As EventHandler =
            Sub(sender, e)
                ' Idle fires repeatedly, so this guard keeps only the first form seen and closes
                ' it once, which ends the entry point's message loop so Invoke can return.
                If shown IsNot Nothing Then Return
                shown = Application.OpenForms(0)
                viewer = CType(shown.Controls(0), CrystalReportViewer)
                fills = viewer.Bounds.Contains(shown.ClientRectangle)
                shown.Close()
            End Sub
        AddHandler Application.Idle, closeWhenShown
        GetType(Form7).Assembly.EntryPoint.Invoke(Nothing, Nothing)
        RemoveHandler Application.Idle, closeWhenShown

        Assert.IsType(Of Form7)(shown)
        Assert.Equal("Report Viewer", shown.Text)
        Assert.True(fills)
        Assert.Null(viewer.ReportSource)
    End Sub

End Class

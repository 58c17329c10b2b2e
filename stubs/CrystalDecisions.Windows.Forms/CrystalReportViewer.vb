''' <summary>
''' Stand-in for the report renderer's viewer control, which cannot be had here. It draws no
''' report: it is a plain control that holds the report source a caller sets.
''' </summary>
Public Class CrystalReportViewer
    Inherits Control

    Public Property ActiveViewIndex As Integer

    Public Property ReportSource As Object

End Class

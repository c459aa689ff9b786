''' <summary>
''' Shows a report viewer in print layout, fitted to page width, as soon as the form loads.
''' </summary>
Public Class AccountStatementReportForm

    Private Sub AccountStatementReportForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReportViewer1.SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
        ReportViewer1.ZoomMode = Microsoft.Reporting.WinForms.ZoomMode.PageWidth
        ' Refreshes after the display settings are applied so the first render uses them.
        ReportViewer1.RefreshReport()
    End Sub
End Class

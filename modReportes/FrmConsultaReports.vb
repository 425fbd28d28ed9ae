''' <summary>Window that shows one report; the caller sets ReportViewer1.Report and refreshes it.</summary>
Public Class FrmConsultaReports
End Class

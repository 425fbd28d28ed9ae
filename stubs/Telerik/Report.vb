' Stand-in for Telerik Reporting's Telerik.Reporting.Report (a commercial renderer that no
' registry serves): a report here is only the rows it shows.
Namespace Telerik.Reporting
    Public Class Report
        Public Property DataSource As Object
    End Class
End Namespace

' Stand-in for Telerik Reporting's Telerik.ReportViewer.WinForms.ReportViewer (a commercial
' renderer that no registry serves): it shows the rows of its report's DataSource in a plain grid.
Namespace Telerik.ReportViewer.WinForms
    Public Class ReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly grilla As New System.Windows.Forms.DataGridView With {
            .Dock = System.Windows.Forms.DockStyle.Fill,
            .ReadOnly = True,
            .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False,
            .AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells}

        Public Sub New()
            Controls.Add(grilla)
        End Sub

        Public Property Report As Telerik.Reporting.Report

        Public Sub RefreshReport()
            grilla.DataSource = If(Report Is Nothing, Nothing, Report.DataSource)
        End Sub
    End Class
End Namespace

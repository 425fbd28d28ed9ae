Imports modEntities

''' <summary>Summary of the settlements of one card paid in a date range, with their totals.</summary>
Public Class rptResumenLiquidaciones
    Inherits Telerik.Reporting.Report

    Private ReadOnly ses As ClsVariablesSesion

    Public Sub New(ses As ClsVariablesSesion)
        Me.ses = ses
    End Sub

    Public Sub CargarDatos(desde As Date, hasta As Date, tarjeta As tarjeta)
        ' Whole days: hasta includes every time of its day.
        Dim liquidaciones = tarjeta_liquidacion.FillList("tarjeta_id = @p0 AND fechapago >= @p1 AND fechapago < @p2 ORDER BY fechapago, nro_liquidacion",
                                                         ses.getConn(), tarjeta.id, desde.Date, hasta.Date.AddDays(1))
        DataSource = (From l In liquidaciones
                      Select Liquidacion = l.nro_liquidacion, Establecimiento = l.nro_establecimiento, l.fecha, l.fechapago, l.tipo_pago,
                             Total = l.v_Total(), TotalDescontado = l.v_TotalDesc(), Gastos = l.v_TotalGastos, Acreditaciones = l.v_TotalAcreditaciones, Neto = l.v_TotalNeto).ToList()
    End Sub
End Class

Imports modEntities
Imports modEstilos
Imports modReportes
Imports modCuentas
Imports modFunciones
Imports System.Windows.Forms

Partial Public Class FrmPago
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Validity depends on the terminal's locality and the form's payment date; Cls must be set
    ''' first.
    ''' </summary>
    Private Function TarjetaValida(tc As tarjeta_cobro) As Boolean
        Return tc.v_valido(Cls.Posnet.localidad_id, fecha)
    End Function

End Class

Imports MySql.Data.MySqlClient

Public Class libro_diario
    Inherits ClsTabla(Of libro_diario)

    Public Property comprobante As String
    Public Property conciliado As Boolean
    Public Property cuenta_id As Integer
    Public Property cuota As Integer
    Public Property cuotas As Integer
    Public Property debe As Decimal
    Public Property entidad_id As Integer
    Public Property haber As Decimal
    Public Property moneda_id As Integer
    Public Property proceso_id As Integer
    Public Property sucursal_id As Integer
    Public Property vencimiento As Date

    Private _Banco_Conciliacion As banco_conciliacion
    Public Property Banco_Conciliacion As banco_conciliacion
        Get
            Return CargarHijo(_Banco_Conciliacion, "libro_diario_id")
        End Get
        Set(value As banco_conciliacion)
            _Banco_Conciliacion = value
        End Set
    End Property

    Private _Proceso As proceso
    Public Property Proceso As proceso
        Get
            Return Cargar(_Proceso, proceso_id)
        End Get
        Set(value As proceso)
            _Proceso = value
            If value IsNot Nothing AndAlso value.id <> 0 Then proceso_id = value.id
        End Set
    End Property
End Class

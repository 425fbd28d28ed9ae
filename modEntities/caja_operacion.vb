Imports MySql.Data.MySqlClient

''' <summary>A cash-box session: opened by a user, open until fecha_cierre is set.</summary>
Public Class caja_operacion
    Inherits ClsTabla(Of caja_operacion)

    Public Property caja_id As Integer
    Public Property fecha_apertura As Date
    Public Property fecha_cierre As Date
    Public Property usuario_id As Integer

    Public ReadOnly Property vAbierta As Boolean
        Get
            Return id <> 0 AndAlso fecha_cierre = Date.MinValue
        End Get
    End Property

    Public ReadOnly Property vCerrada As Boolean
        Get
            Return Not vAbierta
        End Get
    End Property
End Class

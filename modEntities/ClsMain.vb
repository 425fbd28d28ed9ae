Imports MySql.Data.MySqlClient

''' <summary>
''' Base of the module's Cls* classes: hands connection and transaction on to the session and
''' gives the dates the screens start from.
''' </summary>
Public Class ClsMain
    Public Shared ReadOnly Property FechaHoy As Date
        Get
            Return Date.Today
        End Get
    End Property

    Public Shared ReadOnly Property FechaHora As Date
        Get
            Return Date.Now
        End Get
    End Property

    Public Function getConn() As MySqlConnection
        Return ClsVariablesSesion.Instancia.getConn()
    End Function

    Public Function gettrn() As MySqlTransaction
        Return ClsVariablesSesion.Instancia.getTrn()
    End Function

    Public Sub IniciarTrn()
        ClsVariablesSesion.Instancia.IniciarTrn()
    End Sub

    ''' <summary>First day of the month of fecha (of today when no date is given).</summary>
    Public Function FirstDay(Optional fecha As Date = Nothing) As Date
        If fecha = Date.MinValue Then fecha = FechaHoy
        Return New Date(fecha.Year, fecha.Month, 1)
    End Function

    Public Function LastDay(Optional fecha As Date = Nothing) As Date
        Return FirstDay(fecha).AddMonths(1).AddDays(-1)
    End Function

    Public Function get_FirstDay() As Date
        Return FirstDay()
    End Function

    Public Function get_LastDay() As Date
        Return LastDay()
    End Function
End Class

''' <summary>The session dates for files that use them unqualified without importing ClsMain.</summary>
Public Module Fechas
    Public ReadOnly Property FechaHoy As Date
        Get
            Return ClsMain.FechaHoy
        End Get
    End Property

    Public ReadOnly Property FechaHora As Date
        Get
            Return ClsMain.FechaHora
        End Get
    End Property
End Module

Imports MySql.Data.MySqlClient

Public Class billete
    Inherits ClsTabla(Of billete)

    Public Property denominacion As Decimal
    Public Property nro_serie As String
    Public Property moneda_id As Integer
    ''' <summary>Branch that holds the note.</summary>
    Public Property sucursal_id As Integer

    ''' <summary>
    ''' Starts with v_, so it is computed on each read and never a column.
    ''' </summary>
    Public ReadOnly Property v_monedaBaseSimbolo As String
        Get
            Return Moneda.v_Base_o_Moneda.simbolo
        End Get
    End Property

    Private _Moneda As moneda
    Public Property Moneda As moneda
        Get
            ' Loaded from moneda_id on first read and reloaded when moneda_id changes. Never
            ' Nothing.
            Return Cargar(_Moneda, moneda_id)
        End Get
        Set(value As moneda)
            _Moneda = value
            ' Only a saved currency updates moneda_id.
            If value IsNot Nothing AndAlso value.id <> 0 Then moneda_id = value.id
        End Set
    End Property
End Class

Imports MySql.Data.MySqlClient

Public Class Convenio
    Inherits ClsTabla(Of Convenio)

    Public Property entidad_id As Integer
    ''' <summary>Company the agreement is authorised for.</summary>
    Public Property empresa_id As Integer
    Public Property nombre As String
    Public Property npCombinable As Boolean
    ''' <summary>UNICO: one voucher number for every instalment; otherwise consecutive numbers.</summary>
    Public Property tipo_comprobante As String

    Public ReadOnly Property vNombreCombinacion As String
        Get
            Return nombre & If(npCombinable, "", " (no combinable)")
        End Get
    End Property
End Class

Imports MySql.Data.MySqlClient

Public Class impuesto
    Inherits ClsTabla(Of impuesto)

    Public Property cuenta_id As Integer
    Public Property grupo As String
    Public Property tipo As String

    Public ReadOnly Property v_nombre As String
        Get
            ' Trim drops the joining space when a part is empty, e.g. grupo "IVA" and tipo "" give
            ' "IVA".
            Return (grupo & " " & tipo).Trim()
        End Get
    End Property
End Class

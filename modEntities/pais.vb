Imports MySql.Data.MySqlClient

''' <summary>
''' A country row; it holds only its name.
''' </summary>
Public Class pais
    Inherits ClsTabla(Of pais)

    Public Property nombre As String
End Class

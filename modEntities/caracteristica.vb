Imports MySql.Data.MySqlClient

''' <summary>
''' Row of the caracteristica table, with nombre, tipo and activo as columns.
''' </summary>
Public Class caracteristica
    Inherits ClsTabla(Of caracteristica)

    Public Property nombre As String
    Public Property tipo As String
    Public Property activo As Boolean
End Class

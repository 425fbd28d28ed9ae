Imports MySql.Data.MySqlClient

Public Class empresa
    Inherits ClsTabla(Of empresa)

    Public Property razonsocial As String

    ''' <summary>
    ''' Fills this instance from the row with the given id, through the inherited FillBy.
    ''' </summary>
    Public Sub FillByempresa(id As Integer, conn As MySqlConnection)
        FillBy(id, conn)
    End Sub
End Class

Imports System.Reflection

''' <summary>The differences between two versions of one object, for the change log.</summary>
Public Class ClsDiffObject
    Private ReadOnly _anterior As Object
    Private ReadOnly _actual As Object

    Public Sub New(anterior As Object, actual As Object)
        _anterior = anterior
        _actual = actual
    End Sub

    ''' <summary>
    ''' One "name: old -> new" per public read-write scalar property whose value changed, joined
    ''' on one line with "; ".
    ''' </summary>
    Public ReadOnly Property vDiferenciasEnLinea As String
        Get
            Dim cambios As New List(Of String)
            For Each p As PropertyInfo In _actual.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance)
                If Not p.CanRead OrElse Not p.CanWrite OrElse p.GetIndexParameters().Length > 0 Then Continue For
                Dim tipo As Type = If(Nullable.GetUnderlyingType(p.PropertyType), p.PropertyType)
                If Not (tipo.IsPrimitive OrElse tipo Is GetType(String) OrElse tipo Is GetType(Decimal) OrElse tipo Is GetType(Date)) Then Continue For
                Dim viejo As Object = p.GetValue(_anterior)
                Dim nuevo As Object = p.GetValue(_actual)
                If Not Object.Equals(viejo, nuevo) Then cambios.Add(p.Name & ": " & Convert.ToString(viejo) & " -> " & Convert.ToString(nuevo))
            Next
            Return String.Join("; ", cambios)
        End Get
    End Property
End Class

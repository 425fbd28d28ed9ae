''' <summary>
''' Helpers on column values: the default value of a column type, and the "adicional" columns,
''' which hold extra settings of a row as entries "nombre=valor" separated by ";" (a name may
''' repeat, e.g. "comprobante=FACTURA;comprobante=COBRANZA").
''' </summary>
Public Class dbCOLUMNS
    ''' <summary>The value a column of that type holds when it was never set (Date.MinValue, 0, Nothing).</summary>
    Public Shared Function getDefaultValue(t As Type) As Object
        If t.IsValueType Then Return Activator.CreateInstance(t)
        Return Nothing
    End Function

    ''' <summary>Every value stored under that name in an adicional column.</summary>
    Public Shared Function Adicionales(adicional As String, nombre As String) As List(Of String)
        Return (From par In If(adicional, "").Split(";"c)
                Let i = par.IndexOf("="c)
                Where i > 0 AndAlso par.Substring(0, i).Trim.Equals(nombre, StringComparison.OrdinalIgnoreCase)
                Select par.Substring(i + 1).Trim).ToList
    End Function

    ''' <summary>The adicional column with the value under that name replaced by valor.</summary>
    Public Shared Function setAdicional(adicional As String, nombre As String, valor As Object) As String
        Dim pares = If(adicional, "").Split(";"c).Where(Function(p) p.Trim <> "" AndAlso Not p.Split("="c)(0).Trim.Equals(nombre, StringComparison.OrdinalIgnoreCase)).ToList
        pares.Add(nombre & "=" & CStr(valor))
        Return String.Join(";", pares)
    End Function
End Class

''' <summary>
''' What a client is seen as where the code needs any entity (CType(cliente, entidad)): a row with
''' an id. An interface, because every entity already inherits ClsTabla(Of itself).
''' </summary>
Public Interface entidad
    ReadOnly Property id As Integer
End Interface

Imports MySql.Data.MySqlClient

''' <summary>
''' A branch of an empresa, with its name, place, entity, icon bytes and the terminals that belong
''' to it.
''' </summary>
Public Class sucursal
    Inherits ClsTabla(Of sucursal)

    Public Property empresa_id As Integer
    Public Property entidad_id As Integer
    Public Property localidad_id As Integer
    Public Property nombre As String
    Public Property pic_icon As Byte()

    Private _Empresa As empresa
    Public Property Empresa As empresa
        Get
            Return Cargar(_Empresa, empresa_id)
        End Get
        Set(value As empresa)
            _Empresa = value
            If value IsNot Nothing AndAlso value.id <> 0 Then empresa_id = value.id
        End Set
    End Property

    Private _lst_Posnet As List(Of posnet)
    Public Property lst_Posnet As List(Of posnet)
        Get
            ' The terminals are the posnet rows whose sucursal_id is this branch's id.
            Return CargarLista(_lst_Posnet, "sucursal_id")
        End Get
        Set(value As List(Of posnet))
            _lst_Posnet = value
        End Set
    End Property

    Public Sub FillBysucursal(id As Integer, conn As MySqlConnection)
        FillBy(id, conn)
    End Sub
    Public ReadOnly Property v_EmpresaSucursal As String
        Get
            ' Empresa is loaded through empresa_id first, so a branch whose empresa_id matches no
            ' row cannot build this text; a branch named "Centro" of a company "ABC" gives "ABC -
            ' Centro".
            Return Empresa.razonsocial & " - " & nombre
        End Get
    End Property
End Class

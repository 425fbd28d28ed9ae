' Holds one tarjeta_plastico, one banco_sucursal_cuenta and a list of cards, each created empty
' the first time it is read. It writes the card through the connection and transaction returned by
' getConn and gettrn from ClsMain, then discards the card lists cached in ClsEnumerados and on the
' account.
Imports modEntities
Imports MySql.Data.MySqlClient

Public Class ClsTarjeta_plastico
    Inherits ClsMain

    Private _Tarjeta_plastico As tarjeta_plastico
    Public Property TarjetaPlastico() As tarjeta_plastico
        Get
            ' Reading the property never returns Nothing, so callers can set fields on it straight
            ' away.
            If _Tarjeta_plastico Is Nothing Then
                _Tarjeta_plastico = New tarjeta_plastico
            End If
            Return _Tarjeta_plastico
        End Get
        Set(ByVal value As tarjeta_plastico)
            _Tarjeta_plastico = value
        End Set
    End Property

    Private _BancoSucursalCuenta As banco_sucursal_cuenta
    Public Property BancoSucursalCuenta() As banco_sucursal_cuenta
        Get
            If _BancoSucursalCuenta Is Nothing Then
                _BancoSucursalCuenta = New banco_sucursal_cuenta
            End If
            Return _BancoSucursalCuenta
        End Get
        Set(ByVal value As banco_sucursal_cuenta)
            _BancoSucursalCuenta = value
        End Set
    End Property

    Private _lstTarjeta_plastico As List(Of tarjeta_plastico)
    Public Property lstTarjeta_plastico() As List(Of tarjeta_plastico)
        Get
            If _lstTarjeta_plastico Is Nothing Then
                _lstTarjeta_plastico = New List(Of tarjeta_plastico)
            End If
            Return _lstTarjeta_plastico
        End Get
        Set(ByVal value As List(Of tarjeta_plastico))
            _lstTarjeta_plastico = value
        End Set
    End Property

    Public Sub PersistirTarjeta_plastico()
        With Me.TarjetaPlastico
            ' "N" inserts the card and stores the returned id on it, "U" updates it and "D"
            ' deletes it; any other state writes nothing.
            Select Case .EstadoFila
                Case "N"c
                    .id = .Insert(Me.getConn, Me.gettrn)
                Case "U"c
                    .Update(Me.getConn, Me.gettrn)
                Case "D"c
                    .Delete(Me.getConn, Me.gettrn)
            End Select
        End With
        ' Both lists are set to Nothing after every call, even when no row was written.
        modEntities.ClsEnumerados.Instancia.lstTarjetaPlastico = Nothing
        Me.BancoSucursalCuenta.lstTarjetaPlastico = Nothing
    End Sub

End Class

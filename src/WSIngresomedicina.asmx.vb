<WebService(Namespace:="http://tempuri.org/")>
<ScriptService()>
Public Class WSIngresomedicina
    Inherits WebService

    <WebMethod()>
    Public Function datosproveedor() As List(Of Proveedor)
        Return Leer("SELECT nit, nombre FROM proveedor ORDER BY nombre",
                    Function(r) New Proveedor With {.Nit = r.GetString(0), .Nombre = r.GetString(1)})
    End Function

    <WebMethod()>
    Public Function datosunidadmedida() As List(Of UnidadMedida)
        Return Leer("SELECT idunidad, descripcion FROM unidadmedida ORDER BY descripcion",
                    Function(r) New UnidadMedida With {.idunidad = r.GetInt32(0), .descripcion = r.GetString(1)})
    End Function

    <WebMethod()>
    Public Function datosproducto() As List(Of Producto)
        Return Leer("SELECT codt, descripcion FROM medicina ORDER BY descripcion",
                    Function(r) New Producto With {.idproducto = r.GetString(0), .descripcion = r.GetString(1)})
    End Function

    <WebMethod()>
    Public Function GuardarIngresoMedicina(ByVal arregloEncabezado As List(Of EncabezadoCompra), ByVal arregloDetalle As List(Of DetalleCompra)) As String
        Try
            Using cn = Conectar(), tr = cn.BeginTransaction()
                Dim e = arregloEncabezado(0)
                Dim compra = Comando(cn, tr, "INSERT INTO compra (factura, serie, nitproveedor, fecha, idusuario, total) VALUES (?, ?, ?, ?, ?, ?)",
                                     e.factura, e.serie, e.nitproveedor, e.fecha, e.idusuario, e.total)
                compra.ExecuteNonQuery()
                For Each d In arregloDetalle
                    Comando(cn, tr, "INSERT INTO compradetalle (idcompra, idmedicina, idunidadmedida, cantidad, preciounitario, subtotal) VALUES (?, ?, ?, ?, ?, ?)",
                            compra.LastInsertedId, d.idmedicina, d.idunidadmedida, d.cantidad, d.preciounitario, d.subtotal).ExecuteNonQuery()
                    Comando(cn, tr, "UPDATE medicina SET existencia = existencia + ? WHERE codt = ?", d.cantidad, d.idmedicina).ExecuteNonQuery()
                Next
                tr.Commit()
            End Using
            Return "Compra guardada correctamente"
        Catch ex As Exception
            Return "ERROR: " & ex.Message
        End Try
    End Function

    Private Shared Function Conectar() As MySqlConnection
        Dim cn As New MySqlConnection(WebConfigurationManager.ConnectionStrings("vidasana").ConnectionString)
        cn.Open()
        Return cn
    End Function

    Private Shared Function Comando(ByVal cn As MySqlConnection, ByVal tr As MySqlTransaction, ByVal sql As String, ByVal ParamArray valores() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, cn, tr)
        For Each valor In valores
            cmd.Parameters.Add(New MySqlParameter With {.Value = valor})
        Next
        Return cmd
    End Function

    Private Shared Function Leer(Of T)(ByVal sql As String, ByVal crear As Func(Of IDataRecord, T), ByVal ParamArray valores() As Object) As List(Of T)
        Dim lista As New List(Of T)
        Using cn = Conectar(), lector = Comando(cn, Nothing, sql, valores).ExecuteReader()
            While lector.Read()
                lista.Add(crear(lector))
            End While
        End Using
        Return lista
    End Function
End Class

Public Class Proveedor
    Public Property Nit As String
    Public Property Nombre As String
End Class

Public Class UnidadMedida
    Public Property idunidad As Integer
    Public Property descripcion As String
End Class

Public Class Producto
    Public Property idproducto As String
    Public Property descripcion As String
End Class

Public Class EncabezadoCompra
    Public Property idcompra As Integer
    Public Property factura As String
    Public Property serie As String
    Public Property nitproveedor As String
    Public Property fecha As String
    Public Property idusuario As String
    Public Property total As String
End Class

Public Class DetalleCompra
    Public Property idmedicina As String
    Public Property idunidadmedida As String
    Public Property cantidad As String
    Public Property preciounitario As String
    Public Property subtotal As String
End Class

''' <summary>
''' Serves the medicine-purchase page through script-callable web methods that read lookup lists
''' from MySQL, record a purchase with its lines, switch which medicines appear in the stock report,
''' and write that report to an HTML file. Every method opens its own connection through Conectar,
''' builds positional-parameter commands through Comando, and reads rows through Leer, which maps
''' each record with a function the caller passes in. The three methods that write catch every
''' exception and answer a string starting with "ERROR: ", so callers tell success from failure by
''' the returned text. Only the purchase save runs inside a transaction.
''' </summary>
<WebService(Namespace:="http://tempuri.org/")>
<ScriptService()>
Public Class WSIngresomedicina
    Inherits WebService

    <WebMethod()>
    Public Function datosproveedor() As List(Of Proveedor)
        ' Sorted by name so the page's list comes out alphabetical, and each row becomes one
        ' Proveedor with its nit kept as text.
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
        ' Product ids are the medicine table's codt text codes, which is why idproducto is a
        ' String and not a number.
        Return Leer("SELECT codt, descripcion FROM medicina ORDER BY descripcion",
                    Function(r) New Producto With {.idproducto = r.GetString(0), .descripcion = r.GetString(1)})
    End Function

    <WebMethod()>
    Public Function GuardarIngresoMedicina(ByVal arregloEncabezado As List(Of EncabezadoCompra), ByVal arregloDetalle As List(Of DetalleCompra)) As String
        Try
            ' The connection and the transaction are disposed together. If any statement throws
            ' before Commit, the uncommitted transaction is dropped, so no header, line or stock
            ' change is kept; the test with an unknown medicine sees counts 0, 0 and stock
            ' unchanged.
            Using cn = Conectar(), tr = cn.BeginTransaction()
                ' Only the first header is used. An empty or missing list throws here, and the
                ' caller gets an ERROR string.
                Dim encabezado = arregloEncabezado(0)
                ' Values are bound in the order of the ? marks, each as the string the page sent.
                Dim compra = Comando(cn, tr, "INSERT INTO compra (factura, serie, nitproveedor, fecha, idusuario, total) VALUES (?, ?, ?, ?, ?, ?)",
                                     encabezado.factura, encabezado.serie, encabezado.nitproveedor, encabezado.fecha, encabezado.idusuario, encabezado.total)
                compra.ExecuteNonQuery()
                ' An empty detail list still saves the header, with no lines.
                For Each d In arregloDetalle
                    ' LastInsertedId is the generated id of the header inserted just above, so
                    ' every detail row points at that purchase. It is only valid after that insert
                    ' has run.
                    Comando(cn, tr, "INSERT INTO compradetalle (idcompra, idmedicina, idunidadmedida, cantidad, preciounitario, subtotal) VALUES (?, ?, ?, ?, ?, ?)",
                            compra.LastInsertedId, d.idmedicina, d.idunidadmedida, d.cantidad, d.preciounitario, d.subtotal).ExecuteNonQuery()
                    ' Stock rises by each line's quantity. For example, Amoxicilina at 10 with a
                    ' line of 3 ends at 13.
                    Comando(cn, tr, "UPDATE medicina SET existencia = existencia + ? WHERE codt = ?", d.cantidad, d.idmedicina).ExecuteNonQuery()
                Next
                tr.Commit()
            End Using
            Return "Compra guardada correctamente"
        Catch ex As Exception
            Return "ERROR: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' letra is bound twice, once for each ? mark. Any value other than '1' keeps the names whose
    ''' first character equals it, so 'A' gives Amoxicilina and Aspirina.
    ''' </summary>
    <WebMethod()>
    Public Function datosProductoPorLetra(ByVal letra As String) As List(Of Medicamento)
        ' The button "1" stands for the names that start with a digit.
        Return Leer("SELECT codt, descripcion, correlativo, mostrarenreporte FROM medicina WHERE IF(? = '1', descripcion REGEXP '^[0-9]', LEFT(descripcion, 1) = ?) ORDER BY descripcion",
                    Function(r) New Medicamento With {.CodT = r.GetString(0), .descripcion = r.GetString(1), .correlativo = r.GetInt32(2), .mostrarEnReporte = r.GetBoolean(3)},
                    letra, letra)
    End Function

    <WebMethod()>
    Public Function mostrarEnReporte(ByVal estado As String, ByVal correlativo As Integer) As String
        Try
            Using cn = Conectar()
                ' estado = "true" turns the text into a Boolean, so any other text, including
                ' "True" or an empty string, stores false. A correlativo that matches no row
                ' changes nothing but still returns the success message.
                Comando(cn, Nothing, "UPDATE medicina SET mostrarenreporte = ? WHERE correlativo = ?", estado = "true", correlativo).ExecuteNonQuery()
            End Using
            Return If(estado = "true", "Se mostrara en el reporte", "No se mostrara en el reporte")
        Catch ex As Exception
            Return "ERROR: " & ex.Message
        End Try
    End Function

    <WebMethod()>
    Public Function reporteMedicina(ByVal tiporeporte As String, ByVal cantidad As String) As String
        Try
            Dim titulos() As String = {"Con menos existencia", "Con mas existencia", "Por Nombre"}
            Dim ordenes() As String = {"existencia, descripcion", "existencia DESC, descripcion", "descripcion"}
            ' tiporeporte "1", "2" or "3" picks the same slot in titulos and ordenes, so "2" gives
            ' "Con mas existencia" ordered by existencia DESC. Any other value fails in CInt or on
            ' the array index and returns an ERROR string.
            Dim tipo As Integer = CInt(tiporeporte) - 1
            ' The ORDER BY text comes only from the fixed ordenes array. WHERE mostrarenreporte
            ' keeps only the medicines flagged to show, and ties in stock fall back to name order.
            Dim sql = "SELECT codt, descripcion, existencia FROM medicina WHERE mostrarenreporte ORDER BY " & ordenes(tipo)
            ' Code and name are HTML-encoded, so a name like "Aspirina <infantil>" shows as text
            ' in the report.
            Dim fila As Func(Of IDataRecord, String) =
                Function(r) String.Format("<tr><td>{0}</td><td>{1}</td><td>{2}</td></tr>", HttpUtility.HtmlEncode(r.GetString(0)), HttpUtility.HtmlEncode(r.GetString(1)), r.GetInt32(2))
            Dim filas = If(cantidad = "Todos", Leer(sql, fila), Leer(sql & " LIMIT ?", fila, CInt(cantidad)))
            ' A new GUID per call gives every report its own file, so one report never overwrites
            ' another.
            Dim nombre = Guid.NewGuid().ToString("N") & ".html"
            Dim carpeta = Server.MapPath("~/reportes")
            IO.Directory.CreateDirectory(carpeta)
            IO.File.WriteAllText(IO.Path.Combine(carpeta, nombre),
                "<!doctype html><html><head><meta charset=""utf-8""/><title>Reporte de medicina</title></head><body>" &
                "<h1>Reporte de medicina: " & titulos(tipo) & "</h1><p>Fecha: " & DateTime.Now.ToString("dd/MM/yyyy HH:mm") & "</p>" &
                "<table border=""1""><tr><th>CODIGO</th><th>MEDICAMENTO</th><th>EXISTENCIA</th></tr>" & String.Concat(filas) & "</table></body></html>")
            ' The link is relative to a page one folder below the site root, such as
            ' privado/ingresomedicina.aspx.
            Return "../reportes/" & nombre
        Catch ex As Exception
            Return "ERROR: " & ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Returns a connection that is already open. The caller owns it and must dispose it.
    ''' </summary>
    Private Shared Function Conectar() As MySqlConnection
        Dim cn As New MySqlConnection(WebConfigurationManager.ConnectionStrings("vidasana").ConnectionString)
        cn.Open()
        Return cn
    End Function

    ''' <summary>
    ''' Adds one unnamed parameter per value, in order, to match the ? marks from left to right. tr
    ''' is Nothing for statements that run outside a transaction.
    ''' </summary>
    Private Shared Function Comando(ByVal cn As MySqlConnection, ByVal tr As MySqlTransaction, ByVal sql As String, ByVal ParamArray valores() As Object) As MySqlCommand
        Dim cmd As New MySqlCommand(sql, cn, tr)
        For Each valor In valores
            cmd.Parameters.Add(New MySqlParameter With {.Value = valor})
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Each call opens and closes its own connection, together with the reader, once all rows are
    ''' mapped. crear must therefore use the record only during its own call.
    ''' </summary>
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

Public Class Medicamento
    Public Property CodT As String
    Public Property descripcion As String
    Public Property correlativo As Integer
    Public Property mostrarEnReporte As Boolean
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

' Drives the running application (start.sh): the page in headless Chromium, the web service over HTTP
' and the database through MySqlConnector, with the connection string and stand-in user of src/web.config.
Public Class Navegador
    Implements IDisposable

    ''' <summary>
    ''' The class fixture shares this one driver across every test in IngresoMedicinaTests, so a
    ''' single browser runs for the whole class.
    ''' </summary>
    Public ReadOnly Driver As ChromeDriver

    Public Sub New()
        Dim opciones As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        ' Each run gets a new temporary profile folder so no browser state carries over. The flags
        ' stop background network traffic and fix the window size.
        opciones.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                              "--disable-component-update", "--disable-sync", "--window-size=1400,1000",
                              "--user-data-dir=" & IO.Directory.CreateTempSubdirectory().FullName)
        ' Uses the chromedriver executable found in /usr/bin.
        Driver = New ChromeDriver(ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver"), opciones)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the browser and ends the driver process when the fixture is disposed.
        Driver.Quit()
    End Sub
End Class

Public Class IngresoMedicinaTests
    Implements IClassFixture(Of Navegador)

    Private Const Sitio As String = "http://127.0.0.1:8080/"
    ''' <summary>
    ''' Walking four folders up from the output folder reaches the repository root, so the tests
    ''' expect the usual bin/configuration/framework layout.
    ''' </summary>
    Private Shared ReadOnly Config As XDocument = XDocument.Load(IO.Path.Combine(AppContext.BaseDirectory, "../../../../src/web.config"))
    ''' <summary>
    ''' Takes the value of the first &lt;add&gt; whose key is SignInStubUser, the name SignInStub
    ''' gives every request.
    ''' </summary>
    Private Shared ReadOnly Usuario As String = Config...<add>.First(Function(a) a.@key = "SignInStubUser").@value
    Private ReadOnly web As ChromeDriver

    Public Sub New(ByVal navegador As Navegador)
        web = navegador.Driver
        ' Every test starts from the same data: two suppliers, two units and four medicines, with
        ' only Aspirina's report flag off.
        Sql("DELETE FROM compradetalle; DELETE FROM compra; DELETE FROM medicina; DELETE FROM unidadmedida; DELETE FROM proveedor;" &
            "INSERT INTO proveedor VALUES ('111', 'Farmacia Central'), ('222', 'Distribuidora Sur');" &
            "INSERT INTO unidadmedida (idunidad, descripcion) VALUES (1, 'Caja'), (2, 'Frasco');" &
            "INSERT INTO medicina (codt, descripcion, existencia, mostrarenreporte) VALUES " &
            "('AM1', 'Amoxicilina', 10, TRUE), ('AS1', 'Aspirina <infantil>', 4, FALSE), ('BE1', 'Bencetacil', 7, TRUE), ('IB1', 'Ibuprofeno', 2, TRUE)")
        ' From a blank page, so that the page is always loaded anew and never reloaded over the last test's.
        web.Navigate().GoToUrl("about:blank")
        web.Navigate().GoToUrl(Sitio & "privado/ingresomedicina.aspx")
        ' Each list holds a prompt option plus the seeded rows, giving 2+1, 2+1 and 4+1 options,
        ' so this waits until the page's service calls have filled all three.
        Esperar(Function() Opciones("dropproveedor").Length = 3 AndAlso Opciones("dropunidadmedida").Length = 3 AndAlso Opciones("dropproducto").Length = 5)
    End Sub

    <Fact>
    Public Sub LaPaginaAbreConElUsuarioYSusBibliotecas()
        Assert.Equal(Usuario, web.FindElement(By.Id("usuario")).GetDomProperty("textContent"))
        ' typeof confirms that jQuery's live, jQuery UI's datepicker, fancybox and jGrowl are all
        ' loaded in the page.
        Assert.Equal("function,object,function,function", CStr(web.ExecuteScript("return [typeof $.fn.live, typeof $.datepicker, typeof $.fancybox, typeof $.jGrowl].join()")))
        web.FindElement(By.Id("txtfecha")).Click()
        Esperar(Function() web.FindElement(By.Id("ui-datepicker-div")).Displayed)
    End Sub

    <Fact>
    Public Sub LasListasSeLlenanDesdeLaBaseDeDatos()
        ' The page keeps the service's name order and puts its prompt first.
        Assert.Equal({"Seleccione un proveedor", "Distribuidora Sur", "Farmacia Central"}, Opciones("dropproveedor"))
        Assert.Equal({"Seleccione Unidad", "Caja", "Frasco"}, Opciones("dropunidadmedida"))
        Assert.Equal({"Seleccione producto", "Amoxicilina", "Aspirina <infantil>", "Bencetacil", "Ibuprofeno"}, Opciones("dropproducto"))
    End Sub

    <Fact>
    Public Sub GuardarAlmacenaLaCompraYSubeLaExistencia()
        Encabezado()
        Dim fecha = ElegirHoy()
        AgregarLinea("3", "Caja", "Amoxicilina", "2.5")
        AgregarLinea("4", "Frasco", "Aspirina <infantil>", "10")
        ' Each line is quantity times price: 3 × 2.5 = 7.5 and 4 × 10 = 40, so the page's total is
        ' 47.5.
        Assert.Equal({"3|Amoxicilina|2.5|7.5", "4|Aspirina <infantil>|10|40"}, Filas("#detalle tr"))
        Assert.Equal("47.5", Campo("txttotal"))

        web.FindElement(By.Id("btnguardar")).Click()
        EsperarMensaje("Compra guardada correctamente")
        ' The stored purchase carries the signed-in user and the total as 47.50. The date is
        ' compared in dd/mm/yyyy form, because that is how the picker wrote it into the field.
        Assert.Equal($"1001|A|111|{fecha}|{Usuario}|47.50", Valor("SELECT CONCAT_WS('|', factura, serie, nitproveedor, DATE_FORMAT(fecha, '%d/%m/%Y'), idusuario, total) FROM compra"))
        Assert.Equal("AM1|1|3|2.50|7.50,AS1|2|4|10.00|40.00", Valor("SELECT GROUP_CONCAT(CONCAT_WS('|', idmedicina, idunidadmedida, cantidad, preciounitario, subtotal) ORDER BY idmedicina) FROM compradetalle"))
        ' In codt order the stock becomes AM1 10+3=13 and AS1 4+4=8, while BE1 and IB1 stay at 7
        ' and 2.
        Assert.Equal("13,8,7,2", Valor("SELECT GROUP_CONCAT(existencia ORDER BY codt) FROM medicina"))
        ' After a save the page clears the lines, the date and the invoice, and resets the total
        ' to 0.
        Assert.Empty(Filas("#detalle tr"))
        Assert.Equal({"", "", "0"}, {Campo("txtfecha"), Campo("txtfactura"), Campo("txttotal")})
    End Sub

    <Fact>
    Public Sub LosAvisosDeLaPaginaNoAgreganNiGuardan()
        Encabezado()
        AgregarLinea("3", "Caja", "Amoxicilina", "2.5")
        ' Adding a line with no date chosen is refused with a notice, and no row is added.
        EsperarMensaje("No ha ingresado una fecha")
        Assert.Empty(Filas("#detalle tr"))

        ElegirHoy()
        web.FindElement(By.Id("btnguardar")).Click()
        ' Saving with no lines is stopped in the page, so nothing reaches the compra table.
        EsperarMensaje("No ha ingresado ningun detalle de compra")
        Assert.Equal("0", Valor("SELECT COUNT(*) FROM compra"))
    End Sub

    <Fact>
    Public Async Function UnaCompraConUnaMedicinaInexistenteNoDejaNada() As Task
        ' Posts straight to the service, without the page. The second line names codt 'NO', which
        ' is not in the seed, so the save must fail as a whole.
        Dim compra = "{'arregloEncabezado':[{idcompra:0,factura:'7',serie:'B',nitproveedor:'111',fecha:'20261215',idusuario:'x',total:'5'}]," &
                     "'arregloDetalle':[{idmedicina:'AM1',idunidadmedida:'1',cantidad:'1',preciounitario:'2',subtotal:'2'}," &
                     "{idmedicina:'NO',idunidadmedida:'1',cantidad:'1',preciounitario:'3',subtotal:'3'}]}"
        Using cliente As New Net.Http.HttpClient()
            Dim respuesta = Await cliente.PostAsync(Sitio & "WSIngresomedicina.asmx/GuardarIngresoMedicina", New Net.Http.StringContent(compra, Text.Encoding.UTF8, "application/json"))
            ' A script-service answer arrives wrapped as {"d": ...}, so the ERROR text comes right
            ' after that prefix.
            Assert.StartsWith("{""d"":""ERROR", Await respuesta.Content.ReadAsStringAsync())
        End Using
        ' Zero purchases, zero lines and Amoxicilina still at 10 show that the first line's insert
        ' and stock change were not kept either.
        Assert.Equal("0,0,10", Valor("SELECT CONCAT_WS(',', (SELECT COUNT(*) FROM compra), (SELECT COUNT(*) FROM compradetalle), (SELECT existencia FROM medicina WHERE codt = 'AM1'))"))
    End Function

    <Fact>
    Public Sub ElegirQueMedicinasMuestraElReporte()
        web.FindElement(By.Id("btnseleccionartratamientos")).Click()
        Esperar(Function() web.FindElements(By.CssSelector(".fancybox-opened")).Count = 1)
        web.FindElement(By.CssSelector(".letras[value='A']")).Click()
        ' The letter A lists the two seeded medicines whose names start with A.
        Esperar(Function() Filas("#tableMedicamentos tr").Length = 2)
        ' The page centres the modal again a second after it lists them: click once it stands still.
        Threading.Thread.Sleep(1500)
        Dim marcas = web.FindElements(By.CssSelector("#tableMedicamentos .checks"))
        Assert.Equal({"AM1|Amoxicilina|", "AS1|Aspirina <infantil>|"}, Filas("#tableMedicamentos tr"))
        ' Each checkbox follows mostrarenreporte: Amoxicilina is on and Aspirina is off.
        Assert.Equal({True, False}, marcas.Select(Function(m) m.Selected))

        ' Each click calls mostrarEnReporte for that row, so two clicks turn AS1 on and then off
        ' again.
        marcas(1).Click()
        EsperarMensaje("Se mostrara en el reporte")
        Assert.Equal("True", Valor("SELECT mostrarenreporte FROM medicina WHERE codt = 'AS1'"))
        marcas(1).Click()
        EsperarMensaje("No se mostrara en el reporte")
        Assert.Equal("False", Valor("SELECT mostrarenreporte FROM medicina WHERE codt = 'AS1'"))
    End Sub

    <Fact>
    Public Sub ElReporteMuestraLasMedicinasMarcadasEnOrden()
        ' Three more flagged medicines make six shown, while Aspirina stays out because its flag
        ' is off.
        Sql("INSERT INTO medicina (codt, descripcion, existencia, mostrarenreporte) VALUES ('LO1', 'Loratadina', 20, TRUE), ('OM1', 'Omeprazol', 5, TRUE), ('PA1', 'Paracetamol', 1, TRUE)")
        web.FindElement(By.Id("btnreporte")).Click()
        EsperarMensaje("Seleccione un tipo de reporte")
        ' Least stock first, limited to five: 1, 2, 5, 7 and 10, which leaves out Loratadina with
        ' 20.
        Assert.Equal({"PA1|Paracetamol|1", "IB1|Ibuprofeno|2", "OM1|Omeprazol|5", "BE1|Bencetacil|7", "AM1|Amoxicilina|10"}, Reporte("Con menos existencia", "5"))
        Assert.Equal({"AM1|Amoxicilina|10", "BE1|Bencetacil|7", "IB1|Ibuprofeno|2", "LO1|Loratadina|20", "OM1|Omeprazol|5", "PA1|Paracetamol|1"}, Reporte("Por Nombre", "Todos"))
    End Sub

    ''' <summary>
    ''' Reads the report inside fancybox's iframe, skipping the header row, then goes back to the
    ''' page and closes the modal. It waits for the iframe to disappear so the next call starts from
    ''' a closed modal.
    ''' </summary>
    Private Function Reporte(ByVal tipo As String, ByVal cantidad As String) As String()
        Elegir("droptiporeporte", tipo)
        Elegir("dropcantidad", cantidad)
        web.FindElement(By.Id("btnreporte")).Click()
        Esperar(Function() web.FindElements(By.CssSelector("iframe.fancybox-iframe")).Count = 1)
        web.SwitchTo().Frame(web.FindElement(By.CssSelector("iframe.fancybox-iframe")))
        Esperar(Function() web.FindElements(By.TagName("td")).Count > 0)
        Dim lineas = Filas("tr").Skip(1).ToArray()
        web.SwitchTo().DefaultContent()
        Esperar(Function() web.FindElements(By.CssSelector(".fancybox-opened")).Count = 1)
        web.FindElement(By.ClassName("fancybox-close")).Click()
        Esperar(Function() web.FindElements(By.CssSelector("iframe.fancybox-iframe")).Count = 0)
        Return lineas
    End Function

    Private Sub Encabezado()
        Escribir("txtfactura", "1001")
        Escribir("txtserie", "A")
        Elegir("dropproveedor", "Farmacia Central")
    End Sub

    ' Picks today in FECHA's date picker and answers the date it wrote.
    Private Function ElegirHoy() As String
        web.FindElement(By.Id("txtfecha")).Click()
        Dim hoy = web.FindElement(By.CssSelector("#ui-datepicker-div .ui-datepicker-today a"))
        ' The link exists at once, but it is clicked only after the picker has finished showing
        ' it.
        Esperar(Function() hoy.Displayed)
        hoy.Click()
        Return Campo("txtfecha")
    End Function

    Private Sub AgregarLinea(ByVal cantidad As String, ByVal unidad As String, ByVal producto As String, ByVal precio As String)
        Escribir("txtcantidad", cantidad)
        Elegir("dropunidadmedida", unidad)
        Elegir("dropproducto", producto)
        Escribir("txtpreciounitario", precio)
        web.FindElement(By.Id("btnagregar")).Click()
    End Sub

    Private Sub Escribir(ByVal id As String, ByVal texto As String)
        web.FindElement(By.Id(id)).SendKeys(texto)
    End Sub

    Private Sub Elegir(ByVal id As String, ByVal texto As String)
        ' Clicks the option whose whole visible text equals texto, so the text must match exactly.
        web.FindElement(By.XPath($"//select[@id='{id}']/option[.='{texto}']")).Click()
    End Sub

    Private Function Campo(ByVal id As String) As String
        ' Reads the live value property, which holds what the page's script last set.
        Return web.FindElement(By.Id(id)).GetDomProperty("value")
    End Function

    Private Function Opciones(ByVal id As String) As String()
        Return web.FindElements(By.CssSelector($"#{id} option")).Select(Function(o) o.Text).ToArray()
    End Function

    ' The visible cells of each row, joined by "|".
    Private Function Filas(ByVal selector As String) As String()
        ' Hidden cells are skipped. A checkbox cell has no text, so rows with one end in "|", as
        ' in "AM1|Amoxicilina|".
        Return web.FindElements(By.CssSelector(selector)).Select(
            Function(f) String.Join("|", f.FindElements(By.CssSelector("td, th")).Where(Function(c) c.Displayed).Select(Function(c) c.Text))).ToArray()
    End Function

    Private Sub EsperarMensaje(ByVal texto As String)
        ' Passes as soon as any jGrowl notice shows exactly this text, including one left over
        ' from an earlier step.
        Esperar(Function() web.FindElements(By.ClassName("jGrowl-message")).Any(Function(m) m.Text = texto))
    End Sub

    Private Sub Esperar(ByVal condicion As Func(Of Boolean))
        ' Polls the condition until it returns true, or throws WebDriverTimeoutException after 15
        ' seconds.
        Call New WebDriverWait(web, TimeSpan.FromSeconds(15)).Until(Function(d) condicion())
    End Sub

    Private Shared Function Valor(ByVal sql As String) As String
        ' Connects with the first connection string listed in web.config.
        Using cn As New MySqlConnection(Config...<connectionStrings>.<add>.@connectionString)
            cn.Open()
            ' Returns the first column of the first row as text, or an empty string when there is
            ' none. Boolean columns come back as "True" or "False".
            Return Convert.ToString(New MySqlCommand(sql, cn).ExecuteScalar())
        End Using
    End Function

    Private Shared Sub Sql(ByVal sentencias As String)
        ' Runs a batch of statements separated by ";" in one command and ignores the scalar it
        ' returns.
        Valor(sentencias)
    End Sub
End Class

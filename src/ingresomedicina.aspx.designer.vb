Option Strict On
Option Explicit On

Imports System.Reflection
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class privado_ingresomedicina_aspx
        Inherits Global.privado_compramedicina

        Private Shared __initialized As Boolean
        Private Shared __fileDependencies As Object
        Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            Me.AppRelativeVirtualPath = "~/privado/ingresomedicina.aspx"
            If Not privado_ingresomedicina_aspx.__initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/privado/ingresomedicina.aspx"
                dependencies(1) = "~/privado/ingresomedicina.aspx.vb"
                privado_ingresomedicina_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                privado_ingresomedicina_aspx.__initialized = True
            End If
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl(vbCrLf &
                "<!doctype html>" & vbCrLf &
                "<html lang=""en"">" & vbCrLf &
                vbCrLf &
                "<head>" & vbCrLf &
                vbTab & "<meta charset=""utf-8""/>" & vbCrLf &
                vbTab & "<title> VIDA * SANA Online</title>" & vbCrLf &
                vbTab & vbCrLf &
                vbTab & "<link rel=""stylesheet"" href=""../css/layout.css"" type=""text/css"" media=""screen"" />" & vbCrLf &
                "    <link href=""../css/notifications.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf &
                "    <link href=""../css/jquery-ui-1.8.24.custom.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf &
                vbTab & vbCrLf &
                "    <style type=""text/css"">" & vbCrLf &
                "    " & vbCrLf &
                "    " & vbCrLf &
                "    .youtubeSmall:hover, .youtubeSmall:focus {" & vbCrLf &
                "   outline: none;" & vbCrLf &
                "border: 1px solid #77BACE;" & vbCrLf &
                "-webkit-box-shadow: inset 0 2px 2px #ccc, 0 0 10px #ADDCE6;" & vbCrLf &
                "-moz-box-shadow: inset 0 2px 2px #ccc, 0 0 10px #ADDCE6;" & vbCrLf &
                "box-shadow: inset 0 2px 2px #ccc, 0 0 10px #ADDCE6; " & vbCrLf &
                "background:#F2F5A9;" & vbCrLf &
                "cursor:pointer;" & vbCrLf &
                "}" & vbCrLf &
                " " & vbCrLf &
                ".youtubeSmall:active {" & vbCrLf &
                "   border: 1px solid #AAA;" & vbCrLf &
                "   border-bottom-color: #CCC;" & vbCrLf &
                "   border-top-color: #999;" & vbCrLf &
                "   -webkit-box-shadow: inset 0 1px 2px #aaa;" & vbCrLf &
                "   -moz-box-shadow:     inset 0 1px 2px #aaa;" & vbCrLf &
                "   box-shadow:          inset 0 1px 2px #aaa;" & vbCrLf &
                "   background: -webkit-linear-gradient(top, #E6E6E6, gainsboro);" & vbCrLf &
                "   background:  -moz-linear-gradient(top, #E6E6E6, gainsboro);" & vbCrLf &
                "   background:  -ms-linear-gradient(top, #E6E6E6, gainsboro);" & vbCrLf &
                "   background:          -o-linear-gradient(top, #E6E6E6, gainsboro);" & vbCrLf &
                "cursor:pointer;" & vbCrLf &
                "}" & vbCrLf &
                "    " & vbCrLf &
                "    table {" & vbCrLf &
                "    *border-collapse: collapse; /* IE7 and lower */" & vbCrLf &
                "    border-spacing: 0;" & vbCrLf &
                "    width: 95%;    " & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered {" & vbCrLf &
                "    border: solid #ccc 1px;" & vbCrLf &
                "    -moz-border-radius: 6px;" & vbCrLf &
                "    -webkit-border-radius: 6px;" & vbCrLf &
                "    border-radius: 6px;" & vbCrLf &
                "    -webkit-box-shadow: 0 1px 1px #ccc; " & vbCrLf &
                "    -moz-box-shadow: 0 1px 1px #ccc; " & vbCrLf &
                "    box-shadow: 0 1px 1px #ccc;     " & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered tr:hover {" & vbCrLf &
                "    background: #fbf8e9;" & vbCrLf &
                "    -o-transition: all 0.1s ease-in-out;" & vbCrLf &
                "    -webkit-transition: all 0.1s ease-in-out;" & vbCrLf &
                "    -moz-transition: all 0.1s ease-in-out;" & vbCrLf &
                "    -ms-transition: all 0.1s ease-in-out;" & vbCrLf &
                "    transition: all 0.1s ease-in-out;     " & vbCrLf &
                "}    " & vbCrLf &
                "    " & vbCrLf &
                ".bordered td, .bordered th {" & vbCrLf &
                "    border-left: 1px solid #ccc;" & vbCrLf &
                "    border-top: 1px solid #ccc;" & vbCrLf &
                "    padding: 2px;" & vbCrLf &
                "    text-align: left;    " & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered th {" & vbCrLf &
                "    background-color: #dce9f9;" & vbCrLf &
                "    background-image: -webkit-gradient(linear, left top, left bottom, from(#ebf3fc), to(#dce9f9));" & vbCrLf &
                "    background-image: -webkit-linear-gradient(top, #ebf3fc, #dce9f9);" & vbCrLf &
                "    background-image:    -moz-linear-gradient(top, #ebf3fc, #dce9f9);" & vbCrLf &
                "    background-image:     -ms-linear-gradient(top, #ebf3fc, #dce9f9);" & vbCrLf &
                "    background-image:      -o-linear-gradient(top, #ebf3fc, #dce9f9);" & vbCrLf &
                "    background-image:         linear-gradient(top, #ebf3fc, #dce9f9);" & vbCrLf &
                "    -webkit-box-shadow: 0 1px 0 rgba(255,255,255,.8) inset; " & vbCrLf &
                "    -moz-box-shadow:0 1px 0 rgba(255,255,255,.8) inset;  " & vbCrLf &
                "    box-shadow: 0 1px 0 rgba(255,255,255,.8) inset;        " & vbCrLf &
                "    border-top: none;" & vbCrLf &
                "    text-shadow: 0 1px 0 rgba(255,255,255,.5); " & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered td:first-child, .bordered th:first-child {" & vbCrLf &
                "    border-left: none;" & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered th:first-child {" & vbCrLf &
                "    -moz-border-radius: 6px 0 0 0;" & vbCrLf &
                "    -webkit-border-radius: 6px 0 0 0;" & vbCrLf &
                "    border-radius: 6px 0 0 0;" & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered th:last-child {" & vbCrLf &
                "    -moz-border-radius: 0 6px 0 0;" & vbCrLf &
                "    -webkit-border-radius: 0 6px 0 0;" & vbCrLf &
                "    border-radius: 0 6px 0 0;" & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered th:only-child{" & vbCrLf &
                "    -moz-border-radius: 6px 6px 0 0;" & vbCrLf &
                "    -webkit-border-radius: 6px 6px 0 0;" & vbCrLf &
                "    border-radius: 6px 6px 0 0;" & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered tr:last-child td:first-child {" & vbCrLf &
                "    -moz-border-radius: 0 0 0 6px;" & vbCrLf &
                "    -webkit-border-radius: 0 0 0 6px;" & vbCrLf &
                "    border-radius: 0 0 0 6px;" & vbCrLf &
                "}" & vbCrLf &
                vbCrLf &
                ".bordered tr:last-child td:last-child {" & vbCrLf &
                "    -moz-border-radius: 0 0 6px 0;" & vbCrLf &
                "    -webkit-border-radius: 0 0 6px 0;" & vbCrLf &
                "    border-radius: 0 0 6px 0;" & vbCrLf &
                "}" & vbCrLf &
                "</style>" & vbCrLf &
                vbCrLf &
                "    <link href=""source/jquery.fancybox.css"" rel=""stylesheet"" type=""text/css"" />" & vbCrLf &
                "    " & vbCrLf &
                "    <!--[if lt IE 9]>" & vbCrLf &
                vbTab & "<link rel=""stylesheet"" href=""css/ie.css"" type=""text/css"" media=""screen"" />" & vbCrLf &
                vbTab & "<script src=""http://html5shim.googlecode.com/svn/trunk/html5.js""></script>" & vbCrLf &
                vbTab & "<![endif]-->" & vbCrLf &
                vbTab & "<!--<script src=""../js/jquery-1.5.2.min.js"" type=""text/javascript""></script>-->" & vbCrLf &
                "    <script src=""../js/jquery-1.8.2.min.js"" type=""text/javascript""></script>" & vbCrLf &
                "    <script src=""source/jquery.fancybox.pack.js"" type=""text/javascript""></script>" & vbCrLf &
                vbTab & "<script src=""../js/jquery-ui-1.8.24.custom.min.js"" type=""text/javascript""></script>" & vbCrLf &
                "    <!--[if lt IE 9]>" & vbCrLf &
                vbTab & "<link rel=""stylesheet"" href=""css/ie.css"" type=""text/css"" media=""screen"" />" & vbCrLf &
                vbTab & "<script src=""http://html5shim.googlecode.com/svn/trunk/html5.js""></script>" & vbCrLf &
                vbTab & "<![endif]-->" & vbCrLf &
                vbCrLf &
                "    <script src=""../js/hideshow.js"" type=""text/javascript""></script>" & vbCrLf &
                vbTab & "<script src=""../js/jquery.tablesorter.min.js"" type=""text/javascript""></script>" & vbCrLf &
                vbTab & "<script type=""text/javascript"" src=""../js/jquery.equalHeight.js""></script>" & vbCrLf &
                "    <script type=""text/javascript"" src=""../js/jquery.easing.1.3.js""></script>" & vbCrLf &
                "    <script src=""../js/mylibs/jquery.notifications.js"" type=""text/javascript""></script>" & vbCrLf &
                vbCrLf &
                "    <script type=""text/javascript"">" & vbCrLf &
                "        var usuario="""";" & vbCrLf &
                vbCrLf &
                "        function mensajecorrecto(mensaje) {" & vbCrLf &
                "            $.jGrowl(mensaje, { theme: 'success' });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function mensajeerror(mensaje) {" & vbCrLf &
                "            $.jGrowl(mensaje, { theme: 'error' });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function mensajeadvertencia(mensaje) {" & vbCrLf &
                "            $.jGrowl(mensaje, { theme: 'warning' });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "        $(function () {" & vbCrLf &
                vbCrLf &
                "            $(""#txtfecha"").datepicker({" & vbCrLf &
                "                numberOfMonths: 1," & vbCrLf &
                "                dateFormat: 'dd/mm/yy'," & vbCrLf &
                "                showAnim: 'slide'," & vbCrLf &
                "                firstDay: 0," & vbCrLf &
                "                onSelect: function (dateText) {" & vbCrLf &
                "                    document.getElementById('txtfactura').focus();" & vbCrLf &
                "                }" & vbCrLf &
                "            });" & vbCrLf &
                "        });" & vbCrLf &
                vbCrLf &
                "        function formatofecha(fecha, separador) {" & vbCrLf &
                "            var arreglofecha = fecha.split(""/"");" & vbCrLf &
                "            var anio = arreglofecha[2];" & vbCrLf &
                "            var mes = arreglofecha[1];" & vbCrLf &
                "            var dia = arreglofecha[0];" & vbCrLf &
                "            return (anio + separador + mes + separador + dia);" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function abremodal(ruta) {" & vbCrLf &
                "            $.fancybox.open({" & vbCrLf &
                "                href: ruta," & vbCrLf &
                "                type: 'iframe'," & vbCrLf &
                "                padding: 5" & vbCrLf &
                "            });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function mostrarmodal(control) {" & vbCrLf &
                "            $.fancybox.open(""#"" + control);" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "        /*INICIO DOCUMENT READY*/" & vbCrLf &
                "        $(document).ready(function () {" & vbCrLf &
                vbCrLf &
                "            usuario = document.getElementById('usuario').innerHTML;" & vbCrLf &
                "            $(""#btnseleccionartratamientos"").click(function () {" & vbCrLf &
                "                mostrarmodal('divseleccionartratamientos');" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $('.checks').live('click', function () {" & vbCrLf &
                "                var correlativo = $(this).closest(""tr"").find("".correlativo"").html();" & vbCrLf &
                "                //var estado = $(this).attr('checked');" & vbCrLf &
                "                var estado = $(this).is(':checked');  // true" & vbCrLf &
                "                $.ajax({" & vbCrLf &
                "                    type: ""POST""," & vbCrLf &
                "                    url: ""../WSIngresomedicina.asmx/mostrarEnReporte""," & vbCrLf &
                "                    data: '{estado:""' + estado + '"",correlativo:'+ correlativo +'}'," & vbCrLf &
                "                    contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                    dataType: ""json""," & vbCrLf &
                "                    success: function (msg) {" & vbCrLf &
                "                        if (msg.d.substring(0, 5) == ""ERROR"") {" & vbCrLf &
                "                            mensajeerror(msg.d);" & vbCrLf &
                "                        } else {" & vbCrLf &
                "                            mensajecorrecto(msg.d);" & vbCrLf &
                "                        }" & vbCrLf &
                "                    }," & vbCrLf &
                "                    error: function (msg) { mensajeadvertencia(msg.responseText); }" & vbCrLf &
                "                });" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            $("".letras"").click(function () {" & vbCrLf &
                "                var letra = $(this).val();" & vbCrLf &
                "                console.log(letra);" & vbCrLf &
                "                $.ajax({" & vbCrLf &
                "                    type: ""POST""," & vbCrLf &
                "                    url: ""../WSIngresomedicina.asmx/datosProductoPorLetra""," & vbCrLf &
                "                    data: '{letra:""' + letra + '""}'," & vbCrLf &
                "                    contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                    dataType: ""json""," & vbCrLf &
                "                    success: function (msg) {" & vbCrLf &
                vbCrLf &
                "                        var html = '';" & vbCrLf &
                "                        $.each(msg.d, function () {" & vbCrLf &
                vbCrLf &
                "                            var codt = this.CodT;" & vbCrLf &
                "                            var descripcion = this.descripcion;" & vbCrLf &
                "                            var correlativo = this.correlativo;" & vbCrLf &
                "                            var mostrarEnReporte = this.mostrarEnReporte;" & vbCrLf &
                "                            var selectCheck = '';" & vbCrLf &
                "                            if (mostrarEnReporte == true)" & vbCrLf &
                "                                selectCheck = 'checked';" & vbCrLf &
                "                            html += '<tr class=""fila"">' +" & vbCrLf &
                "                            '<td style=""display:none;"" class=""correlativo"">' + correlativo + '</td>' +" & vbCrLf &
                "                            '<td>' + $('<div>').text(codt).html() + '</td>' +" & vbCrLf &
                "                            '<td>' + $('<div>').text(descripcion).html() + '</td>' +" & vbCrLf &
                "                            '<td><input class=""checks"" type=""checkbox"" ' + selectCheck + ' /></td>' +" & vbCrLf &
                "                            '</tr>';" & vbCrLf &
                vbCrLf &
                "                        });" & vbCrLf &
                "                        $(""#tableMedicamentos"").html(html);" & vbCrLf &
                "                        setTimeout(""$.fancybox.update();"", 1000);" & vbCrLf &
                "                    }," & vbCrLf &
                "                    error: function (msg) { alert(msg.responseText); }" & vbCrLf &
                "                });" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            /*---------R E P O R T E   D E   M E D I C A M E N T O S-------------*/" & vbCrLf &
                "            $(""#btnreporte"").click(function () {" & vbCrLf &
                "                var tiporeporte = document.getElementById('droptiporeporte');" & vbCrLf &
                vbCrLf &
                "                if (tiporeporte.value == ""0"") { mensajeadvertencia(""Seleccione un tipo de reporte""); tiporeporte.focus(); return; }" & vbCrLf &
                vbCrLf &
                "                var cantidad = document.getElementById('dropcantidad');" & vbCrLf &
                "                $.ajax({" & vbCrLf &
                "                    type: ""POST""," & vbCrLf &
                "                    url: ""../WSIngresomedicina.asmx/reporteMedicina""," & vbCrLf &
                "                    data: ""{tiporeporte:'"" + tiporeporte.value + ""',cantidad:'"" + cantidad.value + ""'}""," & vbCrLf &
                "                    contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                    dataType: ""json""," & vbCrLf &
                "                    success: reportesi," & vbCrLf &
                "                    error: reporteno" & vbCrLf &
                "                });" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            function reportesi(msg) {" & vbCrLf &
                "                var mensaje = msg.d;" & vbCrLf &
                "                if (mensaje.substring(0, 5) == ""ERROR"")" & vbCrLf &
                "                    mensajeerror(mensaje);" & vbCrLf &
                "                else {" & vbCrLf &
                "                    abremodal(mensaje);" & vbCrLf &
                "                }" & vbCrLf &
                vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            function reporteno(msg) { mensajeerror(msg.responseText); }" & vbCrLf &
                vbCrLf &
                "            /*---------FIN REPORTE DE MEDICAMENTOS------*/" & vbCrLf &
                vbCrLf &
                "            cargaproveedores();" & vbCrLf &
                "            cargaunidaddemedida();" & vbCrLf &
                "            cargamedicina();" & vbCrLf &
                vbCrLf &
                "            //When page loads..." & vbCrLf &
                "            $("".tab_content"").hide(); //Hide all content" & vbCrLf &
                "            $(""ul.tabs li:first"").addClass(""active"").show(); //Activate first tab" & vbCrLf &
                "            $("".tab_content:first"").show(); //Show first tab content" & vbCrLf &
                vbCrLf &
                "            //On Click Event" & vbCrLf &
                "            $(""ul.tabs li"").click(function () {" & vbCrLf &
                vbCrLf &
                "                $(""ul.tabs li"").removeClass(""active""); //Remove any ""active"" class" & vbCrLf &
                "                $(this).addClass(""active""); //Add ""active"" class to selected tab" & vbCrLf &
                "                $("".tab_content"").hide(); //Hide all tab content" & vbCrLf &
                vbCrLf &
                "                var activeTab = $(this).find(""a"").attr(""href""); //Find the href attribute value to identify the active tab + content" & vbCrLf &
                "                $(activeTab).fadeIn(); //Fade in the active ID content" & vbCrLf &
                "                return false;" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "            //BOTON CANCELAR OPERACION ACTUALIZAR O ELIMINAR" & vbCrLf &
                "            $('#btncancelar').click(function () {" & vbCrLf &
                "                inicializa();" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "            $('#btnguardar').click(function () {" & vbCrLf &
                "                /*ENCABEZADO*/" & vbCrLf &
                "                var fecha = document.getElementById('txtfecha');" & vbCrLf &
                "                var factura = document.getElementById('txtfactura');" & vbCrLf &
                "                var serie = document.getElementById('txtserie');" & vbCrLf &
                "                var dropproveedor = document.getElementById('dropproveedor');" & vbCrLf &
                "                var total = document.getElementById('txttotal');" & vbCrLf &
                vbCrLf &
                "                if (!fecha.value) {" & vbCrLf &
                "                    mensajeadvertencia(""No ha ingresado una fecha""); fecha.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (!factura.value || isNaN(factura.value)) {" & vbCrLf &
                "                    mensajeadvertencia(""Ingrese un numero de factura valido""); factura.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (!serie.value) {" & vbCrLf &
                "                    mensajeadvertencia(""Ingrese un numero de serie valido""); serie.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (dropproveedor.selectedIndex < 1) {" & vbCrLf &
                "                    mensajeadvertencia(""Seleccione un proveedor""); dropproveedor.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                vbCrLf &
                "                    //DATOS DEL ENCABEZADO" & vbCrLf &
                "                    var arregloEncabezado = new Array();" & vbCrLf &
                "                    arregloEncabezado.push({ idcompra: 0, factura: factura.value, serie: serie.value, nitproveedor: dropproveedor.value, fecha: formatofecha(fecha.value, ''), idusuario: usuario, total: total.value });" & vbCrLf &
                "                    console.log(arregloEncabezado);" & vbCrLf &
                vbCrLf &
                "                    //ARREGLO DEL DETALLE DE LA GUIA" & vbCrLf &
                "                    var arregloDetalle = new Array();" & vbCrLf &
                "                    var n = 0;" & vbCrLf &
                "                    var idmedicina = """";" & vbCrLf &
                "                    var idunidadmedida = 0;" & vbCrLf &
                "                    var cantidad = 0;" & vbCrLf &
                "                    var preciounitario = 0;" & vbCrLf &
                "                    var subtotal = 0;" & vbCrLf &
                vbCrLf &
                "                    $('#detalle tr').each(function (index) {" & vbCrLf &
                vbCrLf &
                "                        $(this).children(""td"").each(function (index2) {" & vbCrLf &
                vbCrLf &
                "                            switch (index2) {" & vbCrLf &
                "                                case 0:" & vbCrLf &
                "                                    cantidad = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                "                                case 1:" & vbCrLf &
                "                                    idmedicina = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                "                                case 3:" & vbCrLf &
                "                                    idunidadmedida = $(this).text();" & vbCrLf &
                "                                case 4:" & vbCrLf &
                "                                    preciounitario = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                "                                case 5:" & vbCrLf &
                "                                    subtotal = $(this).text();" & vbCrLf &
                "                                    break;" & vbCrLf &
                "                            }" & vbCrLf &
                vbCrLf &
                "                        });" & vbCrLf &
                "                        arregloDetalle.push({ idmedicina: idmedicina, idunidadmedida: idunidadmedida, cantidad: cantidad, preciounitario: preciounitario, subtotal: subtotal });" & vbCrLf &
                "                        n++;" & vbCrLf &
                "                    });" & vbCrLf &
                vbCrLf &
                "                    console.log(arregloDetalle);" & vbCrLf &
                vbCrLf &
                "                    if (n > 0) {" & vbCrLf &
                "                        /*     LLAMADA AL WEB SERVICE     */" & vbCrLf &
                "                        $.ajax({" & vbCrLf &
                "                            type: ""POST""," & vbCrLf &
                "                            url: ""../WSIngresomedicina.asmx/GuardarIngresoMedicina""," & vbCrLf &
                "                            data: ""{'arregloEncabezado':"" + JSON.stringify(arregloEncabezado) + "",'arregloDetalle':"" + JSON.stringify(arregloDetalle) + ""}""," & vbCrLf &
                "                            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                            dataType: ""json""," & vbCrLf &
                "                            success: guardaGuia," & vbCrLf &
                "                            error: guardaGuiaerror" & vbCrLf &
                "                        });" & vbCrLf &
                "                    } else {" & vbCrLf &
                "                        mensajeadvertencia(""No ha ingresado ningun detalle de compra"");" & vbCrLf &
                "                        dropproveedor.focus();" & vbCrLf &
                "                    }" & vbCrLf &
                "                }" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            function guardaGuia(msg) {" & vbCrLf &
                "                if (msg.d.substring(0, 5) == ""ERROR"") { mensajeerror(msg.d); }" & vbCrLf &
                "                else {" & vbCrLf &
                "                    mensajecorrecto(msg.d);" & vbCrLf &
                "                    $(""#detalle"").html("""");" & vbCrLf &
                "                    var fecha = document.getElementById('txtfecha');" & vbCrLf &
                "                    var factura = document.getElementById('txtfactura');" & vbCrLf &
                "                    var serie = document.getElementById('txtserie');" & vbCrLf &
                "                    var dropproveedor = document.getElementById('dropproveedor');" & vbCrLf &
                "                    var cantidad = document.getElementById('txtcantidad');" & vbCrLf &
                "                    var dropunidadmedida = document.getElementById('dropunidadmedida');" & vbCrLf &
                "                    var dropproducto = document.getElementById('dropproducto');" & vbCrLf &
                "                    var preciounitario = document.getElementById('txtpreciounitario');" & vbCrLf &
                "                    var total = document.getElementById('txttotal');" & vbCrLf &
                "                    factura.value = """";" & vbCrLf &
                "                    fecha.value = """";" & vbCrLf &
                "                    serie.value = """";" & vbCrLf &
                "                    dropproveedor.selectedIndex = 0;" & vbCrLf &
                "                    cantidad.value = """";" & vbCrLf &
                "                    dropunidadmedida.selectedIndex = 0;" & vbCrLf &
                "                    dropproducto.selectedIndex = 0;" & vbCrLf &
                "                    preciounitario.value = """";" & vbCrLf &
                "                    total.value = 0;" & vbCrLf &
                "                }" & vbCrLf &
                "            }" & vbCrLf &
                vbCrLf &
                "            function guardaGuiaerror(msg) { mensajeerror(msg.responseText); }" & vbCrLf &
                vbCrLf &
                "            //BOTON CANCELAR OPERACION ACTUALIZAR O ELIMINAR" & vbCrLf &
                "            $('#btnagregar').click(function () {" & vbCrLf &
                "                /*ENCABEZADO*/" & vbCrLf &
                "                var fecha = document.getElementById('txtfecha');" & vbCrLf &
                "                var factura = document.getElementById('txtfactura');" & vbCrLf &
                "                var serie = document.getElementById('txtserie');" & vbCrLf &
                "                var dropproveedor = document.getElementById('dropproveedor');" & vbCrLf &
                "                /*DETALLE*/" & vbCrLf &
                "                var cantidad = document.getElementById('txtcantidad');" & vbCrLf &
                "                var dropunidadmedida = document.getElementById('dropunidadmedida');" & vbCrLf &
                "                var dropproducto = document.getElementById('dropproducto');" & vbCrLf &
                "                var preciounitario = document.getElementById('txtpreciounitario');" & vbCrLf &
                "                var total = document.getElementById('txttotal');" & vbCrLf &
                "                if (!fecha.value) {" & vbCrLf &
                "                    mensajeadvertencia(""No ha ingresado una fecha""); fecha.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (!factura.value || isNaN(factura.value)) {" & vbCrLf &
                "                    mensajeadvertencia(""Ingrese un numero de factura valido""); factura.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (!serie.value) {" & vbCrLf &
                "                    mensajeadvertencia(""Ingrese un numero de serie valido""); serie.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (dropproveedor.selectedIndex < 1) {" & vbCrLf &
                "                    mensajeadvertencia(""Seleccione un proveedor""); dropproveedor.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (!cantidad.value || isNaN(cantidad.value)) {" & vbCrLf &
                "                    mensajeadvertencia(""Ingrese una cantidad valida""); cantidad.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (dropunidadmedida.selectedIndex < 1) {" & vbCrLf &
                "                    mensajeadvertencia(""Seleccione una unidad de medida""); dropunidadmedida.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (dropproducto.selectedIndex < 1) {" & vbCrLf &
                "                    mensajeadvertencia(""Seleccione un producto o medicamento""); dropproducto.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else if (!preciounitario.value || isNaN(preciounitario.value)) {" & vbCrLf &
                "                    mensajeadvertencia(""Ingrese un precio valido""); preciounitario.focus(); return;" & vbCrLf &
                "                }" & vbCrLf &
                "                else {" & vbCrLf &
                vbCrLf &
                "                    var codigohtml = '';" & vbCrLf &
                "                    codigohtml = codigohtml + '<tr>' +" & vbCrLf &
                "                                        '<td>' + cantidad.value + '</td>' +" & vbCrLf &
                "                                        '<td style=""display:none;"">' + $('<div>').text(dropproducto.value).html() + '</td>' +" & vbCrLf &
                "                                        '<td>' + $('<div>').text(dropproducto.options[dropproducto.selectedIndex].text).html() + '</td>' +" & vbCrLf &
                "                                        '<td style=""display:none;"">' + dropunidadmedida.value + '</td>' +" & vbCrLf &
                "                                        '<td>' + preciounitario.value + '</td>' +" & vbCrLf &
                "                                        '<td>' + preciounitario.value * cantidad.value + '</td>' +" & vbCrLf &
                "                                    '</tr>';" & vbCrLf &
                "                    $(""#detalle"").append(codigohtml);" & vbCrLf &
                "                    total.value = parseFloat(total.value) + (parseFloat(preciounitario.value) * parseFloat(cantidad.value));" & vbCrLf &
                "                    cantidad.value = """";" & vbCrLf &
                "                    dropunidadmedida.selectedIndex = 0;" & vbCrLf &
                "                    dropproducto.selectedIndex = 0;" & vbCrLf &
                "                    preciounitario.value = """";" & vbCrLf &
                vbCrLf &
                "                }" & vbCrLf &
                vbCrLf &
                "                cantidad.focus();" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "            /*FIN DOCUMENT READY*/" & vbCrLf &
                "        });" & vbCrLf &
                vbCrLf &
                vbTab & "    function cargaproveedores() {" & vbCrLf &
                vbCrLf &
                vbTab & "        $.ajax({" & vbCrLf &
                vbTab & "            type: ""POST""," & vbCrLf &
                vbTab & "            url: ""../WSIngresomedicina.asmx/datosproveedor""," & vbCrLf &
                vbTab & "            data: '{}'," & vbCrLf &
                vbTab & "            contentType: ""application/json; charset=utf-8""," & vbCrLf &
                vbTab & "            dataType: ""json""," & vbCrLf &
                vbTab & "            success: proveedorsi," & vbCrLf &
                vbTab & "            error: proveedorno" & vbCrLf &
                vbTab & "        });" & vbCrLf &
                "        " & vbCrLf &
                "        }" & vbCrLf &
                "        " & vbCrLf &
                "        function proveedorsi(msg) {" & vbCrLf &
                "            $.each(msg.d, function () {" & vbCrLf &
                "                var nit = this.Nit;" & vbCrLf &
                "                var nombre = this.Nombre;" & vbCrLf &
                "                //alert("" preveedor con nit "" + nit + "" y nombre "" + nombre);" & vbCrLf &
                "                $(""#dropproveedor"").append($(""<option></option>"").attr(""value"", nit).text(nombre))" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function proveedorno(msg) {" & vbCrLf &
                vbCrLf &
                "            alert(msg.responseText)" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                vbCrLf &
                vbCrLf &
                "        function cargaunidaddemedida() {" & vbCrLf &
                vbCrLf &
                "            $.ajax({" & vbCrLf &
                "                type: ""POST""," & vbCrLf &
                "                url: ""../WSIngresomedicina.asmx/datosunidadmedida""," & vbCrLf &
                "                data: '{}'," & vbCrLf &
                "                contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                dataType: ""json""," & vbCrLf &
                "                success: medicinasi," & vbCrLf &
                "                error: medicinano" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function medicinasi(msg) {" & vbCrLf &
                "            $.each(msg.d, function () {" & vbCrLf &
                "                var id = this.idunidad;" & vbCrLf &
                "                var descripcion = this.descripcion;" & vbCrLf &
                "                //alert("" preveedor con nit "" + nit + "" y nombre "" + nombre);" & vbCrLf &
                "                $(""#dropunidadmedida"").append($(""<option></option>"").attr(""value"", id).text(descripcion))" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function medicinano(msg) {" & vbCrLf &
                vbCrLf &
                "            mensajeerror(msg.responseText);" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function cargamedicina() {" & vbCrLf &
                vbCrLf &
                "            $.ajax({" & vbCrLf &
                "                type: ""POST""," & vbCrLf &
                "                url: ""../WSIngresomedicina.asmx/datosproducto""," & vbCrLf &
                "                data: '{}'," & vbCrLf &
                "                contentType: ""application/json; charset=utf-8""," & vbCrLf &
                "                dataType: ""json""," & vbCrLf &
                "                success: productosi," & vbCrLf &
                "                error: productono" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function productosi(msg) {" & vbCrLf &
                "            $.each(msg.d, function () {" & vbCrLf &
                "                var id = this.idproducto;" & vbCrLf &
                "                var descripcion = this.descripcion;" & vbCrLf &
                "                //alert("" preveedor con nit "" + nit + "" y nombre "" + nombre);" & vbCrLf &
                "                $(""#dropproducto"").append($(""<option></option>"").attr(""value"", id).text(descripcion))" & vbCrLf &
                "            });" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function productono(msg) {" & vbCrLf &
                vbCrLf &
                "            alert(msg.responseText)" & vbCrLf &
                vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "        function mensaje() {" & vbCrLf &
                "            $.jGrowl(""Prueba"", { theme: 'success' });" & vbCrLf &
                "        }" & vbCrLf &
                vbCrLf &
                "</script>" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "</head>" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "<body>" & vbCrLf &
                "<form id=""formulario"" >" & vbCrLf &
                vbTab & "<header id=""header"">" & vbCrLf &
                vbTab & vbTab & "<hgroup>" & vbCrLf &
                vbTab & vbTab & vbTab & "<h1 class=""site_title""><a href=""menu.aspx"">VIDA * SANA Online</a></h1>" & vbCrLf &
                vbTab & vbTab & vbTab & "<h2 class=""section_title"">VIDA * SANA</h2><div class=""btn_view_site""></div>" & vbCrLf &
                vbTab & vbTab & "</hgroup>" & vbCrLf &
                vbTab & "</header> <!-- end of header bar -->" & vbCrLf &
                vbTab & vbCrLf &
                vbTab & "<section id=""secondary_bar"">" & vbCrLf &
                vbTab & vbTab & "<div class=""user"">" & vbCrLf &
                vbTab & vbTab & vbTab & "<p>Usuario Conectado: ")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 118, 23765, True})
            Return literal
        End Function

        Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As MethodInfo
            Dim helperType As Type = Type.GetType("Microsoft.VisualStudio.Web.PageInspector.Runtime.WebForms.TraceHelpers, Microsoft.VisualStudio.Web.PageInspector.Tracing, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
            If helperType IsNot Nothing Then
                Return helperType.GetMethod(helperName)
            End If
            Return Nothing
        End Function

        Private Sub __PageInspector_SetTraceData(ByVal parameters As Object())
            If privado_ingresomedicina_aspx.__PageInspector_SetTraceDataMethod IsNot Nothing Then
                privado_ingresomedicina_aspx.__PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlusuario() As Label
            Dim userLabel As Label = New Label()
            Me.usuario = userLabel
            userLabel.ApplyStyleSheetSkin(Me)
            userLabel.Text = ""
            CType(userLabel, IAttributeAccessor).SetAttribute("style", "text-transform:uppercase;color:#04B404;text-shadow: 1px 1px white; font-weight:bolder;")
            userLabel.ID = "usuario"
            Me.__PageInspector_SetTraceData(New Object() {userLabel, Nothing, 23883, 154, False})
            Return userLabel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl("</p>" & vbCrLf &
                vbTab & vbTab & vbTab & "<!-- <a class=""logout_user"" href=""#"" title=""Logout"">Logout</a> -->" & vbCrLf &
                vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & vbTab & "<div class=""breadcrumbs_container"">" & vbCrLf &
                vbTab & vbTab & vbTab & "<article class=""breadcrumbs""><a href=""menu.aspx"">VIDA * SANA Online</a> <div class=""breadcrumb_divider""></div> <a class=""current"">Web</a></article>" & vbCrLf &
                vbTab & vbTab & "</div>" & vbCrLf &
                vbTab & "</section><!-- end of secondary bar -->" & vbCrLf &
                vbTab & vbCrLf &
                vbTab & "<aside id=""sidebar"" class=""column"">" & vbCrLf &
                vbCrLf &
                "            <h3>PACIENTES</h3>" & vbLf &
                vbTab & vbTab & "<ul class=""toggle"">" & vbLf &
                "            <li class=""icn_new_article""><a href=""pacienteconsulta.aspx"">Consulta</a></li>" & vbLf &
                vbTab & vbTab & vbTab & "<li class=""icn_edit_article""><a href=""paciente.aspx"">Paciente</a></li>" & vbLf &
                vbTab & vbTab & vbTab & "<li class=""icn_categories""><a  href=""pacientehistorial.aspx"">Historial</a></li>" & vbLf &
                vbTab & vbTab & "</ul>" & vbLf &
                "        <h3>MEDICAMENTOS</h3>" & vbLf &
                vbTab & vbTab & "<ul class=""toggle"">" & vbLf &
                "            <li class=""icn_folder""><a href=""#"" style=""color:#04B404;text-shadow: 1px 1px white; font-weight:bolder;"">Compra de medicamento</a></li>" & vbLf &
                "            " & vbLf &
                vbTab & vbTab & "</ul>" & vbLf &
                vbTab & vbTab & "<h3>DATOS DE CONSULTA</h3>" & vbLf &
                vbTab & vbTab & "<ul class=""toggle"">" & vbLf &
                vbTab & vbTab & vbTab & "<li class=""icn_folder""><a href=""tratamiento.aspx"">Tratamientos</a></li>" & vbLf &
                vbTab & vbTab & vbTab & "<li class=""icn_folder""><a href=""sintoma.aspx"">Sintomas</a></li>" & vbLf &
                "            <li class=""icn_folder""><a href=""partedelcuerpo.aspx"">Partes del cuerpo</a></li>" & vbLf &
                "            " & vbLf &
                vbTab & vbTab & "</ul>" & vbLf &
                "        <h3>DATOS GENERALES</h3>" & vbLf &
                vbTab & vbTab & "<ul class=""toggle"">" & vbLf &
                vbTab & vbTab & "    <!--<li class=""icn_folder""><a href=""empresa.aspx"">Clinica</a></li>-->" & vbLf &
                vbTab & vbTab & "    <li class=""icn_folder""><a href=""empleado.aspx"">Empleados</a></li>" & vbLf &
                "            <li class=""icn_folder""><a href=""empleadopuesto.aspx"">Cargos</a></li>" & vbLf &
                "            " & vbTab & vbTab & "    <li class=""icn_folder""><a href=""profesion.aspx"">Profesiones</a></li>" & vbLf &
                "            <li class=""icn_folder""><a href=""nacionalidad.aspx"">Nacionalidades</a></li>" & vbLf &
                "            <li class=""icn_folder"">")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 24037, 1703, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl("Datos Clinica")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 25778, 13, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlAnchor
            Dim anchor As HtmlAnchor = New HtmlAnchor()
            anchor.HRef = "empresa.aspx"
            Dim parser As IParserAccessor = anchor
            parser.AddParsedSubObject(Me.__BuildControl__control5())
            Me.__PageInspector_SetTraceData(New Object() {anchor, Nothing, 25740, 55, False})
            Return anchor
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As LiteralControl
            Dim literal As LiteralControl = New LiteralControl("</li>" & vbLf &
                vbTab & vbTab & vbLf &
                "        </ul>" & vbLf &
                vbTab & vbTab & "<h3>USUARIOS</h3>" & vbLf &
                vbTab & vbTab & "<ul class=""toggle"">" & vbLf &
                vbTab & vbTab & vbTab & "<li class=""icn_add_user""><a href=""usuario.aspx"">Usuarios</a></li>" & vbLf &
                "<!--" & vbTab & vbTab & vbTab & "<li class=""icn_view_users""><a href=""usuarioperfil.aspx"">Perfiles</a></li>" & vbLf &
                vbTab & vbTab & vbTab & "<li class=""icn_profile""><a href=""usuariorol.aspx"">Roles</a></li>-->" & vbLf &
                vbTab & vbTab & "    <li class=""icn_profile""><a href=""usuarioactualizar.aspx"">Cambiar Contrasena</a></li>" & vbLf &
                vbTab & vbTab & "<li class=""icn_profile""><a href=""logout.aspx"">Cerrar sesion</a></li>" & vbLf &
                vbTab & vbTab & "</ul>" & vbLf &
                vbTab & vbTab & vbLf &
                vbTab & vbTab & "<footer>" & vbLf &
                vbTab & vbTab & vbTab & "<hr />" & vbLf &
                vbTab & vbTab & vbTab & "<p><strong>Copyright &copy; 2012 Control medico web 1.0</strong></p>" & vbLf &
                vbTab & vbTab & vbTab & vbLf &
                vbTab & vbTab & "</footer>" & vbCrLf &
                vbCrLf &
                vbCrLf &
                "    </aside><!-- end of sidebar -->" & vbCrLf &
                vbTab & vbCrLf &
                vbTab & "<section id=""main"" class=""column"">" & vbCrLf &
                vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbCrLf &
                vbTab & vbTab & "<article class=""module width_full"">" & vbCrLf &
                vbTab & vbTab & vbTab & "<header><h3>INGRESO MEDICINA</h3></header>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<div class=""module_content"">" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<fieldset style=""width:48%; float:left; margin-right: 3%;""> <!-- to make two field float next to one another, adjust values accordingly -->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<label>FECHA</label>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<input type=""text"" id=""txtfecha"" style=""width:92%;""/>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</fieldset>" & vbCrLf &
                vbCrLf &
                "                        <fieldset style=""width:48%; float:left;""> <!-- to make two field float next to one another, adjust values accordingly -->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<label>FACTURA</label>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<input type=""text"" id=""txtfactura"" style=""width:92%;""/>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</fieldset>" & vbCrLf &
                vbCrLf &
                "                        <fieldset style=""width:48%; float:left;margin-right: 3%;""> <!-- to make two field float next to one another, adjust values accordingly -->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<label>SERIE</label>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<input type=""text"" id=""txtserie"" style=""width:92%;""/>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</fieldset>" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<fieldset style=""width:48%; float:left;""> <!-- to make two field float next to one another, adjust values accordingly -->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<label>PROVEEDOR</label>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<select id=""dropproveedor"" style=""width:92%;"">" & vbCrLf &
                "                                <option value=""0"">Seleccione un proveedor</option>" & vbCrLf &
                "                            </select>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</fieldset>" & vbCrLf &
                "                        " & vbCrLf &
                "                        <div class=""clear""></div>" & vbCrLf &
                vbCrLf &
                "                        <fieldset>" & vbCrLf &
                "                            " & vbCrLf &
                "                            <div style=""width:7%; float:left;"">" & vbCrLf &
                "                                <label>CANTIDAD</label>" & vbCrLf &
                "                                <input type=""text"" id=""txtcantidad"" />" & vbCrLf &
                "                            </div>" & vbCrLf &
                vbCrLf &
                "                            <div style=""width:20%;float:left;margin-left:20px;"">" & vbCrLf &
                "                                <label>UNIDAD MEDIDA</label>" & vbCrLf &
                "                                <select id=""dropunidadmedida"" >" & vbCrLf &
                "                                    <option value=""0"">Seleccione Unidad</option>" & vbCrLf &
                "                                </select>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                           " & vbCrLf &
                "                            <div style=""width:20%;float:left;margin-left:20px;"">" & vbCrLf &
                "                                <label>PRODUCTO</label>" & vbCrLf &
                "                                <select id=""dropproducto"" >" & vbCrLf &
                "                                    <option value=""0"">Seleccione producto</option>" & vbCrLf &
                "                                </select>" & vbCrLf &
                "                            </div>" & vbCrLf &
                "                            <div style=""width:15%;float:left;margin-left:20px;"">" & vbCrLf &
                "                                <label>PRECIO UNITARIO Q.</label>" & vbCrLf &
                "                                <input type=""text"" id=""txtpreciounitario"" />" & vbCrLf &
                "                           </div>" & vbCrLf &
                "                                      <div style=""width:10%;float:left;margin-left:40px;"">" & vbCrLf &
                "                                      " & vbCrLf &
                "                                <input type=""button"" id=""btnagregar"" class=""youtube"" value=""Agregar"" style=""margin-top:24px;""/>" & vbCrLf &
                "                                     " & vbCrLf &
                "                                     </div>" & vbCrLf &
                "                         " & vbCrLf &
                "                         <br />" & vbCrLf &
                "                         " & vbCrLf &
                vbCrLf &
                "                        </fieldset>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbCrLf &
                "                <div style=""width:100%;"">" & vbCrLf &
                "                            <table id=""encabezado"" class=""bordered"">" & vbCrLf &
                "                                <thead>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td>CANTIDAD</td>" & vbCrLf &
                "                                        <td style=""display:none;"">CODIGOPRODUCTO</td>" & vbCrLf &
                "                                        <td>PRODUCTO</td>" & vbCrLf &
                "                                        <td style=""display:none;"">UNIDADMEDIDA</td>" & vbCrLf &
                "                                        <td>PRECIO</td>" & vbCrLf &
                "                                        <td>SUBTOTAL</td>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    " & vbCrLf &
                "                                </thead>" & vbCrLf &
                "                                <tbody id=""detalle"">" & vbCrLf &
                "                                " & vbCrLf &
                "                                </tbody>" & vbCrLf &
                "                            </table>" & vbCrLf &
                "                         </div>" & vbCrLf &
                vbCrLf &
                "                         <br />" & vbCrLf &
                vbCrLf &
                "                        <fieldset style=""width:48%; float:right;""> <!-- to make two field float next to one another, adjust values accordingly -->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<label>TOTAL</label>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<input type=""text"" id=""txttotal"" value=""0"" disabled=""disabled"" style=""width:92%;""/>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</fieldset>" & vbCrLf &
                "                        <br /><br /><br /><br /><br /><br />" & vbCrLf &
                vbCrLf &
                vbCrLf &
                vbCrLf &
                "                </div>" & vbCrLf &
                vbTab & vbTab & vbTab & "<footer>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""submit_linkizquierda"">" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "    <input type=""button"" id=""btnguardar"" class=""youtube"" value=""Guardar""/>" & vbCrLf &
                "                        " & vbCrLf &
                "                        <input type=""button"" id=""btnactualizar"" class=""youtube"" value=""Actualizar"" style=""display:none;""/>" & vbCrLf &
                "                        <input type=""button"" id=""btneliminar"" class=""youtube"" value=""Eliminar"" style=""display:none;"" />" & vbCrLf &
                "                        <input type=""button"" id=""btncancelar"" class=""youtube"" value=""Cancelar"" style=""display:none;""/>" & vbCrLf &
                "                        " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "</div>" & vbCrLf &
                "                " & vbCrLf &
                vbTab & vbTab & vbTab & "</footer>" & vbCrLf &
                vbTab & vbTab & "</article>" & vbCrLf &
                "    <!-- end of post new article -->" & vbCrLf &
                vbTab & vbTab & vbCrLf &
                "        <!-- ARTICULO DEL REPORTE -->" & vbCrLf &
                vbCrLf &
                "        <article class=""module width_full"">" & vbCrLf &
                vbTab & vbTab & vbTab & "<header><h3>REPORTE DE MEDICINA</h3></header>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<div class=""module_content"" style=""min-height:75px;"">" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<fieldset style=""width:48%; float:left; margin-right: 3%;""> <!-- to make two field float next to one another, adjust values accordingly -->" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<label>TIPO DE REPORTE</label>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "<select  id=""droptiporeporte"" style=""width:92%;"">" & vbCrLf &
                "                                <option value=""0"">Seleccione un tipo</option>" & vbCrLf &
                "                                <option value=""1"">Con menos existencia</option>" & vbCrLf &
                "                                <option value=""2"">Con mas existencia</option>" & vbCrLf &
                "                                <option value=""3"">Por Nombre</option>" & vbCrLf &
                "                            </select>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "</fieldset>" & vbCrLf &
                "                       " & vbCrLf &
                vbCrLf &
                "                        <fieldset style=""width:48%; float:left;"">                         " & vbCrLf &
                "                                <label>CANTIDAD</label>" & vbCrLf &
                "                                <select id=""dropcantidad"" >" & vbCrLf &
                "                                    <option value=""5"">5</option>" & vbCrLf &
                "                                    <option value=""10"">10</option>" & vbCrLf &
                "                                    <option value=""15"">15</option>" & vbCrLf &
                "                                    <option value=""20"">20</option>" & vbCrLf &
                "                                    <option value=""25"">25</option>" & vbCrLf &
                "                                    <option value=""30"">30</option>" & vbCrLf &
                "                                    <option value=""35"">35</option>" & vbCrLf &
                "                                    <option value=""40"">40</option>" & vbCrLf &
                "                                    <option value=""50"">50</option>                                " & vbCrLf &
                "                                  <option value=""100"">100</option>" & vbCrLf &
                "                                  <option value=""200"">200</option>" & vbCrLf &
                "                                  <option value=""300"">300</option>" & vbCrLf &
                "                                  <option value=""400"">400</option>" & vbCrLf &
                "                                  <option value=""500"">500</option>" & vbCrLf &
                "                                  <option value=""1000"">1000</option>" & vbCrLf &
                "                                  <option value=""Todos"">Todos</option>" & vbCrLf &
                vbCrLf &
                "                        </select>" & vbCrLf &
                "                        </fieldset>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbCrLf &
                "                </div>" & vbCrLf &
                vbTab & vbTab & vbTab & "<footer>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & vbTab & "<div class=""submit_linkizquierda"">" & vbCrLf &
                "                        <input type=""button"" id=""btnreporte"" class=""youtube"" value=""Reporte""/>" & vbCrLf &
                "                        <input type=""button"" id=""btnseleccionartratamientos"" class=""youtube"" value=""Seleccionar Tratamientos""/>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "    </div>" & vbCrLf &
                vbTab & vbTab & vbTab & "</footer>" & vbCrLf &
                vbTab & vbTab & "</article>" & vbCrLf &
                vbCrLf &
                "        <!-- div modal para elegir que medicamentos se van a mostrar en el reporte -->" & vbCrLf &
                "        <article id=""divseleccionartratamientos"" style=""display:none;""   class=""module width_full"">" & vbCrLf &
                vbTab & vbTab & vbTab & "<header><h3>REPORTE DE MEDICINA</h3></header>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<div class=""module_content"" style=""width:600px;"">" & vbCrLf &
                "                            <table id=""Table1"" class=""bordered"">" & vbCrLf &
                "                                <thead>" & vbCrLf &
                "                                    <tr>" & vbCrLf &
                "                                        <td>CODIGO</td>" & vbCrLf &
                "                                        <td>MEDICAMENTO</td>" & vbCrLf &
                "                                        <td>MOSTRAR</td>" & vbCrLf &
                "                                    </tr>" & vbCrLf &
                "                                    " & vbCrLf &
                "                                </thead>" & vbCrLf &
                "                                <tbody id=""tableMedicamentos"">" & vbCrLf &
                "                                " & vbCrLf &
                "                                </tbody>" & vbCrLf &
                "                            </table>" & vbCrLf &
                "                </div>" & vbCrLf &
                vbTab & vbTab & vbTab & "<footer>" & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & "<div class=""submit_linkizquierda"" style=""height:50px;"">" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""1""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""A""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""B""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""C""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""D""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""E""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""F""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""G""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""H""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""I""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""J""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""K""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""L""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""M""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""N""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""O""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""P""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""Q""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""R""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""S""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""T""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""U""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""V""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""W""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""X""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""Y""/>" & vbCrLf &
                "                     <input type=""button"" class=""youtubeSmall letras"" value=""Z""/>" & vbCrLf &
                vbCrLf &
                "                     " & vbCrLf &
                vbTab & vbTab & vbTab & vbTab & " </div>" & vbCrLf &
                vbTab & vbTab & vbTab & "</footer>" & vbCrLf &
                vbTab & vbTab & "</article>" & vbCrLf &
                "        <!--FIN ARTICULO DEL REPORTE -->" & vbCrLf &
                vbCrLf &
                vbTab & vbTab & "<!-- end of styles article -->" & vbCrLf &
                vbTab & vbTab & "<div class=""spacer""></div>" & vbCrLf &
                vbTab & "</section>" & vbCrLf &
                vbCrLf &
                "</form>" & vbCrLf &
                "</body>" & vbCrLf &
                vbCrLf &
                "</html>")
            Me.__PageInspector_SetTraceData(New Object() {literal, Nothing, 25795, 11893, True})
            Return literal
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As privado_ingresomedicina_aspx)
            Me.InitializeCulture()
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.__BuildControl__control2())
            parser.AddParsedSubObject(Me.__BuildControlusuario())
            parser.AddParsedSubObject(Me.__BuildControl__control3())
            parser.AddParsedSubObject(Me.__BuildControl__control4())
            parser.AddParsedSubObject(Me.__BuildControl__control6())
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(privado_ingresomedicina_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1856785679
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace

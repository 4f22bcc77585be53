' Stand-in for the tax authority's web services, for runs and tests on a machine that cannot reach
' them: WSAA (loginCms), WSFEv1 (FEDummy, FECompUltimoAutorizado, FECAESolicitar) and WSFEXv1
' (FEXGetLast_CMP, FEXGetPARAM_UMed, FEXGetPARAM_Incoterms, FEXAuthorize, FEXGetCMP), answered in
' SOAP 1.1 from an HttpListener on 127.0.0.1. It checks the CMS signature and the times of each
' ticket request and remembers the tickets it issues; it keeps the last number per CUIT, point of
' sale and type, authorizes only the next number and only when the amounts add up and the voucher
' carries what its type requires (document type, FCE optionals, associated vouchers), and remembers
' what it authorized. A GET on any address answers 200, for the program's connection check.
Public Class Servidor
    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private Shared ReadOnly Wsaa As XNamespace = "http://wsaa.view.sua.dvadac.desein.afip.gov"
    Private Shared ReadOnly Fe As XNamespace = "http://ar.gov.afip.dif.FEV1/"
    Private Shared ReadOnly Fex As XNamespace = "http://ar.gov.afip.dif.fexv1/"
    Private Shared ReadOnly Invariante As Globalization.CultureInfo = Globalization.CultureInfo.InvariantCulture

    Private Shared ReadOnly ClaseA As Integer() = {1, 2, 3, 201, 202, 203}
    Private Shared ReadOnly FacturasFCE As Integer() = {201, 206, 211}

    Private Class Ticket
        Public Servicio, Sign As String
        Public Vence As Date
    End Class

    Private Class FallaSoap
        Inherits Exception
        Public Sub New(ByVal mensaje As String)
            MyBase.New(mensaje)
        End Sub
    End Class

    Private ReadOnly oyente As New Net.HttpListener
    ''' <summary>
    ''' Tickets, last numbers, lot ids and CAEs live only in memory, so every run starts each series
    ''' at 0 with no tickets issued, whereas the real services keep them across sessions.
    ''' </summary>
    Private ReadOnly tickets As New Dictionary(Of String, Ticket)
    ' "cuit|pto|tipo|" -> the last number authorized
    Private ReadOnly ultimos As New Dictionary(Of String, Long)
    ' "cuit|pto|tipo|nro" -> CAE, its due date, the voucher's date and total
    Private ReadOnly autorizados As New Dictionary(Of String, String())
    ' cuit -> the last lot id WSFEXv1 accepted
    Private ReadOnly lotes As New Dictionary(Of String, Long)
    ' each request's operation element, in the order received, for tests to read what was sent
    Public ReadOnly Pedidos As New List(Of XElement)
    Private ticketsEmitidos, caesEmitidos As Long

    Public Sub New(ByVal puerto As Integer)
        oyente.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
    End Sub

    Public Sub Iniciar()
        oyente.Start()
        Dim hilo As New Threading.Thread(AddressOf Atender)
        hilo.IsBackground = True
        hilo.Start()
    End Sub

    Public Sub Detener()
        oyente.Close()
    End Sub

    Private Sub Atender()
        Do
            Dim ctx As Net.HttpListenerContext
            Try
                ctx = oyente.GetContext()
            Catch
                Exit Do
            End Try
            Try
                Responder(ctx)
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString)
                ctx.Response.Abort()
            End Try
        Loop
    End Sub

    Private Sub Responder(ByVal ctx As Net.HttpListenerContext)
        Dim estado As Integer = 200
        Dim tipo As String = "text/xml; charset=utf-8"
        Dim texto As String
        If ctx.Request.HttpMethod = "GET" Then
            texto = "AfipStub"
            tipo = "text/plain; charset=utf-8"
        Else
            Dim cuerpo As XElement
            Using lector As New IO.StreamReader(ctx.Request.InputStream)
                cuerpo = XElement.Parse(lector.ReadToEnd()).Element(Soap + "Body").Elements().First()
            End Using
            Pedidos.Add(cuerpo)
            Try
                cuerpo = Operar(cuerpo)
            Catch ex As FallaSoap
                estado = 500
                cuerpo = New XElement(Soap + "Fault", New XElement("faultcode", "soap:Server"), New XElement("faultstring", ex.Message))
            End Try
            texto = New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                                 New XElement(Soap + "Body", cuerpo)).ToString(SaveOptions.DisableFormatting)
        End If
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(texto)
        ctx.Response.StatusCode = estado
        ctx.Response.ContentType = tipo
        ctx.Response.ContentLength64 = bytes.Length
        ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
        ctx.Response.Close()
    End Sub

    Private Function Operar(ByVal pedido As XElement) As XElement
        Dim op As String = pedido.Name.LocalName
        Dim auth As XElement = Hijo(pedido, "Auth")
        Select Case op
            Case "loginCms"
                Return New XElement(Wsaa + "loginCmsResponse", New XElement(Wsaa + "loginCmsReturn", LoginCms(Valor(pedido, "in0"))))
            Case "FEDummy"
                Return Respuesta(Fe, op, New XElement(Fe + "AppServer", "OK"), New XElement(Fe + "DbServer", "OK"), New XElement(Fe + "AuthServer", "OK"))
            Case "FECompUltimoAutorizado"
                If Not TicketValido(auth, "wsfe") Then Return Respuesta(Fe, op, ErrorToken())
                Return Respuesta(Fe, op, New XElement(Fe + "CbteNro", Ultimo(Clave(Valor(auth, "Cuit"), Valor(pedido, "PtoVta"), Valor(pedido, "CbteTipo")))))
            Case "FECAESolicitar"
                If Not TicketValido(auth, "wsfe") Then Return Respuesta(Fe, op, New XElement(Fe + "FeCabResp", New XElement(Fe + "Resultado", "R")), ErrorToken())
                Return FECAESolicitar(Valor(auth, "Cuit"), Hijo(pedido, "FeCAEReq"))
        End Select
        If Not op.StartsWith("FEX") Then Throw New FallaSoap("Operación desconocida: " & op)
        If Not TicketValido(auth, "wsfex") Then Return Respuesta(Fex, op, ErrorFex(1000, "El token o la firma no corresponden a un ticket emitido para wsfex"))
        Dim cmp As XElement = Hijo(pedido, "Cmp")
        Select Case op
            Case "FEXGetLast_CMP"
                Return Respuesta(Fex, op, New XElement(Fex + "FEXResult_LastCMP", New XElement(Fex + "Cbte_nro", Ultimo(Clave(Valor(auth, "Cuit"), Valor(auth, "Pto_venta"), Valor(auth, "Cbte_Tipo"))))), ErrorFex(0, "OK"))
            Case "FEXGetPARAM_UMed"
                ' This returns a fixed list of three units, and the next case three incoterms,
                ' where the real WSFEXv1 returns its full parameter tables.
                Return Respuesta(Fex, op, Lista("ClsFEXResponse_UMed", "Umed_Id", "Umed_Ds", "1", "kilogramos", "2", "metros", "7", "unidades"), ErrorFex(0, "OK"))
            Case "FEXGetPARAM_Incoterms"
                Return Respuesta(Fex, op, Lista("ClsFEXResponse_Inc", "Inc_Id", "Inc_Ds", "EXW", "EXW", "FOB", "FOB", "CIF", "CIF"), ErrorFex(0, "OK"))
            Case "FEXAuthorize"
                Return FEXAuthorize(Valor(auth, "Cuit"), cmp)
            Case "FEXGetCMP"
                Dim datos As String() = Nothing
                If Not autorizados.TryGetValue(Clave(Valor(auth, "Cuit"), Valor(cmp, "Punto_vta"), Valor(cmp, "Cbte_tipo")) & CLng(Valor(cmp, "Cbte_nro")), datos) Then
                    Return Respuesta(Fex, op, ErrorFex(1005, "No existe el comprobante " & Valor(cmp, "Cbte_tipo") & "-" & Valor(cmp, "Punto_vta") & "-" & Valor(cmp, "Cbte_nro")))
                End If
                Return Respuesta(Fex, op, New XElement(Fex + "FEXResultGet", New XElement(Fex + "Cbte_tipo", Valor(cmp, "Cbte_tipo")), New XElement(Fex + "Punto_vta", Valor(cmp, "Punto_vta")),
                    New XElement(Fex + "Cbte_nro", Valor(cmp, "Cbte_nro")), New XElement(Fex + "Fecha_cbte", datos(2)), New XElement(Fex + "Imp_total", datos(3)),
                    New XElement(Fex + "Cae", datos(0)), New XElement(Fex + "Fch_venc_Cae", datos(1)), New XElement(Fex + "Resultado", "A")), ErrorFex(0, "OK"))
        End Select
        Throw New FallaSoap("Operación desconocida: " & op)
    End Function

    ''' <summary>
    ''' Checks the signed login ticket request and issues a ticket for its service, valid 12 hours.
    ''' </summary>
    Private Function LoginCms(ByVal cms As String) As String
        Dim firmado As New Security.Cryptography.Pkcs.SignedCms()
        Try
            firmado.Decode(Convert.FromBase64String(cms))
            ' CheckSignature(True) verifies only the signature and not the certificate's chain, so
            ' a self-signed certificate passes; the real WSAA accepts only certificates it has
            ' issued and registered.
            firmado.CheckSignature(True)
        Catch ex As Exception
            Throw New FallaSoap("cms.bad: el pedido no está firmado correctamente (" & ex.Message & ")")
        End Try
        Dim pedido As XElement = XElement.Parse(Text.Encoding.UTF8.GetString(firmado.ContentInfo.Content))
        Dim servicio As String = Valor(pedido, "service")
        If servicio <> "wsfe" AndAlso servicio <> "wsfex" Then Throw New FallaSoap("coe.notAuthorized: servicio desconocido '" & servicio & "'")
        Dim desde As Date = Date.Parse(Valor(pedido, "generationTime"), Invariante)
        Dim hasta As Date = Date.Parse(Valor(pedido, "expirationTime"), Invariante)
        If desde > Date.Now OrElse hasta < Date.Now OrElse hasta - desde > TimeSpan.FromDays(1) Then
            Throw New FallaSoap("xml.generationTime.invalid: el pedido está fuera de su período de validez")
        End If

        ' A new ticket is issued on every valid request, even while an earlier ticket for the same
        ' service is still live; the real WSAA refuses that case with coe.alreadyAuthenticated.
        Dim nuevo As New Ticket With {.Servicio = servicio, .Sign = Aleatorio(32), .Vence = Date.Now.AddHours(12)}
        Dim token As String = Aleatorio(48)
        tickets(token) = nuevo
        ticketsEmitidos += 1
        Return New XElement("loginTicketResponse", New XAttribute("version", "1.0"),
            New XElement("header", New XElement("source", Valor(pedido, "destination")), New XElement("destination", firmado.SignerInfos(0).Certificate.Subject),
                New XElement("uniqueId", ticketsEmitidos), New XElement("generationTime", Date.Now.ToString("s")), New XElement("expirationTime", nuevo.Vence.ToString("s"))),
            New XElement("credentials", New XElement("token", token), New XElement("sign", nuevo.Sign))).ToString()
    End Function

    Private Function FECAESolicitar(ByVal cuit As String, ByVal req As XElement) As XElement
        Dim cab As XElement = Hijo(req, "FeCabReq")
        Dim prefijo As String = Clave(cuit, Valor(cab, "PtoVta"), Valor(cab, "CbteTipo"))
        Dim tipo As Integer = CInt(Valor(cab, "CbteTipo"))
        Dim detalles As New List(Of XElement)
        Dim rechazados As Integer = 0
        For Each det As XElement In Hijo(req, "FeDetReq").Elements()
            Dim obs As New List(Of XElement)
            ' Only CbteDesde is read, and CbteHasta echoes it, so each detail authorizes a single
            ' voucher; the real WSFEv1 accepts a range of numbers for some voucher types.
            Dim nro As Long = CLng(Valor(det, "CbteDesde"))
            Dim total As Decimal = Importe(det, "ImpTotal")
            Dim fecha As Date
            If nro <> Ultimo(prefijo) + 1 Then obs.Add(Observacion(10016, "El número de comprobante debe ser el siguiente al último autorizado (" & Ultimo(prefijo) & ")"))
            If total <> Importe(det, "ImpTotConc") + Importe(det, "ImpNeto") + Importe(det, "ImpOpEx") + Importe(det, "ImpTrib") + Importe(det, "ImpIVA") Then
                obs.Add(Observacion(10048, "ImpTotal debe ser la suma de ImpTotConc, ImpNeto, ImpOpEx, ImpTrib e ImpIVA"))
            End If
            If Suma(det, "AlicIva", "Importe") <> Importe(det, "ImpIVA") Then obs.Add(Observacion(10051, "La suma de las alícuotas de IVA debe ser ImpIVA"))
            If Suma(det, "Tributo", "Importe") <> Importe(det, "ImpTrib") Then obs.Add(Observacion(10055, "La suma de los tributos debe ser ImpTrib"))
            If Not Date.TryParseExact(Valor(det, "CbteFch"), "yyyyMMdd", Invariante, Globalization.DateTimeStyles.None, fecha) Then obs.Add(Observacion(10015, "CbteFch no es una fecha yyyyMMdd"))
            If ClaseA.Contains(tipo) AndAlso Valor(det, "DocTipo") <> "80" Then obs.Add(Observacion(10013, "Para comprobantes clase A DocTipo debe ser 80 (CUIT)"))
            If Valor(det, "DocTipo") = "99" AndAlso CLng(Valor(det, "DocNro")) <> 0 Then obs.Add(Observacion(10016, "Con DocTipo 99 DocNro debe ser 0"))
            If tipo > 200 Then
                Dim opcionales As List(Of String) = det.Descendants().Where(Function(x) x.Name.LocalName = "Opcional").Select(Function(x) Valor(x, "Id")).ToList()
                If FacturasFCE.Contains(tipo) Then
                    If Not opcionales.Contains("2101") Then obs.Add(Observacion(10168, "Las facturas FCE deben informar el CBU del emisor (opcional 2101)"))
                Else
                    If Hijo(det, "CbteAsoc") Is Nothing Then obs.Add(Observacion(10150, "Las notas de débito y crédito FCE deben informar sus comprobantes asociados"))
                    If Not opcionales.Contains("22") Then obs.Add(Observacion(10173, "Las notas de débito y crédito FCE deben informar el opcional 22"))
                End If
            End If

            Dim resp As New XElement(Fe + "FECAEDetResponse", New XElement(Fe + "CbteDesde", nro), New XElement(Fe + "CbteHasta", nro))
            If obs.Count > 0 Then
                resp.Add(New XElement(Fe + "Resultado", "R"), New XElement(Fe + "Observaciones", obs))
                rechazados += 1
            Else
                Dim cae As String() = Autorizar(prefijo, nro, fecha, total)
                resp.Add(New XElement(Fe + "Resultado", "A"), New XElement(Fe + "CAE", cae(0)), New XElement(Fe + "CAEFchVto", cae(1)))
            End If
            detalles.Add(resp)
        Next
        Dim resultado As String = If(rechazados = 0, "A", If(rechazados = detalles.Count, "R", "P"))
        Return Respuesta(Fe, "FECAESolicitar", New XElement(Fe + "FeCabResp", New XElement(Fe + "Cuit", cuit), New XElement(Fe + "PtoVta", Valor(cab, "PtoVta")),
            New XElement(Fe + "CbteTipo", Valor(cab, "CbteTipo")), New XElement(Fe + "Resultado", resultado)), New XElement(Fe + "FeDetResp", detalles))
    End Function

    Private Function FEXAuthorize(ByVal cuit As String, ByVal cmp As XElement) As XElement
        Dim id As Long = CLng(Valor(cmp, "Id"))
        Dim prefijo As String = Clave(cuit, Valor(cmp, "Punto_vta"), Valor(cmp, "Cbte_Tipo"))
        Dim nro As Long = CLng(Valor(cmp, "Cbte_nro"))
        Dim total As Decimal = Importe(cmp, "Imp_total")
        Dim fecha As Date
        Dim ultimoLote As Long = 0
        lotes.TryGetValue(cuit, ultimoLote)
        Dim falla As XElement = Nothing
        If id <= ultimoLote Then
            falla = ErrorFex(1001, "El Id " & id & " ya fue usado: el último es " & ultimoLote)
        ElseIf nro <> Ultimo(prefijo) + 1 Then
            falla = ErrorFex(1002, "Cbte_nro debe ser el siguiente al último autorizado (" & Ultimo(prefijo) & ")")
        ElseIf Suma(cmp, "Item", "Pro_total_item") <> total Then
            falla = ErrorFex(1003, "La suma de los Pro_total_item debe ser Imp_total")
        ElseIf Not Date.TryParseExact(Valor(cmp, "Fecha_cbte"), "yyyyMMdd", Invariante, Globalization.DateTimeStyles.None, fecha) Then
            falla = ErrorFex(1004, "Fecha_cbte no es una fecha yyyyMMdd")
        ElseIf CInt(Valor(cmp, "Cbte_Tipo")) <> 19 AndAlso Hijo(cmp, "Cmp_asoc") Is Nothing Then
            falla = ErrorFex(1006, "Las notas de débito y crédito deben informar sus comprobantes asociados")
        End If
        If falla IsNot Nothing Then Return Respuesta(Fex, "FEXAuthorize", falla)

        lotes(cuit) = id
        Dim cae As String() = Autorizar(prefijo, nro, fecha, total)
        Return Respuesta(Fex, "FEXAuthorize", New XElement(Fex + "FEXResultAuth", New XElement(Fex + "Id", id), New XElement(Fex + "Cuit", cuit),
            New XElement(Fex + "Cbte_nro", nro), New XElement(Fex + "Cae", cae(0)), New XElement(Fex + "Fch_venc_Cae", cae(1)),
            New XElement(Fex + "Resultado", "A"), New XElement(Fex + "Reproceso", "N")), ErrorFex(0, "OK"))
    End Function

    ''' <summary>
    ''' Records the number as the last of its series and returns a new 14-digit CAE and its due
    ''' date, ten days after the voucher's.
    ''' </summary>
    Private Function Autorizar(ByVal prefijo As String, ByVal nro As Long, ByVal fecha As Date, ByVal total As Decimal) As String()
        caesEmitidos += 1
        Dim datos As String() = {Date.Now.ToString("yyMMddHHmm") & (caesEmitidos Mod 10000).ToString("0000"), fecha.AddDays(10).ToString("yyyyMMdd"),
                                 fecha.ToString("yyyyMMdd"), total.ToString(Invariante)}
        ultimos(prefijo) = nro
        autorizados(prefijo & nro) = datos
        Return datos
    End Function

    Private Function TicketValido(ByVal auth As XElement, ByVal servicio As String) As Boolean
        Dim t As Ticket = Nothing
        Dim token As String = Valor(auth, "Token")
        ' Only the token, sign, service and expiry are checked here. The Cuit in Auth is never
        ' compared with the certificate that asked for the ticket, while the real services require
        ' that certificate to be authorized for the CUIT.
        Return token IsNot Nothing AndAlso tickets.TryGetValue(token, t) AndAlso t.Servicio = servicio AndAlso t.Sign = Valor(auth, "Sign") AndAlso Date.Now < t.Vence
    End Function

    Private Function Ultimo(ByVal prefijo As String) As Long
        Dim nro As Long = 0
        ultimos.TryGetValue(prefijo, nro)
        Return nro
    End Function

    Private Shared Function Clave(ByVal cuit As String, ByVal pto As String, ByVal tipo As String) As String
        Return CLng(cuit) & "|" & CInt(pto) & "|" & CInt(tipo) & "|"
    End Function

    Private Shared Function Respuesta(ByVal ns As XNamespace, ByVal op As String, ByVal ParamArray contenido() As Object) As XElement
        Return New XElement(ns + (op & "Response"), New XElement(ns + (op & "Result"), contenido))
    End Function

    Private Shared Function ErrorToken() As XElement
        Return New XElement(Fe + "Errors", New XElement(Fe + "Err", New XElement(Fe + "Code", 600),
            New XElement(Fe + "Msg", "ValidacionDeToken: el token o la firma no corresponden a un ticket emitido para wsfe")))
    End Function

    Private Shared Function Observacion(ByVal codigo As Integer, ByVal mensaje As String) As XElement
        Return New XElement(Fe + "Obs", New XElement(Fe + "Code", codigo), New XElement(Fe + "Msg", mensaje))
    End Function

    Private Shared Function ErrorFex(ByVal codigo As Integer, ByVal mensaje As String) As XElement
        Return New XElement(Fex + "FEXErr", New XElement(Fex + "ErrCode", codigo), New XElement(Fex + "ErrMsg", mensaje))
    End Function

    ''' <summary>
    ''' A WSFEXv1 parameter list: pairs of id and description.
    ''' </summary>
    Private Shared Function Lista(ByVal elemento As String, ByVal campoId As String, ByVal campoDs As String, ByVal ParamArray pares() As String) As XElement
        Dim res As New XElement(Fex + "FEXResultGet")
        For i As Integer = 0 To pares.Length - 2 Step 2
            res.Add(New XElement(Fex + elemento, New XElement(Fex + campoId, pares(i)), New XElement(Fex + campoDs, pares(i + 1))))
        Next
        Return res
    End Function

    Private Shared Function Hijo(ByVal e As XElement, ByVal nombre As String) As XElement
        If e Is Nothing Then Return Nothing
        Return e.Descendants().FirstOrDefault(Function(x) String.Equals(x.Name.LocalName, nombre, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Shared Function Valor(ByVal e As XElement, ByVal nombre As String) As String
        Dim h As XElement = Hijo(e, nombre)
        Return If(h Is Nothing, Nothing, h.Value)
    End Function

    ''' <summary>
    ''' An amount of the request rounded to cents; 0 when it is absent.
    ''' </summary>
    Private Shared Function Importe(ByVal e As XElement, ByVal nombre As String) As Decimal
        Dim v As String = Valor(e, nombre)
        If v Is Nothing Then Return 0
        Return Math.Round(Decimal.Parse(v, Globalization.NumberStyles.Float, Invariante), 2)
    End Function

    Private Shared Function Suma(ByVal e As XElement, ByVal elemento As String, ByVal campo As String) As Decimal
        Return e.Descendants().Where(Function(x) x.Name.LocalName = elemento).Sum(Function(x) Importe(x, campo))
    End Function

    Private Shared Function Aleatorio(ByVal bytes As Integer) As String
        Dim datos(bytes - 1) As Byte
        Using rng As New Security.Cryptography.RNGCryptoServiceProvider
            rng.GetBytes(datos)
        End Using
        Return Convert.ToBase64String(datos)
    End Function
End Class

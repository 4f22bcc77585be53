' LoginTicket against the stand-in's WSAA.
Public Class LoginTicketTests

    ''' <summary>
    ''' Path of the .p12 certificate used to sign the request, built from Entorno.Raiz.
    ''' </summary>
    Private Shared ReadOnly Certificado As String = IO.Path.Combine(Entorno.Raiz, "stubs", "certificado.p12")

    <Fact>
    Public Sub ObtieneElTicketFirmadoConElCertificado()
        Using entorno As New Entorno
            Dim ticket As New LoginTicket
            ' Arguments are the subject, the service id, the LoginCms address on the test server,
            ' the destination DN and the certificate. Source must echo the destination DN.
            ticket.ObtenerLoginTicketResponse("CN=zenvelin", "wsfe", entorno.Url & "ws/services/LoginCms", "cn=wsaa,o=afip,c=ar,serialNumber=CUIT 33693450239", Certificado)
            Assert.NotEmpty(ticket.Token)
            Assert.NotEmpty(ticket.Sign)
            Assert.True(ticket.ExpirationTime > Date.Now)
            Assert.Equal("cn=wsaa,o=afip,c=ar,serialNumber=CUIT 33693450239", ticket.Source)
        End Using
    End Sub

    <Fact>
    Public Sub FallaAlFirmarSinCertificadoYAlInvocarConServicioDesconocido()
        Using entorno As New Entorno
            ' A missing certificate fails while signing, and an unknown service id "wsxx" fails on
            ' the call; the message prefixes tell the two stages apart.
            Dim sinCertificado As Exception = Assert.ThrowsAny(Of Exception)(
                Sub() Call New LoginTicket().ObtenerLoginTicketResponse("CN=zenvelin", "wsfe", entorno.Url & "ws/services/LoginCms", "cn=wsaa", "no-existe.p12"))
            Dim servicio As Exception = Assert.ThrowsAny(Of Exception)(
                Sub() Call New LoginTicket().ObtenerLoginTicketResponse("CN=zenvelin", "wsxx", entorno.Url & "ws/services/LoginCms", "cn=wsaa", Certificado))

            Assert.StartsWith("***Error FIRMANDO el LoginTicketRequest : ", sinCertificado.Message)
            Assert.StartsWith("***Error INVOCANDO al servicio WSAA : ", servicio.Message)
            ' The invocation error must carry the service id that was asked for.
            Assert.Contains("wsxx", servicio.Message)
        End Using
    End Sub
End Class

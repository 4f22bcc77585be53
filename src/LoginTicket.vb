Imports System.Xml
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Text
Imports System.Security.Cryptography.X509Certificates

Imports System.Web.Services
Imports System.Web.Services.Protocols


''' <summary>
''' Builds and signs a login ticket request, sends it to the WSAA loginCms method and keeps the
''' fields of the returned ticket in public members.
''' </summary>
Class LoginTicket
    Public Source As String
    Public Destination As String
    Public UniqueId As UInt32
    Public GenerationTime As DateTime
    Public ExpirationTime As DateTime
    Public Service As String
    Public Sign As String
    Public Token As String

    Public XmlLoginTicketRequest As XmlDocument = Nothing
    Public XmlLoginTicketResponse As XmlDocument = Nothing
    Public RutaDelCertificadoFirmante As String

    Public XmlStrLoginTicketRequestTemplate As String = _
                        "<loginTicketRequest><header><source></source>" & _
                        "<destination>cn=wsaa,o=afip,c=ar,serialNumber=CUIT 33693450239</destination>" & _
                        "<uniqueId></uniqueId><generationTime></generationTime><expirationTime></expirationTime></header>" & _
                        "<service></service></loginTicketRequest>"

    Private Shared _globalUniqueID As UInt32 = 0       ' Numerador para los argumentos de uniqueId
    Private _verboseMode As Boolean = True

    ' //
    ' // Constructor
    ' //-------------------------------------------------------------------------------------------------
    Sub New()
        MyBase.New()
    End Sub

    ' //
    ' // ObtenerLoginTicketResponse:
    ' // Genera un Login Ticket Request y lo req al WSAA para obtener el Login Ticket Response 
    ' // que devuelve (tListo para ser usado en los WS de negocio).
    ' //
    ' // Argumento: argServicio (viene de la tabla de parametros)
    ' // Argumento: argUrlWsaa URL del WSAA (Web Service de Autenticación y Autorización
    ' // Retorno: Login Ticket Response recibido del WSAA 
    ' //
    ' // Ver detalles del formato en http://www.ar.gov.ar/ ... Especificaciones Técnicas ...
    ' // Web Service de Autenticación y Autorización - Version 1.0.0y
    ' //-------------------------------------------------------------------------------------------------
    Public Function ObtenerLoginTicketResponse(ByVal argOrigenDn As String, _
                ByVal argServicio As String, _
                ByVal argUrlWsaa As String, _
                ByVal argDestinoDn As String, _
                ByVal argRutaCertX509Firmante As String) As String

        ' This is set before any step can fail, so it keeps the path even when the call throws.
        RutaDelCertificadoFirmante = argRutaCertX509Firmante
        Dim cedulaFirmada As String
        Dim loginTicketResponse As String
        Try
            ' PASO 1: Genero el Login Ticket Request antes de firmar CMS
            '------------------------------------------------------------
            XmlLoginTicketRequest = New System.Xml.XmlDocument()
            ' Loading the template on every call clears any values left from a previous request.
            XmlLoginTicketRequest.LoadXml(XmlStrLoginTicketRequestTemplate)

            Dim xmlNodoSource As XmlNode = XmlLoginTicketRequest.SelectSingleNode("//source")
            Dim xmlNodoDestination As XmlNode = XmlLoginTicketRequest.SelectSingleNode("//destination")
            Dim xmlNodoUniqueId As XmlNode = XmlLoginTicketRequest.SelectSingleNode("//uniqueId")
            Dim xmlNodoGenerationTime As XmlNode = XmlLoginTicketRequest.SelectSingleNode("//generationTime")
            Dim xmlNodoExpirationTime As XmlNode = XmlLoginTicketRequest.SelectSingleNode("//expirationTime")
            Dim xmlNodoService As XmlNode = XmlLoginTicketRequest.SelectSingleNode("//service")

            ' The window spans 20 minutes around the local clock. For example, at 12:00:00 it runs
            ' from 11:50:00 to 12:10:00. Format "s" writes no time zone offset.
            xmlNodoGenerationTime.InnerText = DateTime.Now.AddMinutes(-10).ToString("s")
            xmlNodoExpirationTime.InnerText = DateTime.Now.AddMinutes(+10).ToString("s")
            xmlNodoSource.InnerText = argOrigenDn
            ' This replaces the destination text written in the template.
            xmlNodoDestination.InnerText = argDestinoDn
            ' The counter is shared by all instances and starts at 0 with each process, so the
            ' first request carries 0.
            xmlNodoUniqueId.InnerText = _globalUniqueID
            xmlNodoService.InnerText = argServicio

            Service = argServicio

            ' The counter only advances after every node was filled. At UInt32.MaxValue the
            ' checked addition throws and is reported as a generation error.
            _globalUniqueID += 1
        Catch excepcionAlGenerarLoginTicketRequest As Exception
            ' Each step rethrows with its own prefix and only the original message, so callers can
            ' tell which step failed.
            Throw New Exception("***Error GENERANDO el LoginTicketRequest : " & _
            excepcionAlGenerarLoginTicketRequest.Message)
        End Try

        ' PASO 2: Firmo el Login Ticket Request
        '-------------------------------------------
        Try
            ' Leo certificado del repositorio
            Dim certFirmante As X509Certificate2 = CertificadosX509Lib.ObtieneCertificadoDesdeArchivo(RutaDelCertificadoFirmante)

            ' The signature covers the UTF-8 bytes of OuterXml as it stands here, so the request
            ' must not change after this point.
            cedulaFirmada = Convert.ToBase64String(CertificadosX509Lib.FirmaBytesMensaje(System.Text.Encoding.UTF8.GetBytes(XmlLoginTicketRequest.OuterXml), certFirmante))
        Catch excepcionAlFirmarloginTicketRequest As Exception
            Throw New Exception("***Error FIRMANDO el LoginTicketRequest : " & _
            excepcionAlFirmarloginTicketRequest.Message)
        End Try

        'Invoco al método loginCms del servicio web
        Try

            ' PASO 3: Invoco al WSAA para obtener el Login Ticket Response
            '--------------------------------------------------------------
            Dim servicioWsaa As New ZENVELIN.wsaa.LoginCMSService
            servicioWsaa.Url = argUrlWsaa

            'invoco al WS

            loginTicketResponse = servicioWsaa.loginCms(cedulaFirmada)

        Catch excepcionAlInvocarWsaa As Exception
            Throw New Exception("***Error INVOCANDO al servicio WSAA : " & _
            excepcionAlInvocarWsaa.Message)
        End Try

        Try
            ' PASO 4: Analizo el Login Ticket Response recibido del WSAA
            '-------------------------------------------------------------
            XmlLoginTicketResponse = New System.Xml.XmlDocument()
            XmlLoginTicketResponse.LoadXml(loginTicketResponse)

            ' A missing node raises NullReferenceException, which is reported as an ANALIZANDO
            ' error.
            Source = XmlLoginTicketResponse.SelectSingleNode("//source").InnerText
            Destination = XmlLoginTicketResponse.SelectSingleNode("//destination").InnerText
            UniqueId = UInt32.Parse(XmlLoginTicketResponse.SelectSingleNode("//uniqueId").InnerText)
            GenerationTime = DateTime.Parse(XmlLoginTicketResponse.SelectSingleNode("//generationTime").InnerText)
            ExpirationTime = DateTime.Parse(XmlLoginTicketResponse.SelectSingleNode("//expirationTime").InnerText)
            Sign = XmlLoginTicketResponse.SelectSingleNode("//sign").InnerText
            Token = XmlLoginTicketResponse.SelectSingleNode("//token").InnerText
        Catch excepcionAlAnalizarLoginTicketResponse As Exception
            Throw New Exception("***Error ANALIZANDO el LoginTicketResponse : " & _
                excepcionAlAnalizarLoginTicketResponse.Message)
        End Try
        ' Returns the raw response XML. The parsed values are kept only in the public fields.
        Return loginTicketResponse
    End Function

    Public Function TokenActivo() As Boolean
        Dim Toke As DateTime = New SOLROTIA.DBL.Fac_Elec().F_UltimoToken()
        ' 600 minutes is 10 hours. DateDiff counts minute boundaries, so exactly 600 still counts
        ' as active.
        If DateDiff(DateInterval.Minute, Toke, Now) > 600 Then
            Return False    ' ya expiró
        Else
            Return True
        End If
    End Function
End Class

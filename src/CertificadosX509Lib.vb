''' <summary>
''' Reads the company's certificate and signs the login ticket request with it (CMS), as
''' LoginTicket needs for the WSAA.
''' </summary>
Class CertificadosX509Lib

    ''' <summary>
    ''' Loads the certificate, with its private key, from a PKCS#12 file that has no password.
    ''' </summary>
    Public Shared Function ObtieneCertificadoDesdeArchivo(ByVal argArchivo As String) As Security.Cryptography.X509Certificates.X509Certificate2
        Return New Security.Cryptography.X509Certificates.X509Certificate2(IO.File.ReadAllBytes(argArchivo), "")
    End Function

    ''' <summary>
    ''' Returns the CMS SignedData of the message, the content and the signer's certificate
    ''' included.
    ''' </summary>
    Public Shared Function FirmaBytesMensaje(ByVal argBytesMsg As Byte(), ByVal argCertFirmante As Security.Cryptography.X509Certificates.X509Certificate2) As Byte()
        Dim cmsFirmado As New Security.Cryptography.Pkcs.SignedCms(New Security.Cryptography.Pkcs.ContentInfo(argBytesMsg))
        Dim firmante As New Security.Cryptography.Pkcs.CmsSigner(argCertFirmante)
        firmante.IncludeOption = Security.Cryptography.X509Certificates.X509IncludeOption.EndCertOnly
        cmsFirmado.ComputeSignature(firmante)
        Return cmsFirmado.Encode()
    End Function

End Class

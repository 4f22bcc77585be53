Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' The electronic-invoicing parameters of the ERP (one row): the WSAA address and names, the
    ''' services to ask tickets for, the certificate, the CUITs and the IIBB captions.
    ''' </summary>
    Public Class Parametros

        ''' <summary>
        ''' Reads one column of the Parametros table. The column name is joined into the SQL text
        ''' rather than passed as a parameter, so only the fixed names the functions below pass
        ''' belong here. TraerValor takes the first row; with no row or a NULL value CStr gives
        ''' Nothing, and a numeric column comes back as its text.
        ''' </summary>
        Private Function Obtener(ByVal Columna As String) As String
            Return CStr(TraerValor("SELECT " & Columna & " FROM Parametros"))
        End Function

        Public Function Obtenerwsaa() As String
            Return Obtener("Wsaa")
        End Function

        Public Function ObtenerDNOrigen() As String
            Return Obtener("DNOrigen")
        End Function

        Public Function ObtenerDNDestino() As String
            Return Obtener("DNDestino")
        End Function

        Public Function Obtenerwsfe() As String
            Return Obtener("Wsfe")
        End Function

        Public Function Obtenerwsfex() As String
            Return Obtener("Wsfex")
        End Function

        Public Function ObtenerCertificadoPath() As String
            Return Obtener("CertificadoPath")
        End Function

        ''' <summary>
        ''' FrmConsultaCAEX puts this value into the Cuit of its WSFEX credentials.
        ''' </summary>
        Public Function ObtenerCuit() As String
            Return Obtener("Cuit")
        End Function

        ''' <summary>
        ''' Read from its own column, so it can differ from the value ObtenerCuit returns.
        ''' </summary>
        Public Function ObtenerCuitStock() As String
            Return Obtener("CuitStock")
        End Function

        Public Function ObtenerIIBBCaptionJurisdiccion1() As String
            Return Obtener("IIBBCaptionJurisdiccion1")
        End Function

        Public Function ObtenerIIBBCaptionJurisdiccion2() As String
            Return Obtener("IIBBCaptionJurisdiccion2")
        End Function
    End Class

End Namespace

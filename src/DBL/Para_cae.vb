Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' The points of sale of each kind (one row) and the last lot id sent per point of sale.
    ''' </summary>
    Public Class Para_cae

        ''' <summary>
        ''' A point of sale that is not set reads as -1.
        ''' </summary>
        Private Function TraerPtoVta(ByVal Columna As String) As Integer
            Dim valor As Object = TraerValor("SELECT " & Columna & " FROM Para_cae")
            If valor Is Nothing Then Return -1
            Return CInt(valor)
        End Function

        Public Function TraerPtoVtaMedios() As Integer
            Return TraerPtoVta("PtoVtaMedios")
        End Function

        Public Function TraerPtoVtaProduccion() As Integer
            Return TraerPtoVta("PtoVtaProduccion")
        End Function

        Public Function TraerPtoVtaFCEMedios() As Integer
            Return TraerPtoVta("PtoVtaFCEMedios")
        End Function

        Public Function TraerPtoVtaFCEProduccion() As Integer
            Return TraerPtoVta("PtoVtaFCEProduccion")
        End Function

        Public Function TraerPtoVtaFacturaAlExterior() As Integer
            Return TraerPtoVta("PtoVtaFacturaAlExterior")
        End Function

        ''' <summary>
        ''' The last lot id recorded for the point of sale, 0 before the first.
        ''' </summary>
        Public Function Ultimo_Lote(ByVal PtoVta As Integer) As Long
            Dim valor As Object = TraerValor("SELECT Ultimo_Lote FROM Para_cae_lotes WHERE PtoVta = @pto", "@pto", PtoVta)
            If valor Is Nothing Then Return 0
            Return CLng(valor)
        End Function

        Public Sub Actualiza_Lote(ByVal PtoVta As Integer, ByVal Id As Long)
            Ejecutar("INSERT OR REPLACE INTO Para_cae_lotes (PtoVta, Ultimo_Lote) VALUES (@pto, @id)", "@pto", PtoVta, "@id", Id)
        End Sub
    End Class

End Namespace

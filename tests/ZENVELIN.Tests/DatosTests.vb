' SOLROTIA.DBL: the rules the forms rest on, against a database built from the shipped schema.
Public Class DatosTests

    <Fact>
    Public Sub LasListasDePendientesSeparanLocalesDeExportacionYSeCinenALaBase()
        Using entorno As New Entorno
            ' Inserts asiento 9 for company OTRA instead of PRUEBA, so the lists filtered by
            ' company must leave it out, while Fac_Cab_Stock.TraerSinCae("OTRA") must find exactly
            ' this row.
            Entorno.Ejecutar("INSERT INTO Fac_cab (Mes_conta, Tipo_asi, Nro_asi, Empresa, Tipo_refe, Nro_refe, Fecha, F_vto, Cliente, Total)" &
                             " VALUES (@mes, @tipoasi, @nro, @empresa, @tipo, @refe, @hoy, @hoy, @cliente, @total)", "@mes", Entorno.Mes, "@tipoasi", "VT",
                             "@nro", 9, "@empresa", "OTRA", "@tipo", "FA", "@refe", "000100000001", "@hoy", Date.Today, "@cliente", 1, "@total", 100)
            Dim fac As New SOLROTIA.DBL.Fac_cab
            fac.Empresa = "PRUEBA"
            ' TraerSinCae and TraerSinCaeX split the pending invoices of the company set in
            ' Empresa: the test expects the local types FA and FB in one and only FE in the other.
            Dim locales As DataTable = fac.TraerSinCae().Tables(0)
            Dim exportacion As DataTable = fac.TraerSinCaeX().Tables(0)

            ' The expected array is compared element by element, so a change in the order of the
            ' rows fails here even when the same rows come back.
            Assert.Equal({"FA", "FA", "FB"}, locales.Rows.Cast(Of DataRow)().Select(Function(r) r("Tipo Refe")).ToArray())
            Assert.All(exportacion.Rows.Cast(Of DataRow)(), Sub(r) Assert.Equal("FE", r("Tipo Refe")))
            Assert.Equal(2, exportacion.Rows.Count)
            ' Fac_Cab_Rep is used with no company set and is expected to return 4 rows, while
            ' Fac_Cab_Stock takes the company as its argument.
            Assert.Equal(4, New SOLROTIA.DBL.Fac_Cab_Rep().TraerSinCae().Tables(0).Rows.Count)
            Assert.Equal(1, New SOLROTIA.DBL.Fac_Cab_Stock().TraerSinCae("OTRA").Tables(0).Rows.Count)
            ' Typed columns are checked, so a query change that returns text for the date, the
            ' amount or the FCE flag fails here and not in a form.
            Assert.Equal(GetType(Date), locales.Columns("Fecha").DataType)
            Assert.Equal(GetType(Decimal), locales.Columns("Total").DataType)
            Assert.Equal(GetType(Boolean), locales.Columns("FCE").DataType)
        End Using
    End Sub

    <Fact>
    Public Sub UnaFacturaConCaeSaleDeLasListasDeLosTresSistemas()
        Using entorno As New Entorno
            ' Asientos 1 and 4 each get a CAE, so the list counts below drop from those of the
            ' previous test.
            For Each nro As String In {"1", "4"}
                Dim fac As New SOLROTIA.DBL.Fac_cab
                fac.Mes_conta = Entorno.Mes
                fac.Tipo_asi = "VT"
                fac.Nro_asi = nro
                fac.TraerFactura()
                ' This gives a 14-character CAE: 13 fixed digits followed by the asiento number.
                fac.Cai = "7123456789012" & nro
                fac.F_cai = "20270110"
                ' The argument is the CUIT that Parametros.ObtenerCuit returns in Entorno.
                fac.InsertarCae("20111111112")
            Next

            Assert.Equal(2, New SOLROTIA.DBL.Fac_Cab_Rep().TraerSinCae().Tables(0).Rows.Count)
            Assert.Equal(2, New SOLROTIA.DBL.Fac_Cab_Stock().TraerSinCae("PRUEBA").Tables(0).Rows.Count)
            Assert.Equal(1, New SOLROTIA.DBL.Fac_Cab_Rep().TraerSinCaeX().Tables(0).Rows.Count)
            Assert.Equal("000100000001", Entorno.Consultar("SELECT Nro_refe FROM Fac_cae WHERE Nro_asi = @nro", "@nro", 1))
            Assert.Equal(New Date(2027, 1, 10), CDate(Entorno.Consultar("SELECT F_cai FROM Fac_cae WHERE Nro_asi = @nro", "@nro", 4)))
        End Using
    End Sub

    <Fact>
    Public Sub LosComprobantesAsociadosVuelvenPorAsientoYNothingSinEllos()
        Using entorno As New Entorno
            ' The INSERT names no columns, so the values must follow the table's column order:
            ' asiento 3 is linked to asiento 1 in the same month and type.
            Entorno.Ejecutar("INSERT INTO Cmps_asoc VALUES (@mes, @tipo, @nro, @mes, @tipo, @asoc)", "@mes", Entorno.Mes, "@tipo", "VT", "@nro", 3, "@asoc", 1)
            Dim ws As New SOLROTIA.DBL.clsWSFEX
            ws.Mes_Conta = Entorno.Mes
            ws.Tipo_Asi = "VT"
            ws.Nro_Asi = "3"
            Dim ds As DataSet = ws.TraerCmps_Asoc()
            ' SQLite hands integers back as 64-bit values, so the expected value is 1L;
            ' Assert.Equal on Object would not match an Integer 1.
            Assert.Equal(1L, ds.Tables(0).Rows(0)("CANRO_ASI"))
            ws.Nro_Asi = "2"
            ' With no associated rows the method returns Nothing rather than an empty DataSet, so
            ' callers must check for Nothing.
            Assert.Null(ws.TraerCmps_Asoc())
        End Using
    End Sub

    <Fact>
    Public Sub UltimoLoteSigueAActualizaLote()
        Using entorno As New Entorno
            Dim p As New SOLROTIA.DBL.Para_cae
            ' A point of sale with no lot row yet reads as 0.
            Assert.Equal(0L, p.Ultimo_Lote(4))
            p.Actualiza_Lote(4, 7)
            ' The later call overwrites the earlier one, so 7 then 9 reads back as 9; point 1
            ' stays at 0, so lots are kept per point of sale.
            p.Actualiza_Lote(4, 9)
            Assert.Equal(9L, p.Ultimo_Lote(4))
            Assert.Equal(0L, p.Ultimo_Lote(1))
        End Using
    End Sub
End Class

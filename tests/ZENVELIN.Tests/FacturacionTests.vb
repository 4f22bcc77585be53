' Ingreso de Datos > Facturación (frmFactPendientes).
Public Class FacturacionTests

    ''' <summary>
    ''' Opens the pending-invoice form from the main window, marks two of its three rows and
    ''' requests authorization in one click. The asserts check that only the marked rows leave the
    ''' grid, and that the last number shown for FA at point 0001 moves from 00000000 to 00000002
    ''' while FB keeps 00000000.
    ''' </summary>
    <Fact>
    Public Sub ObtenerCaeAutorizaLasFacturasMarcadasYAvanzaLosNumeros()
        Using entorno As New Entorno
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactPendientes = Entorno.Abrir(Of frmFactPendientes)(p.FacturaciónToolStripMenuItem)
                    ' The three pending rows are FA 1, FA 2 and one FB, going by the marks here
                    ' and the single FB row left after the click.
                    Assert.Equal(3, f.griFac.Rows.Count)
                    Assert.Equal("00000000", Entorno.UltimoMostrado(f.grdA, "FA", "0001"))
                    Entorno.Marcar(f.griFac, "FA 000100000001", "FA 000100000002")
                    f.cmdObtenerCae.PerformClick()

                    ' Only the unmarked FB row may remain, so the grid is refilled after a
                    ' successful authorization.
                    Assert.Equal(1, f.griFac.Rows.Count)
                    Assert.Equal("FB", f.griFac.Rows(0).Cells("Tipo Refe").Value)
                    Assert.Equal("00000002", Entorno.UltimoMostrado(f.grdA, "FA", "0001"))
                    Assert.Equal("00000000", Entorno.UltimoMostrado(f.grdB, "FB", "0001"))
                End Sub)

            ' No message was recorded while the script ran, so no step raised a dialog.
            Assert.Empty(guion.Mensajes)
            ' Each authorized invoice, looked up by its Nro_asi (1 and 2), must hold a
            ' fourteen-digit code.
            Assert.Matches("^\d{14}$", Entorno.CaeDe(1))
            Assert.Matches("^\d{14}$", Entorno.CaeDe(2))
            ' The stored F_cai for Nro_asi 1 is converted with CDate and must equal today plus ten
            ' days.
            Assert.Equal(Date.Today.AddDays(10), CDate(Entorno.Consultar("SELECT F_cai FROM Fac_cae WHERE Nro_asi = @nro", "@nro", 1)))
            ' FA 1 carries an IIBB perception and no VAT perception; IIBB goes as a provincial tax.
            Dim idsDeTributos As String() = entorno.Servidor.Pedidos.SelectMany(Function(p) p.Descendants()).Where(Function(x) x.Name.LocalName = "Tributo").
                Select(Function(t) t.Elements().First(Function(x) x.Name.LocalName = "Id").Value).ToArray()
            ' Every Tributo element in all requests the server received is collected by its Id. A
            ' single "2" means exactly one tax entry was sent across both invoices.
            Assert.Equal(New String() {"2"}, idsDeTributos)
        End Using
    End Sub

    ''' <summary>
    ''' Four refusals in one session, one per click. The three UPDATEs set up the last three:
    ''' invoice 1 dated eleven days back, invoice 2 renumbered to 000100000005, and invoice 3 given
    ''' a total of 700.
    ''' </summary>
    <Fact>
    Public Sub ObtenerCaeSeDetieneSinMarcaConNumeroNoSiguienteFechaViejaYRechazo()
        Using entorno As New Entorno
            Entorno.Ejecutar("UPDATE Fac_cab SET Fecha = @fecha WHERE Nro_asi = @nro", "@fecha", Date.Today.AddDays(-11), "@nro", 1)
            Entorno.Ejecutar("UPDATE Fac_cab SET Nro_refe = @refe WHERE Nro_asi = @nro", "@refe", "000100000005", "@nro", 2)
            Entorno.Ejecutar("UPDATE Fac_cab SET Total = @total WHERE Nro_asi = @nro", "@total", 700, "@nro", 3)
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactPendientes = Entorno.Abrir(Of frmFactPendientes)(p.FacturaciónToolStripMenuItem)
                    ' Clicking with nothing marked yields the first message.
                    f.cmdObtenerCae.PerformClick()
                    ' A date eleven days before today is already refused with the "como máximo 11
                    ' días" message.
                    Entorno.Marcar(f.griFac, "FA 000100000001")
                    f.cmdObtenerCae.PerformClick()
                    ' 000100000005 differs from the next number the service reports, 000100000001,
                    ' so the invoice is refused before it is sent.
                    Entorno.Marcar(f.griFac, "FA 000100000005")
                    f.cmdObtenerCae.PerformClick()
                    ' With a total of 700, the FB is refused by the service with error 10048, the
                    ' check that ImpTotal is a sum.
                    Entorno.Marcar(f.griFac, "FB 000100000001")
                    f.cmdObtenerCae.PerformClick()
                    ' No refused row is removed, so all three stay in the grid.
                    Assert.Equal(3, f.griFac.Rows.Count)
                End Sub)

            Assert.Equal(4, guion.Mensajes.Count)
            Assert.Equal("Debe seleccionar al menos una factura", guion.Mensajes(0))
            Assert.Equal("La fecha del comprobante debe ser, como máximo 11 días anterior a la fecha actual", guion.Mensajes(1))
            Assert.Equal("El número de factura informado 000100000005 no coincide con el obtenido desde la AFIP: 000100000001", guion.Mensajes(2))
            Assert.StartsWith("10048-ImpTotal debe ser la suma", guion.Mensajes(3))
            ' After the four refusals no row of Fac_cae has a Cai.
            Assert.Null(Entorno.Consultar("SELECT Cai FROM Fac_cae"))
        End Using
    End Sub

    <Fact>
    Public Sub LaNotaDeCreditoFCELlevaSusAsociadosYElOpcional22()
        Using entorno As New Entorno
            ' Adds FA 10 and CA 11 at point 0003 with the same amounts; only the credit note's
            ' call carries the extra 10, which is the FA's Nro_asi. Marking both in one click must
            ' authorize both with no message.
            Entorno.Factura(10, "FA", "000300000001", True, 1, 1000, 210)
            Entorno.Factura(11, "CA", "000300000001", True, 1, 1000, 210, 10)
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactPendientes = Entorno.Abrir(Of frmFactPendientes)(p.FacturaciónToolStripMenuItem)
                    Entorno.Marcar(f.griFac, "FA 000300000001", "CA 000300000001")
                    f.cmdObtenerCae.PerformClick()
                End Sub)

            Assert.Empty(guion.Mensajes)
            Assert.NotNull(Entorno.CaeDe(10))
            Assert.NotNull(Entorno.CaeDe(11))
        End Using
    End Sub

    <Fact>
    Public Sub REPYSTOCKEligenElTipoDeDocumentoYSTOCKCargaSinPuntosFCE()
        Using entorno As New Entorno
            ' The trailing "REP" passed to EnPrincipal runs the first half under that system; the
            ' second half switches Principal.SistemaSolrotia to "STOCK" and reopens the form.
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactPendientes = Entorno.Abrir(Of frmFactPendientes)(p.FacturaciónToolStripMenuItem)
                    Entorno.Marcar(f.griFac, "FA 000100000001", "FB 000100000001")
                    f.cmdObtenerCae.PerformClick()
                    f.Close()

                    Principal.SistemaSolrotia = "STOCK"
                    f = Entorno.Abrir(Of frmFactPendientes)(p.FacturaciónToolStripMenuItem)
                    ' Under STOCK, both number grids list six rows each.
                    Assert.Equal(6, f.grdA.Rows.Count)
                    Assert.Equal(6, f.grdB.Rows.Count)
                    Entorno.Marcar(f.griFac, "FA 000100000002")
                    f.cmdObtenerCae.PerformClick()
                    ' The grid is empty because FA 1 and FB 1 were already authorized under REP
                    ' and FA 2 now.
                    Assert.Equal(0, f.griFac.Rows.Count)
                End Sub, "REP")

            Assert.Empty(guion.Mensajes)
            Assert.NotNull(Entorno.CaeDe(1))
            Assert.NotNull(Entorno.CaeDe(2))
            ' Nro_asi 1, 2 and 3 all get a code, across the two systems.
            Assert.NotNull(Entorno.CaeDe(3))
        End Using
    End Sub
End Class

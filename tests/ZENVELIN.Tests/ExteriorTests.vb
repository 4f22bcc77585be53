' Ingreso de Datos > Facturación al Exterior (frmFactXPendientes) and Consulta CAE
' (FrmConsultaCAEX).
Public Class ExteriorTests

    ''' <summary>
    ''' Adds voucher number 1 of an export type on point of sale 4, in dollars at 1000 pesos.
    ''' </summary>
    Private Shared Sub Exportacion(ByVal nroAsi As Integer, ByVal tipo As String, ByVal fecha As Date, ByVal total As Decimal)
        ' Every call uses Nro_refe 000400000001 whatever the type, so numbering runs per type.
        ' Total is in pesos: 1000 at a rate of 1000 is one dollar.
        Entorno.Ejecutar("INSERT INTO Fac_cab (Mes_conta, Tipo_asi, Nro_asi, Empresa, Tipo_refe, Nro_refe, Fecha, F_vto, Cliente, Total, Moneda, Tipo_cambio)" &
                         " VALUES (@mes, @tipoasi, @nro, @empresa, @tipo, @refe, @fecha, @fecha, @cliente, @total, @moneda, @cambio)",
                         "@mes", Entorno.Mes, "@tipoasi", "VT", "@nro", nroAsi, "@empresa", "PRUEBA", "@tipo", tipo, "@refe", "000400000001",
                         "@fecha", fecha, "@cliente", 3, "@total", total, "@moneda", "DOL", "@cambio", 1000)
    End Sub

    ''' <summary>
    ''' Returns Nothing while point of sale 4 has no lot row, which is what the failing test
    ''' expects.
    ''' </summary>
    Private Shared Function Lote() As Object
        Return Entorno.Consultar("SELECT Ultimo_Lote FROM Para_cae_lotes WHERE PtoVta = @pto", "@pto", 4)
    End Function

    <Fact>
    Public Sub ObtenerCaeAutorizaLasFacturasDeExportacionYRegistraElLote()
        Using entorno As New Entorno
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    ' Abrir clicks the menu item and takes the last frmFactXPendientes that is
                    ' open.
                    Dim f As frmFactXPendientes = Entorno.Abrir(Of frmFactXPendientes)(p.FacturaciónAlExteriorToolStripMenuItem)
                    Assert.Equal(2, f.griFac.Rows.Count)
                    ' Before any CAE the number grid shows 00000000 for FE on point 0004; after
                    ' both invoices are authorised it shows 00000002.
                    Assert.Equal("00000000", Entorno.UltimoMostrado(f.grdA, "FE", "0004"))
                    ' Ticking chkMarcarTodas marks every row, so Marcar is not needed here.
                    f.chkMarcarTodas.Checked = True
                    f.cmdObtenerCae.PerformClick()

                    Assert.Equal(0, f.griFac.Rows.Count)
                    Assert.Equal("00000002", Entorno.UltimoMostrado(f.grdA, "FE", "0004"))
                End Sub)

            Assert.Empty(guion.Mensajes)
            Assert.Matches("^\d{14}$", Entorno.CaeDe(4))
            Assert.Matches("^\d{14}$", Entorno.CaeDe(5))
            ' Lot 1 for the first invoice and 3 for the second; the code records one past each.
            Assert.Equal(4L, Lote())
        End Using
    End Sub

    <Fact>
    Public Sub ObtenerCaeXSeDetieneSinMarcaConNumeroNoSiguienteFechaViejaYErrorDelServicio()
        Using entorno As New Entorno
            ' DE 1 is dated 6 days ago; FE 1 has no detail lines, so its items do not add up to its
            ' total; FE 2 is then not the next number.
            Exportacion(6, "DE", Date.Today.AddDays(-6), 1000)
            ' With its detail lines removed, FE 1's items add up to 0 against a nonzero total.
            Entorno.Ejecutar("DELETE FROM Fac_det WHERE Nro_asi = @nro", "@nro", 4)
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactXPendientes = Entorno.Abrir(Of frmFactXPendientes)(p.FacturaciónAlExteriorToolStripMenuItem)
                    ' The first click, with nothing ticked, produces the first expected message;
                    ' Mensajes keeps the messages in the order they appear.
                    f.cmdObtenerCae.PerformClick()
                    Entorno.Marcar(f.griFac, "DE 000400000001", "FE 000400000001", "FE 000400000002")
                    f.cmdObtenerCae.PerformClick()
                    ' All three rows stay because none of them got a CAE.
                    Assert.Equal(3, f.griFac.Rows.Count)
                End Sub)

            ' There is one message per ticked voucher after the empty-selection one. FE 1 was not
            ' authorised, so the next number from the stub is still 000400000001, not the
            ' 000400000002 of FE 2.
            Assert.Equal(New String() {"Debe seleccionar al menos una factura",
                                       "La fecha del comprobante debe ser, como máximo 6 días anterior a la fecha actual",
                                       "La suma de los Pro_total_item debe ser Imp_total",
                                       "El número de factura informado 000400000002 no coincide con el obtenido desde la AFIP: 000400000001"}, guion.Mensajes)
            ' A rejected run writes no CAE row and no lot row.
            Assert.Null(Entorno.Consultar("SELECT Cai FROM Fac_cae"))
            Assert.Null(Lote())
        End Using
    End Sub

    <Fact>
    Public Sub LosItemsSumanElTotalYLaNotaDeCreditoLlevaSusAsociados()
        Using entorno As New Entorno
            ' Three lines of 1000 at 7 pesos: 428.57 dollars, items 142.86 + 142.86 + 142.85.
            Entorno.Ejecutar("UPDATE Fac_cab SET Total = @total, Tipo_cambio = @cambio WHERE Nro_asi = @nro", "@total", 3000, "@cambio", 7, "@nro", 4)
            Entorno.Ejecutar("UPDATE Fac_det SET Pro_total_item = @importe WHERE Nro_asi = @nro", "@importe", 1000, "@nro", 4)
            Entorno.Ejecutar("INSERT INTO Fac_det VALUES (@mes, @tipo, @nro, @renglon, @ds, @importe)", "@mes", Entorno.Mes, "@tipo", "VT", "@nro", 4, "@renglon", 3, "@ds", "Viáticos", "@importe", 1000)
            Exportacion(6, "CE", Date.Today, 20000)
            Entorno.Ejecutar("INSERT INTO Fac_det VALUES (@mes, @tipo, @nro, @renglon, @ds, @importe)", "@mes", Entorno.Mes, "@tipo", "VT", "@nro", 6, "@renglon", 1, "@ds", "Bonificación", "@importe", 20000)
            Entorno.Ejecutar("INSERT INTO Cmps_asoc VALUES (@mes, @tipo, @nro, @mes, @tipo, @asoc)", "@mes", Entorno.Mes, "@tipo", "VT", "@nro", 6, "@asoc", 4)
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactXPendientes = Entorno.Abrir(Of frmFactXPendientes)(p.FacturaciónAlExteriorToolStripMenuItem)
                    Entorno.Marcar(f.griFac, "FE 000400000001", "CE 000400000001")
                    f.cmdObtenerCae.PerformClick()
                End Sub)

            ' No message means both vouchers passed the checks and the stub accepted them.
            Assert.Empty(guion.Mensajes)
            Assert.NotNull(Entorno.CaeDe(4))
            Assert.NotNull(Entorno.CaeDe(6))
        End Using
    End Sub

    <Fact>
    Public Sub ConsultaCAEMuestraElCAEDeUnaFacturaAutorizada()
        Using entorno As New Entorno
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactXPendientes = Entorno.Abrir(Of frmFactXPendientes)(p.FacturaciónAlExteriorToolStripMenuItem)
                    Entorno.Marcar(f.griFac, "FE 000400000001")
                    f.cmdObtenerCae.PerformClick()

                    ' The query runs after the CAE is obtained, and it is compared with the CAE
                    ' that CaeDe reads from Fac_cae.
                    Dim c As FrmConsultaCAEX = Entorno.Abrir(Of FrmConsultaCAEX)(p.CosultaCAEToolStripMenuItem)
                    c.txtPtoVta.Text = "4"
                    c.txtNro.Text = "1"
                    c.cmdConsultar.PerformClick()
                    Assert.Equal(Entorno.CaeDe(4), c.txtCae.Text)
                    ' The due date and the voucher date are shown as dd/MM/yyyy, and the total
                    ' with a point and two decimals.
                    Assert.Equal(Date.Today.AddDays(10).ToString("dd/MM/yyyy"), c.txtVtoCae.Text)
                    Assert.Equal(Date.Today.ToString("dd/MM/yyyy"), c.txtFecha.Text)
                    Assert.Equal("100.00", c.txtTotal.Text)
                End Sub)

            Assert.Empty(guion.Mensajes)
        End Using
    End Sub

    <Fact>
    Public Sub ConsultaCAERechazaNumeroVacioYMuestraElErrorDelServicio()
        Using entorno As New Entorno
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim c As FrmConsultaCAEX = Entorno.Abrir(Of FrmConsultaCAEX)(p.CosultaCAEToolStripMenuItem)
                    c.txtPtoVta.Text = "4"
                    ' This click, with no number entered, produces the first expected message
                    ' before txtNro is filled.
                    c.cmdConsultar.PerformClick()
                    c.txtNro.Text = "9"
                    c.cmdConsultar.PerformClick()
                    Assert.Equal("", c.txtCae.Text)
                End Sub)

            ' The second message is the service's error text for an unknown voucher, and txtCae
            ' stays empty.
            Assert.Equal(New String() {"Debe ingresar el punto de venta y el número del comprobante", "No existe el comprobante 19-4-9"}, guion.Mensajes)
        End Using
    End Sub
End Class

' Jobs 5 and 6: Ingreso de Datos > Facturación al Exterior (frmFactXPendientes) and Consulta CAE
' (FrmConsultaCAEX).
Public Class ExteriorTests

    Private Shared Function Lote() As Object
        Return Entorno.Consultar("SELECT Ultimo_Lote FROM Para_cae_lotes WHERE PtoVta = 4")
    End Function

    <Fact>
    Public Sub ObtenerCaeAutorizaLasFacturasDeExportacionYRegistraElLote()
        Using entorno As New Entorno
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactXPendientes = Entorno.Abrir(Of frmFactXPendientes)(p.FacturaciónAlExteriorToolStripMenuItem)
                    Assert.Equal(2, f.griFac.Rows.Count)
                    Assert.Equal("00000000", Entorno.UltimoMostrado(f.grdA, "FE", "0004"))
                    Entorno.Marcar(f.griFac, "FE 000400000001", "FE 000400000002")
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
            Entorno.Ejecutar("INSERT INTO Fac_cab (Mes_conta, Tipo_asi, Nro_asi, Empresa, Tipo_refe, Nro_refe, Fecha, F_vto, Cliente, Total, Moneda, Tipo_cambio)" &
                             " VALUES (@mes, 'VT', 6, 'PRUEBA', 'DE', '000400000001', @fecha, @fecha, 3, 1000, 'DOL', 1000)", "@mes", Entorno.Mes, "@fecha", Date.Today.AddDays(-6))
            Entorno.Ejecutar("DELETE FROM Fac_det WHERE Nro_asi = 4")
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactXPendientes = Entorno.Abrir(Of frmFactXPendientes)(p.FacturaciónAlExteriorToolStripMenuItem)
                    f.cmdObtenerCae.PerformClick()
                    Entorno.Marcar(f.griFac, "DE 000400000001", "FE 000400000001", "FE 000400000002")
                    f.cmdObtenerCae.PerformClick()
                    Assert.Equal(3, f.griFac.Rows.Count)
                End Sub)

            Assert.Equal(New String() {"Debe seleccionar al menos una factura",
                                       "La fecha del comprobante debe ser, como máximo 6 días anterior a la fecha actual",
                                       "La suma de los Pro_total_item debe ser Imp_total",
                                       "El número de factura informado 000400000002 no coincide con el obtenido desde la AFIP: 000400000001"}, guion.Mensajes)
            Assert.Null(Entorno.Consultar("SELECT Cai FROM Fac_cae"))
            Assert.Null(Lote())
        End Using
    End Sub

    <Fact>
    Public Sub LosItemsSumanElTotalYLaNotaDeCreditoLlevaSusAsociados()
        Using entorno As New Entorno
            ' Three lines of 1000 at 7 pesos: 428.57 dollars, items 142.86 + 142.86 + 142.85.
            Entorno.Ejecutar("UPDATE Fac_cab SET Total = 3000, Tipo_cambio = 7 WHERE Nro_asi = 4")
            Entorno.Ejecutar("UPDATE Fac_det SET Pro_total_item = 1000 WHERE Nro_asi = 4")
            Entorno.Ejecutar("INSERT INTO Fac_det VALUES (@mes, 'VT', 4, 3, 'Viáticos', 1000)", "@mes", Entorno.Mes)
            Entorno.Ejecutar("INSERT INTO Fac_cab (Mes_conta, Tipo_asi, Nro_asi, Empresa, Tipo_refe, Nro_refe, Fecha, F_vto, Cliente, Total, Moneda, Tipo_cambio)" &
                             " VALUES (@mes, 'VT', 6, 'PRUEBA', 'CE', '000400000001', @hoy, @hoy, 3, 20000, 'DOL', 1000)", "@mes", Entorno.Mes, "@hoy", Date.Today)
            Entorno.Ejecutar("INSERT INTO Fac_det VALUES (@mes, 'VT', 6, 1, 'Bonificación', 20000)", "@mes", Entorno.Mes)
            Entorno.Ejecutar("INSERT INTO Cmps_asoc VALUES (@mes, 'VT', 6, @mes, 'VT', 4)", "@mes", Entorno.Mes)
            Dim guion As Guion = entorno.EnPrincipal(
                Sub(p)
                    Dim f As frmFactXPendientes = Entorno.Abrir(Of frmFactXPendientes)(p.FacturaciónAlExteriorToolStripMenuItem)
                    Entorno.Marcar(f.griFac, "FE 000400000001", "CE 000400000001")
                    f.cmdObtenerCae.PerformClick()
                End Sub)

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

                    Dim c As FrmConsultaCAEX = Entorno.Abrir(Of FrmConsultaCAEX)(p.CosultaCAEToolStripMenuItem)
                    c.txtPtoVta.Text = "4"
                    c.txtNro.Text = "1"
                    c.cmdConsultar.PerformClick()
                    Assert.Equal(Entorno.CaeDe(4), c.txtCae.Text)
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
                    c.cmdConsultar.PerformClick()
                    c.txtNro.Text = "9"
                    c.cmdConsultar.PerformClick()
                    Assert.Equal("", c.txtCae.Text)
                End Sub)

            Assert.Equal(New String() {"Debe ingresar el punto de venta y el número del comprobante", "No existe el comprobante 19-4-9"}, guion.Mensajes)
        End Using
    End Sub
End Class

-- Try data: fills the schema (src/DBL/solrotia.sql) the way the ERP would, for a run against the
-- stand-in (AfipStub on port 8765) with the test certificate stubs/certificado.p12. Invoices are
-- dated today, so they pass the date checks on the day the data is loaded.

INSERT INTO Empresas (Id, Nombre, Base) VALUES (1, 'Empresa de Prueba S.A.', 'PRUEBA');

INSERT INTO Usuarios (Id, Nombre, Clave, Sistema) VALUES (1, 'Administrador', 'admin', 'ADALL');
INSERT INTO Usuarios (Id, Nombre, Clave, Sistema) VALUES (2, 'Facturación', 'factura', 'ADALL');

INSERT INTO Parametros (Wsaa, DNOrigen, DNDestino, Wsfe, Wsfex, CertificadoPath, Cuit, CuitStock, IIBBCaptionJurisdiccion1, IIBBCaptionJurisdiccion2)
VALUES ('http://127.0.0.1:8765/ws/services/LoginCms',
        'SERIALNUMBER=CUIT 20111111112, CN=zenvelin, O=Empresa de prueba, C=AR',
        'cn=wsaa,o=afip,c=ar,serialNumber=CUIT 33693450239',
        'wsfe', 'wsfex', 'certificado.p12', '20111111112', '20111111112', 'Buenos Aires', 'CABA');

-- Points of sale: 1 and 2 for invoices, 3 for FCE, 4 for exports.
INSERT INTO Para_cae (PtoVtaMedios, PtoVtaProduccion, PtoVtaFCEMedios, PtoVtaFCEProduccion, PtoVtaFacturaAlExterior)
VALUES (1, 2, 3, 3, 4);

INSERT INTO Clientes (Id, Nombre, Direccion, Cuit, Tipodoc, Tipoiva, IdPais) VALUES
    (1, 'Distribuidora del Sur S.R.L.', 'Av. Belgrano 1200, CABA', '30711111115', 80, 1, 200),
    (2, 'Consumidor Final', '', '0', 99, 6, 200),
    (3, 'Andes Trading LLC', '200 Main Street, Miami', '55000002002', 80, 1, 212);

-- Local invoices: FA 1 (IVA 21 and an IIBB perception), FA 2 (IVA 10.5), FB 1.
INSERT INTO Fac_cab (Mes_conta, Tipo_asi, Nro_asi, Empresa, Tipo_refe, Nro_refe, Fecha, F_vto, Cliente, Cond_pago,
                     Gravado_105, Gravado_21, IVA_105, IVA_21, Perc_IB, Total) VALUES
    (strftime('%Y%m', 'now', 'localtime'), 'VT', 1, 'PRUEBA', 'FA', '000100000001', date('now', 'localtime'), date('now', 'localtime', '+30 days'), 1, 'Contado', 0, 1000, 0, 210, 30, 1240),
    (strftime('%Y%m', 'now', 'localtime'), 'VT', 2, 'PRUEBA', 'FA', '000100000002', date('now', 'localtime'), date('now', 'localtime', '+30 days'), 1, 'Contado', 2000, 0, 210, 0, 0, 2210),
    (strftime('%Y%m', 'now', 'localtime'), 'VT', 3, 'PRUEBA', 'FB', '000100000001', date('now', 'localtime'), date('now', 'localtime', '+30 days'), 2, 'Contado', 0, 500, 0, 105, 0, 605);

-- Export invoices (dollars at 1000 pesos), with their detail lines in pesos.
INSERT INTO Fac_cab (Mes_conta, Tipo_asi, Nro_asi, Empresa, Tipo_refe, Nro_refe, Fecha, F_vto, Cliente, Cond_pago, Total, Moneda, Tipo_cambio) VALUES
    (strftime('%Y%m', 'now', 'localtime'), 'VT', 4, 'PRUEBA', 'FE', '000400000001', date('now', 'localtime'), date('now', 'localtime', '+30 days'), 3, '30 días', 100000, 'DOL', 1000),
    (strftime('%Y%m', 'now', 'localtime'), 'VT', 5, 'PRUEBA', 'FE', '000400000002', date('now', 'localtime'), date('now', 'localtime', '+30 days'), 3, '30 días', 50000, 'DOL', 1000);

INSERT INTO Fac_det (Mes_conta, Tipo_asi, Nro_asi, Renglon, Pro_ds, Pro_total_item) VALUES
    (strftime('%Y%m', 'now', 'localtime'), 'VT', 4, 1, 'Servicios de consultoría', 60000),
    (strftime('%Y%m', 'now', 'localtime'), 'VT', 4, 2, 'Soporte técnico', 40000),
    (strftime('%Y%m', 'now', 'localtime'), 'VT', 5, 1, 'Servicios de consultoría', 50000);

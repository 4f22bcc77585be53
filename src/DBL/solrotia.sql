-- The ERP's tables that the electronic-invoicing module reads and writes (SQLite).
-- Dates are DATE columns, amounts DECIMAL and flags BOOLEAN, so that the data sets carry
-- dates, decimals and booleans.

CREATE TABLE Empresas (
    Id      INTEGER PRIMARY KEY,
    Nombre  TEXT NOT NULL,
    Base    TEXT NOT NULL
);

CREATE TABLE Usuarios (
    Id      INTEGER PRIMARY KEY,
    Nombre  TEXT NOT NULL,
    Clave   TEXT NOT NULL,
    Sistema TEXT NOT NULL
);

-- One row: the WSAA address and names, the services to ask tickets for, the certificate
-- (PKCS#12 without password), the CUITs and the captions of the IIBB jurisdictions.
CREATE TABLE Parametros (
    Wsaa                     TEXT,
    DNOrigen                 TEXT,
    DNDestino                TEXT,
    Wsfe                     TEXT,
    Wsfex                    TEXT,
    CertificadoPath          TEXT,
    Cuit                     TEXT,
    CuitStock                TEXT,
    IIBBCaptionJurisdiccion1 TEXT,
    IIBBCaptionJurisdiccion2 TEXT
);

-- One row: the points of sale of each kind.
CREATE TABLE Para_cae (
    PtoVtaMedios            INTEGER,
    PtoVtaProduccion        INTEGER,
    PtoVtaFCEMedios         INTEGER,
    PtoVtaFCEProduccion     INTEGER,
    PtoVtaFacturaAlExterior INTEGER
);

-- The last lot id sent to WSFEXv1 per point of sale.
CREATE TABLE Para_cae_lotes (
    PtoVta      INTEGER PRIMARY KEY,
    Ultimo_Lote INTEGER NOT NULL
);

CREATE TABLE Clientes (
    Id        INTEGER PRIMARY KEY,
    Nombre    TEXT NOT NULL,
    Direccion TEXT NOT NULL DEFAULT '',
    Cuit      TEXT NOT NULL DEFAULT '0',
    Tipodoc   INTEGER NOT NULL DEFAULT 80,
    Tipoiva   INTEGER NOT NULL DEFAULT 1,
    IdPais    INTEGER NOT NULL DEFAULT 200
);

-- Invoice headers, keyed by their accounting entry. Nro_refe is the point of sale in 4 digits
-- followed by the number in 8; Empresa is the company's Base. Types FE, DE and CE are exports.
CREATE TABLE Fac_cab (
    Mes_conta             TEXT NOT NULL,
    Tipo_asi              TEXT NOT NULL,
    Nro_asi               INTEGER NOT NULL,
    Empresa               TEXT NOT NULL,
    Tipo_refe             TEXT NOT NULL,
    Nro_refe              TEXT NOT NULL,
    FCE                   BOOLEAN NOT NULL DEFAULT 0,
    FCE_CBU               TEXT,
    Fecha                 DATE NOT NULL,
    F_vto                 DATE NOT NULL,
    Cliente               INTEGER NOT NULL REFERENCES Clientes (Id),
    Cond_pago             TEXT NOT NULL DEFAULT '',
    Exento                DECIMAL NOT NULL DEFAULT 0,
    Gravado_105           DECIMAL NOT NULL DEFAULT 0,
    Gravado_21            DECIMAL NOT NULL DEFAULT 0,
    IVA_105               DECIMAL NOT NULL DEFAULT 0,
    IVA_21                DECIMAL NOT NULL DEFAULT 0,
    Perc_Iva              DECIMAL NOT NULL DEFAULT 0,
    Perc_IB               DECIMAL NOT NULL DEFAULT 0,
    Perc_IB_Jurisdiccion2 DECIMAL NOT NULL DEFAULT 0,
    Total                 DECIMAL NOT NULL,
    Moneda                TEXT NOT NULL DEFAULT 'PES',
    Tipo_cambio           DECIMAL NOT NULL DEFAULT 1,
    PRIMARY KEY (Mes_conta, Tipo_asi, Nro_asi)
);

-- Detail lines of an invoice, amounts in local currency.
CREATE TABLE Fac_det (
    Mes_conta      TEXT NOT NULL,
    Tipo_asi       TEXT NOT NULL,
    Nro_asi        INTEGER NOT NULL,
    Renglon        INTEGER NOT NULL,
    Pro_ds         TEXT NOT NULL DEFAULT '',
    Pro_total_item DECIMAL NOT NULL,
    PRIMARY KEY (Mes_conta, Tipo_asi, Nro_asi, Renglon)
);

-- The CAE of each authorized invoice; an invoice without a row here is pending.
CREATE TABLE Fac_cae (
    Mes_conta TEXT NOT NULL,
    Tipo_asi  TEXT NOT NULL,
    Nro_asi   INTEGER NOT NULL,
    Tipo_refe TEXT NOT NULL,
    Nro_refe  TEXT NOT NULL,
    Cuit      TEXT NOT NULL,
    Cai       TEXT NOT NULL,
    F_cai     DATE NOT NULL,
    PRIMARY KEY (Mes_conta, Tipo_asi, Nro_asi)
);

-- The vouchers an invoice (a credit or debit note) is associated with, by their entries.
CREATE TABLE Cmps_asoc (
    Mes_conta   TEXT NOT NULL,
    Tipo_asi    TEXT NOT NULL,
    Nro_asi     INTEGER NOT NULL,
    CAMes_conta TEXT NOT NULL,
    CATipo_asi  TEXT NOT NULL,
    CANro_asi   INTEGER NOT NULL
);

-- Export permits of a WSFEXv1 header.
CREATE TABLE WSFEX_Permisos (
    IdWSFEX_Cabecera INTEGER NOT NULL,
    Dst_merc         INTEGER NOT NULL,
    Id_permisos      TEXT NOT NULL
);

-- WSAA tickets: expiration, token and sign.
CREATE TABLE Fac_Elec (
    Fecha DATETIME NOT NULL,
    Token TEXT NOT NULL,
    Sign  TEXT NOT NULL
);

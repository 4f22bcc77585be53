Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' Invoice headers of the ERP, keyed by their accounting entry (Mes_conta, Tipo_asi, Nro_asi).
    ''' An invoice is pending while Fac_cae holds no CAE for its entry; export invoices are the
    ''' types FE, DE and CE.
    ''' </summary>
    Public Class Fac_cab
        Private mEmpresa As String
        Private mMes_conta, mTipo_asi, mNro_asi As String
        Private mTipo_refe, mNro_refe As String
        Private mFecha As Date
        Private mTotal, mCotiza As Decimal
        Private mCai, mF_cai As String

        Private Const SinCae As String = " AND (@empresa IS NULL OR f.Empresa = @empresa)" & _
            " AND NOT EXISTS (SELECT 1 FROM Fac_cae k WHERE k.Mes_conta = f.Mes_conta AND k.Tipo_asi = f.Tipo_asi AND k.Nro_asi = f.Nro_asi)" & _
            " ORDER BY f.Tipo_refe, f.Nro_refe"

        Private Const Clave As String = " WHERE Mes_conta = @mes AND Tipo_asi = @tipo AND Nro_asi = @nro"

        ''' <summary>
        ''' The company base whose invoices TraerSinCae lists; all companies when not set.
        ''' </summary>
        Public Property Empresa() As String
            Get
                Return mEmpresa
            End Get
            Set(ByVal value As String)
                mEmpresa = value
            End Set
        End Property

        Public Property Mes_conta() As String
            Get
                Return mMes_conta
            End Get
            Set(ByVal value As String)
                mMes_conta = value
            End Set
        End Property

        Public Property Tipo_asi() As String
            Get
                Return mTipo_asi
            End Get
            Set(ByVal value As String)
                mTipo_asi = value
            End Set
        End Property

        Public Property Nro_asi() As String
            Get
                Return mNro_asi
            End Get
            Set(ByVal value As String)
                mNro_asi = value
            End Set
        End Property

        Public Property Tipo_refe() As String
            Get
                Return mTipo_refe
            End Get
            Set(ByVal value As String)
                mTipo_refe = value
            End Set
        End Property

        ''' <summary>
        ''' The point of sale in 4 digits followed by the number in 8.
        ''' </summary>
        Public Property Nro_refe() As String
            Get
                Return mNro_refe
            End Get
            Set(ByVal value As String)
                mNro_refe = value
            End Set
        End Property

        Public ReadOnly Property Fecha() As Date
            Get
                Return mFecha
            End Get
        End Property

        Public ReadOnly Property Total() As Decimal
            Get
                Return mTotal
            End Get
        End Property

        ''' <summary>
        ''' The exchange rate of the invoice's currency.
        ''' </summary>
        Public ReadOnly Property Cotiza() As Decimal
            Get
                Return mCotiza
            End Get
        End Property

        Public Property Cai() As String
            Get
                Return mCai
            End Get
            Set(ByVal value As String)
                mCai = value
            End Set
        End Property

        ''' <summary>
        ''' The CAE's due date as the service gives it, yyyyMMdd.
        ''' </summary>
        Public Property F_cai() As String
            Get
                Return mF_cai
            End Get
            Set(ByVal value As String)
                mF_cai = value
            End Set
        End Property

        ''' <summary>
        ''' The local invoices without CAE, in the columns frmFactPendientes reads.
        ''' </summary>
        Public Function TraerSinCae() As DataSet
            Return TraerDataSet("SELECT f.Tipo_refe AS ""Tipo Refe"", f.Nro_refe AS ""Nro. Refe"", CAST(substr(f.Nro_refe, 1, 4) AS INTEGER) AS Pto," & _
                " f.FCE, f.Fecha, f.F_vto AS ""F. Vto."", f.Cliente AS ""ID. Cli."", c.Nombre AS ""Razón Social""," & _
                " f.Exento, f.Gravado_105, f.Gravado_21, f.IVA_105, f.IVA_21, f.Perc_Iva, f.Perc_IB, f.Perc_IB_Jurisdiccion2, f.Total," & _
                " f.Moneda, f.Tipo_cambio AS Tipo_Cambio, f.FCE_CBU, f.Mes_conta AS ""Mes Conta"", f.Tipo_asi AS ""Tipo Asi"", f.Nro_asi AS ""Nro Asi""" & _
                " FROM Fac_cab f JOIN Clientes c ON c.Id = f.Cliente WHERE f.Tipo_refe NOT IN ('FE', 'DE', 'CE')" & SinCae, "@empresa", mEmpresa)
        End Function

        ''' <summary>
        ''' The export invoices without CAE, in the columns frmFactXPendientes reads.
        ''' </summary>
        Public Function TraerSinCaeX() As DataSet
            Return TraerDataSet("SELECT f.Tipo_refe AS ""Tipo Refe"", f.Nro_refe AS ""Nro. Refe"", CAST(substr(f.Nro_refe, 1, 4) AS INTEGER) AS Pto," & _
                " f.Fecha, f.F_vto AS ""F. Vto."", f.Cliente AS ""ID. Cli."", c.Nombre AS ""Razón Social"", f.Cond_pago AS ""Cond Pago""," & _
                " f.Total, f.Moneda, f.Tipo_cambio AS Tipo_Cambio, f.Mes_conta AS ""Mes Conta"", f.Tipo_asi AS ""Tipo Asi"", f.Nro_asi AS ""Nro Asi""" & _
                " FROM Fac_cab f JOIN Clientes c ON c.Id = f.Cliente WHERE f.Tipo_refe IN ('FE', 'DE', 'CE')" & SinCae, "@empresa", mEmpresa)
        End Function

        ''' <summary>
        ''' Loads the invoice of the entry Mes_conta, Tipo_asi, Nro_asi.
        ''' </summary>
        Public Sub TraerFactura()
            Dim ds As DataSet = TraerDataSet("SELECT Tipo_refe, Nro_refe, Fecha, Total, Tipo_cambio FROM Fac_cab" & Clave, _
                                             "@mes", mMes_conta, "@tipo", mTipo_asi, "@nro", mNro_asi)
            With ds.Tables(0).Rows(0)
                mTipo_refe = CStr(.Item("Tipo_refe"))
                mNro_refe = CStr(.Item("Nro_refe"))
                mFecha = CDate(.Item("Fecha"))
                mTotal = CDec(.Item("Total"))
                mCotiza = CDec(.Item("Tipo_cambio"))
            End With
        End Sub

        ''' <summary>
        ''' The detail lines of the entry, amounts in local currency.
        ''' </summary>
        Public Function TraerDetalles() As DataTable
            Return TraerDataSet("SELECT Pro_ds, Pro_total_item FROM Fac_det" & Clave & " ORDER BY Renglon", _
                                "@mes", mMes_conta, "@tipo", mTipo_asi, "@nro", mNro_asi).Tables(0)
        End Function

        ''' <summary>
        ''' Stores the CAE and its due date for the entry, with the issuer's CUIT.
        ''' </summary>
        Public Sub InsertarCae(ByVal Cuit As String)
            Ejecutar("INSERT INTO Fac_cae (Mes_conta, Tipo_asi, Nro_asi, Tipo_refe, Nro_refe, Cuit, Cai, F_cai)" & _
                     " VALUES (@mes, @tipo, @nro, @tiporefe, @nrorefe, @cuit, @cai, @fcai)", _
                     "@mes", mMes_conta, "@tipo", mTipo_asi, "@nro", mNro_asi, "@tiporefe", mTipo_refe, "@nrorefe", mNro_refe, _
                     "@cuit", Cuit, "@cai", mCai, "@fcai", Date.ParseExact(mF_cai, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture))
        End Sub
    End Class

    ''' <summary>
    ''' The invoices as the REP system reads them: those of every company.
    ''' </summary>
    Public Class Fac_Cab_Rep
        Inherits Fac_cab
    End Class

    ''' <summary>
    ''' The invoices as the STOCK system reads them: those of the base it is given.
    ''' </summary>
    Public Class Fac_Cab_Stock
        Inherits Fac_cab

        Public Overloads Function TraerSinCae(ByVal Base As String) As DataSet
            Empresa = Base
            Return TraerSinCae()
        End Function
    End Class

End Namespace

Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' A client of the ERP, loaded by its id.
    ''' </summary>
    Public Class Clientes
        ''' <summary>
        ''' The id BuscarPorID looks up; it is the only field a caller sets, through Cliente.
        ''' </summary>
        Private mCliente As Integer
        ''' <summary>
        ''' Filled only by BuscarPorID; until it runs they stay Nothing and 0.
        ''' </summary>
        Private mNombre, mDireccion, mCuit As String
        Private mTipodoc, mTipoiva, mIdPais As Integer

        Public Property Cliente() As Integer
            Get
                Return mCliente
            End Get
            Set(ByVal value As Integer)
                mCliente = value
            End Set
        End Property

        Public ReadOnly Property Nombre() As String
            Get
                Return mNombre
            End Get
        End Property

        Public ReadOnly Property Direccion() As String
            Get
                Return mDireccion
            End Get
        End Property

        Public ReadOnly Property Cuit() As String
            Get
                Return mCuit
            End Get
        End Property

        ''' <summary>
        ''' The tax authority's document type code (80 CUIT, 96 DNI, 99 none).
        ''' </summary>
        Public ReadOnly Property Tipodoc() As Integer
            Get
                Return mTipodoc
            End Get
        End Property

        Public ReadOnly Property Tipoiva() As Integer
            Get
                Return mTipoiva
            End Get
        End Property

        ''' <summary>
        ''' The tax authority's code of the client's country.
        ''' </summary>
        Public ReadOnly Property idPais() As Integer
            Get
                Return mIdPais
            End Get
        End Property

        Public Sub BuscarPorID()
            Dim ds As DataSet = TraerDataSet("SELECT Nombre, Direccion, Cuit, Tipodoc, Tipoiva, IdPais FROM Clientes WHERE Id = @id", "@id", mCliente)
            With ds.Tables(0).Rows(0)
                mNombre = CStr(.Item("Nombre"))
                mDireccion = CStr(.Item("Direccion"))
                mCuit = CStr(.Item("Cuit"))
                ' A stored value outside the Integer range makes CInt throw OverflowException.
                mTipodoc = CInt(.Item("Tipodoc"))
                mTipoiva = CInt(.Item("Tipoiva"))
                mIdPais = CInt(.Item("IdPais"))
            End With
        End Sub
    End Class

    ''' <summary>
    ''' Adds nothing to Clientes, so an instance behaves exactly like one; the same holds for
    ''' Clientes_Stock.
    ''' </summary>
    Public Class Clientes_Rep
        Inherits Clientes
    End Class

    Public Class Clientes_Stock
        Inherits Clientes
    End Class

End Namespace

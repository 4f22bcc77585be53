Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' The ERP's users: the list frmAyuda offers and the password check of the login.
    ''' </summary>
    Public Class Usuarios
        Private mId As Integer
        Private mNombre As String
        Private mClave As String

        Public Property Id() As Integer
            Get
                Return mId
            End Get
            Set(ByVal value As Integer)
                mId = value
            End Set
        End Property

        Public ReadOnly Property Nombre() As String
            Get
                Return mNombre
            End Get
        End Property

        Public Property Clave() As String
            Get
                Return mClave
            End Get
            Set(ByVal value As String)
                mClave = value
            End Set
        End Property

        ''' <summary>
        ''' The users of a system: column 0 the id, column 1 the name.
        ''' </summary>
        Public Function Ayuda(ByVal Sistema As String) As DataTable
            Return TraerDataSet("SELECT Id, Nombre FROM Usuarios WHERE Sistema = @sistema ORDER BY Nombre", "@sistema", Sistema).Tables(0)
        End Function

        ''' <summary>
        ''' True when Clave is the password of the user Id, whose name is then loaded.
        ''' </summary>
        Public Function Validar() As Boolean
            mNombre = CStr(TraerValor("SELECT Nombre FROM Usuarios WHERE Id = @id AND Clave = @clave", "@id", mId, "@clave", mClave))
            Return mNombre IsNot Nothing
        End Function
    End Class

End Namespace

Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' The WSAA ticket in use: its expiration, token and sign.
    ''' </summary>
    Public Class Fac_Elec
        Private mFecha As Date
        Private mToken, mSign As String

        Public Property Fecha() As Date
            Get
                Return mFecha
            End Get
            Set(ByVal value As Date)
                mFecha = value
            End Set
        End Property

        Public Property Token() As String
            Get
                Return mToken
            End Get
            Set(ByVal value As String)
                mToken = value
            End Set
        End Property

        Public Property Sign() As String
            Get
                Return mSign
            End Get
            Set(ByVal value As String)
                mSign = value
            End Set
        End Property

        ''' <summary>
        ''' The date of the last ticket recorded in Fac_Elec, Date.MinValue when there is none.
        ''' </summary>
        Public Function F_UltimoToken() As Date
            Dim valor As Object = TraerValor("SELECT MAX(Fecha) FROM Fac_Elec")
            If valor Is Nothing Then Return Date.MinValue
            Return CDate(valor)
        End Function
    End Class

End Namespace

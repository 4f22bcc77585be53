Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' The company the program works for; Base names its books in the ERP.
    ''' </summary>
    Public Class EmpresasSql
        Private mId As Integer
        Private mSistema As String
        Private mBase As String

        Public Property Id() As Integer
            Get
                Return mId
            End Get
            Set(ByVal value As Integer)
                mId = value
            End Set
        End Property

        Public Property Sistema() As String
            Get
                Return mSistema
            End Get
            Set(ByVal value As String)
                mSistema = value
            End Set
        End Property

        Public ReadOnly Property Base() As String
            Get
                Return mBase
            End Get
        End Property

        ''' <summary>
        ''' Loads the company with this Id; False when there is none.
        ''' </summary>
        Public Function BuscarPorID() As Boolean
            Dim ds As DataSet = TraerDataSet("SELECT Base FROM Empresas WHERE Id = @id", "@id", mId)
            If ds.Tables(0).Rows.Count = 0 Then
                mBase = Nothing
                Return False
            End If
            mBase = CStr(ds.Tables(0).Rows(0).Item("Base"))
            Return True
        End Function
    End Class

End Namespace

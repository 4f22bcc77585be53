Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' The vouchers associated with an invoice (the ones a credit or debit note refers to).
    ''' </summary>
    Public Class clsWSFE
        Private mMes_Conta, mTipo_Asi, mNro_Asi As String

        Public Property Mes_Conta() As String
            Get
                Return mMes_Conta
            End Get
            Set(ByVal value As String)
                mMes_Conta = value
            End Set
        End Property

        Public Property Tipo_Asi() As String
            Get
                Return mTipo_Asi
            End Get
            Set(ByVal value As String)
                mTipo_Asi = value
            End Set
        End Property

        Public Property Nro_Asi() As String
            Get
                Return mNro_Asi
            End Get
            Set(ByVal value As String)
                mNro_Asi = value
            End Set
        End Property

        ''' <summary>
        ''' The entries of the associated vouchers (CAMES_CONTA, CATIPO_ASI, CANRO_ASI), or Nothing
        ''' when the invoice has none.
        ''' </summary>
        Public Function TraerCmps_Asoc() As DataSet
            Dim ds As DataSet = TraerDataSet("SELECT CAMes_conta AS CAMES_CONTA, CATipo_asi AS CATIPO_ASI, CANro_asi AS CANRO_ASI FROM Cmps_asoc" & _
                " WHERE Mes_conta = @mes AND Tipo_asi = @tipo AND Nro_asi = @nro", "@mes", mMes_Conta, "@tipo", mTipo_Asi, "@nro", mNro_Asi)
            If ds.Tables(0).Rows.Count = 0 Then Return Nothing
            Return ds
        End Function
    End Class

    ''' <summary>
    ''' The same for export invoices, and the export permits of a WSFEX header.
    ''' </summary>
    Public Class clsWSFEX
        Inherits clsWSFE
        Private mIdWSFEX_Cabecera As Long

        Public Property IdWSFEX_Cabecera() As Long
            Get
                Return mIdWSFEX_Cabecera
            End Get
            Set(ByVal value As Long)
                mIdWSFEX_Cabecera = value
            End Set
        End Property

        ''' <summary>
        ''' The permits (Dst_merc, Id_permisos), or Nothing when there are none.
        ''' </summary>
        Public Function TraerPermisos() As DataSet
            Dim ds As DataSet = TraerDataSet("SELECT Dst_merc, Id_permisos FROM WSFEX_Permisos WHERE IdWSFEX_Cabecera = @id", "@id", mIdWSFEX_Cabecera)
            If ds.Tables(0).Rows.Count = 0 Then Return Nothing
            Return ds
        End Function
    End Class

End Namespace

Namespace Global.SOLROTIA.DBL

    ''' <summary>
    ''' Access to the ERP's database. The connection string is the appSettings entry
    ''' ConexionSOLROTIA; every value reaches the SQL as a parameter, given as name and value pairs.
    ''' </summary>
    Friend Module Conexion

        ' Read once, at the first use of the data layer: under Mono the first call to a web
        ' service replaces the configuration the application settings are read from.
        Private ReadOnly Cadena As String = System.Configuration.ConfigurationSettings.AppSettings.Item("ConexionSOLROTIA").ToString

        Private Function Abrir() As Mono.Data.Sqlite.SqliteConnection
            Dim cn As New Mono.Data.Sqlite.SqliteConnection(Cadena)
            cn.Open()
            Return cn
        End Function

        Private Function Comando(ByVal cn As Mono.Data.Sqlite.SqliteConnection, ByVal sql As String, ByVal parametros() As Object) As Mono.Data.Sqlite.SqliteCommand
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(sql, cn)
            For i As Integer = 0 To parametros.Length - 2 Step 2
                cmd.Parameters.AddWithValue(CStr(parametros(i)), If(parametros(i + 1), DBNull.Value))
            Next
            Return cmd
        End Function

        Friend Function TraerDataSet(ByVal sql As String, ByVal ParamArray parametros() As Object) As DataSet
            Dim ds As New DataSet
            Using cn As Mono.Data.Sqlite.SqliteConnection = Abrir()
                Dim da As New Mono.Data.Sqlite.SqliteDataAdapter(Comando(cn, sql, parametros))
                da.Fill(ds)
            End Using
            Return ds
        End Function

        ''' <summary>
        ''' The first column of the first row, or Nothing when there is no row or the value is NULL.
        ''' </summary>
        Friend Function TraerValor(ByVal sql As String, ByVal ParamArray parametros() As Object) As Object
            Using cn As Mono.Data.Sqlite.SqliteConnection = Abrir()
                Dim valor As Object = Comando(cn, sql, parametros).ExecuteScalar()
                If IsDBNull(valor) Then Return Nothing
                Return valor
            End Using
        End Function

        Friend Sub Ejecutar(ByVal sql As String, ByVal ParamArray parametros() As Object)
            Using cn As Mono.Data.Sqlite.SqliteConnection = Abrir()
                Comando(cn, sql, parametros).ExecuteNonQuery()
            End Using
        End Sub

    End Module

End Namespace

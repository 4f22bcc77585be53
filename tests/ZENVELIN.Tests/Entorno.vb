' Test helpers: a fresh database from the shipped schema and the try data, the stand-in on a free
' port with the program's settings and parameters pointed at it (Entorno), and a script that drives
' the program's windows from a WinForms timer while they run modally (Guion).
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Class Entorno
    Implements IDisposable

    Public Const Base As String = "zenvelin-tests.db"
    Public Shared ReadOnly Raiz As String = BuscarRaiz(AppDomain.CurrentDomain.BaseDirectory)
    Public ReadOnly Url As String
    Public ReadOnly Servidor As AfipStub.Servidor

    Public Sub New()
        IO.File.Delete(Base)
        Ejecutar(IO.File.ReadAllText(IO.Path.Combine(Raiz, "src", "DBL", "solrotia.sql")))
        Ejecutar(IO.File.ReadAllText(IO.Path.Combine(Raiz, "stubs", "datos.sql")))
        ' The data layer reads its connection string at its first use, which must come before the
        ' first web-service call of the test run (see SOLROTIA.DBL.Conexion).
        Assert.Equal("20111111112", New SOLROTIA.DBL.Parametros().ObtenerCuit())

        Dim libre As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        libre.Start()
        Dim puerto As Integer = CType(libre.LocalEndpoint, Net.IPEndPoint).Port
        libre.Stop()
        Servidor = New AfipStub.Servidor(puerto)
        Servidor.Iniciar()

        Url = "http://127.0.0.1:" & puerto & "/"
        Global.ZENVELIN.My.MySettings.Default("ZENVELIN_wsw_Service") = Url & "wsfev1/service.asmx"
        Global.ZENVELIN.My.MySettings.Default("ZENVELIN_wswx_Service") = Url & "wsfexv1/service.asmx"
        Global.ZENVELIN.My.MySettings.Default("UrlTesteoInternet") = Url
        Ejecutar("UPDATE Parametros SET Wsaa = @wsaa, CertificadoPath = @cert", "@wsaa", Url & "ws/services/LoginCms",
                 "@cert", IO.Path.Combine(Raiz, "stubs", "certificado.p12"))
    End Sub

    Private Shared Function BuscarRaiz(ByVal carpeta As String) As String
        Do Until IO.File.Exists(IO.Path.Combine(carpeta, "src", "DBL", "solrotia.sql"))
            carpeta = IO.Path.GetDirectoryName(carpeta.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        Return carpeta
    End Function

    Public Shared Sub Ejecutar(ByVal sql As String, ByVal ParamArray parametros() As Object)
        Consultar(sql, parametros)
    End Sub

    ''' <summary>
    ''' The first value of the first row, or Nothing.
    ''' </summary>
    Public Shared Function Consultar(ByVal sql As String, ByVal ParamArray parametros() As Object) As Object
        Using cn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Base & ";Version=3;")
            cn.Open()
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(sql, cn)
                For i As Integer = 0 To parametros.Length - 2 Step 2
                    cmd.Parameters.AddWithValue(CStr(parametros(i)), parametros(i + 1))
                Next
                Dim valor As Object = cmd.ExecuteScalar()
                Return If(IsDBNull(valor), Nothing, valor)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Starts the program with company 1, as `ZENVELIN.exe 1` does, runs accion in its main window
    ''' and closes it; returns the script with the messages shown.
    ''' </summary>
    Public Function EnPrincipal(ByVal accion As Action(Of frmPrincipal), Optional ByVal sistema As String = "ADALL") As Guion
        Dim guion As New Guion
        guion.Paso(Of frmPrincipal)(Sub(p)
                                        Principal.SistemaSolrotia = sistema
                                        Try
                                            accion(p)
                                        Finally
                                            p.Close()
                                        End Try
                                    End Sub)
        guion.Correr(Sub() Principal.main(New String() {"1"}))
        Return guion
    End Function

    ''' <summary>
    ''' Opens a window from a menu item of the main window and returns it.
    ''' </summary>
    Public Shared Function Abrir(Of T As Form)(ByVal item As ToolStripMenuItem) As T
        item.PerformClick()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    ''' <summary>
    ''' Ticks the rows of the pending-invoice grid given as type and number, "FA 000100000001".
    ''' </summary>
    Public Shared Sub Marcar(ByVal grilla As DataGridView, ByVal ParamArray comprobantes() As String)
        For Each fila As DataGridViewRow In grilla.Rows
            If comprobantes.Contains(fila.Cells("Tipo Refe").Value & " " & fila.Cells("Nro. Refe").Value) Then fila.Cells(0).Value = True
        Next
    End Sub

    ''' <summary>
    ''' Double-clicks a grid as the mouse would, raising its DoubleClick event.
    ''' </summary>
    Public Shared Sub DobleClic(ByVal grilla As DataGridView)
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grilla, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' The last number shown in a number grid for a type and point of sale.
    ''' </summary>
    Public Shared Function UltimoMostrado(ByVal grilla As DataGridView, ByVal tipo As String, ByVal pto As String) As String
        Return CStr(grilla.Rows.Cast(Of DataGridViewRow)().First(Function(f) CStr(f.Cells(0).Value) = tipo AndAlso CStr(f.Cells(1).Value) = pto).Cells(2).Value)
    End Function

    ''' <summary>
    ''' Adds an invoice of the company, dated today, with its associated vouchers' entries.
    ''' </summary>
    Public Shared Sub Factura(ByVal nroAsi As Integer, ByVal tipo As String, ByVal nroRefe As String, ByVal fce As Boolean, ByVal cliente As Integer,
                              ByVal gravado21 As Decimal, ByVal iva21 As Decimal, ByVal ParamArray asociados() As Integer)
        Ejecutar("INSERT INTO Fac_cab (Mes_conta, Tipo_asi, Nro_asi, Empresa, Tipo_refe, Nro_refe, FCE, FCE_CBU, Fecha, F_vto, Cliente, Gravado_21, IVA_21, Total)" &
                 " VALUES (@mes, @tipoasi, @nro, @empresa, @tipo, @refe, @fce, @cbu, @fecha, @fecha, @cliente, @grav, @iva, @total)",
                 "@mes", Mes, "@tipoasi", "VT", "@empresa", "PRUEBA", "@cbu", "0110000000000000000001", "@nro", nroAsi, "@tipo", tipo, "@refe", nroRefe, "@fce", fce, "@fecha", Date.Today, "@cliente", cliente,
                 "@grav", gravado21, "@iva", iva21, "@total", gravado21 + iva21)
        For Each asociado As Integer In asociados
            Ejecutar("INSERT INTO Cmps_asoc VALUES (@mes, @tipoasi, @nro, @mes, @tipoasi, @asoc)", "@mes", Mes, "@tipoasi", "VT", "@nro", nroAsi, "@asoc", asociado)
        Next
    End Sub

    ''' <summary>
    ''' The accounting month of the try data.
    ''' </summary>
    Public Shared ReadOnly Property Mes As String
        Get
            Return Date.Now.ToString("yyyyMM")
        End Get
    End Property

    Public Shared Function CaeDe(ByVal nroAsi As Integer) As String
        Return CStr(Consultar("SELECT Cai FROM Fac_cae WHERE Nro_asi = @nro", "@nro", nroAsi))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Servidor.Detener()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
    End Sub
End Class

''' <summary>
''' Steps that run, one after another, once the window each waits for is open; message boxes are
''' answered (OK, or Respuesta) and their texts kept in Mensajes.
''' </summary>
Friend Class Guion
    Public ReadOnly Mensajes As New List(Of String)
    Public Respuesta As DialogResult = DialogResult.OK
    Private ReadOnly pasos As New List(Of KeyValuePair(Of Func(Of Form), Action(Of Form)))
    Private WithEvents reloj As New Timer With {.Interval = 50}
    Private ReadOnly cronometro As New Diagnostics.Stopwatch
    Private falla As Exception

    ''' <summary>
    ''' Adds a step that runs once a visible, enabled T is open. A step that opens a modal window
    ''' may be followed by steps for that window.
    ''' </summary>
    Public Sub Paso(Of T As Form)(ByVal accion As Action(Of T))
        pasos.Add(New KeyValuePair(Of Func(Of Form), Action(Of Form))(
                  Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(x) x.Visible AndAlso x.Enabled),
                  Sub(f) accion(CType(f, T))))
    End Sub

    ''' <summary>
    ''' Runs the program's code with the steps driving it, then rethrows what a step threw.
    ''' </summary>
    Public Sub Correr(ByVal programa As Action)
        cronometro.Start()
        reloj.Start()
        Try
            programa()
        Finally
            reloj.Stop()
        End Try
        If falla IsNot Nothing Then Throw New Exception(falla.Message & " | mensajes: " & String.Join(" / ", Mensajes), falla)
        Assert.True(pasos.Count = 0, "Quedaron pasos sin ventana; mensajes: " & String.Join(" / ", Mensajes))
    End Sub

    Private Sub reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles reloj.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().FullName = "System.Windows.Forms.MessageBox+MessageBoxForm" Then
                Mensajes.Add(CStr(f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Respuesta
                Return
            End If
        Next
        If falla Is Nothing AndAlso cronometro.Elapsed.TotalSeconds > 90 Then falla = New TimeoutException("El guion no terminó")
        If falla Is Nothing AndAlso pasos.Count > 0 Then
            Dim ventana As Form = pasos(0).Key.Invoke()
            If ventana Is Nothing Then Return
            Dim accion As Action(Of Form) = pasos(0).Value
            pasos.RemoveAt(0)
            ' Run from the message loop, not inside Tick: under Mono a timer does not tick again
            ' while its handler runs, and the step may open a modal window.
            ventana.BeginInvoke(New MethodInvoker(Sub()
                                                      Try
                                                          accion(ventana)
                                                      Catch ex As Exception
                                                          If falla Is Nothing Then falla = ex
                                                      End Try
                                                  End Sub))
        End If
        If falla IsNot Nothing Then
            pasos.Clear()
            For Each f As Form In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
                f.Close()
            Next
        End If
    End Sub
End Class

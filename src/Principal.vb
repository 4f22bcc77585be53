Imports SOLROTIA.DBL
Module Principal


    Public DEFAULT_URLWSAAWSDL As String
    Public DEFAULT_DNORIGEN As String
    Public DEFAULT_DNDESTINO As String
    Public DEFAULT_SERVICIO As String
    Public DEFAULT_SERVICIOX As String
    Public DEFAULT_CERTSIGNER As String
    Public gEmpresa As New EmpresasSql
    Public SistemaSolrotia As String

    <STAThread()> _
    Sub main(ByVal args As String())

        Try


            Dim login As New frmLogin()
            Dim parametros As New SOLROTIA.DBL.Parametros
            Dim resultado As Boolean


            ' A missing "SistemaSOLROTIA" key makes Item return Nothing, so ToString throws and
            ' the catch falls back to "ADALL".
            Try
                SistemaSolrotia = System.Configuration.ConfigurationSettings.AppSettings.Item("SistemaSOLROTIA").ToString
            Catch ex As Exception
                SistemaSolrotia = "ADALL"
            End Try

            ' With no arguments the user must log in interactively; otherwise args(0) is taken as
            ' a company id, e.g. "12" loads company 12 and login counts as successful without any
            ' check.
            If (args.Length = 0) Then
                login.ShowDialog()
                resultado = login.loginSucceeded
            Else
                ' Val reads only leading digits, so "abc" becomes id 0 and "7x" becomes 7.
                gEmpresa.Id = CInt(Val(args(0)))
                gEmpresa.Sistema = SistemaSolrotia
                gEmpresa.BuscarPorID()
                resultado = True
            End If

            ' These module-wide defaults load after the login step whatever its result; an
            ' exception here skips the main form and only shows its message.
            DEFAULT_URLWSAAWSDL = parametros.Obtenerwsaa()
            DEFAULT_DNORIGEN = parametros.ObtenerDNOrigen()
            DEFAULT_DNDESTINO = parametros.ObtenerDNDestino()
            DEFAULT_SERVICIO = parametros.Obtenerwsfe()
            DEFAULT_SERVICIOX = parametros.Obtenerwsfex()
            DEFAULT_CERTSIGNER = parametros.ObtenerCertificadoPath()

            ' The main form opens only after a successful login.
            If resultado = True Then
                frmPrincipal.ShowDialog()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub


End Module

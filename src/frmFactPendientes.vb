' Lists invoices stored without a CAE and requests one for each ticked row from AFIP's WSFE web
' service. Load checks connectivity and the service status, then obtains a WSAA login ticket whose
' token and sign fill the shared FEAuth. It then builds the UltNro cache of last authorized
' numbers and fills the number grids and the pending grid. ObtenerCae turns each ticked row into a
' one-detail request, sends it, stores an accepted CAE through ProcesaRespuesta, and finally
' rebuilds the cache and the grids. SistemaSolrotia picks the data classes, points of sale and
' CUIT throughout, and Load must have finished before ObtenerCae runs, since it relies on FEAuth
' and ultimoNro.
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.XPath
Imports System.IO
Imports SOLROTIA.DBL

Public Class frmFactPendientes

    ''' <summary>
    ''' Receives the login ticket's expiry, token and sign in Load; FEAuth copies the token and sign
    ''' from it, so this must be filled before FEAuth is.
    ''' </summary>
    Dim fe As New SOLROTIA.DBL.Fac_Elec
    ''' <summary>
    ''' Plain record of one cached entry: point of sale, comprobante type code and the last number
    ''' the service returned for that pair, or -1 when that query failed.
    ''' </summary>
    Private Class regUltNro
        Public mPtoVta, mTipoComp, mNro As Integer
    End Class

    ''' <summary>
    ''' Cache of last authorized numbers, filled entirely in the constructor by one service call per
    ''' point of sale and type. Callers use it as a query object: set PtoVta and TipoComp, call
    ''' ObtenerUltimoNro or ObtenerUltimoNroFCE, then read Nro. Because the keys and the result live
    ''' in the same instance fields, each lookup overwrites the previous one, so callers must set
    ''' both keys before every lookup.
    ''' </summary>
    Private Class UltNro
        Private mPtoVta, mTipoComp, mNro As Integer
        ''' <summary>
        ''' Holds nine entries per regular point of sale, at index slot + position * 9, with slots 0
        ''' to 8 for types 1, 2, 3, 6, 7, 8, 11, 12 and 13. For example the second point of sale
        ''' (position 1) with type 6 sits at 3 + 9 = 12.
        ''' </summary>
        Private arNros(0) As regUltNro
        ''' <summary>
        ''' Holds six entries per FCE point of sale at slot + position * 6, with slots 0 to 5 for
        ''' types 201, 202, 203, 206, 207 and 208; types 211 to 213 are not loaded, so lookups for
        ''' them find nothing and yield 0.
        ''' </summary>
        Private arNrosFCE(0) As regUltNro
        Private cantPtosVta As Integer
        ''' <summary>
        ''' Last error text from a failed query; a later failure overwrites an earlier one. It stays
        ''' Nothing when every query succeeds, and Nothing compares equal to "" in VB.
        ''' </summary>
        Private mMsgErr As String

        ''' <summary>
        ''' Queries the service synchronously for every point of sale and type, so two regular and
        ''' two FCE points cost 2 * 9 + 2 * 6 = 30 calls on the calling thread. A failed query
        ''' stores -1 and records MsgErr but does not stop the loop. ru is only scratch: every slot
        ''' gets a fresh regUltNro that copies its three values, so reusing ru does not make entries
        ''' share state.
        ''' </summary>
        Public Sub New(ByVal PtosVta() As Integer, ByVal PtosVtaFCE() As Integer, ByVal auth As wsw.FEAuthRequest)

            Dim PtoVta As Integer
            Dim ru As New regUltNro

            ' Sizes the array to exactly nine slots per point of sale; an empty PtosVta gives
            ' ReDim to -1, a zero-length array, so later lookups simply return 0.
            ReDim arNros(PtosVta.Length * 9 - 1)

            For PtoVta = 0 To PtosVta.Length - 1
                ru.mPtoVta = PtosVta(PtoVta)
                ru.mTipoComp = 1
                ' The slot offsets in the nine blocks below must stay distinct and below 9;
                ' otherwise one block overwrites another's entry or writes into the next point's
                ' range.
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(0 + PtoVta * 9) = New regUltNro
                arNros(0 + PtoVta * 9).mNro = ru.mNro
                arNros(0 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(0 + PtoVta * 9).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 2
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(1 + PtoVta * 9) = New regUltNro
                arNros(1 + PtoVta * 9).mNro = ru.mNro
                arNros(1 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(1 + PtoVta * 9).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 3
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(2 + PtoVta * 9) = New regUltNro
                arNros(2 + PtoVta * 9).mNro = ru.mNro
                arNros(2 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(2 + PtoVta * 9).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 6
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(3 + PtoVta * 9) = New regUltNro
                arNros(3 + PtoVta * 9).mNro = ru.mNro
                arNros(3 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(3 + PtoVta * 9).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 7
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(4 + PtoVta * 9) = New regUltNro
                arNros(4 + PtoVta * 9).mNro = ru.mNro
                arNros(4 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(4 + PtoVta * 9).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 8
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(5 + PtoVta * 9) = New regUltNro
                arNros(5 + PtoVta * 9).mNro = ru.mNro
                arNros(5 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(5 + PtoVta * 9).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 11
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(6 + PtoVta * 9) = New regUltNro
                arNros(6 + PtoVta * 9).mNro = ru.mNro
                arNros(6 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(6 + PtoVta * 9).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 12
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(7 + PtoVta * 9) = New regUltNro
                arNros(7 + PtoVta * 9).mNro = ru.mNro
                arNros(7 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(7 + PtoVta * 9).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 13
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNros(8 + PtoVta * 9) = New regUltNro
                arNros(8 + PtoVta * 9).mNro = ru.mNro
                arNros(8 + PtoVta * 9).mPtoVta = ru.mPtoVta
                arNros(8 + PtoVta * 9).mTipoComp = ru.mTipoComp
            Next

            ' Same layout as arNros with six slots per point; STOCK passes an empty array here,
            ' which yields a zero-length arNrosFCE and skips the loop.
            ReDim arNrosFCE(PtosVtaFCE.Length * 6 - 1)

            For PtoVta = 0 To PtosVtaFCE.Length - 1
                ru.mPtoVta = PtosVtaFCE(PtoVta)
                ru.mTipoComp = 201
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNrosFCE(0 + PtoVta * 6) = New regUltNro
                arNrosFCE(0 + PtoVta * 6).mNro = ru.mNro
                arNrosFCE(0 + PtoVta * 6).mPtoVta = ru.mPtoVta
                arNrosFCE(0 + PtoVta * 6).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 202
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNrosFCE(1 + PtoVta * 6) = New regUltNro
                arNrosFCE(1 + PtoVta * 6).mNro = ru.mNro
                arNrosFCE(1 + PtoVta * 6).mPtoVta = ru.mPtoVta
                arNrosFCE(1 + PtoVta * 6).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 203
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNrosFCE(2 + PtoVta * 6) = New regUltNro
                arNrosFCE(2 + PtoVta * 6).mNro = ru.mNro
                arNrosFCE(2 + PtoVta * 6).mPtoVta = ru.mPtoVta
                arNrosFCE(2 + PtoVta * 6).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 206
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNrosFCE(3 + PtoVta * 6) = New regUltNro
                arNrosFCE(3 + PtoVta * 6).mNro = ru.mNro
                arNrosFCE(3 + PtoVta * 6).mPtoVta = ru.mPtoVta
                arNrosFCE(3 + PtoVta * 6).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 207
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNrosFCE(4 + PtoVta * 6) = New regUltNro
                arNrosFCE(4 + PtoVta * 6).mNro = ru.mNro
                arNrosFCE(4 + PtoVta * 6).mPtoVta = ru.mPtoVta
                arNrosFCE(4 + PtoVta * 6).mTipoComp = ru.mTipoComp
                '-----
                ru.mTipoComp = 208
                ru.mNro = FEObtenerUltNro(ru.mPtoVta, ru.mTipoComp, auth)
                arNrosFCE(5 + PtoVta * 6) = New regUltNro
                arNrosFCE(5 + PtoVta * 6).mNro = ru.mNro
                arNrosFCE(5 + PtoVta * 6).mPtoVta = ru.mPtoVta
                arNrosFCE(5 + PtoVta * 6).mTipoComp = ru.mTipoComp
            Next

        End Sub

        ''' <summary>
        ''' PtoVta and TipoComp are the lookup keys read by ObtenerUltimoNro, ObtenerUltimoNroFCE
        ''' and AgregarUno; setting them does not change the cached data.
        ''' </summary>
        Public Property PtoVta() As Integer
            Get
                Return mPtoVta
            End Get
            Set(ByVal Value As Integer)
                mPtoVta = Value
            End Set
        End Property

        Public Property TipoComp() As Integer
            Get
                Return mTipoComp
            End Get

            Set(ByVal Value As Integer)
                mTipoComp = Value
            End Set
        End Property

        ''' <summary>
        ''' Result of the latest lookup: the cached number, 0 when the pair was not found, or -1
        ''' when the service query for that pair failed.
        ''' </summary>
        Public Property Nro() As Integer
            Get
                Return mNro
            End Get
            Set(ByVal Value As Integer)
                mNro = Value
            End Set
        End Property

        ''' <summary>
        ''' Load checks this right after construction and aborts when it is not empty.
        ''' </summary>
        Public Property MsgErr() As String
            Get
                Return mMsgErr
            End Get
            Set(ByVal Value As String)
                mMsgErr = Value
            End Set
        End Property

        ''' <summary>
        ''' Asks the service for the last authorized number of one point of sale and type. An error
        ''' list in the response makes it return -1 and keep only the first error message; otherwise
        ''' CbteNro is returned as is.
        ''' </summary>
        Private Function FEObtenerUltNro(ByVal PtoVta As Integer, ByVal TipoComp As Integer, ByVal Auth As wsw.FEAuthRequest) As Integer
            Dim wswfe As New wsw.Service
            Dim re As wsw.FERecuperaLastCbteResponse = wswfe.FECompUltimoAutorizado(Auth, PtoVta, TipoComp)
            If re.Errors Is Nothing Then
                Return re.CbteNro
            Else
                mMsgErr = re.Errors(0).Msg
                Return -1
            End If
        End Function

        ''' <summary>
        ''' Linear scan for the first entry matching both keys. It stores the result in Nro and also
        ''' returns it; the callers here read Nro rather than the return value.
        ''' </summary>
        Public Function ObtenerUltimoNro() As Long
            Dim i As Integer
            For i = 0 To arNros.Length - 1
                If arNros(i).mPtoVta = mPtoVta And arNros(i).mTipoComp = mTipoComp Then
                    Exit For
                End If
            Next
            ' After a full loop without Exit For, i equals the array length, so this test fails
            ' and the result becomes 0; on an empty array the same holds with i = 0.
            If i <= arNros.Length - 1 Then
                mNro = arNros(i).mNro
                Return arNros(i).mNro
            Else
                mNro = 0
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Same scan and not-found rule as ObtenerUltimoNro, over the FCE entries only; ObtenerCae
        ''' chooses between the two with IsFCE.
        ''' </summary>
        Public Function ObtenerUltimoNroFCE() As Long
            Dim i As Integer
            For i = 0 To arNrosFCE.Length - 1
                If arNrosFCE(i).mPtoVta = mPtoVta And arNrosFCE(i).mTipoComp = mTipoComp Then
                    Exit For
                End If
            Next
            If i <= arNrosFCE.Length - 1 Then
                mNro = arNrosFCE(i).mNro
                Return arNrosFCE(i).mNro
            Else
                mNro = 0
                Return 0
            End If
        End Function

        ''' <summary>
        ''' Advances the cached number for the current keys by one after an authorization, so the
        ''' next row of the same point and type expects the following number without another service
        ''' call. It searches arNros; a pair not found there changes nothing.
        ''' </summary>
        Public Sub AgregarUno()
            Dim i As Integer
            For i = 0 To arNros.Length - 1
                If arNros(i).mPtoVta = mPtoVta And arNros(i).mTipoComp = mTipoComp Then
                    Exit For
                End If
            Next
            If i <= arNros.Length - 1 Then
                arNros(i).mNro = arNros(i).mNro + 1
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Created in Load and recreated at the end of each ObtenerCae run; ObtenerCae uses it without
    ''' a null check, so Load must have built it.
    ''' </summary>
    Dim ultimoNro As UltNro
    ''' <summary>
    ''' Shared authentication for every WSFE call: Load fills Cuit, Sign and Token, and the UltNro
    ''' constructor and ObtenerCae pass it on unchanged.
    ''' </summary>
    Dim FEAuth As New wsw.FEAuthRequest
    ''' <summary>
    ''' Caption appended to the IIBB perception description; loaded only for ADALL, so other systems
    ''' send the bare "Percepcion IIBB " text.
    ''' </summary>
    Dim IIBBCaptionJurisdiccion1 As String
    Dim IIBBCaptionJurisdiccion2 As String

    ''' <summary>
    ''' The steps run in a fixed order: internet check, service status, login ticket, points of sale
    ''' and CUIT, number cache, grids. Each failure shows a message and returns early, which leaves
    ''' ultimoNro unset and the grids empty.
    ''' </summary>
    Private Sub frmFactPendientes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ticket As LoginTicket

        Dim pXmlNormalStrDnOrigen As String = Principal.DEFAULT_DNORIGEN
        Dim pXmlNormalStrWsaaWsdl As String = Principal.DEFAULT_URLWSAAWSDL
        Dim pXmlNormalStrDnDestino As String = Principal.DEFAULT_DNDESTINO
        Dim pXmlNormalStrServicio As String = Principal.DEFAULT_SERVICIO

        Dim pXmlNormalStrCertSigner As String = Principal.DEFAULT_CERTSIGNER
        Dim objP As New SOLROTIA.DBL.Parametros

        Dim srvcWSFE As New wsw.Service
        Dim resWSFEDummy As wsw.DummyResponse

        Try
            ' GotInternet blocks the UI thread until the test request answers or fails.
            If GotInternet() = False Then
                MsgBox("En este momento no se encuentra una conección a internet, intente mas tarde", MsgBoxStyle.Information, Application.ProductName)
                Exit Sub
            End If

            ' FEDummy reports the state of the service's application, database and authentication
            ' servers. If any of the three is not "OK", loading stops; an exception from the call
            ' is shown and stops loading too.
            resWSFEDummy = srvcWSFE.FEDummy
            Dim esta As Boolean = resWSFEDummy.AppServer = "OK"
            Dim estb As Boolean = resWSFEDummy.DbServer = "OK"
            Dim estc As Boolean = resWSFEDummy.AuthServer = "OK"

            If (esta = False) Or (estb = False) Or (estc = False) Then
                MsgBox("No hay conexión con el servidor de AFIP, intentelo nuevamente en unos minutos", MsgBoxStyle.Critical, Application.ProductName)
                Exit Sub
            End If

        Catch exc As Exception
            MsgBox(exc.Message)
            Exit Sub
        End Try

        ' The ticket is requested with the Principal defaults for origin, destination, service,
        ' WSAA WSDL and signing certificate; its token and sign authorize every later WSFE call.
        ticket = New LoginTicket
        Try
            ticket.ObtenerLoginTicketResponse(pXmlNormalStrDnOrigen, pXmlNormalStrServicio, pXmlNormalStrWsaaWsdl, pXmlNormalStrDnDestino, pXmlNormalStrCertSigner)

            fe.Fecha = ticket.ExpirationTime
            fe.Token = ticket.Token
            fe.Sign = ticket.Sign
        Catch exc As Exception
            MsgBox("Error al obtener el ticket: " + exc.Message)
            Exit Sub
        End Try


        ' STOCK takes its CUIT from ObtenerCuitStock and has no FCE points of sale.
        If SistemaSolrotia = "ADALL" Then
            ' ADALL and REP share the FCE points of sale and the Parametros CUIT and differ only
            ' in how regular points are read; an unknown SistemaSolrotia leaves both arrays
            ' Nothing.
            arrPtosVta = ObtenerPtosVta()
            arrPtosVtaFCE = ObtenerPtosVtaFCE()
            FEAuth.Cuit = objP.ObtenerCuit
        ElseIf SistemaSolrotia = "REP" Then
            arrPtosVta = ObtenerPtosVta_Rep()
            arrPtosVtaFCE = ObtenerPtosVtaFCE()
            FEAuth.Cuit = objP.ObtenerCuit
        ElseIf SistemaSolrotia = "STOCK" Then
            arrPtosVta = ObtenerPtosVta_Stock()
            arrPtosVtaFCE = New Integer() {}
            FEAuth.Cuit = objP.ObtenerCuitStock
        End If
        ' Sign and token are copied after the CUIT is chosen; the three together form the
        ' authentication each service call needs.
        FEAuth.Sign = fe.Sign
        FEAuth.Token = fe.Token

        If SistemaSolrotia = "ADALL" Then
            IIBBCaptionJurisdiccion1 = objP.ObtenerIIBBCaptionJurisdiccion1
            IIBBCaptionJurisdiccion2 = objP.ObtenerIIBBCaptionJurisdiccion2
        End If
        ' Building the cache here makes one service query per point and type before the form shows
        ' any numbers.
        ultimoNro = New UltNro(arrPtosVta, arrPtosVtaFCE, FEAuth)

        ' Only the last failure message is shown, and any failed query aborts loading before the
        ' grids are filled.
        If ultimoNro.MsgErr <> "" Then
            MsgBox(ultimoNro.MsgErr, MsgBoxStyle.Critical, Application.ProductName)
            Exit Sub
        End If

        ' The number grids must be filled after the cache exists, since they are read from it.
        CargarGrillaNros(arrPtosVta, arrPtosVtaFCE)
        CargarGrilla()
    End Sub

    ''' <summary>
    ''' Fills grdA and grdB from the cache, one row per point of sale and type, showing the letter
    ''' code from GetTipoComp, the point padded to 4 digits and the number padded to 8. For example
    ''' point 2 with type 6 and cached number 457 shows "FB", "0002", "00000457" in grdB. Only
    ''' cached values are read; no service call happens here.
    ''' </summary>
    Private Sub CargarGrillaNros(ByVal arrPtosVta() As Integer, ByVal arrPtosVtaFCE() As Integer)
        Dim i As Integer

        ' Both grids are cleared first, so the refresh after ObtenerCae replaces rows instead of
        ' appending them.
        grdA.Rows.Clear()
        grdB.Rows.Clear()

        For i = 0 To arrPtosVta.Length - 1
            ' The PELDERA base shows only types 11–13. Other bases show A types in grdA and B
            ' types in grdB.
            If Principal.gEmpresa.Base <> "PELDERA" Then
                ' Each block sets both keys before the lookup because the keys and Nro are shared
                ' fields; the value shown is read from Nro.
                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 1
                ultimoNro.ObtenerUltimoNro()
                grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 2
                ultimoNro.ObtenerUltimoNro()
                grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 3
                ultimoNro.ObtenerUltimoNro()
                grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 6
                ultimoNro.ObtenerUltimoNro()
                grdB.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 7
                ultimoNro.ObtenerUltimoNro()
                grdB.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 8
                ultimoNro.ObtenerUltimoNro()
                grdB.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))
            Else
                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 11
                ultimoNro.ObtenerUltimoNro()
                grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 12
                ultimoNro.ObtenerUltimoNro()
                grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

                ultimoNro.PtoVta = arrPtosVta(i)
                ultimoNro.TipoComp = 13
                ultimoNro.ObtenerUltimoNro()
                grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))
            End If
        Next

        ' FCE points put types 201 to 203 into grdA and 206 to 208 into grdB, read with
        ' ObtenerUltimoNroFCE; for STOCK the array is empty and this loop is skipped.
        For i = 0 To arrPtosVtaFCE.Length - 1
            ultimoNro.PtoVta = arrPtosVtaFCE(i)
            ultimoNro.TipoComp = 201
            ultimoNro.ObtenerUltimoNroFCE()
            grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

            ultimoNro.PtoVta = arrPtosVtaFCE(i)
            ultimoNro.TipoComp = 202
            ultimoNro.ObtenerUltimoNroFCE()
            grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

            ultimoNro.PtoVta = arrPtosVtaFCE(i)
            ultimoNro.TipoComp = 203
            ultimoNro.ObtenerUltimoNroFCE()
            grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))
            '---------------------------------
            ultimoNro.PtoVta = arrPtosVtaFCE(i)
            ultimoNro.TipoComp = 206
            ultimoNro.ObtenerUltimoNroFCE()
            grdB.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

            ultimoNro.PtoVta = arrPtosVtaFCE(i)
            ultimoNro.TipoComp = 207
            ultimoNro.ObtenerUltimoNroFCE()
            grdB.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

            ultimoNro.PtoVta = arrPtosVtaFCE(i)
            ultimoNro.TipoComp = 208
            ultimoNro.ObtenerUltimoNroFCE()
            grdB.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))
            '---------------------------------
        Next
    End Sub

    ''' <summary>
    ''' Loads the pending invoices from the data class that matches SistemaSolrotia and binds the
    ''' first table to griFac. STOCK passes the company base as an argument, ADALL sets it on the
    ''' object first, and REP takes none.
    ''' </summary>
    Private Sub CargarGrilla()
        Dim dbF As New SOLROTIA.DBL.Fac_cab
        Dim dbFR As New SOLROTIA.DBL.Fac_Cab_Rep
        Dim dbFS As New SOLROTIA.DBL.Fac_Cab_Stock
        Dim DtsFacPend As DataSet

        If SistemaSolrotia = "ADALL" Then
            dbF.Empresa = Principal.gEmpresa.Base

            DtsFacPend = dbF.TraerSinCae()
        ElseIf SistemaSolrotia = "REP" Then
            DtsFacPend = dbFR.TraerSinCae()
        ElseIf SistemaSolrotia = "STOCK" Then
            DtsFacPend = dbFS.TraerSinCae(Principal.gEmpresa.Base)
        End If

        griFac.DataSource = DtsFacPend.Tables(0)

        ' Starting at 1 leaves column 0, the selection checkbox read by ObtenerCae, editable,
        ' while every data column becomes read-only.
        For i As Integer = 1 To griFac.Columns.Count - 1
            griFac.Columns(i).ReadOnly = True

        Next
        griFac.AutoResizeColumns()
        griFac.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    End Sub
    ''' <summary>
    ''' Kept at form level because ObtenerCae rebuilds the number cache from the same points of sale
    ''' Load chose.
    ''' </summary>
    Dim arrPtosVta() As Integer, arrPtosVtaFCE() As Integer
    ''' <summary>
    ''' Sends one CAE request per ticked row of griFac, in grid order. For each row it finds the
    ''' next expected number from the cache, builds document, amounts, dates, currency, perceptions,
    ''' VAT rates and FCE extras, sends the request and records the answer. A validation failure or
    ''' service error shows a message and leaves the whole run, which skips the refresh at the end;
    ''' rows already authorized keep their CAE while later rows stay pending. The grid must expose
    ''' columns named as read below, such as "Pto", "Tipo Refe", "Nro. Refe" and "FCE".
    ''' </summary>
    Private Sub ObtenerCae()
        Dim fir, fil As Integer
        Dim proxOfac As Long

        Try
            Dim req As New wsw.FECAERequest
            Dim servicioWsfe As New wsw.Service
            Dim res As New wsw.FECAEResponse
            Dim scli As New SOLROTIA.DBL.Clientes
            Dim scli_r As New SOLROTIA.DBL.Clientes_Rep
            Dim scli_s As New SOLROTIA.DBL.Clientes_Stock
            Dim chk As New DataGridViewCheckBoxCell
            Dim objP As New SOLROTIA.DBL.Parametros

            ' fir counts processed rows and decides at the end whether anything was selected.
            fir = 0

            For fil = 0 To griFac.RowCount - 1
                Dim cabReq As New wsw.FECAECabRequest
                ' Sized to the row count, but trimmed to one element before sending, so each
                ' request carries exactly one detail.
                Dim detReq(griFac.RowCount - 1) As wsw.FECAEDetRequest
                Dim opcionales() As wsw.Opcional
                Dim tributos() As wsw.Tributo
                Dim esFCE As Boolean = False
                Dim det As New wsw.FECAEDetRequest


                ' EditedFormattedValue returns the checkbox state including an edit not yet
                ' committed, so a box clicked just before pressing the button still counts.
                chk.Value = griFac.Rows(fil).Cells(0).EditedFormattedValue
                If chk.Value Then
                    ' Val reads the leading number of the cell, so a padded "0002" gives 2.
                    ultimoNro.PtoVta = Val(griFac.Rows(fil).Cells("Pto").Value)
                    ' The type code comes from the two-letter "Tipo Refe" and the "FCE" flag
                    ' through GetNroComp; for example "FB" gives 6 with FCE false and 206 with FCE
                    ' true.
                    ultimoNro.TipoComp = GetNroComp(griFac.Rows(fil).Cells("Tipo Refe").Value, griFac.Rows(fil).Cells("FCE").Value)

                    ' The next number is the cached last one plus one; for instance a cached 456
                    ' gives 457.
                    If IsFCE(ultimoNro.TipoComp) Then ultimoNro.ObtenerUltimoNroFCE() Else ultimoNro.ObtenerUltimoNro()
                    proxOfac = ultimoNro.Nro + 1
                    ' A cached -1 means the service query for this pair failed in the constructor,
                    ' so -1 + 1 = 0 stops the run here.
                    If proxOfac = 0 Then
                        MsgBox("Error al obtener el ultimo nro de factura del punto de venta " & ultimoNro.PtoVta, MsgBoxStyle.Exclamation, Application.ProductName)
                        Exit Sub
                    End If

                    If SistemaSolrotia = "ADALL" Then
                        scli.Cliente = griFac.Rows(fil).Cells("ID. Cli.").Value
                        scli.BuscarPorID()

                        'Documento
                        det.DocNro = scli.Cuit
                        ' ADALL takes the document type straight from the client record and always
                        ' sends Concepto 2, so the service-period block further down applies.
                        det.DocTipo = scli.Tipodoc
                        det.Concepto = 2
                    ElseIf SistemaSolrotia = "REP" Then
                        scli_r.Cliente = griFac.Rows(fil).Cells("ID. Cli.").Value
                        scli_r.BuscarPorID()

                        'Documento
                        det.DocNro = scli_r.Cuit
                        det.Concepto = 2
                        If IsNumeric(scli_r.Cuit) Then
                            ' A numeric CUIT of zero with Tipoiva 6 gets document type 99, and any
                            ' other numeric CUIT gets type 80. For example a client with Tipoiva 6
                            ' and CUIT "0" sends number 0 with type 99.
                            If ((scli_r.Tipoiva = 6) And (CLng(scli_r.Cuit) = 0)) Then
                                det.DocTipo = 99
                            Else
                                det.DocTipo = 80
                            End If

                        Else
                            ' A non-numeric CUIT cannot be sent as a number, so the document
                            ' number becomes 0 with type 99.
                            det.DocNro = 0
                            det.DocTipo = 99
                        End If



                    ElseIf SistemaSolrotia = "STOCK" Then

                        scli_s.Cliente = griFac.Rows(fil).Cells("ID. Cli.").Value
                        scli_s.BuscarPorID()

                        'Documento
                        det.DocNro = "0" & scli_s.Cuit
                        ' STOCK sends Concepto 1, so the service-period dates below are not
                        ' filled; the document-type rule that follows matches REP.
                        det.Concepto = 1
                        If IsNumeric(scli_s.Cuit) Then
                            If ((scli_s.Tipoiva = 6) And (CLng(scli_s.Cuit) = 0)) Then
                                det.DocTipo = 99
                            Else
                                det.DocTipo = 80
                            End If

                        Else
                            det.DocNro = 0
                            det.DocTipo = 99
                        End If

                    End If




                    'Comprobante
                    esFCE = IsFCE(GetNroComp(griFac.Rows(fil).Cells("Tipo Refe").Value, griFac.Rows(fil).Cells("FCE").Value))
                    ' "Nro. Refe" holds the point of sale in its first four characters and the
                    ' number in the next eight; Mid from position 5 takes the number, so
                    ' "000200000457" gives "00000457". The same value goes into From and To
                    ' because each request covers one document.
                    det.CbteDesde = Mid(griFac.Rows(fil).Cells("Nro. Refe").Value, 5, 8)
                    det.CbteHasta = Mid(griFac.Rows(fil).Cells("Nro. Refe").Value, 5, 8)
                    If Not (esFCE) Then
                        ' Only regular documents are checked against the cache; "000200000457"
                        ' passes when the cached last number is 456. FCE documents are sent with
                        ' the number stored in the row.
                        If (Val(Mid(griFac.Rows(fil).Cells("Nro. Refe").Value, 5, 8)) <> proxOfac) Then
                            MsgBox("El número de factura informado " & _
                                   griFac.Rows(fil).Cells("Nro. Refe").Value & _
                                   " no coincide con el obtenido desde la AFIP: " & _
                                   strZero(ultimoNro.PtoVta, 4) & strZero(proxOfac, 8), _
                                   MsgBoxStyle.Information, Application.ProductName)
                            Exit Sub
                        End If
                    End If

                    'Fecha
                    Dim difFec As Integer = DateDiff(DateInterval.Day,
                                   CDate(griFac.Rows(fil).Cells("Fecha").Value),
                                   Now)

                    ' DateDiff counts calendar days from the document date to today, so a date 11
                    ' or more days back stops the run, while a future date gives a negative value
                    ' that passes.
                    If difFec > 10 Then
                        MsgBox("La fecha del comprobante debe ser, como máximo " & difFec & " días anterior a la fecha actual", MsgBoxStyle.Information, Application.ProductName)
                        Exit Sub
                    Else
                        ' Format yields the yyyyMMdd text the service expects.
                        det.CbteFch = Format(griFac.Rows(fil).Cells("Fecha").Value, "yyyyMMdd")
                    End If

                    det.ImpTotal = griFac.Rows(fil).Cells("Total").Value

                    'Otros conceptos y netos
                    If (ultimoNro.TipoComp = 11) Or (ultimoNro.TipoComp = 12) Or (ultimoNro.TipoComp = 13) Then
                        ' For types 11 to 13 the whole total is sent as net with no non-taxed
                        ' amount; other types split it into the exempt column and the sum of both
                        ' taxed columns.
                        det.ImpTotConc = 0
                        det.ImpNeto = griFac.Rows(fil).Cells("Total").Value
                    Else

                        det.ImpTotConc = griFac.Rows(fil).Cells("Exento").Value
                        det.ImpNeto = griFac.Rows(fil).Cells("Gravado_105").Value + griFac.Rows(fil).Cells("Gravado_21").Value
                    End If

                    det.ImpOpEx = 0
                    ' The two VAT columns and the three perception columns are summed; these sums
                    ' decide below whether the VAT and perception arrays are sent at all.
                    det.ImpIVA = griFac.Rows(fil).Cells("IVA_105").Value + griFac.Rows(fil).Cells("IVA_21").Value
                    det.ImpTrib = griFac.Rows(fil).Cells("perc_Iva").Value + griFac.Rows(fil).Cells("perc_IB").Value + griFac.Rows(fil).Cells("perc_IB_Jurisdiccion2").Value

                    If (det.Concepto = 2) Then

                        ' The service period runs from the first day of the document's month to
                        ' the last day given by FinDelMes; for example any date in April gives the
                        ' 1st and the 30th of April.
                        det.FchServDesde = Format(griFac.Rows(fil).Cells("Fecha").Value, "yyyyMM") & "01"
                        det.FchServHasta = Format(FinDelMes(griFac.Rows(fil).Cells("Fecha").Value), "yyyyMMdd")

                        ' A due date is sent for regular documents and, among FCE documents, only
                        ' for those whose type starts with "F".
                        If (Not (esFCE)) Or (esFCE And Mid(griFac.Rows(fil).Cells("Tipo Refe").Value, 1, 1) = "F") Then
                            det.FchVtoPago = Format(griFac.Rows(fil).Cells("F. Vto.").Value, "yyyyMMdd")
                        End If

                    End If


                    'Moneda

                    det.MonId = griFac.Rows(fil).Cells("Moneda").Value
                    ' Currency code and rate come straight from the row with no conversion.
                    det.MonCotiz = griFac.Rows(fil).Cells("Tipo_Cambio").Value

                    'Tributos

                    Dim cntTributos As Integer = 0

                    ' Each perception present is appended with ReDim Preserve, so the array holds
                    ' only the nonzero ones, in the order VAT, IIBB, second jurisdiction, and
                    ' cntTributos is the next free index.
                    If griFac.Rows(fil).Cells("perc_Iva").Value <> 0 Then
                        ReDim Preserve tributos(0)
                        Dim tributo As New wsw.Tributo
                        tributo.Id = 1
                        tributo.BaseImp = griFac.Rows(fil).Cells("Gravado_105").Value + griFac.Rows(fil).Cells("Gravado_21").Value
                        ' The rate is derived back from the amounts as perc_Iva / base * 100,
                        ' rounded to two decimals; 30 on a taxed base of 1000 gives 3.
                        tributo.Alic = Math.Round(griFac.Rows(fil).Cells("perc_Iva").Value / tributo.BaseImp * 100, 2)
                        tributo.Desc = "Percepcion IVA"
                        tributo.Importe = griFac.Rows(fil).Cells("perc_Iva").Value
                        tributos(cntTributos) = tributo
                        cntTributos += 1
                    End If

                    If griFac.Rows(fil).Cells("perc_IB").Value <> 0 Then
                        ReDim Preserve tributos(cntTributos)
                        Dim tributo As New wsw.Tributo
                        ' IIBB is a provincial tax, Id 2, whether or not a VAT perception comes
                        ' first.
                        tributo.Id = 2
                        ' Unlike the VAT perception, the IIBB base also includes the exempt
                        ' amount.
                        tributo.BaseImp = griFac.Rows(fil).Cells("Gravado_105").Value + griFac.Rows(fil).Cells("Gravado_21").Value + griFac.Rows(fil).Cells("Exento").Value
                        tributo.Alic = Math.Round(griFac.Rows(fil).Cells("perc_IB").Value / tributo.BaseImp * 100, 2)
                        tributo.Desc = "Percepcion IIBB " & IIBBCaptionJurisdiccion1
                        tributo.Importe = griFac.Rows(fil).Cells("perc_IB").Value
                        tributos(cntTributos) = tributo
                        cntTributos += 1
                    End If

                    ' The second jurisdiction uses the same Id and base as the first and differs
                    ' only in amount and caption.
                    If griFac.Rows(fil).Cells("perc_IB_Jurisdiccion2").Value <> 0 Then
                        ReDim Preserve tributos(cntTributos)
                        Dim tributo As New wsw.Tributo
                        tributo.Id = 2
                        tributo.BaseImp = griFac.Rows(fil).Cells("Gravado_105").Value + griFac.Rows(fil).Cells("Gravado_21").Value + griFac.Rows(fil).Cells("Exento").Value
                        tributo.Alic = Math.Round(griFac.Rows(fil).Cells("perc_IB_Jurisdiccion2").Value / tributo.BaseImp * 100, 2)
                        tributo.Desc = "Percepcion IIBB " & IIBBCaptionJurisdiccion2
                        tributo.Importe = griFac.Rows(fil).Cells("perc_IB_Jurisdiccion2").Value
                        tributos(cntTributos) = tributo
                    End If

                    'Tributos
                    If det.ImpTrib > 0 Then det.Tributos = tributos Else det.Tributos = Nothing


                    '-----

                    Dim cntIvaItems As Integer = 0
                    Dim ivaItems() As wsw.AlicIva

                    ' Each nonzero taxed column adds one VAT entry, appended with ReDim Preserve
                    ' in the same way as the perceptions.
                    If griFac.Rows(fil).Cells("gravado_105").Value <> 0 Then
                        ReDim Preserve ivaItems(cntIvaItems)
                        Dim ivaItem As New wsw.AlicIva
                        ' The rate is recomputed from the amounts and rounded to one decimal: 105
                        ' of VAT on 1000 gives 10.5 and Id 4, 50 on 1000 gives 5 and Id 8, and 25
                        ' on 1000 gives 2.5 and Id 9. Any other rate leaves Id unset.
                        Dim alic = Math.Round((griFac.Rows(fil).Cells("iva_105").Value * 100 / griFac.Rows(fil).Cells("gravado_105").Value), 1)
                        If alic = 10.5 Then
                            ivaItem.Id = 4
                        ElseIf alic = 5 Then
                            ivaItem.Id = 8
                        ElseIf alic = 2.5 Then
                            ivaItem.Id = 9
                        End If
                        ivaItem.BaseImp = griFac.Rows(fil).Cells("gravado_105").Value
                        ivaItem.Importe = griFac.Rows(fil).Cells("iva_105").Value
                        ivaItems(cntIvaItems) = ivaItem
                        cntIvaItems += 1
                    End If
                    ' The 21 column always uses Id 5 without checking the rate.
                    If griFac.Rows(fil).Cells("gravado_21").Value <> 0 Then
                        ReDim Preserve ivaItems(cntIvaItems)
                        Dim ivaItem As New wsw.AlicIva
                        ivaItem.Id = 5
                        ivaItem.BaseImp = griFac.Rows(fil).Cells("gravado_21").Value
                        ivaItem.Importe = griFac.Rows(fil).Cells("iva_21").Value
                        ivaItems(cntIvaItems) = ivaItem
                        cntIvaItems += 1
                    End If

                    'Iva
                    If det.ImpIVA > 0 Then det.Iva = ivaItems Else det.Iva = Nothing

                    ' FCE extras depend on the first letter of "Tipo Refe". An "F" document sends
                    ' optional field "2101" with the "FCE_CBU" value. Any other letter sends its
                    ' associated documents and optional field "22" with "N".
                    If esFCE Then

                        If Mid(griFac.Rows(fil).Cells("Tipo Refe").Value, 1, 1) = "F" Then
                            ReDim Preserve opcionales(0)
                            opcionales(0) = New wsw.Opcional
                            opcionales(0).Id = "2101"
                            opcionales(0).Valor = griFac.Rows(fil).Cells("FCE_CBU").Value
                            det.Opcionales = opcionales
                        End If

                        If Mid(griFac.Rows(fil).Cells("Tipo Refe").Value, 1, 1) <> "F" Then

                            ' Associated documents are read for the row's accounting entry and
                            ' reported with the Parametros CUIT as issuer.
                            det.CbtesAsoc = ObtenerCmps_Asoc(griFac.Rows(fil).Cells("Mes Conta").Value, _
                                                             griFac.Rows(fil).Cells("Tipo Asi").Value, _
                                                             griFac.Rows(fil).Cells("Nro Asi").Value, _
                                                             objP.ObtenerCuit())

                            'Monto Sin Detracción
                            ReDim Preserve opcionales(0)
                            opcionales(0) = New wsw.Opcional
                            opcionales(0).Id = "22"
                            opcionales(0).Valor = "N"
                            det.Opcionales = opcionales
                        End If
                    End If

                    ' The detail always goes into slot 0; the trim below drops the extra slots
                    ' that were sized from the row count.
                    detReq(0) = det

                    'Comprobante
                    ' fir counts every selected row that reached this point, including rows the
                    ' service later rejects.
                    fir = fir + 1

                    'Cabecera
                    cabReq.CantReg = 1
                    ' Header type and point of sale come from the cache keys set for this row, so
                    ' they match the detail built above.
                    cabReq.CbteTipo = ultimoNro.TipoComp

                    'POS
                    cabReq.PtoVta = ultimoNro.PtoVta


                    'Detalles
                    ReDim Preserve detReq(0)

                    ' req is one object reused across rows, so both its detail and its header are
                    ' replaced for every row before sending.
                    req.FeDetReq = detReq

                    req.FeCabReq = cabReq

                    res = servicioWsfe.FECAESolicitar(FEAuth, req)

                    ' On a header result of "R" the request is resent once. If the first optional
                    ' field has Id 22, which VB compares numerically against the string "22", its
                    ' value is switched from "N" to "S"; otherwise the same request goes again
                    ' unchanged. Only the answer of the second call is kept.
                    If res.FeCabResp.Resultado = "R" Then
                        If req.FeDetReq(0).Opcionales IsNot Nothing AndAlso req.FeDetReq(0).Opcionales(0).Id = 22 Then
                            req.FeDetReq(0).Opcionales(0).Valor = "S"
                        End If

                        res = servicioWsfe.FECAESolicitar(FEAuth, req)

                    End If


                    ' A top-level error list stops the run with its first message; per-document
                    ' rejections are reported by ProcesaRespuesta instead.
                    If res.Errors IsNot Nothing Then
                        MsgBox(res.Errors(0).Msg)
                        Exit Sub
                    Else
                        ProcesaRespuesta(res, griFac.Rows(fil).Cells("Mes Conta").Value, griFac.Rows(fil).Cells("Tipo Asi").Value, griFac.Rows(fil).Cells("Nro Asi").Value, griFac.Rows(fil).Cells("Tipo Refe").Value, griFac.Rows(fil).Cells("Nro. Refe").Value)
                        ' The cached last number advances only for a document the service
                        ' authorized.
                        If res.FeDetResp(0).Resultado <> "R" Then ultimoNro.AgregarUno()
                    End If
                End If
            Next fil
            ' fir is zero only when no row was ticked, since every ticked row either increments it
            ' or leaves the method earlier.
            If fir = 0 Then
                MsgBox("Debe seleccionar al menos una factura", MsgBoxStyle.Information, Application.ProductName)
                Exit Sub
            End If

            'DE ESTA MANERA REFRESCA EL NUMERO POR PUNTO DE VENTA
            CargarGrilla()
            ' Discarding the cache and querying the service again replaces the locally advanced
            ' numbers with the service's own.
            ultimoNro = Nothing

            ultimoNro = New UltNro(arrPtosVta, arrPtosVtaFCE, FEAuth)
            CargarGrillaNros(arrPtosVta, arrPtosVtaFCE)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns a single point of sale read from TraerPtoVtaFacturaAlExterior.
    ''' </summary>
    Private Function ObtenerPtosVtaX() As Integer()
        Dim saux As New SOLROTIA.DBL.Para_cae
        Dim arr(0) As Integer

        arr(0) = saux.TraerPtoVtaFacturaAlExterior
        Return arr
    End Function
    ''' <summary>
    ''' Collects one or two regular points of sale: the value of TraerPtoVtaMedios and, when
    ''' different, that of TraerPtoVtaProduccion, so the same point is never queried twice.
    ''' </summary>
    Private Function ObtenerPtosVta() As Integer()
        Dim arr(0) As Integer
        Dim pmtro As Integer
        Dim saux As New SOLROTIA.DBL.Para_cae
        arr(0) = saux.TraerPtoVtaMedios

        pmtro = saux.TraerPtoVtaProduccion

        If pmtro <> arr(0) Then
            ReDim Preserve arr(1)
            arr(1) = pmtro
        End If

        Return arr
    End Function
    ''' <summary>
    ''' Same rule for FCE points, read from TraerPtoVtaFCEMedios and TraerPtoVtaFCEProduccion.
    ''' </summary>
    Private Function ObtenerPtosVtaFCE() As Integer()
        Dim arr(0) As Integer
        Dim pmtro As Integer
        Dim saux As New SOLROTIA.DBL.Para_cae
        arr(0) = saux.TraerPtoVtaFCEMedios

        pmtro = saux.TraerPtoVtaFCEProduccion

        If pmtro <> arr(0) Then
            ReDim Preserve arr(1)
            arr(1) = pmtro
        End If

        Return arr
    End Function
    ''' <summary>
    ''' Like ObtenerPtosVta, but a second value of -1 is also skipped; 3 and -1 give {3}, while 3
    ''' and 4 give {3, 4}.
    ''' </summary>
    Private Function ObtenerPtosVta_Rep() As Integer()
        Dim arr(0) As Integer
        Dim pmtro As Integer
        Dim saux As New SOLROTIA.DBL.Para_cae
        arr(0) = saux.TraerPtoVtaMedios

        pmtro = saux.TraerPtoVtaProduccion

        If pmtro <> arr(0) And pmtro <> -1 Then
            ReDim Preserve arr(1)
            arr(1) = pmtro
        End If

        Return arr
    End Function
    ''' <summary>
    ''' Same rule as ObtenerPtosVta_Rep, used for STOCK.
    ''' </summary>
    Private Function ObtenerPtosVta_Stock() As Integer()
        Dim arr(0) As Integer
        Dim pmtro As Integer
        Dim saux As New SOLROTIA.DBL.Para_cae
        arr(0) = saux.TraerPtoVtaMedios

        pmtro = saux.TraerPtoVtaProduccion

        If pmtro <> arr(0) And pmtro <> -1 Then
            ReDim Preserve arr(1)
            arr(1) = pmtro
        End If

        Return arr
    End Function
    ''' <summary>
    ''' Builds the associated-document list for an FCE detail from the rows TraerCmps_Asoc returns
    ''' for the accounting entry. Each row's invoice is read back, and its Nro_refe is split into
    ''' point (first four characters) and number (next eight), with the type mapped as FCE through
    ''' GetNroComp. ADALL reads Fac_cab; every other system reads Fac_Cab_Rep. A Nothing dataset or
    ''' zero rows leaves the array unassigned, so Nothing is returned.
    ''' </summary>
    Private Function ObtenerCmps_Asoc(ByVal Mes_Conta As String, ByVal Tipo_Asi As String, ByVal Nro_Asi As String, ByVal CuitEmisor As String) As wsw.CbteAsoc()
        Dim dsCmps As DataSet
        Dim comA As wsw.CbteAsoc
        Dim i As Integer
        Dim wsfecl As New SOLROTIA.DBL.clsWSFE
        Dim arrCAsoc() As wsw.CbteAsoc

        Dim sNro As Long
        Dim sPtoVta As Short
        Dim sTipo As Short
        Dim sCbteFch As String

        wsfecl.Mes_Conta = Mes_Conta
        wsfecl.Tipo_Asi = Tipo_Asi
        wsfecl.Nro_Asi = Nro_Asi

        dsCmps = wsfecl.TraerCmps_Asoc

        If Not dsCmps Is Nothing Then

            For i = 0 To dsCmps.Tables(0).Rows.Count - 1
                ReDim Preserve arrCAsoc(i)
                comA = New wsw.CbteAsoc
                If SistemaSolrotia = "ADALL" Then
                    Dim f As New SOLROTIA.DBL.Fac_cab
                    f.Mes_conta = dsCmps.Tables(0).Rows(i).Item("CAMES_CONTA")
                    f.Tipo_asi = dsCmps.Tables(0).Rows(i).Item("CATIPO_ASI")
                    f.Nro_asi = dsCmps.Tables(0).Rows(i).Item("CANRO_ASI")
                    f.TraerFactura()

                    ' For example "000300000012" gives point 3 and number 12; a Nro_refe shorter
                    ' than twelve characters makes Substring throw.
                    sNro = CLng(f.Nro_refe.Substring(4, 8))
                    sPtoVta = CShort(f.Nro_refe.Substring(0, 4))
                    ' Passing True maps every associated document to its FCE code, for example
                    ' "FA" to 201.
                    sTipo = GetNroComp(f.Tipo_refe, True)
                    sCbteFch = Format(f.Fecha, "yyyyMMdd")
                Else
                    Dim f As New SOLROTIA.DBL.Fac_Cab_Rep
                    f.Mes_conta = dsCmps.Tables(0).Rows(i).Item("CAMES_CONTA")
                    f.Tipo_asi = dsCmps.Tables(0).Rows(i).Item("CATIPO_ASI")
                    f.Nro_asi = dsCmps.Tables(0).Rows(i).Item("CANRO_ASI")
                    f.TraerFactura()

                    sNro = CLng(f.Nro_refe.Substring(4, 8))
                    sPtoVta = CShort(f.Nro_refe.Substring(0, 4))
                    sTipo = GetNroComp(f.Tipo_refe, True)
                    sCbteFch = Format(f.Fecha, "yyyyMMdd")
                End If

                comA.Nro = sNro
                comA.PtoVta = sPtoVta
                comA.Tipo = sTipo
                comA.Cuit = CuitEmisor
                comA.CbteFch = sCbteFch

                arrCAsoc(i) = comA
            Next
        End If

        Return arrCAsoc
    End Function
    ''' <summary>
    ''' Adds up the Total of every invoice linked to the accounting entry, using the same lookup as
    ''' ObtenerCmps_Asoc; a Nothing dataset returns 0.
    ''' </summary>
    Private Function ObtenerImporteTotalCmps_Asoc(ByVal Mes_Conta As String, ByVal Tipo_Asi As String, ByVal Nro_Asi As String, ByVal CuitEmisor As String) As Decimal
        Dim dsCmps As DataSet
        Dim comA As wsw.CbteAsoc
        Dim i As Integer
        Dim wsfecl As New SOLROTIA.DBL.clsWSFE
        Dim arrCAsoc() As wsw.CbteAsoc
        Dim tot As Decimal = 0

        wsfecl.Mes_Conta = Mes_Conta
        wsfecl.Tipo_Asi = Tipo_Asi
        wsfecl.Nro_Asi = Nro_Asi

        dsCmps = wsfecl.TraerCmps_Asoc

        If Not dsCmps Is Nothing Then

            For i = 0 To dsCmps.Tables(0).Rows.Count - 1
                ReDim Preserve arrCAsoc(i)
                comA = New wsw.CbteAsoc

                If SistemaSolrotia = "ADALL" Then
                    Dim f As New SOLROTIA.DBL.Fac_cab
                    f.Mes_conta = dsCmps.Tables(0).Rows(i).Item("CAMES_CONTA")
                    f.Tipo_asi = dsCmps.Tables(0).Rows(i).Item("CATIPO_ASI")
                    f.Nro_asi = dsCmps.Tables(0).Rows(i).Item("CANRO_ASI")
                    f.TraerFactura()

                    tot += f.Total

                Else
                    Dim f As New SOLROTIA.DBL.Fac_Cab_Rep
                    f.Mes_conta = dsCmps.Tables(0).Rows(i).Item("CAMES_CONTA")
                    f.Tipo_asi = dsCmps.Tables(0).Rows(i).Item("CATIPO_ASI")
                    f.Nro_asi = dsCmps.Tables(0).Rows(i).Item("CANRO_ASI")
                    f.TraerFactura()

                    tot += f.Total
                End If
            Next
        End If

        Return tot
    End Function

    ''' <summary>
    ''' Returns the last day of the month of Fecha by adding one month, moving to the first day of
    ''' that month and subtracting one day; any day in January gives the 31st. A non-date argument
    ''' leaves the result at the default Date.
    ''' </summary>
    Public Function FinDelMes(ByVal Fecha) As Date
        Dim fechafinalmes As Date
        If IsDate(Fecha) Then
            fechafinalmes = DateAdd("M", 1, Fecha)
            fechafinalmes = DateSerial(Year(fechafinalmes), Month(fechafinalmes), 1)
            FinDelMes = DateAdd("d", -1, fechafinalmes)
        End If
    End Function
    ''' <summary>
    ''' Maps a two-letter reference type to the numeric comprobante code, using the 200 range when
    ''' FCE is True. An unlisted letter pair returns 0, which matches no cache entry.
    ''' </summary>
    Private Function GetNroComp(ByVal Tipo As String, ByVal FCE As Boolean) As Integer
        Dim NroComp As Integer
        If Not FCE Then
            Select Case Tipo
                Case "FA"
                    NroComp = 1
                Case "DA"
                    NroComp = 2
                Case "CA"
                    NroComp = 3
                Case "FB"
                    NroComp = 6
                Case "DB"
                    NroComp = 7
                Case "CB"
                    NroComp = 8
                Case "FC"
                    NroComp = 11
                Case "DC"
                    NroComp = 12
                Case "CC"
                    NroComp = 13
            End Select
        Else
            Select Case Tipo
                Case "FA"
                    NroComp = 201
                Case "DA"
                    NroComp = 202
                Case "CA"
                    NroComp = 203
                Case "FB"
                    NroComp = 206
                Case "DB"
                    NroComp = 207
                Case "CB"
                    NroComp = 208
                Case "FC"
                    NroComp = 211
                Case "DC"
                    NroComp = 212
                Case "CC"
                    NroComp = 213
            End Select
        End If
        Return NroComp
    End Function

    ''' <summary>
    ''' Reverse of GetNroComp for display: regular and FCE codes map to the same two letters, so
    ''' both 6 and 206 give "FB". Listed codes with empty Case branches, and any other code, return
    ''' "".
    ''' </summary>
    Private Function GetTipoComp(ByVal Tipo As Integer) As String
        Dim TipoComp As String = ""
        Select Case Tipo
            Case 1
                TipoComp = "FA"
            Case 2
                TipoComp = "DA"
            Case 3
                TipoComp = "CA"
            Case 6
                TipoComp = "FB"
            Case 7
                TipoComp = "DB"
            Case 8
                TipoComp = "CB"
            Case 11
                TipoComp = "FC"
            Case 12
                TipoComp = "DC"
            Case 13
                TipoComp = "CC"
            Case 201
                TipoComp = "FA"
            Case 202
                TipoComp = "DA"
            Case 203
                TipoComp = "CA"
            Case 206
                TipoComp = "FB"
            Case 207
                TipoComp = "DB"
            Case 208
                TipoComp = "CB"
            Case 211
                TipoComp = "FC"
            Case 212
                TipoComp = "DC"
            Case 213
                TipoComp = "CC"
            Case 4
            Case 5
            Case 9
            Case 10
            Case 204
            Case 205
            Case 209
            Case 210
        End Select
        Return TipoComp
    End Function
    ''' <summary>
    ''' Records the outcome of a single-document response. A rejected detail shows its observations,
    ''' one "Code-Msg" line each. Otherwise the CAE and its expiry are saved against the accounting
    ''' entry and reference through Fac_cab.InsertarCae, with the CUIT that matches SistemaSolrotia.
    ''' Only detail 0 is read, which matches the one-detail requests ObtenerCae sends.
    ''' </summary>
    Private Sub ProcesaRespuesta(ByVal FERes As wsw.FECAEResponse, _
                                 ByVal mes_conta As String, _
                                 ByVal tipo_asi As String, _
                                 ByVal nro_asi As String, _
                                 ByVal tipo_refe As String, _
                                 ByVal nro_refe As String)
        Dim msgErr As String = ""
        Dim i As Integer
        Dim f As SOLROTIA.DBL.Fac_cab
        Dim objP As SOLROTIA.DBL.Parametros

        If FERes.FeDetResp(0).Resultado = "R" Then
            For i = 0 To FERes.FeDetResp(0).Observaciones.Length - 1
                msgErr = msgErr & FERes.FeDetResp(0).Observaciones(i).Code & "-" & FERes.FeDetResp(0).Observaciones(i).Msg & vbCr
            Next
            MsgBox(msgErr)
        Else
            f = New SOLROTIA.DBL.Fac_cab
            objP = New SOLROTIA.DBL.Parametros
            f.Mes_conta = mes_conta
            f.Tipo_asi = tipo_asi
            f.Nro_asi = nro_asi

            f.Cai = FERes.FeDetResp(0).CAE
            f.Tipo_refe = tipo_refe
            f.Nro_refe = nro_refe
            f.F_cai = FERes.FeDetResp(0).CAEFchVto

            ' ADALL and REP store with the Parametros CUIT, and STOCK with ObtenerCuitStock, the
            ' same choice Load made for FEAuth.
            If SistemaSolrotia = "ADALL" Then
                f.InsertarCae(objP.ObtenerCuit)
            ElseIf SistemaSolrotia = "REP" Then
                f.InsertarCae(objP.ObtenerCuit)
            ElseIf SistemaSolrotia = "STOCK" Then
                f.InsertarCae(objP.ObtenerCuitStock)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns the fixed text for a two-digit code from "01" to "13", or "" for any other code.
    ''' </summary>
    Private Function GetError(ByVal Motivo As String) As String
        Dim strError As String = ""
        Select Case Motivo
            Case "01"
                strError = "LA CUIT INFORMADA NO CORRESPONDE A UN RESPONSABLE INSCRIPTO EN EL IVA ACTIVO"
            Case "02"
                strError = "LA CUIT INFORMADA NO SE ENCUENTRA AUTORIZADA A EMITIR COMPROBANTES ELECTRONICOS ORIGINALES O EL PERIODO DE INICIO AUTORIZADO ES POSTERIOR AL DE LA GENERACION DE LA SOLICITUD"
            Case "03"
                strError = "LA CUIT INFORMADA REGISTRA INCONVENIENTES CON EL DOMICILIO FISCAL"
            Case "04"
                strError = "EL PUNTO DE VENTA INFORMADO NO SE ENCUENTRA DECLARADO PARA SER UTILIZADO EN EL PRESENTE REGIMEN"
            Case "05"
                strError = "LA FECHA DEL COMPROBANTE INDICADA NO PUEDE SER ANTERIOR EN MAS DE CINCO DIAS, SI SE TRATA DE UNA VENTA, O ANTERIOR O POSTERIOR EN MAS DE DIEZ DIAS, SI SE TRATA DE UNA PRESTACION DE SERVICIOS, CONSECUTIVOS DE LA FECHA DE REMISION DEL ARCHIVO    Art. 22 de la RG N° 2177-"
            Case "06"
                strError = "LA CUIT INFORMADA NO SE ENCUENTRA AUTORIZADA A EMITIR COMPROBANTES CLASE ""A"""
            Case "07"
                strError = "PARA LA CLASE DE COMPROBANTE SOLICITADO -COMPROBANTE CLASE A- DEBERA CONSIGNAR EN EL CAMPO CODIGO DE DOCUMENTO IDENTIFICATORIO DEL COMPRADOR EL CODIGO ""80"""
            Case "08"
                strError = "LA CUIT INDICADA EN EL CAMPO N° DE IDENTIFICACION DEL COMPRADOR ES INVALIDA"
            Case "09"
                strError = "LA CUIT INDICADA EN EL CAMPO N° DE IDENTIFICACION DEL COMPRADOR NO EXISTE EN EL PADRON UNICO DE CONTRIBUYENTES"
            Case "10"
                strError = "LA CUIT INDICADA EN EL CAMPO N° DE IDENTIFICACION DEL COMPRADOR NO CORRESPONDE A UN RESPONSABLE INSCRIPTO EN EL IVA ACTIVO"
            Case "11"
                strError = "EL N° DE COMPROBANTE DESDE INFORMADO NO ES CORRELATIVO AL ULTIMO N° DE COMPROBANTE REGISTRADO/HASTA SOLICITADO PARA ESE TIPO DE COMPROBANTE Y PUNTO DE VENTA"
            Case "12"
                strError = "EL RANGO INFORMADO SE ENCUENTRA AUTORIZADO CON ANTERIORIDAD PARA LA MISMA CUIT, TIPO DE COMPROBANTE Y PUNTO DE VENTA"
            Case "13"
                strError = "LA CUIT INDICADA SE ENCUENTRA COMPRENDIDA EN EL REGIMEN ESTABLECIDO POR LA RESOLUCION GENERAL N° 2177 Y/O EN EL TITULO I DE LA RESOLUCION GENERAL N° 1361 ART. 24 DE LA RG N° 2177-"
        End Select

        Return strError
    End Function

    ''' <summary>
    ''' Left-pads a number with zeros to cantPos characters by prepending cantPos + 1 zeros and
    ''' keeping the rightmost cantPos; 45 with 4 gives "0000045" and then "0045". A number longer
    ''' than cantPos loses its leading digits, so 123456 with 4 gives "3456".
    ''' </summary>
    Private Function strZero(ByVal numero As Integer, ByVal cantPos As String) As String
        Dim strResult As String
        Dim i As Integer

        ' Str adds a leading space for non-negative numbers, which Trim removes.
        strResult = Trim(Str(numero))
        For i = 0 To cantPos
            strResult = "0" & strResult
        Next

        strZero = Strings.Right(strResult, cantPos)
    End Function
    ''' <summary>
    ''' This returns True only on a 200 from the address in the setting UrlTesteoInternet; any
    ''' exception counts as no connection. The request runs on the UI thread.
    ''' </summary>
    Public Function GotInternet() As Boolean
        Dim result As Boolean = False
        Try
            Dim request As Net.HttpWebRequest = DirectCast(System.Net.HttpWebRequest.Create(My.Settings.UrlTesteoInternet), System.Net.HttpWebRequest)
            Dim response As System.Net.HttpWebResponse = DirectCast(request.GetResponse(), System.Net.HttpWebResponse)
            request.Abort()
            ' A success status other than 200 returns False without an exception.
            If response.StatusCode = Net.HttpStatusCode.OK Then
                result = True
            End If
            response.Close()
        Catch wex As System.Net.WebException
            ' This exception will be raised if the server didn't return 200 - OK
            ' Try also to catch other non 200 response codes  
            result = False
        Catch ex As Exception
            ' This will catch other exception unrelated to the response codes, 
            ' like a NullReferenceException if the URL is null or an UriFormatException if the URL  is not absolute and other rare errors
            result = False
        End Try

        Return result
    End Function

    Private Sub Imprimir()
    End Sub

    ''' <summary>
    ''' The three buttons are disabled for the duration of the run and re-enabled afterwards;
    ''' ObtenerCae catches its own exceptions, so the re-enable lines are reached even after an
    ''' error inside it. The grid is reloaded here as well, which also covers the early exits that
    ''' skip the reload inside ObtenerCae.
    ''' </summary>
    Private Sub cmdObtenerCae_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdObtenerCae.Click
        cmdObtenerCae.Enabled = False
        cmdSalir.Enabled = False
        cmdImprimir.Enabled = False
        ObtenerCae()
        CargarGrilla()
        cmdObtenerCae.Enabled = True
        cmdSalir.Enabled = True
        cmdImprimir.Enabled = True
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Imprimir()
    End Sub

    Private Sub ProcesaLote(ByVal resp As wsw.FECAERequest)

    End Sub

    ''' <summary>
    ''' Opens the parameters form modally; the points of sale and CUIT already loaded are not read
    ''' again afterwards.
    ''' </summary>
    Private Sub cmdParametros_Click(sender As System.Object, e As System.EventArgs) Handles cmdParametros.Click
        Dim fp As New frmParametros
        fp.ShowDialog()
    End Sub

    Private Sub cmdExportarPDF_Click(sender As System.Object, e As System.EventArgs) Handles cmdExportarPDF.Click

    End Sub

    ''' <summary>
    ''' Returns True for the nine FCE codes 201 to 203, 206 to 208 and 211 to 213. The argument is
    ''' an Object, so each comparison is late-bound and compares numeric values.
    ''' </summary>
    Private Function IsFCE(ByVal TipoReferenciaIdAfip As Object) As Boolean
        If (TipoReferenciaIdAfip = 201) Or (TipoReferenciaIdAfip = 202) Or (TipoReferenciaIdAfip = 203) Or (TipoReferenciaIdAfip = 206) Or (TipoReferenciaIdAfip = 207) Or (TipoReferenciaIdAfip = 208) Or (TipoReferenciaIdAfip = 211) Or (TipoReferenciaIdAfip = 212) Or (TipoReferenciaIdAfip = 213) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Each row is set to the checkbox state, so rows ticked by hand stay ticked.
    ''' </summary>
    Private Sub chkMarcarTodas_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkMarcarTodas.CheckedChanged
        ' Every row's first cell is overwritten with the checkbox state, so unchecking also clears
        ' rows ticked by hand.
        For i As Integer = 0 To griFac.RowCount - 1

            griFac.Rows(i).Cells(0).Value = chkMarcarTodas.Checked
        Next
    End Sub

    Private Sub griFac_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles griFac.CellContentClick

    End Sub
End Class

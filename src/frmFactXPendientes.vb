' This Windows form requests export electronic-invoice authorization codes (CAE) from the AFIP
' export web service for invoices that do not have one yet, and stores each code in the local
' database. On load it checks connectivity, obtains a login ticket, reads the sale point, and
' caches the last authorized number for invoice types 19, 20 and 21 in an UltNro instance. It then
' fills one grid with those numbers and another with the pending invoices. When the user clicks
' the button, each checked row is validated against the cached next number and its date, then
' turned into a request and sent, retrying while the service asks for reprocessing. On success the
' code is saved, the cached number is advanced, the lot id is stored, and both grids are rebuilt.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Web.Services.Protocols
Imports System.Net
Imports System.Security.Cryptography.Pkcs
Imports SOLROTIA

Public Class frmFactXPendientes
    ''' <summary>
    ''' Holds the expiration time, token and sign from the login ticket. FEAuth and FEXAuthR copy
    ''' their credentials from here.
    ''' </summary>
    Dim fe As New SOLROTIA.DBL.Fac_Elec
    ''' <summary>
    ''' Cache of last authorized numbers. It is built on load and rebuilt after each authorization
    ''' run, so that later requests use the numbers the service now reports.
    ''' </summary>
    Dim ultimoNro As UltNro
    ''' <summary>
    ''' Credentials and sale point used to ask the service for the last number. UltNro changes its
    ''' Pto_venta and Cbte_Tipo on every query.
    ''' </summary>
    Dim FEAuth As New wswx.ClsFEX_LastCMP
    ''' <summary>
    ''' Credentials sent with each authorization request. They are filled from FEAuth when the
    ''' button is clicked.
    ''' </summary>
    Dim FEXAuthR As New wswx.ClsFEXAuthRequest
    ''' <summary>
    ''' Sale points used for numbering. ObtenerPtosVta fills it with one element.
    ''' </summary>
    Dim arrPtosVta() As Integer

    ''' <summary>
    ''' One cached entry: a sale point, an invoice type code and the last number the service
    ''' returned for that pair.
    ''' </summary>
    Private Class regUltNro
        Public mPtoVta As Integer
        Public mTipoComp As Integer
        Public mNro As Integer
    End Class

    ''' <summary>
    ''' Caches the last authorized number per invoice type. Callers set PtoVta and TipoComp first
    ''' and then call ObtenerUltimoNro or AgregarUno; both methods find the matching entry by those
    ''' two properties.
    ''' </summary>
    Private Class UltNro
        Private mPtoVta As Integer
        Private mTipoComp As Integer
        Private mNro As Integer
        Private arNros() As regUltNro
        Private cantPtosVta As Integer
        Private mMsgErr As String
        ''' <summary>
        ''' Queries the service three times, for types 19, 20 and 21, all for the first sale point
        ''' in PtosVta, and stores each result in arNros slots 0 to 2. If a query fails, its entry
        ''' gets -1 and MsgErr keeps that query's error text.
        ''' </summary>
        Public Sub New(ByVal PtosVta() As Integer, ByVal auth As wswx.ClsFEX_LastCMP)
            Dim Ult As New regUltNro
            ReDim arNros(2)
            Ult.mPtoVta = PtosVta(0)
            Ult.mTipoComp = 19
            Ult.mNro = FEObtenerUltNro(Ult.mPtoVta, Ult.mTipoComp, auth)
            arNros(0) = New regUltNro
            arNros(0).mNro = Ult.mNro
            arNros(0).mPtoVta = Ult.mPtoVta
            arNros(0).mTipoComp = Ult.mTipoComp
            Ult.mTipoComp = 20
            Ult.mNro = FEObtenerUltNro(Ult.mPtoVta, Ult.mTipoComp, auth)
            arNros(1) = New regUltNro
            arNros(1).mNro = Ult.mNro
            arNros(1).mPtoVta = Ult.mPtoVta
            arNros(1).mTipoComp = Ult.mTipoComp
            Ult.mTipoComp = 21
            Ult.mNro = FEObtenerUltNro(Ult.mPtoVta, Ult.mTipoComp, auth)
            arNros(2) = New regUltNro
            arNros(2).mNro = Ult.mNro
            arNros(2).mPtoVta = Ult.mPtoVta
            arNros(2).mTipoComp = Ult.mTipoComp
        End Sub
        Public Property PtoVta() As Integer
            Get
                Return mPtoVta
            End Get
            Set(ByVal Valor As Integer)
                mPtoVta = Valor
            End Set
        End Property
        Public Property TipoComp() As Integer
            Get
                Return mTipoComp
            End Get
            Set(ByVal Valor As Integer)
                mTipoComp = Valor
            End Set
        End Property
        Public Property Nro() As Integer
            Get
                Return mNro
            End Get
            Set(ByVal Valor As Integer)
                mNro = Valor
            End Set
        End Property
        Public Property MsgErr() As String
            Get
                Return mMsgErr
            End Get
            Set(ByVal Valor As String)
                mMsgErr = Valor
            End Set
        End Property

        ''' <summary>
        ''' Sets the requested sale point and type on the shared Auth object and asks the service
        ''' for the last number. Error code "0" returns that number. Any other code returns -1 and
        ''' keeps the message in mMsgErr, so later queries still run.
        ''' </summary>
        Private Function FEObtenerUltNro(ByVal PtoVta As Integer, _
                                        ByVal TipoComp As Integer, ByVal Auth As wswx.ClsFEX_LastCMP) As Integer
            Dim service As New wswx.Service

            Auth.Pto_venta = PtoVta
            Auth.Cbte_Tipo = TipoComp

            Dim resultAuth As wswx.FEXResponseLast_CMP = service.FEXGetLast_CMP(Auth)

            If resultAuth.FEXErr.ErrCode = "0" Then
                FEObtenerUltNro = CInt(resultAuth.FEXResult_LastCMP.Cbte_nro)
            Else
                FEObtenerUltNro = -1
                mMsgErr = resultAuth.FEXErr.ErrMsg
            End If
        End Function
        ''' <summary>
        ''' Scans the cache for the entry that matches the current PtoVta and TipoComp, copies its
        ''' number into Nro and returns it. Callers read Nro afterwards instead of using the return
        ''' value.
        ''' </summary>
        Public Function ObtenerUltimoNro() As Long
            Dim Elemento As Integer
            For Elemento = 0 To arNros.Length - 1
                If arNros(Elemento).mPtoVta = mPtoVta And arNros(Elemento).mTipoComp = mTipoComp Then
                    Exit For
                End If
            Next
            mNro = arNros(Elemento).mNro
            Return arNros(Elemento).mNro
        End Function
        ''' <summary>
        ''' Adds one to the cached number for the current PtoVta and TipoComp. This lets a second
        ''' invoice of the same type in the same run expect the next number without asking the
        ''' service again.
        ''' </summary>
        Public Sub AgregarUno()
            Dim Elemento As Integer
            For Elemento = 0 To arNros.Length - 1
                If arNros(Elemento).mPtoVta = mPtoVta And arNros(Elemento).mTipoComp = mTipoComp Then
                    Exit For
                End If
            Next
            arNros(Elemento).mNro += 1
        End Sub
    End Class

    ''' <summary>
    ''' Startup sequence: connectivity check, login ticket, sale points, credentials, parameter
    ''' calls, then the number cache and both grids. Any failure shows a message and stops before
    ''' the grids are loaded.
    ''' </summary>
    Private Sub frmFactPendientesE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim dnOrigen As String = Principal.DEFAULT_DNORIGEN
        Dim urlWsaaWsdl As String = Principal.DEFAULT_URLWSAAWSDL
        Dim dnDestino As String = Principal.DEFAULT_DNDESTINO
        Dim serviceX As String = Principal.DEFAULT_SERVICIOX
        Dim pathCertFirmante As String = Principal.DEFAULT_CERTSIGNER
        Dim ticket As LoginTicket
        Dim par As New SOLROTIA.DBL.Parametros

        'Obtengo ticket de autorización
        Try
            ' GotInternet catches its own exceptions and returns False, so this branch is the
            ' normal way to stop when there is no connection.
            If Not GotInternet() Then
                MsgBox("En este momento no se encuentra una conección a internet, intente mas tarde", MsgBoxStyle.Information, Application.ProductName)
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        ticket = New LoginTicket
        Try

            'Genero el ticket de conexión con la AFIP
            ticket.ObtenerLoginTicketResponse(dnOrigen, serviceX, urlWsaaWsdl, dnDestino, pathCertFirmante)

            ' Ticket data is copied into fe so that FEAuth and AuthX below can take their token
            ' and sign from one place.
            fe.Fecha = ticket.ExpirationTime
            fe.Token = ticket.Token
            fe.Sign = ticket.Sign
        Catch ex As Exception
            MsgBox("Error al obtener el ticket: " & ex.Message)
            Exit Sub
        End Try

        'Puntos de ventas
        arrPtosVta = ObtenerPtosVta()

        FEAuth.Cuit = par.ObtenerCuit()
        FEAuth.Sign = fe.Sign
        FEAuth.Token = fe.Token
        ' FEAuth is set up for the first sale point only, to match how UltNro reads PtosVta(0).
        FEAuth.Pto_venta = arrPtosVta(0)

        Dim AuthX As New wswx.ClsFEXAuthRequest
        AuthX.Cuit = par.ObtenerCuit()
        AuthX.Sign = fe.Sign
        AuthX.Token = fe.Token
        Dim w As New wswx.Service

        ' These two parameter queries run with the new credentials, but their responses are not
        ' kept.
        w.FEXGetPARAM_UMed(AuthX)
        w.FEXGetPARAM_Incoterms(AuthX)


        ultimoNro = New UltNro(arrPtosVta, FEAuth)

        ' MsgErr is Nothing when every query succeeded. Visual Basic compares Nothing equal to "",
        ' so only a real service error message stops the load here.
        If ultimoNro.MsgErr <> "" Then
            MsgBox(ultimoNro.MsgErr, MsgBoxStyle.Critical, Application.ProductName)
            Exit Sub
        End If

        CargarGrillaNros(arrPtosVta)

        CargarGrilla()

    End Sub

    ''' <summary>
    ''' Adds three rows per sale point, for types 19, 20 and 21, each showing the letter code, the
    ''' sale point padded to 4 digits and the last number padded to 8. For example, sale point 3
    ''' with last number 124 shows "0003" and "00000124".
    ''' </summary>
    Private Sub CargarGrillaNros(ByVal arrPtosVta() As Integer)
        Dim nro As Integer
        grdA.Rows.Clear()
        For nro = 0 To arrPtosVta.Length - 1
            ultimoNro.PtoVta = arrPtosVta(nro)
            ultimoNro.TipoComp = 19

            ultimoNro.ObtenerUltimoNro()

            grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

            ultimoNro.PtoVta = arrPtosVta(nro)
            ultimoNro.TipoComp = 20

            ultimoNro.ObtenerUltimoNro()

            grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))

            ultimoNro.PtoVta = arrPtosVta(nro)
            ultimoNro.TipoComp = 21

            ultimoNro.ObtenerUltimoNro()

            grdA.Rows.Add(GetTipoComp(ultimoNro.TipoComp), strZero(ultimoNro.PtoVta, 4), strZero(ultimoNro.Nro, 8))
        Next
    End Sub

    ''' <summary>
    ''' Loads invoices without a CAE from the table set chosen by Principal.SistemaSolrotia. All
    ''' columns except column 0 are made read-only, so the checkbox in column 0 stays editable.
    ''' </summary>
    Private Sub CargarGrilla()
        Dim fac As New SOLROTIA.DBL.Fac_cab
        Dim Fact As New SOLROTIA.DBL.Fac_Cab_Rep
        Dim Facturas As DataSet
        If Principal.SistemaSolrotia = "ADALL" Then
            Facturas = fac.TraerSinCaeX
        ElseIf Principal.SistemaSolrotia = "REP" Then
            Facturas = Fact.TraerSinCaeX
        End If
        griFac.DataSource = Facturas.Tables(0)

        Dim c As Integer

        'desabilito la edición en las columnas
        For c = 1 To griFac.Columns.Count - 1
            griFac.Columns(c).ReadOnly = True
        Next
        griFac.AutoResizeColumns()

        'selecciono la fila completa
        griFac.SelectionMode = DataGridViewSelectionMode.FullRowSelect
    End Sub

    ''' <summary>
    ''' Builds and sends the authorization request for grid row i. It aborts with a message if the
    ''' next number or the date fails its check. On success it stores the CAE, advances the cache
    ''' and saves the lot id, so the next checked row of the same type expects the next number.
    ''' </summary>
    Private Sub ObtenerCaexFactura(ByVal FEXAuthR As wswx.ClsFEXAuthRequest, ByVal i As Integer, _
                                   ByVal DestinoPais As Integer, ByVal Cliente As String, _
                                   ByVal CuitCliente As String, ByVal DomicilioCliente As String)
        Dim NroCbte As Long
        Dim service As New wswx.Service
        Dim FEXRet As New wswx.ClsFEXRequest

        Dim cae As wswx.FEXResponseAuthorize
        Dim par As New SOLROTIA.DBL.Parametros

        'Obtengo el último número de comprobante para el punto de venta y tipo de factura
        ultimoNro.PtoVta = Val(griFac.Rows(i).Cells("pto").Value)
        ultimoNro.TipoComp = GetNroComp(griFac.Rows(i).Cells("Tipo Refe").Value)
        ultimoNro.ObtenerUltimoNro()
        ' FEObtenerUltNro stores -1 when the query failed, so a next number of 0 here means the
        ' last number could not be obtained.
        NroCbte = ultimoNro.Nro + 1

        If NroCbte = 0 Then
            MsgBox("Error al obtener el ultimo nro de factura del punto de venta " & ultimoNro.PtoVta, MsgBoxStyle.Exclamation, Application.ProductName)
            Exit Sub
        End If

        ' The grid's reference must be the sale point in 4 digits followed by the expected number
        ' in 8 digits. For sale point 3 and next number 125 it must read "000300000125".
        If griFac.Rows(i).Cells("nro. refe").Value <> strZero(Val(griFac.Rows(i).Cells("pto").Value), 4) & strZero(NroCbte, 8) Then
            'se aborta la ejecución porque podría provocar inconsistencias entre los nro de factura y los códigos de
            'autorización y al control de AFIP. Podría causar infracciones por diferencias
            MsgBox("El número de factura informado " & griFac.Rows(i).Cells("nro. refe").Value & " no coincide con el obtenido desde la AFIP: " & strZero(ultimoNro.PtoVta, 4) & strZero(NroCbte, 8), MsgBoxStyle.Information _
                    , Application.ProductName)
            Exit Sub
        End If
        'la fecha no puede ser inferior a 5 días de la fecha actual
        If DateDiff(DateInterval.Day, CDate(griFac.Rows(i).Cells("Fecha").Value), Now()) > 5 Then
            Dim Dias As Integer = DateDiff(DateInterval.Day, CDate(griFac.Rows(i).Cells("Fecha").Value), Now())
            MsgBox("La fecha del comprobante debe ser, como máximo " & Dias & " días anterior a la fecha actual", MsgBoxStyle.Information, Application.ProductName)
            Exit Sub
        End If

        Dim paraCae As New SOLROTIA.DBL.Para_cae
        ' The request id is one more than the last lot id stored for this sale point.
        FEXRet.Id = paraCae.Ultimo_Lote(ultimoNro.PtoVta) + 1

        Dim Fecha As Date = CDate(griFac.Rows(i).Cells("Fecha").Value)

        FEXRet.Fecha_cbte = Format(Fecha, "yyyyMMdd")
        FEXRet.Punto_vta = ultimoNro.PtoVta
        FEXRet.Cbte_Tipo = GetNroComp(griFac.Rows(i).Cells("Tipo refe").Value)
        FEXRet.Cbte_nro = NroCbte

        FEXRet.Tipo_expo = 2 ' Exportación de Servicios

        FEXRet.Permiso_existente = ""

        FEXRet.Dst_cmp = DestinoPais '  cbo Países
        FEXRet.Cliente = Cliente  '  Razon Social del Cliente
        FEXRet.Cuit_pais_cliente = CuitCliente  '  Cuit Pais Cliente
        FEXRet.Domicilio_cliente = DomicilioCliente

        FEXRet.Id_impositivo = ""    '  No existe el dato (Solo se informa si la reciproca lo pide)

        'Codigo Moneda
        FEXRet.Moneda_Id = IIf(griFac.Rows(i).Cells("Moneda").Value = "EUR", "060", griFac.Rows(i).Cells("Moneda").Value)

        FEXRet.Moneda_ctz = griFac.Rows(i).Cells("tipo_cambio").Value
        FEXRet.Obs_comerciales = ""
        ' The total is converted by dividing by the exchange rate. A total of 1000 with a rate of
        ' 250 sends 4.00.
        FEXRet.Imp_total = Math.Round(griFac.Rows(i).Cells("Total").Value / griFac.Rows(i).Cells("tipo_cambio").Value, 2)
        FEXRet.Obs = ""
        ' A payment date is sent only when the reference type begins with "F". The due date is
        ' formatted as yyyyMMdd.
        If Mid(griFac.Rows(i).Cells("Tipo refe").Value, 1, 1) = "F" Then FEXRet.Fecha_pago = Format(griFac.Rows(i).Cells("F. Vto.").Value, "yyyyMMdd")

        'Forma de Pago
        If Principal.SistemaSolrotia = "ADALL" Then FEXRet.Forma_pago = griFac.Rows(i).Cells("Cond Pago").Value Else FEXRet.Forma_pago = "Sin Especificar"
        FEXRet.Incoterms = ""
        FEXRet.Incoterms_Ds = ""
        FEXRet.Idioma_cbte = 1    '  SP
        FEXRet.Cmps_asoc = ObtenerCmps_Asoc(griFac.Rows(i).Cells("Mes Conta").Value, _
        griFac.Rows(i).Cells("Tipo Asi").Value, griFac.Rows(i).Cells("Nro Asi").Value, par.ObtenerCuit())

        ' Items are priced with the exchange rate rounded to 4 decimals. The agency-service
        ' percentage passed is 0, so item amounts are not marked up.
        FEXRet.Items = ObtenerItems(griFac.Rows(i).Cells("Mes Conta").Value, _
        griFac.Rows(i).Cells("Tipo Asi").Value, griFac.Rows(i).Cells("Nro Asi").Value, Math.Round(griFac.Rows(i).Cells("tipo_cambio").Value, 4), 0)

        Dim rta As String = "S"
        ' The request is sent again while the reply's Reproceso flag is "S", with the id increased
        ' after each accepted call. An error reply ends the loop, and so does any flag other than
        ' "S". As a result, the Id saved as the lot later is one past the last Id that was sent.
        While rta = "S"
            cae = service.FEXAuthorize(FEXAuthR, FEXRet)
            If cae.FEXErr.ErrCode = 0 Then
                rta = cae.FEXResultAuth.Reproceso
                FEXRet.Id = FEXRet.Id + 1
            Else
                rta = "NO"
            End If
        End While

        If cae.FEXErr.ErrCode <> 0 Then
            MsgBox(cae.FEXErr.ErrMsg)
            Exit Sub
        End If

        'Si llegué hasta acá el CAE es válido
        Dim fact As New SOLROTIA.DBL.Fac_cab
        Dim par1 As New SOLROTIA.DBL.Parametros

        fact.Mes_conta = griFac.Rows(i).Cells("Mes Conta").Value
        fact.Tipo_asi = griFac.Rows(i).Cells("Tipo Asi").Value
        fact.Nro_asi = griFac.Rows(i).Cells("Nro Asi").Value

        fact.Cai = cae.FEXResultAuth.Cae
        fact.Tipo_refe = griFac.Rows(i).Cells("Tipo Refe").Value
        fact.Nro_refe = griFac.Rows(i).Cells("Nro. Refe").Value

        fact.F_cai = cae.FEXResultAuth.Fch_venc_Cae
        fact.InsertarCae(par1.ObtenerCuit())

        'agrego UNO al próximo número    
        ultimoNro.AgregarUno()

        'Actualizamos la tabla de Lotes de Facturas
        paraCae.Actualiza_Lote(ultimoNro.PtoVta, FEXRet.Id)
    End Sub

    ''' <summary>
    ''' Loads the invoice and its detail lines from the table set chosen by SistemaSolrotia and
    ''' builds one item per line, each converted by Cotiza. The last line absorbs rounding so that
    ''' the items add up to the invoice total converted with the invoice's own rate. With one line,
    ''' that line is simply converted.
    ''' </summary>
    Private Function ObtenerItems(ByVal Mes_Conta As String, ByVal Tipo_Asi As String, _
                            ByVal Nro_Asi As String, ByVal Cotiza As Double, ByVal ServicioAgencia As Integer) As wswx.Item()
        Dim Item As wswx.Item
        Dim TBL As DataTable
        Dim Arreglo() As wswx.Item
        Dim VentasIVA1 As Double = 0
        If Principal.SistemaSolrotia = "ADALL" Then
            Dim fac As New SOLROTIA.DBL.Fac_cab
            fac.Mes_conta = Mes_Conta
            fac.Tipo_asi = Tipo_Asi
            fac.Nro_asi = Nro_Asi
            fac.TraerFactura()
            ' VentasIVA1 is the invoice total in foreign currency. For example, 100 at rate 3 is
            ' 33.33.
            VentasIVA1 = Math.Round(fac.Total / fac.Cotiza, 2)
            TBL = fac.TraerDetalles

        Else
            Dim Fac As New SOLROTIA.DBL.Fac_Cab_Rep
            Fac.Mes_conta = Mes_Conta
            Fac.Tipo_asi = Tipo_Asi
            Fac.Nro_asi = Nro_Asi
            Fac.TraerFactura()
            VentasIVA1 = Math.Round(Fac.Total / Fac.Cotiza, 2)
            TBL = Fac.TraerDetalles
        End If
        Dim CodUM As Integer = 0
        Dim i As Integer

        Dim TotalAcumulado As Double = 0
        If Not TBL Is Nothing Then
            For i = 0 To TBL.Rows.Count - 1
                ReDim Preserve Arreglo(i)
                Item = New wswx.Item
                Item.Pro_codigo = ""
                ' An empty description is sent as "." so that the item still has text.
                Item.Pro_ds = IIf(TBL.Rows(i).Item("pro_ds") = "", ".", TBL.Rows(i).Item("pro_ds"))
                Item.Pro_precio_uni = 0
                Item.Pro_qty = 0
                If TBL.Rows.Count = 1 Then
                    Item.Pro_total_item = Math.Round(Math.Round(TBL.Rows(i).Item("Pro_total_item") * (1 + ((ServicioAgencia) / 100)), 2) / Cotiza, 2)
                Else
                    If i = TBL.Rows.Count - 1 Then
                        ' Last item is the remainder. Continuing the example, two lines of 50 give
                        ' 16.67 for the first, and then 33.33 - 16.67 = 16.66 for the last.
                        Item.Pro_total_item = Math.Round(VentasIVA1 - TotalAcumulado, 2)
                    Else
                        Item.Pro_total_item = Math.Round(Math.Round(TBL.Rows(i).Item("Pro_total_item") * (1 + ((ServicioAgencia) / 100)), 2) / Cotiza, 2)
                    End If

                End If
                Item.Pro_umed = CodUM '  Aqui va el código de unidad de medida
                Arreglo(i) = Item
                TotalAcumulado = Math.Round(TotalAcumulado + Item.Pro_total_item, 2)
            Next
        End If
        ' If TBL is Nothing, the array is never dimensioned and Nothing is returned.
        ObtenerItems = Arreglo
    End Function


    ''' <summary>
    ''' For each associated entry returned by TraerCmps_Asoc, loads that invoice and builds an
    ''' associated-voucher record for it. The record uses the emitting CUIT passed in and the number
    ''' parts taken from the invoice reference.
    ''' </summary>
    Private Function ObtenerCmps_Asoc(ByVal Mes_Conta As String, ByVal Tipo_Asi As String, ByVal Nro_Asi As String, ByVal CuitEmisor As String) As wswx.Cmp_asoc()
        Dim Cmp_asoc As wswx.Cmp_asoc
        Dim extensor As New SOLROTIA.DBL.clsWSFEX
        extensor.Mes_Conta = Mes_Conta
        extensor.Tipo_Asi = Tipo_Asi
        extensor.Nro_Asi = Nro_Asi
        Dim DS As DataSet = extensor.TraerCmps_Asoc

        Dim Arreglos() As wswx.Cmp_asoc
        If Not DS Is Nothing Then
            Dim i As Integer
            For i = 0 To DS.Tables(0).Rows.Count - 1

                Dim CbteNro As Long
                Dim CbtePtoVta As Short
                Dim CbteTipo As Short

                ReDim Preserve Arreglos(i)
                Cmp_asoc = New wswx.Cmp_asoc
                If Principal.SistemaSolrotia = "ADALL" Then
                    Dim Fact As New SOLROTIA.DBL.Fac_cab
                    Fact.Mes_conta = DS.Tables(0).Rows(i).Item("CAMES_CONTA")
                    Fact.Tipo_asi = DS.Tables(0).Rows(i).Item("CATIPO_ASI")
                    Fact.Nro_asi = DS.Tables(0).Rows(i).Item("CANRO_ASI")
                    Fact.TraerFactura()

                    ' Nro_refe is laid out as 4 sale-point digits followed by 8 number digits. The
                    ' substrings are converted implicitly to numbers.
                    CbteNro = Fact.Nro_refe.Substring(4, 8)
                    CbtePtoVta = Fact.Nro_refe.Substring(0, 4)
                    CbteTipo = GetNroComp(Fact.Tipo_refe)
                Else
                    Dim Fact As New SOLROTIA.DBL.Fac_Cab_Rep
                    Fact.Mes_conta = DS.Tables(0).Rows(i).Item("CAMES_CONTA")
                    Fact.Tipo_asi = DS.Tables(0).Rows(i).Item("CATIPO_ASI")
                    Fact.Nro_asi = DS.Tables(0).Rows(i).Item("CANRO_ASI")
                    Fact.TraerFactura()

                    CbteNro = Fact.Nro_refe.Substring(4, 8)
                    CbtePtoVta = Fact.Nro_refe.Substring(0, 4)
                    CbteTipo = GetNroComp(Fact.Tipo_refe)

                End If

                Cmp_asoc.Cbte_nro = CbteNro
                Cmp_asoc.Cbte_punto_vta = CbtePtoVta
                Cmp_asoc.Cbte_tipo = CbteTipo
                Cmp_asoc.Cbte_cuit = CuitEmisor
                Arreglos(i) = Cmp_asoc
            Next
        End If
        ObtenerCmps_Asoc = Arreglos
    End Function

    ''' <summary>
    ''' Builds one permit entry per row returned for the header id. Double quotes are removed from
    ''' the permit id text.
    ''' </summary>
    Private Function ObtenerPermisos(ByVal idCabecera As Long) As wswx.Permiso()
        Dim Item As wswx.Permiso
        Dim extensor As New SOLROTIA.DBL.clsWSFEX
        extensor.IdWSFEX_Cabecera = idCabecera
        Dim DS As DataSet = extensor.TraerPermisos
        Dim Arreglo() As wswx.Permiso
        If Not DS Is Nothing Then
            Dim i As Integer
            For i = 0 To DS.Tables(0).Rows.Count - 1
                ReDim Preserve Arreglo(i)
                Item = New wswx.Permiso
                Item.Dst_merc = DS.Tables(0).Rows(i).Item("Dst_merc")
                Item.Id_permiso = DS.Tables(0).Rows(i).Item("Id_permisos")
                Item.Id_permiso = Item.Id_permiso.Replace("""", "")
                Arreglo(i) = Item
            Next
        End If
        ObtenerPermisos = Arreglo
    End Function

    ''' <summary>
    ''' Walks every grid row and authorizes the checked ones in grid order, looking up the country,
    ''' name, CUIT and address of each client from the client table that SistemaSolrotia selects.
    ''' Any exception shows its message and skips the refresh.
    ''' </summary>
    Private Sub ObtenerCaeX(ByVal FEXAuthR As wswx.ClsFEXAuthRequest)
        Try
            Dim Cliente As SOLROTIA.DBL.Clientes
            Dim ClR As SOLROTIA.DBL.Clientes_Rep
            Dim chk As DataGridViewCheckBoxCell
            Dim flag As Boolean
            Dim i As Integer
            Dim cant As Integer = 0
            Dim Codigo_Pais As Integer
            Dim Nombre_Cliente As String
            Dim Cuit As String
            Dim Direccion As String
            Cliente = New SOLROTIA.DBL.Clientes
            ClR = New SOLROTIA.DBL.Clientes_Rep
            chk = New DataGridViewCheckBoxCell

            For i = 0 To griFac.RowCount - 1
                'en cada fila obtengo status y llamo a grabar
                chk.Value = griFac.Rows(i).Cells(0).EditedFormattedValue

                'ver si la fila está seleccionada
                flag = chk.Value
                If flag Then
                    'Obtengo los datos del cliente
                    If Principal.SistemaSolrotia = "ADALL" Then
                        Cliente.Cliente = griFac.Rows(i).Cells("ID. Cli.").Value
                        Cliente.BuscarPorID()
                        Codigo_Pais = Cliente.idPais
                        Nombre_Cliente = Cliente.Nombre
                        Cuit = Cliente.Cuit
                        Direccion = Cliente.Direccion
                    ElseIf Principal.SistemaSolrotia = "REP" Then
                        ClR.Cliente = griFac.Rows(i).Cells("ID. Cli.").Value
                        ClR.BuscarPorID()
                        Codigo_Pais = ClR.idPais
                        Nombre_Cliente = ClR.Nombre
                        Cuit = ClR.Cuit
                        Direccion = ClR.Direccion
                    End If
                    ObtenerCaexFactura(FEXAuthR, i, Codigo_Pais, Nombre_Cliente, Cuit, Direccion)
                    cant = cant + 1
                End If
            Next
            ' With nothing checked, the run stops before the grids are rebuilt.
            If cant = 0 Then
                MsgBox("Debe seleccionar al menos una factura", MsgBoxStyle.Information, Application.ProductName)
                Exit Sub
            End If

            'actualializo la grilla
            CargarGrilla()
            ultimoNro = Nothing
            ' The cache is rebuilt from the service so that the number grid shows the numbers
            ' after this run instead of the locally incremented ones.
            ultimoNro = New UltNro(arrPtosVta, FEAuth)
            CargarGrillaNros(arrPtosVta)

        Catch exc As Exception
            MsgBox(exc.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a one-element array with the sale point configured for foreign invoices.
    ''' </summary>
    Private Function ObtenerPtosVta() As Integer()
        Dim ptos() As Integer
        Dim para As New SOLROTIA.DBL.Para_cae
        ReDim Preserve ptos(0)
        ptos(0) = para.TraerPtoVtaFacturaAlExterior
        Return ptos
    End Function

    ''' <summary>
    ''' Same shape as ObtenerPtosVta, but reads the sale point from TraerPtoVtaMedios.
    ''' </summary>
    Private Function ObtenerPtosVta_Rep() As Integer()
        Dim ptos() As Integer
        Dim para As New SOLROTIA.DBL.Para_cae
        ReDim Preserve ptos(0)
        ptos(0) = para.TraerPtoVtaMedios
        Return ptos
    End Function

    ''' <summary>
    ''' Moves forward one month, goes to the first day of that month, then steps back one day, which
    ''' gives the last day of the original month. A value that is not a date returns the default
    ''' Date.
    ''' </summary>
    Public Function FinDelMes(ByVal Fecha) As Date
        If IsDate(Fecha) Then
            FinDelMes = DateAdd("M", 1, Fecha)
            FinDelMes = DateSerial(Year(FinDelMes), Month(FinDelMes), 1)
            FinDelMes = DateAdd("d", -1, FinDelMes)
        End If
    End Function

    ''' <summary>
    ''' Maps a two-letter reference type to the service's numeric invoice type. An unlisted code
    ''' returns 0, the Integer default.
    ''' </summary>
    Private Function GetNroComp(ByVal Tipo As String) As Integer
        Select Case Tipo
            Case "FA" : Return 1
            Case "DA" : Return 2
            Case "CA" : Return 3
            Case "FB" : Return 6
            Case "DB" : Return 7
            Case "CB" : Return 8
            Case "FE" : Return 19
            Case "DE" : Return 20
            Case "CE" : Return 21
        End Select
    End Function

    ''' <summary>
    ''' Inverse of GetNroComp. Types 4 and 5, and any unlisted type, return an empty string.
    ''' </summary>
    Private Function GetTipoComp(ByVal Tipo As Integer) As String
        Dim TipoComp As String = ""
        Select Case Tipo
            Case 1 : TipoComp = "FA"
            Case 2 : TipoComp = "DA"
            Case 3 : TipoComp = "CA"

            Case 6 : TipoComp = "FB"
            Case 7 : TipoComp = "DB"
            Case 8 : TipoComp = "CB"

            Case 19 : TipoComp = "FE"
            Case 20 : TipoComp = "DE"
            Case 21 : TipoComp = "CE"

            Case 4 ' Recibos 
            Case 5 ' Documento equivalente
        End Select
        Return TipoComp

    End Function

    ' Utiliza un Motivo del WSAA y devuelve un mensaje de error
    Private Function GetError(ByVal Motivo As String) As String
        Dim Msg As String = ""
        Select Case Motivo
            Case "01" : Msg = "LA CUIT INFORMADA NO CORRESPONDE A UN RESPONSABLE INSCRIPTO EN EL IVA ACTIVO"
            Case "02" : Msg = "LA CUIT INFORMADA NO SE ENCUENTRA AUTORIZADA A EMITIR COMPROBANTES ELECTRONICOS ORIGINALES O EL PERIODO DE INICIO AUTORIZADO ES POSTERIOR AL DE LA GENERACION DE LA SOLICITUD"
            Case "03" : Msg = "LA CUIT INFORMADA REGISTRA INCONVENIENTES CON EL DOMICILIO FISCAL"
            Case "04" : Msg = "EL PUNTO DE VENTA INFORMADO NO SE ENCUENTRA DECLARADO PARA SER UTILIZADO EN EL PRESENTE REGIMEN"
            Case "05" : Msg = "LA FECHA DEL COMPROBANTE INDICADA NO PUEDE SER ANTERIOR EN MAS DE CINCO DIAS, SI SE TRATA DE UNA VENTA, O ANTERIOR O POSTERIOR EN MAS DE DIEZ DIAS, SI SE TRATA DE UNA PRESTACION DE SERVICIOS, CONSECUTIVOS DE LA FECHA DE REMISION DEL ARCHIVO    Art. 22 de la RG N° 2177-"
            Case "06" : Msg = "LA CUIT INFORMADA NO SE ENCUENTRA AUTORIZADA A EMITIR COMPROBANTES CLASE ""A"""
            Case "07" : Msg = "PARA LA CLASE DE COMPROBANTE SOLICITADO -COMPROBANTE CLASE A- DEBERA CONSIGNAR EN EL CAMPO CODIGO DE DOCUMENTO IDENTIFICATORIO DEL COMPRADOR EL CODIGO ""80"""
            Case "08" : Msg = "LA CUIT INDICADA EN EL CAMPO N° DE IDENTIFICACION DEL COMPRADOR ES INVALIDA"
            Case "09" : Msg = "LA CUIT INDICADA EN EL CAMPO N° DE IDENTIFICACION DEL COMPRADOR NO EXISTE EN EL PADRON UNICO DE CONTRIBUYENTES"
            Case "10" : Msg = "LA CUIT INDICADA EN EL CAMPO N° DE IDENTIFICACION DEL COMPRADOR NO CORRESPONDE A UN RESPONSABLE INSCRIPTO EN EL IVA ACTIVO"
            Case "11" : Msg = "EL N° DE COMPROBANTE DESDE INFORMADO NO ES CORRELATIVO AL ULTIMO N° DE COMPROBANTE REGISTRADO/HASTA SOLICITADO PARA ESE TIPO DE COMPROBANTE Y PUNTO DE VENTA"
            Case "12" : Msg = "EL RANGO INFORMADO SE ENCUENTRA AUTORIZADO CON ANTERIORIDAD PARA LA MISMA CUIT, TIPO DE COMPROBANTE Y PUNTO DE VENTA"
            Case "13" : Msg = "LA CUIT INDICADA SE ENCUENTRA COMPRENDIDA EN EL REGIMEN ESTABLECIDO POR LA RESOLUCION GENERAL N° 2177 Y/O EN EL TITULO I DE LA RESOLUCION GENERAL N° 1361 ART. 24 DE LA RG N° 2177-"
        End Select
        Return Msg
    End Function

    ''' <summary>
    ''' Prepends cantPos + 1 zeros and keeps the rightmost cantPos characters. For example,
    ''' strZero(7, 4) goes from "7" to "000007" and returns "0007". Trim removes the leading space
    ''' that Str adds to positive numbers.
    ''' </summary>
    Private Function strZero(ByVal numero As Integer, ByVal cantPos As String) As String
        Dim resp As String
        Dim cn As Integer
        resp = Trim(Str(numero))
        For cn = 0 To cantPos
            resp = "0" & resp
        Next
        Return Strings.Right(resp, cantPos)
    End Function

    ''' <summary>
    ''' Sends a request to the URL in the application settings. Only a 200 OK response returns True.
    ''' Any other status leaves the default False, and thrown exceptions also return False.
    ''' </summary>
    Public Function GotInternet() As Boolean
        Dim Response As Net.HttpWebResponse
        Try
            Dim Request As Net.HttpWebRequest = Net.HttpWebRequest.Create(My.Settings.UrlTesteoInternet)
            Response = Request.GetResponse()
            Request.Abort()
            If Response.StatusCode = Net.HttpStatusCode.OK Then GotInternet = True
            Response.Close()
        Catch ex As System.Net.WebException
            GotInternet = False
        Catch ex As Exception
            GotInternet = False
        End Try
    End Function

    ''' <summary>
    ''' Copies the current credentials into FEXAuthR. Both buttons are disabled while the run lasts,
    ''' so it cannot be restarted and the form cannot be closed mid-run. ObtenerCaeX catches its own
    ''' exceptions, so the buttons are enabled again afterwards.
    ''' </summary>
    Private Sub cmdObtenerCae_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdObtenerCae.Click
        FEXAuthR.Cuit = FEAuth.Cuit
        FEXAuthR.Sign = FEAuth.Sign
        FEXAuthR.Token = FEAuth.Token
        cmdObtenerCae.Enabled = False
        cmdSalir.Enabled = False
        ObtenerCaeX(FEXAuthR)
        cmdObtenerCae.Enabled = True
        cmdSalir.Enabled = True
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdParametros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim frmPar As New frmParametros
        frmPar.ShowDialog()
    End Sub

    ''' <summary>
    ''' Sets the checkbox in column 0 of every row to the state of the select-all box.
    ''' </summary>
    Private Sub chkMarcarTodas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMarcarTodas.CheckedChanged
        For i As Integer = 0 To griFac.RowCount - 1
            griFac.Rows(i).Cells(0).Value = chkMarcarTodas.Checked
        Next
    End Sub
End Class

''' <summary>
''' Looks up an export voucher (FE, DE or CE) in WSFEXv1 with FEXGetCMP and shows its CAE, the
''' CAE's due date, the voucher's date and its total.
''' </summary>
Public Class FrmConsultaCAEX
    Dim FEXAuth As New wswx.ClsFEXAuthRequest

    Private Sub FrmConsultaCAEX_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ticket As New LoginTicket
        Dim par As New SOLROTIA.DBL.Parametros

        cboTipo.SelectedIndex = 0
        Try
            ticket.ObtenerLoginTicketResponse(Principal.DEFAULT_DNORIGEN, Principal.DEFAULT_SERVICIOX, Principal.DEFAULT_URLWSAAWSDL, Principal.DEFAULT_DNDESTINO, Principal.DEFAULT_CERTSIGNER)
        Catch ex As Exception
            MsgBox("Error al obtener el ticket: " & ex.Message)
            cmdConsultar.Enabled = False
            Exit Sub
        End Try

        FEXAuth.Cuit = par.ObtenerCuit()
        FEXAuth.Token = ticket.Token
        FEXAuth.Sign = ticket.Sign
    End Sub

    Private Sub cmdConsultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConsultar.Click
        Dim service As New wswx.Service
        Dim cmp As New wswx.ClsFEXGetCMP
        Dim res As wswx.FEXGetCMPResponse

        txtCae.Clear()
        txtVtoCae.Clear()
        txtFecha.Clear()
        txtTotal.Clear()
        If Not IsNumeric(txtPtoVta.Text) Or Not IsNumeric(txtNro.Text) Then
            MsgBox("Debe ingresar el punto de venta y el número del comprobante", MsgBoxStyle.Information, Application.ProductName)
            Exit Sub
        End If

        ' FE, DE and CE are the types 19, 20 and 21, in the order of the list.
        cmp.Cbte_tipo = 19 + cboTipo.SelectedIndex
        cmp.Punto_vta = CInt(txtPtoVta.Text)
        cmp.Cbte_nro = CLng(txtNro.Text)
        Try
            res = service.FEXGetCMP(FEXAuth, cmp)
            If res.FEXErr.ErrCode <> 0 Then
                MsgBox(res.FEXErr.ErrMsg, MsgBoxStyle.Exclamation, Application.ProductName)
                Exit Sub
            End If
            txtCae.Text = res.FEXResultGet.Cae
            txtVtoCae.Text = FechaAfip(res.FEXResultGet.Fch_venc_Cae)
            txtFecha.Text = FechaAfip(res.FEXResultGet.Fecha_cbte)
            txtTotal.Text = Format(res.FEXResultGet.Imp_total, "0.00")
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The service's yyyyMMdd dates, shown as dd/MM/yyyy.
    ''' </summary>
    Private Function FechaAfip(ByVal Fecha As String) As String
        Return Format(Date.ParseExact(Fecha, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture), "dd/MM/yyyy")
    End Function
End Class

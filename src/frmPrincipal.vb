''' <summary>
''' Main application window that acts as an MDI container: its billing, foreign billing, CAE query
''' and about menu items each create a new child form on every click and show it inside this window,
''' so repeated clicks open several copies. The connection test calls the wsw service's FEDummy
''' operation synchronously and reports the result in a message box. Closing this form ends the
''' modal ShowDialog call in main, which then returns and ends the program. The load handler adds
''' the product version to the caption.
''' </summary>
Public Class frmPrincipal

    Private Sub FacturaciónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturaciónToolStripMenuItem.Click
        Dim newMDIChild As New frmFactPendientes
        ' Set the Parent Form of the Child window.
        newMDIChild.MdiParent = Me
        ' Display the new form.
        newMDIChild.Show()
    End Sub

    Private Sub AcercaDeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AcercaDeToolStripMenuItem.Click
        Dim newMDIChild As New frmAbout
        ' Set the Parent Form of the Child window.
        newMDIChild.MdiParent = Me
        ' Display the new form.
        newMDIChild.Show()
    End Sub

    Private Sub RemiteFacturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemiteFacturaToolStripMenuItem.Click
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub TesteoDeConexiónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TesteoDeConexiónToolStripMenuItem.Click

        Dim ObjSoap As New wsw.Service
        Dim respuesta As wsw.DummyResponse

        Try

            respuesta = ObjSoap.FEDummy()

            ' Any one of the three status fields differing from "OK" counts as no connection; Or
            ' evaluates all three comparisons.
            If respuesta.AppServer <> "OK" Or respuesta.DbServer <> "OK" Or respuesta.AuthServer <> "OK" Then

                MsgBox("No hay conexión con el servidor de AFIP, intentelo nuevamente en unos minutos", MsgBoxStyle.Critical, Application.ProductName)

                Exit Sub

            Else

                MsgBox("Conección con AFIP establecida.", MsgBoxStyle.Information, Application.ProductName)

            End If

        Catch ex As Exception

            ' Err.Description carries the message of the exception raised by the SOAP call, such
            ' as a network or timeout failure.
            MsgBox(Err.Description, MsgBoxStyle.Exclamation, Application.ProductName)

        End Try

    End Sub

    Private Sub CosultaCAEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CosultaCAEToolStripMenuItem.Click

        Dim newMDIChild As New FrmConsultaCAEX
        ' Set the Parent Form of the Child window.
        newMDIChild.MdiParent = Me
        ' Display the new form.
        newMDIChild.Show()

    End Sub

    Private Sub FacturaciónAlExteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturaciónAlExteriorToolStripMenuItem.Click

        Dim newMDIChil As New frmFactXPendientes
        ' Set the Parent Form of the Child window.
        newMDIChil.MdiParent = Me
        ' Display the new form.
        newMDIChil.Show()

    End Sub

    Private Sub frmPrincipal_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = "SOLROTIA - Módulo de Facturación electrónica local y al exterior - Webservice 2.0 - Ver: " & Application.ProductVersion

    End Sub
End Class

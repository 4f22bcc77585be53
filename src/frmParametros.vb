''' <summary>
''' Shows and saves three settings kept with SaveSetting and GetSetting under "SOLROTIA_SQL2000",
''' section "Parametros": a per-client folder flag and two folder paths. On load, stored values or
''' defaults fill the controls. The folder buttons only update the labels, so nothing is stored
''' until Guardar writes all three values and closes the form.
''' </summary>
Public Class frmParametros

    Private Sub cmdCarpetaFacPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCarpetaFacPDF.Click
        Dim objDirs As New FolderBrowserDialog
        ' Cancelling the dialog leaves the label's current path unchanged.
        If objDirs.ShowDialog() = DialogResult.OK Then
            lblCarpetaFacPDF.Text = objDirs.SelectedPath
        End If
    End Sub

    Private Sub cmdGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click
        If chkCreaCarpetaxCliente.Checked Then
            ' Stored as 1 or 0 so that the check in frmParametros_Load can compare it with 1.
            SaveSetting("SOLROTIA_SQL2000", "Parametros", "CreaCarpetaxCliente", 1)
        Else
            SaveSetting("SOLROTIA_SQL2000", "Parametros", "CreaCarpetaxCliente", 0)
        End If
        SaveSetting("SOLROTIA_SQL2000", "Parametros", "CarpetaxCliente", lblCarpetaFacPDF.Text)
        SaveSetting("SOLROTIA_SQL2000", "Parametros", "CarpetaAnexoVI", lblCarpetaAnexoVI.Text)
        Me.Close()
    End Sub

    Private Sub cmdCarpetaAnexoVI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCarpetaAnexoVI.Click
        Dim objDirs As New FolderBrowserDialog
        If objDirs.ShowDialog() = DialogResult.OK Then
            lblCarpetaAnexoVI.Text = objDirs.SelectedPath
        End If
    End Sub

    Private Sub frmParametros_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The stored text is converted to a number for the comparison; with no stored value the
        ' default "1" leaves the box checked.
        If GetSetting("SOLROTIA_SQL2000", "Parametros", "CreaCarpetaxCliente", "1") = 1 Then
            chkCreaCarpetaxCliente.Checked = True
        Else
            chkCreaCarpetaxCliente.Checked = False
        End If
        lblCarpetaFacPDF.Text = GetSetting("SOLROTIA_SQL2000", "Parametros", "CarpetaxCliente", "c:\Facturas\PDF")
        lblCarpetaAnexoVI.Text = GetSetting("SOLROTIA_SQL2000", "Parametros", "CarpetaAnexoVI", "c:\Facturas\AnexoVI")
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        ' Answering No keeps the form open with unsaved edits still shown.
        If MsgBox("Desea salir sin guardar los cambios?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Parametros") = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

End Class

' Works as a lookup picker. The caller sets Ayudade before the form loads, which chooses what the
' grid lists. A double click copies the chosen row's id and name into Id and Nombre for the caller
' to read.
Imports SOLROTIA.Framework.Tipos

Public Class frmAyuda
    Private mAyudade As eAyuda
    Public Property Id() As Integer
        Get
            Return mId
        End Get
        Set(ByVal value As Integer)
            mId = value
        End Set
    End Property
    ''' <summary>
    ''' Until a row is double-clicked, mId stays 0 and mNombre stays Nothing, so a caller can't tell
    ''' a cancelled pick from one with id 0.
    ''' </summary>
    Dim mId As Integer, mNombre As String
    Public Property Nombre() As String
        Get
            Return mNombre
        End Get
        Set(ByVal value As String)
            mNombre = value
        End Set
    End Property
    Private Sub frmAyuda_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim o As New SOLROTIA.DBL.Usuarios
        ' Only Personal fills the grid; any other eAyuda value leaves it empty.
        Select Case mAyudade
            Case eAyuda.Personal
                grilla.DataSource = o.Ayuda(Principal.SistemaSolrotia)
                grilla.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End Select
    End Sub
    Private Sub grilla_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grilla.DoubleClick
        ' Column 0 must hold the id and column 1 the name, the column widened in Load. An empty
        ' grid has no current row, so a double click there does nothing.
        If grilla.CurrentRow Is Nothing Then Exit Sub
        mId = CInt(grilla.CurrentRow.Cells(0).Value)
        mNombre = CStr(grilla.CurrentRow.Cells(1).Value)
        ' The form is hidden, not closed, so the caller can still read Id and Nombre on this
        ' instance.
        Hide()
    End Sub
    Public Property Ayudade() As eAyuda
        Get
            Return mAyudade
        End Get
        Set(ByVal value As eAyuda)
            mAyudade = value
        End Set
    End Property
End Class

''' <summary>
''' Dialog that shows a table's fields and returns the ones the user selects. Set tabla before the
''' form loads so Load can fill the list; Accept appends the selected fields to camposSeleccionados
''' and closes the form.
''' </summary>
Public Class seleccionarCampos

    Public tabla As New briraren.tabla
    Public camposSeleccionados As New ArrayList
    Private Sub seleccionarCampos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Guards only against a caller assigning Nothing, since tabla starts as a new instance.
        If Not tabla Is Nothing Then
            labNombreTabla.Text = tabla.nombre
            For Each componente As briraren.campo In tabla.campos
                lCampos.Items.Add(componente)
            Next
        End If
    End Sub
    Private Sub butAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAceptar.Click
        ' Load adds only briraren.campo items, so this cast holds.
        For Each componente As briraren.campo In lCampos.SelectedItems
            camposSeleccionados.Add(componente)
        Next
        Me.Close()
    End Sub
End Class

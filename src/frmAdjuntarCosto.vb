''' <summary>
''' Attaches costs to a note chosen by its number. Loading the form adds the list columns and fills
''' cboCosto from listaCostos, in the same order. Every change to the note number text lists that
''' note's cost lines again. Adding inserts one CostoRemito with the chosen cost's id and the typed
''' amount. Deleting removes the selected line by its hidden Id column. Both then list the lines
''' again, so the form never keeps its own copy of them. Because listaCostos and cboCosto share an
''' index, a combo choice becomes a cost id. The amount box takes only keys for which SoloNumeros
''' does not return 0.
''' </summary>
Public Class frmAdjuntarCosto

    ''' <summary>
    ''' The costs in cboCosto, in the same order as its items.
    ''' </summary>
    Dim listaCostos As New List(Of Costo)
    Dim pcr As New pCostoRemito

    Public Sub FrmAdjuntarCostoLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Width 0 hides this column, but its value stays the item text, and that text is what the
        ' delete reads.
        lstLista.Columns.Add("Id", 0, HorizontalAlignment.Center)
        lstLista.Columns.Add("Código", 80, HorizontalAlignment.Center)
        lstLista.Columns.Add("Descripción", 340, HorizontalAlignment.Center)
        lstLista.Columns.Add("Monto", 120, HorizontalAlignment.Center)
        listaCostos = New pCosto().obtenerCostos()
        For Each c As Costo In listaCostos
            cboCosto.Items.Add(c.Codigo & " - " & c.Descripcion)
        Next
        listarCostos()
    End Sub

    ''' <summary>
    ''' Lists the costs of the note whose number is in cboRemito; a text that is not a number
    ''' lists none.
    ''' </summary>
    Sub listarCostos()
        lstLista.Items.Clear()
        Dim r As New Remito
        ' Val reads only the leading digits: "12abc" lists the costs of note 12, although the add
        ' button turns that text away because IsNumeric fails on it.
        r.Id = Val(cboRemito.Text)
        For Each c As CostoRemito In pcr.obtenerCostosPorRemito(r)
            Dim item As ListViewItem = lstLista.Items.Add(c.Id)
            item.SubItems.Add(c.CodigoCosto)
            item.SubItems.Add(c.Costo)
            item.SubItems.Add(c.MontoReal)
        Next
    End Sub

    Private Sub cboRemito_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboRemito.TextChanged
        listarCostos()
    End Sub

    Public Sub CmdAgregarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAgregar.Click
        If Not IsNumeric(cboRemito.Text) OrElse cboCosto.SelectedIndex < 0 Then
            MessageBox.Show("Debe indicar el número de remito y el costo", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim cr As New CostoRemito
            ' This works because cboCosto's items were added in listaCostos order and nothing else
            ' adds to the combo.
            cr.IdCosto = listaCostos(cboCosto.SelectedIndex).Id
            cr.MontoReal = txtMonto.Text
            pcr.ingresarCostoRemito(cboRemito.Text, New List(Of CostoRemito) From {cr})
            txtMonto.Text = ""
            listarCostos()
        End If
    End Sub

    Public Sub CmdEliminarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If lstLista.SelectedItems.Count = 0 Then
            MessageBox.Show("No hay items seleccionados", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MessageBox.Show("Realmente desea eliminar el costo?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Only the first selected line is deleted.
            pcr.eliminarCostoRemito(lstLista.SelectedItems(0).Text)
            listarCostos()
        End If
    End Sub

    Private Sub txtMonto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMonto.KeyPress
        Dim u As New Utilidades
        ' Setting e.Handled keeps the key from reaching the text box.
        If u.SoloNumeros(CShort(Asc(e.KeyChar))) = 0 Then
            e.Handled = True
        End If
    End Sub

End Class

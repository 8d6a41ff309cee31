''' <summary>
''' Windows form for maintaining clients: it lists them in a ListView, copies a chosen row back into
''' the edit fields, and saves those fields as either an update or a new client. The id field
''' decides which save happens: seleccionar fills it from the hidden first column, and
''' CmdIngresarClick then calls modificarCliente, or calls ingresarCliente when id is empty. Column
''' order is a contract shared by diseñoLista, listarClientes and seleccionar, so all three must
''' change together. At load, diseñoLista must run before listarClientes so the columns exist. The
''' storage cost list loaded into listaCostos is reused whenever the storage code combo changes.
''' </summary>
Public Class frmCliente

    ''' <summary>
    ''' Holds the id of the client being edited. Empty means the next save inserts a new client;
    ''' seleccionar sets it, and a successful modify or delete clears it.
    ''' </summary>
    Dim id As String
    Dim p As New pCliente
    Dim listaCostos As New List(Of Costo)


    Public Sub CmdIngresarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIngresar.Click
        ' The Cliente is built from every field before branching, so the same object serves both
        ' paths; only the name is checked, and Km and amounts go through as raw text.
        Dim c As Cliente = New Cliente(txtNombre.Text, txtDireccion.Text, txtTelefono.Text, txtMail.Text, txtMailRecibo.Text, txtMensaje.Text, txtKm.Text, txtDirDoc.Text, txtCiudad.Text, cboCodAlma.Text, txtAlmaCotizado.Text, txtSeguroCotizado.Text, txtCanon.Text, chkAlmacenamiento.Checked, chkCanon.Checked)
        If id <> "" Then
            If txtNombre.Text <> "" Then
                p.modificarCliente(id, c)
                id = ""
                listarClientes("")
                vaciarCampos()
                MsgBox("Se modificó cliente")
            Else
                MessageBox.Show("Debe indicar un nombre", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else
            If txtNombre.Text <> "" Then
                Dim c2 As New Cliente
                ' Duplicate guard for inserts: a new client is saved only when looking it up by
                ' name returns Nothing.
                c2 = p.obtenerCliente(txtNombre.Text)
                If c2 Is Nothing Then
                    p.ingresarCliente(c)
                    listarClientes("")
                    vaciarCampos()

                    ' After an insert, this calls cargarComboClientes on the default frmRemito
                    ' instance.
                    frmRemito.cargarComboClientes()

                Else
                    MessageBox.Show("Ya existe ese cliente", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Else
                MessageBox.Show("Debe indicar un nombre", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub

    Sub listarClientes(ByVal nombre As String)
        ' Rows are cleared and rebuilt on every call; load and save pass an empty filter, while
        ' Buscar passes the search box text.
        lstLista.Items.Clear()
        Dim listac As New List(Of Cliente)
        listac = p.ListarClientes(nombre)
        Dim item As ListViewItem
        Dim i As Integer
        For i = 0 To listac.Count - 1
            ' The id becomes the item text, which is SubItems(0), so each later SubItems.Add lands
            ' at the next index; for example, CodigoAlma ends up at index 9, the index seleccionar
            ' reads back.
            item = lstLista.Items.Add(listac(i).propId)
            item.SubItems.Add(listac(i).propNombre)
            item.SubItems.Add(listac(i).propMail)
            item.SubItems.Add(listac(i).propDireccion)
            item.SubItems.Add(listac(i).propTelefono)
            item.SubItems.Add(listac(i).propMensaje)
            item.SubItems.Add(listac(i).propKm)
            item.SubItems.Add(listac(i).propDirDoc)
            item.SubItems.Add(listac(i).Ciudad)
            item.SubItems.Add(listac(i).CodigoAlma)
            item.SubItems.Add(listac(i).AlmaCotizado)
            item.SubItems.Add(listac(i).SeguroCotizado)
            item.SubItems.Add(listac(i).ImporteCanon)
            ' Booleans are stored as "SI"/"NO" text, and seleccionar turns them back into checkbox
            ' states by comparing against "SI".
            If listac(i).Almacenamiento Then
                item.SubItems.Add("SI")
            Else
                item.SubItems.Add("NO")
            End If
            If listac(i).Canon Then
                item.SubItems.Add("SI")
            Else
                item.SubItems.Add("NO")
            End If
            item.SubItems.Add(listac(i).propMailRecibo)
        Next
        ' Stepping by 2 shades rows 0, 2, 4 and so on, giving alternating row colours.
        For j As Integer = 0 To lstLista.Items.Count - 1 Step 2
            lstLista.Items(j).BackColor = Color.LightBlue
        Next
    End Sub

    Sub diseñoLista()
        ' A width of 0 hides the id while keeping it in SubItems(0) for eliminar and seleccionar
        ' to read.
        lstLista.Columns.Add("Id", 0, HorizontalAlignment.Center)
        lstLista.Columns.Add("Nombre", 150, HorizontalAlignment.Center)
        lstLista.Columns.Add("Mail", 150, HorizontalAlignment.Center)
        lstLista.Columns.Add("Direccion", 150, HorizontalAlignment.Center)
        lstLista.Columns.Add("Teléfono", 150, HorizontalAlignment.Center)
        lstLista.Columns.Add("Mensaje", 200, HorizontalAlignment.Center)
        lstLista.Columns.Add("Km", 100, HorizontalAlignment.Center)
        lstLista.Columns.Add("Dir. Doc.", 100, HorizontalAlignment.Center)
        lstLista.Columns.Add("Ciudad", 100, HorizontalAlignment.Center)
        lstLista.Columns.Add("Cod alma", 100, HorizontalAlignment.Center)
        lstLista.Columns.Add("Alma cotiz", 100, HorizontalAlignment.Center)
        lstLista.Columns.Add("Seguro cotiz", 100, HorizontalAlignment.Center)
        lstLista.Columns.Add("Importe Canon", 100, HorizontalAlignment.Center)
        lstLista.Columns.Add("Almacenamiento", 100, HorizontalAlignment.Center)
        lstLista.Columns.Add("Canon", 100, HorizontalAlignment.Center)
        ' Hidden like Id: it only carries the receipt mail, which has no visible box, to seleccionar.
        lstLista.Columns.Add("Mail recibo", 0, HorizontalAlignment.Center)
        lstLista.GridLines = True
        ' Single selection with full-row select means SelectedIndices(0) is the only row the
        ' handlers ever act on.
        lstLista.MultiSelect = False
        lstLista.FullRowSelect = True
        lstLista.View = View.Details
    End Sub

    Public Sub FrmClienteLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        diseñoLista()
        listarClientes("")
        completarCodigosAlmacenaje()
    End Sub

    Sub completarCodigosAlmacenaje()
        Dim codigos As New pCosto
        ' The list is kept in the field so the combo handler can map a code back to its
        ' description and amount; combo items are added in the same order as the list.
        listaCostos = codigos.obtenerCostosPorNombre("ALMACENAJE")
        For i As Integer = 0 To listaCostos.Count - 1
            cboCodAlma.Items.Add(listaCostos(i).Codigo)
        Next
    End Sub


    Public Sub CmdEliminarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If lstLista.SelectedItems.Count = 0 Then
            MessageBox.Show("No hay items seleccionados", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim rta As DialogResult
            rta = MessageBox.Show("Realmente desea eliminar el registro?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If rta = Windows.Forms.DialogResult.Yes Then
                Dim seElimino As Boolean
                ' The id comes from the hidden first column of the selected row; a False result is
                ' reported as the record being linked to another one.
                seElimino = CBool(p.eliminarCliente(lstLista.Items(lstLista.SelectedIndices(0)).SubItems(0).Text))
                If seElimino = True Then
                    ' Only the deleted row is removed, without reloading, so the remaining rows
                    ' keep their existing shading.
                    lstLista.SelectedItems(0).Remove()
                    id = ""
                    MessageBox.Show("Registro eliminado", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    vaciarCampos()
                Else
                    MessageBox.Show("Error! no se puede eliminar ya que esta asociado a otro registro", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        End If
    End Sub
    Public Sub CmdModificarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificar.Click
        seleccionar()

    End Sub

    Sub seleccionar()
        ' An empty list and a list with no selection get different messages; both leave id
        ' unchanged.
        If lstLista.Items.Count <> 0 Then
            If lstLista.SelectedItems.Count = 0 Then
                MessageBox.Show("No hay items seleccionados", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                ' Indices 0–15 mirror the SubItems order written by listarClientes.
                id = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(0).Text
                txtNombre.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(1).Text
                txtMail.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(2).Text
                txtDireccion.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(3).Text
                txtTelefono.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(4).Text
                txtMensaje.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(5).Text
                txtKm.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(6).Text
                txtDirDoc.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(7).Text
                txtCiudad.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(8).Text
                ' If setting the code selects a combo entry and fires
                ' cboCodAlma_SelectedIndexChanged, the next line still restores the stored quoted
                ' amount over the one that handler fills in.
                cboCodAlma.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(9).Text
                txtAlmaCotizado.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(10).Text
                txtSeguroCotizado.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(11).Text
                txtCanon.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(12).Text
                If lstLista.Items(lstLista.SelectedIndices(0)).SubItems(13).Text = "SI" Then
                    chkAlmacenamiento.Checked = True
                Else
                    chkAlmacenamiento.Checked = False
                End If
                If lstLista.Items(lstLista.SelectedIndices(0)).SubItems(14).Text = "SI" Then
                    chkCanon.Checked = True
                Else
                    chkCanon.Checked = False
                End If
                ' Index 15 is the hidden "Mail recibo" column.
                txtMailRecibo.Text = lstLista.Items(lstLista.SelectedIndices(0)).SubItems(15).Text

            End If
        Else
            MessageBox.Show("No hay registros en la lista", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Public Sub CmdBuscarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        listarClientes(txtBuscar.Text)
    End Sub

    Sub vaciarCampos()
        txtNombre.Text = ""
        txtMail.Text = ""
        txtMailRecibo.Text = ""
        txtTelefono.Text = ""
        txtDireccion.Text = ""
        txtMensaje.Text = ""
        ' Km is reset to "0" rather than empty, unlike the other fields.
        txtKm.Text = "0"
        txtCiudad.Text = ""
        txtDirDoc.Text = ""
        txtAlmaCotizado.Text = ""
        cboCodAlma.Text = ""
        txtCanon.Text = ""
        txtSeguroCotizado.Text = ""
        chkAlmacenamiento.Checked = False
        chkCanon.Checked = False
    End Sub

    Public Sub TxtNombreTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNombre.TextChanged
        ' Only leading whitespace is removed, so text cannot start with spaces, while inner and
        ' trailing spaces stay; reassigning Text re-enters this handler at most with nothing left
        ' to trim, so it stops.
        Dim str As String = txtNombre.Text.TrimStart()
        txtNombre.Text = str
    End Sub

    Public Sub TxtMailTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMail.TextChanged
        Dim str As String = txtMail.Text.TrimStart()
        txtMail.Text = str
    End Sub

    Public Sub TxtDireccionTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDireccion.TextChanged
        Dim str As String = txtDireccion.Text.TrimStart()
        txtDireccion.Text = str
    End Sub

    Public Sub TxtTelefonoTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTelefono.TextChanged
        Dim str As String = txtTelefono.Text.TrimStart()
        txtTelefono.Text = str
    End Sub

    Public Sub TxtBuscarTextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBuscar.TextChanged
        Dim str As String = txtBuscar.Text.TrimStart()
        txtBuscar.Text = str
    End Sub

    Private Sub txtKm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtKm.KeyPress

        Dim opc As Short
        ' The key's character code goes to SoloNumeros, and a returned 0 sets Handled, which stops
        ' that character from reaching the box.
        opc = CShort(Asc(e.KeyChar))
        Dim u As New Utilidades
        opc = u.SoloNumeros(opc)
        If opc = 0 Then
            e.Handled = True
        End If

    End Sub

    Private Sub lstLista_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLista.DoubleClick
        ' A double-click loads the row exactly as the Modificar button does.
        seleccionar()
    End Sub

    Private Sub cboCodAlma_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCodAlma.SelectedIndexChanged
        ' This loop never exits early, so if two costs share a code, the last match sets the
        ' description label and the quoted amount.
        For i As Integer = 0 To listaCostos.Count - 1
            If cboCodAlma.Text = listaCostos(i).Codigo Then
                lblCostoNombre.Text = listaCostos(i).Descripcion
                txtAlmaCotizado.Text = listaCostos(i).Monto
            End If
        Next
    End Sub
End Class

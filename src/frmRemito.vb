Imports System.Drawing.Printing

Public Class frmRemito

    ''' <summary>
    ''' The costs in dgvCostos, each row holding its own in its Tag: the note's own costs when it is
    ''' opened, the client's usual costs when it is new.
    ''' </summary>
    Dim listaCostos As New List(Of CostoRemito)
    Dim pr As New pRemito
    Dim pcr As New pCostoRemito

    Public Sub FrmRemitoLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cargarComboClientes()
    End Sub

    ''' <summary>
    ''' Fills the client combo again, keeping the text it had.
    ''' </summary>
    Public Sub cargarComboClientes()
        Dim texto As String = cboSres.Text
        cboSres.Items.Clear()
        For Each c As Cliente In New pCliente().ListarClientes("")
            cboSres.Items.Add(c.propNombre)
        Next
        cboSres.Text = texto
    End Sub

    ''' <summary>
    ''' An opened note shows its own costs whenever its number is set, and keeps its tipo, which
    ''' finds it when it is saved or deleted.
    ''' </summary>
    Private Sub txtId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtId.TextChanged
        cboTipo.Enabled = Not esModificacion
        If esModificacion Then
            listaCostos = pcr.obtenerCostosPorRemito(leerRemito())
            mostrarCostos()
        End If
    End Sub

    ''' <summary>
    ''' A new note shows the usual costs of the chosen client for the chosen tipo.
    ''' </summary>
    Private Sub cboSres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSres.SelectedIndexChanged, cboTipo.SelectedIndexChanged
        If Not esModificacion Then
            listaCostos = pcr.obtenerCostosUsualesPorCliente(cboSres.Text, leerRemito())
            mostrarCostos()
        End If
    End Sub

    Sub mostrarCostos()
        dgvCostos.Rows.Clear()
        For Each c As CostoRemito In listaCostos
            dgvCostos.Rows(dgvCostos.Rows.Add(c.CodigoCosto, c.Costo, c.MontoReal)).Tag = c
        Next
    End Sub

    ''' <summary>
    ''' The costs with the amounts as the grid holds them now. Each row carries its cost in its Tag,
    ''' so an amount reaches its own cost in whatever order the rows are.
    ''' </summary>
    Function costosGrilla() As List(Of CostoRemito)
        For Each fila As DataGridViewRow In dgvCostos.Rows
            CType(fila.Tag, CostoRemito).MontoReal = "" & fila.Cells("MONTO").Value
        Next
        Return listaCostos
    End Function

    ''' <summary>
    ''' The note as the fields hold it. Numero is Nothing while the note has no number yet.
    ''' </summary>
    Function leerRemito() As Remito
        Dim r As New Remito
        If txtId.Text <> "" Then
            r.Numero = txtId.Text
            r.Id = txtId.Text
        End If
        r.Fecha = txtFecha.Value.Date
        r.Sres = cboSres.Text
        r.Empresa = cboEmpresa.Text
        r.Tipo = cboTipo.Text
        r.Mes = cboMes.Text
        r.Dua = txtDua.Text
        r.Factura = txtFactura.Text
        r.Referencia = txtReferencia.Text
        r.Folio = txtFolio.Text
        r.Descripcion = txtDescripcion.Text
        r.Destino = txtDestino.Text
        r.Domicilio = txtDomicilio.Text
        r.Bultos = txtBultos.Text
        r.Unidades = txtUnidades.Text
        r.Kilos = txtKilos.Text
        r.Valor = txtValor.Text
        r.Cont = txtCont.Text
        r.Psto = txtPsto.Text
        r.Habilitacion = txtHabilitacion.Text
        r.HoraHabilitacion = txtHoraHabilitacion.Text
        r.HoraEntrada = txtHoraEntrada.Text
        r.HoraSalida = txtHoraSalida.Text
        r.Transporte = txtTransporte.Text
        r.Matricula = txtMatricula.Text
        r.Remolque = txtRemolque.Text
        r.Nombre = txtNombre.Text
        r.PersonalCarga = txtPersonalCarga.Text
        r.PersonalPiso = txtPersonalPiso.Text
        r.Trasbordo = txtTrasbordo.Text
        r.UsoElevador = txtElevador.Text
        r.TiempoCarga = txtTiempoCarga.Text
        r.HorasTrabajadas = txtHorasTrabajadas.Text
        r.Personal = txtPersonal.Text
        r.TareasRealizadas = txtTareas.Text
        r.Materiales = txtMateriales.Text
        r.Detalle = txtDetalle.Text
        r.Sector = txtSector.Text
        r.PapIng = txtPapIng.Text
        r.PapFracIng = txtPapFracIng.Text
        r.PapXErro = txtPapXErro.Text
        r.Proveedor = txtProveedor.Text
        r.Stock = txtStock.Text
        r.Cbm = txtCbm.Text
        r.Tonelada = txtTonelada.Text
        Return r
    End Function

    ''' <summary>
    ''' Clears every field for a new note.
    ''' </summary>
    Public Sub vaciarCampos()
        esModificacion = False
        For Each c As Control In Me.Controls
            If TypeOf c Is TextBox Then
                c.Text = ""
            End If
        Next
        cboSres.DropDownStyle = ComboBoxStyle.DropDownList
        cboSres.SelectedIndex = -1
        cboTipo.SelectedIndex = -1
        cboMes.SelectedIndex = -1
        cboEmpresa.Text = ""
        txtFecha.Value = Date.Today
        chkDeposito.Checked = False
        chkAduana.Checked = False
        listaCostos = New List(Of CostoRemito)
        mostrarCostos()
    End Sub

    ''' <summary>
    ''' A new note is inserted under the next number of its tipo and its costs are inserted with
    ''' it; an opened note is updated and only its cost amounts change. Either way it then counts as
    ''' opened, and its costs are read back.
    ''' </summary>
    Public Sub CmdGuardarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click
        If cboSres.Text = "" Then
            MessageBox.Show("Debe indicar un cliente", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            Dim r As Remito = leerRemito()
            Dim costos As List(Of CostoRemito) = costosGrilla()
            If esModificacion Then
                pr.modificarRemito(r)
                For Each c As CostoRemito In costos
                    c.IdCosto = 0
                Next
            Else
                r.Numero = pr.ingresarRemito(r)
            End If
            pcr.ingresarCostoRemito(r.Numero, costos)
            esModificacion = True
            txtId.Text = r.Numero
            MessageBox.Show("Se guardó el remito " & r.Numero, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Public Sub CmdEliminarClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminar.Click
        If txtId.Text = "" Then
            MessageBox.Show("No hay remito para eliminar", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf MessageBox.Show("Realmente desea eliminar el remito?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            For Each c As CostoRemito In pcr.obtenerCostosPorRemito(leerRemito())
                pcr.eliminarCostoRemito(c.Id)
            Next
            pr.eliminarRemito(txtId.Text, cboTipo.Text)
            vaciarCampos()
        End If
    End Sub

    Public Sub CmdImprimirClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        Try
            documento.Print()
        Catch ex As Exception
            MessageBox.Show("ERROR! " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Public Sub DocumentoPrintPage(ByVal sender As System.Object, ByVal e As PrintPageEventArgs) Handles documento.PrintPage
        Dim imp As New Impresion
        imp.imprimirRemito(leerRemito(), e, costosGrilla(), chkDeposito.Checked, chkAduana.Checked)
    End Sub

    Public Sub CmdPDFClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPDF.Click
        Try
            Dim g As New GeneracionPDF
            Call New Utilidades().abrirArchivo(New ProcessStartInfo(g.crearPDF(leerRemito(), costosGrilla())))
        Catch ex As Exception
            MessageBox.Show("ERROR! " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Attaches costs in a dialog of its own, then shows the note's costs again with the amounts
    ''' that were typed and not saved yet.
    ''' </summary>
    Public Sub CmdCostosClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCostos.Click
        Dim escritos As List(Of CostoRemito) = costosGrilla()
        Using frm As New frmAdjuntarCosto
            frm.cboRemito.Text = txtId.Text
            frm.ShowDialog()
        End Using
        txtId_TextChanged(sender, e)
        For Each c As CostoRemito In listaCostos
            c.MontoReal = If(escritos.Find(Function(x) x.Id = c.Id)?.MontoReal, c.MontoReal)
        Next
        mostrarCostos()
    End Sub

End Class

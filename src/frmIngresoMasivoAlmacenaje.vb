''' <summary>
''' Builds a storage (ALMACENAJE) remito batch in a grid: on load it adds one row per client linked
''' to that remito type, numbered consecutively after the last stored number. Generating checks the
''' required cells, then saves each row as a remito plus one cost line found by the row's cost code.
''' Removing a row renumbers the rows after it so numbers stay consecutive.
''' </summary>
Public Class frmIngresoMasivoAlmacenaje

    Dim p As New pCliente
    Dim pr As New pRemito

    Private Sub frmIngresoMasivoAlmacenaje_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cargarClientes()
    End Sub

    Sub cargarClientes()
        Dim clientes As New List(Of Cliente)
        Dim numero As Integer
        ' Numbering continues from the last stored ALMACENAJE number, e.g. last 40 with three
        ' clients gives rows 41, 42 and 43.
        numero = pr.obtenerUltimoNumero("ALMACENAJE")

        clientes = p.obtenerClientePorTipoRemito("ALMACENAJE")
        For i = 0 To clientes.Count - 1
            numero = numero + 1
            ' Column indices used elsewhere: 0 name, 1 invoice, 2 cost code, 3 quoted storage, 5
            ' cbm, 6 value, 7 month, 8 kilos, 10 date, 11 number.
            lstLista.Rows.Add(clientes(i).propNombre, "", clientes(i).CodigoAlma, clientes(i).AlmaCotizado, clientes(i).SeguroCotizado, "", "", "", "", "", Date.Today, numero)
        Next

    End Sub
    Private Sub cmdGenerar_Click(sender As Object, e As EventArgs) Handles cmdGenerar.Click
        ' controlar que los campos estan completos, los obligatorios
        If checkCampos() Then
            For i = 0 To lstLista.Rows.Count - 1
                Dim r As New Remito
                Dim row As DataGridViewRow = lstLista.Rows(i)

                r.Sres = row.Cells(0).Value.ToString
                r.Factura = row.Cells(1).Value.ToString
                r.Cbm = row.Cells(5).Value.ToString
                r.Valor = row.Cells(6).Value.ToString
                r.Mes = row.Cells(7).Value.ToString
                r.Kilos = row.Cells(8).Value.ToString
                r.Fecha = CType((row.Cells(10).Value.ToString), Date)
                r.Numero = row.Cells(11).Value.ToString

                r.Tipo = "ALMACENAJE"
                Dim IDR As Integer
                ' The returned id links the cost line below to this remito.
                IDR = pr.ingresarRemito(r)


                ' ingresar costos


                Dim pRC As New pCostoRemito
                Dim RC As New CostoRemito
                Dim pC As New pCosto
                Dim c As New Costo
                Dim ccs As New List(Of CostoRemito)
                ' The cost comes from the code in column 2, while its amount is the quoted storage
                ' in column 3.
                c = pC.obtenerCostosPorCodigo(row.Cells(2).Value.ToString)
                RC.CodigoCosto = c.Codigo
                RC.Remito = IDR
                RC.IdCosto = c.Id
                RC.MontoReal = row.Cells(3).Value.ToString
                ccs.Add(RC)
                pRC.ingresarCostoRemito(IDR, ccs)

            Next
            MessageBox.Show("Se generaron los remitos", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("Hay campos obligatorios sin completar", "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Function checkCampos()
        For i = 0 To lstLista.Rows.Count - 1
            Dim row As DataGridViewRow = lstLista.Rows(i)
            Try
                ' Only cbm, value and cost code are required; any exception while reading counts
                ' as incomplete.
                If row.Cells(5).Value = "" Or row.Cells(6).Value = "" Or row.Cells(2).Value = "" Then
                    Return False
                End If

            Catch ex As Exception
                Return False
            End Try
        Next
        Return True
    End Function

    Private Sub lstLista_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles lstLista.RowsRemoved
        'reordeno
        If (e.RowIndex < lstLista.Rows.Count) Then
            'muevo a la posicion de la fila borrada
            Dim row As DataGridViewRow = lstLista.Rows(e.RowIndex)

            ' The row now at the removed index takes the removed number, e.g. rows 41, 42, 43 with
            ' 42 removed become 41, 42.
            Dim IDR As Object = row.Cells(11).Value - 1
            For i = e.RowIndex To lstLista.Rows.Count - 1

                lstLista.Rows(i).Cells(11).Value = IDR
                IDR = IDR + 1
            Next

        End If
    End Sub

End Class

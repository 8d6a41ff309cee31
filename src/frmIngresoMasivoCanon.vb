''' <summary>
''' Fills a grid with one row per client of type CANON, numbering rows consecutively after the last
''' stored CANON number, and on generate turns each row into a remito plus one linked cost entry.
''' The grid is the only shared state: load fills it, the user completes the amount and month
''' columns, checkCampos gates generation, and removing a row renumbers the rows below it so the
''' number column stays consecutive.
''' </summary>
Public Class frmIngresoMasivoCanon

    Dim p As New pCliente
    Dim pr As New pRemito

    Private Sub frmIngresoMasivoCanon_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.cargarClientes()

    End Sub


    Sub cargarClientes()

        ' Each row takes the next number after this one, so with a last number of 100, three
        ' clients get 101, 102 and 103.
        Dim numero As Integer = pr.obtenerUltimoNumero("CANON")

        Dim clientes As List(Of Cliente) = p.obtenerClientePorTipoRemito("CANON")

        For c As Integer = 0 To clientes.Count - 1

            numero = numero + 1
            lstLista.Rows.Add(clientes(c).propNombre, "", clientes(c).ImporteCanon, "", numero, Date.Today)

        Next


    End Sub

    Private Sub cmdGenerar_Click(sender As Object, e As EventArgs) Handles cmdGenerar.Click

        If checkCampos() = True Then

            For i As Integer = 0 To lstLista.Rows.Count - 1

                Dim r As New Remito
                Dim row As DataGridViewRow
                row = Me.lstLista.Rows(i)

                r.Sres = row.Cells(0).Value.ToString
                r.Factura = row.Cells(1).Value.ToString
                r.Valor = row.Cells(2).Value.ToString
                r.Mes = row.Cells(3).Value.ToString
                r.Numero = row.Cells(4).Value.ToString
                r.Tipo = "CANON"
                r.Fecha = row.Cells(5).Value.ToString


                Dim numeroRemito As Integer
                ' The value returned by ingresarRemito, not the grid's number column, is what keys
                ' the cost entry below.
                numeroRemito = pr.ingresarRemito(r)

                Dim pCostoRem As New pCostoRemito

                Dim costoRemito As New CostoRemito
                Dim pC As New pCosto
                Dim costo As New Costo

                Dim listaCostoRemito As New List(Of CostoRemito)

                costo = pC.obtenerCostosPorCodigo(625)

                costoRemito.CodigoCosto = costo.Codigo
                costoRemito.Remito = numeroRemito
                costoRemito.IdCosto = costo.Id
                ' The cost amount comes from the same grid cell as the remito's Valor.
                costoRemito.MontoReal = row.Cells(2).Value.ToString

                listaCostoRemito.Add(costoRemito)


                pCostoRem.ingresarCostoRemito(numeroRemito, listaCostoRemito)


            Next

            MessageBox.Show("Se generaron los remitos", "", MessageBoxButtons.OK, MessageBoxIcon.Information)


        Else
            MessageBox.Show("Hay campos obligatorios sin completar", "", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End If


    End Sub

    Private Function checkCampos()

        For i As Integer = 0 To lstLista.Rows.Count - 1

            Dim row As DataGridViewRow
            row = Me.lstLista.Rows(i)

            Try

                ' Only the amount and month columns are required; an empty grid passes, and any
                ' exception while reading a cell counts as missing.
                If row.Cells(2).Value = "" Or row.Cells(3).Value = "" Then
                    Return False
                End If


            Catch ex As Exception
                Return False


            End Try


        Next
        Return True


    End Function

    Private Sub lstLista_RowsRemoved(sender As Object, e As DataGridViewRowsRemovedEventArgs) Handles lstLista.RowsRemoved
        'Si la fila borrada no era la ultima
        If e.RowIndex <= lstLista.Rows.Count - 1 Then

            'Actualizo el valor del Tr de la row que reemplazo a la borrada

            Dim row As DataGridViewRow
            row = Me.lstLista.Rows(e.RowIndex)

            ' The row that moved into the gap takes the removed row's number, and each later row
            ' one more; deleting 102 from 101, 102, 103 leaves 101, 102.
            Dim val = row.Cells(4).Value - 1

            For i As Integer = e.RowIndex To lstLista.Rows.Count - 1

                lstLista.Rows(i).Cells(4).Value = val

                val = val + 1

            Next




        End If
    End Sub


End Class

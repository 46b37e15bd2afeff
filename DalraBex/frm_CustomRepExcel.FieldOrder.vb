' Lets the user reorder the field rows of the print-option grid. A cell click stores the selected
' row in fromIndex. The down button then sets dropIndex to the slot the row should move into and
' calls DragDrop. DragDrop rebuilds the grid's table with the fromIndex row placed in front of the
' dropIndex row and rebinds the grid. Both handlers share fromIndex and dropIndex as form state,
' so a row must be clicked before it can be moved.
Imports System.Drawing.Imaging
Partial Public Class frm_CustomRepExcel
    Inherits System.Windows.Forms.Form

    Private Sub btn_down_Click(sender As Object, e As EventArgs) Handles btn_down.Click
        Try
            ' The last row cannot move down; with 5 rows, a fromIndex of 4 does nothing.
            If fromIndex < dgv_PrintOption.Rows.Count - 1 Then
                ' With fromIndex 2, dropIndex becomes 2 and fromIndex becomes 3, so DragDrop puts
                ' row 3 ahead of row 2 and swaps them; the selected row now sits at index 3, which
                ' fromIndex already holds for the next click.
                dropIndex = fromIndex
                fromIndex = fromIndex + 1
                Call DragDrop()

                ' Highlights the moved row so the user can see where it landed.
                dgv_PrintOption.Rows(fromIndex).DefaultCellStyle.BackColor = Color.Cyan
                dropIndex = dropIndex + 1
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the new rows from the grid cells rather than from Dt_PrintOption, so it follows the
    ''' order currently shown; only the Chk, field_name, DispName and ColName values are copied into
    ''' the cloned, empty table.
    ''' </summary>
    Private Sub DragDrop()
        Try
            Dim dt As DataTable
            Dim idx As Integer
            ' A negative dropIndex means there is no target, so the grid is left as it is.
            If dropIndex > -1 Then
                dt = Dt_PrintOption.Clone()
                For idx = 0 To Me.dgv_PrintOption.RowCount - 1
                    If dropIndex = fromIndex Then Exit Sub 'no need to drag to the same row
                    ' At the target slot the dragged row is added first, then the row that was
                    ' there, which pushes that row one place down.
                    If idx = dropIndex Then
                        Dim row_from As DataRow = dt.NewRow()
                        row_from.Item("Chk") = dgv_PrintOption.Item("chk", fromIndex).Value
                        row_from.Item("field_name") = dgv_PrintOption.Item("field_name", fromIndex).Value
                        row_from.Item("DispName") = dgv_PrintOption.Item("DispName", fromIndex).Value
                        row_from.Item("ColName") = dgv_PrintOption.Item("ColName", fromIndex).Value
                        dt.Rows.Add(row_from)

                        Dim row_drop As DataRow = dt.NewRow()
                        row_drop.Item("Chk") = dgv_PrintOption.Item("chk", idx).Value
                        row_drop.Item("field_name") = dgv_PrintOption.Item("field_name", idx).Value
                        row_drop.Item("DispName") = dgv_PrintOption.Item("DispName", idx).Value
                        row_drop.Item("ColName") = dgv_PrintOption.Item("ColName", idx).Value
                        dt.Rows.Add(row_drop)
                    Else
                        ' The dragged row's original slot is skipped so the row appears only once.
                        If idx <> fromIndex Then
                            Dim row As DataRow = dt.NewRow()
                            row.Item("Chk") = dgv_PrintOption.Item("chk", idx).Value
                            row.Item("field_name") = dgv_PrintOption.Item("field_name", idx).Value
                            row.Item("DispName") = dgv_PrintOption.Item("DispName", idx).Value
                            row.Item("ColName") = dgv_PrintOption.Item("ColName", idx).Value
                            dt.Rows.Add(row)
                        End If
                    End If
                Next
                ' Clearing the source before assigning the new table makes the grid rebind to the
                ' rebuilt rows; Check_FieldByTemplate then runs against the new order.
                dgv_PrintOption.DataSource = Nothing
                dgv_PrintOption.DataSource = dt
                Call Check_FieldByTemplate()
            End If
        Catch ex As Exception
            ShowErrorMessage(ex)
        End Try
    End Sub
    Private Sub dgv_PrintOption_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_PrintOption.CellClick
        ' Records the clicked row as the one to move; dropIndex is reset to 0 until a move sets
        ' it.
        fromIndex = Me.dgv_PrintOption.CurrentRow.Index
        dropIndex = 0
    End Sub
    Private Sub btn_up_MouseHover(sender As Object, e As EventArgs) Handles btn_up.MouseHover
        ToolTipupdown.SetToolTip(Me.btn_up, "Move field up")
    End Sub

    Private Sub btn_down_MouseHover(sender As Object, e As EventArgs) Handles btn_down.MouseHover
        ToolTipupdown.SetToolTip(Me.btn_down, "Move field down")
    End Sub

    Private Sub dgv_PrintOption_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_PrintOption.CellContentClick

    End Sub


    Private Sub btn_ClearEmpList_Click(sender As Object, e As EventArgs) Handles btn_ClearEmpList.Click
        ' Empties the search box text.
        txt_serarchList.Text = String.Empty
    End Sub

    Private Sub txt_serarchList_OnVaidationError(_ErrorMsg As String)

    End Sub


End Class

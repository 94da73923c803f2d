Namespace ACCESSINFO
    ''' <summary>
    ''' Column header cell with a tick box: a click on it ticks or clears the tick column of every
    ''' row of its grid.
    ''' </summary>
    Public Class datagrid
        Inherits DataGridViewColumnHeaderCell

        Public Property Checked As Boolean
        Private clicked As Boolean

        Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal dataGridViewElementState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, dataGridViewElementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
            Dim box As New Rectangle(cellBounds.X + (cellBounds.Width - 13) \ 2, cellBounds.Y + (cellBounds.Height - 13) \ 2, 13, 13)
            ControlPaint.DrawCheckBox(graphics, box, If(Checked, ButtonState.Checked, ButtonState.Normal))
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As DataGridViewCellMouseEventArgs)
            toggle()
            MyBase.OnMouseClick(e)
        End Sub

        ''' <summary>
        ''' For the grid's ColumnHeaderMouseClick: .NET passes the click to this cell, which ticks the
        ''' rows itself; Mono raises only the grid's event, so the rows are ticked here when the cell
        ''' did not toggle.
        ''' </summary>
        Public Sub headerclick()
            If Checked = clicked Then toggle()
            clicked = Checked
        End Sub

        ''' <summary>Flips the header's tick and gives every row of the column the new tick.</summary>
        Public Sub toggle()
            Checked = Not Checked
            If DataGridView IsNot Nothing Then
                DataGridView.EndEdit()
                For Each row As DataGridViewRow In DataGridView.Rows
                    If Not row.IsNewRow Then row.Cells(ColumnIndex).Value = Checked
                Next
                DataGridView.InvalidateColumn(ColumnIndex)
            End If
        End Sub
    End Class
End Namespace

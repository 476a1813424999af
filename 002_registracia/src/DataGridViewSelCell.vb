''' <summary>
''' The cell of the calendar grid. forma.CellFormatting gives a cell's selection colours its
''' background, to hide the state digit, so the selected cell draws a frame around itself.
''' </summary>
Public Class DataGridViewSelCell
    Inherits DataGridViewTextBoxCell

    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)
        If (cellState And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
            Using framePen As New Pen(Color.Black, 2)
                graphics.DrawRectangle(framePen, cellBounds.X + 1, cellBounds.Y + 1, cellBounds.Width - 3, cellBounds.Height - 3)
            End Using
        End If
    End Sub
End Class

Namespace 헢
    ''' <summary>A grid column whose cells draw their value (0-100) as a progress bar.</summary>
    Public Class DataGridViewProgressBarColumn
        Inherits DataGridViewColumn
        Public Sub New()
            MyBase.New(New DataGridViewProgressBarCell)
        End Sub
    End Class

    Public Class DataGridViewProgressBarCell
        Inherits DataGridViewTextBoxCell
        Protected Overrides Sub Paint(graphics As Graphics, clipBounds As Rectangle, cellBounds As Rectangle, rowIndex As Integer, cellState As DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As DataGridViewCellStyle, advancedBorderStyle As DataGridViewAdvancedBorderStyle, paintParts As DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, "", errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
            Dim percent As Double = 0
            If value IsNot Nothing AndAlso IsNumeric(value) Then percent = Math.Max(0, Math.Min(100, CDbl(value)))
            Dim bar As New Rectangle(cellBounds.X + 2, cellBounds.Y + 3, CInt((cellBounds.Width - 5) * percent / 100), cellBounds.Height - 7)
            graphics.FillRectangle(Brushes.LimeGreen, bar)
            graphics.DrawRectangle(Pens.Gray, cellBounds.X + 2, cellBounds.Y + 3, cellBounds.Width - 5, cellBounds.Height - 7)
            TextRenderer.DrawText(graphics, CInt(percent) & "%", cellStyle.Font, cellBounds, cellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class
End Namespace

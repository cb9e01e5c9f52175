''' <summary>
''' Numbers the grid's row headers from 1 and, on a right-click over a column header or the top-left
''' corner cell, shows the form's position in a message box.
''' </summary>
Public Class FrmMusteriEkrani    
    
    Private Sub MusteriEkraniGrid_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles MusteriEkraniGrid.CellPainting
        ' ColumnIndex -1 picks row-header cells, and RowIndex > -1 leaves out the top-left corner
        ' cell.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.MusteriEkraniGrid.Rows.Count Then
            Dim rowNumber As String = (e.RowIndex + 1).ToString()

            Dim size As SizeF = e.Graphics.MeasureString(rowNumber, Me.MusteriEkraniGrid.Font)
            ' Right-aligns the number and centres it vertically; for example, a 22-pixel cell with
            ' 14-pixel text puts it 4 pixels below the cell top.
            Dim location As New PointF(e.CellBounds.Width - size.Width, CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2)))
            ' The default header is painted before the number so the number is drawn on top, and
            ' Handled then stops the grid painting the cell again.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowNumber, Me.MusteriEkraniGrid.Font, Brushes.Black, location)


            e.Handled = True
        End If
    End Sub

    Private Sub FrmMusteriEkrani_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub MusteriEkraniGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles MusteriEkraniGrid.CellContentClick

    End Sub

    Private Sub MusteriEkraniGrid_MouseClick(sender As Object, e As MouseEventArgs) Handles MusteriEkraniGrid.MouseClick

        ' And, not AndAlso, runs both hit tests even when the button is not the right one.
        If e.Button = Windows.Forms.MouseButtons.Right And (Me.MusteriEkraniGrid.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.ColumnHeader OrElse Me.MusteriEkraniGrid.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader) Then
            Dim pnt As Drawing.Point
            pnt = Me.Location
            ' Shows the form's Location, not the click coordinates.
            MsgBox("X : " & pnt.X & "Y : " & pnt.Y)

        End If

    End Sub
End Class

' Shows the distinct Fis_No values from TBLSTSAYIM for the company code on FrmGiris, then passes
' the chosen one to another form. On load the query result fills a DataSet, which is bound to the
' grid through binw. A double-click runs Gonder, which uses TextBox6 to pick the target form,
' writes the number there and hides this list.
Imports System.Data.SqlClient

Public Class FrmSayimFisListesi
    ''' <summary>
    ''' Shared by the load handler and Gonder, whose Count checks avoid reading CurrentCell from an
    ''' empty grid.
    ''' </summary>
    Dim binw As New BindingSource
    Private Sub FrmSayimFisListesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        Dim sorgu5 As String
        sorgu5 = "SELECT DISTINCT(Fis_No) from TBLSTSAYIM where Sirket_Kodu=@Sirket_Kodu"
        Dim komut5 As New SqlCommand(sorgu5, baglanti)
        komut5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

        Dim da5 As SqlDataAdapter
        da5 = New SqlDataAdapter(komut5)
        da5.Fill(ds, "Stok1f")

        binw.DataSource = ds.Tables("Stok1f")
        DataGridView1.DataSource = binw
        DataGridView1.Refresh()

    End Sub

    ''' <summary>
    ''' TextBox6 must hold one of four exact strings; any other text does nothing.
    ''' </summary>
    Sub Gonder()
        If TextBox6.Text = "Sayım Hareket Isleme" Then
            If binw.Count > 0 Then
                FrmSayimHareketIsleme.TextBox1.Text = DataGridView1.Item("Fis_No", DataGridView1.CurrentCell.RowIndex).Value
                Me.Hide()
            End If
        End If
        If TextBox6.Text = "Stok Sayım Islemi" Then
            If binw.Count > 0 Then
                FrmSayimGirisi.TextBox8.Text = DataGridView1.Item("Fis_No", DataGridView1.CurrentCell.RowIndex).Value
                ' Fis_goster runs only after TextBox8 holds the selected number.
                FrmSayimGirisi.Fis_goster()
                Me.Hide()
            End If
        End If
        If TextBox6.Text = "Sayım Iptal Islemi" Then
            If binw.Count > 0 Then
                FrmSayimIptal.txtfisno.Text = DataGridView1.Item("Fis_No", DataGridView1.CurrentCell.RowIndex).Value
                Me.Hide()
            End If
        End If

        If TextBox6.Text = "Sayılmayanların Sıfırlanması" Then
            If binw.Count > 0 Then
                FrmSayimSifirlama.TextBox1.Text = DataGridView1.Item("Fis_No", DataGridView1.CurrentCell.RowIndex).Value
                Me.Hide()
            End If
        End If

    End Sub

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Column -1 is the row header; row -1, the column header, is skipped.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso
    e.RowIndex < DataGridView1.Rows.Count Then
            Dim rowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(rowNumber, DataGridView1.Font)
            ' Right-aligns and vertically centres the number: height 22 and text height 12 give
            ' offset 5.
            Dim loc As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2))


            ' Default painting comes first; Handled then stops it overwriting the drawn number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowNumber, DataGridView1.Font, Brushes.Black, loc)


            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Gonder()
    End Sub


End Class

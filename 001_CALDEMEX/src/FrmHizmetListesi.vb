' Shows the service rows of TBLHZMT whose F is '0' and whose Sirket_Kodu matches
' FrmGiris.txtsubekodu, and passes the chosen row's Hizmet_Kodu to the invoice form named in
' TextBox1. Yenile fills and formats the grid when the form loads. A double-click (deferred) or
' the Enter key runs Gonder. Gonder writes the code into the invoice grid's current Stok_Kodu
' cell, has that form look it up, moves focus to Miktar and closes this list. The menu items open
' FrmHizmetKarti, either empty or for the selected row.
Imports System.Data.SqlClient


Public Class FrmHizmetListesi
    Sub Yenile()
        Dim ds As New DataSet
        Dim bs As New BindingSource

        ' The company code goes in as a parameter, so its text is never spliced into the SQL
        ' string.
        Dim sql = "SELECT * FROM TBLHZMT WHERE F='0' AND Sirket_Kodu=@SirketKodu"
        Dim cmd As New SqlCommand(sql, baglanti)
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(ds, "primk")
        bs.DataSource = ds.Tables("primk")
        DataGridView1.DataSource = bs

        ' SELECT * decides the columns, so each name below must come back from TBLHZMT or
        ' Columns.Item throws.
        DataGridView1.Columns.Item("Hizmet_Adi").Width = 200
        DataGridView1.Columns.Item("Primary_Key").Visible = False
        DataGridView1.Columns.Item("F").Visible = False
        DataGridView1.Columns.Item("Sirket_Kodu").Visible = False
        DataGridView1.Columns.Item("Kdv_Orani").Visible = False

        DataGridView1.Refresh()
    End Sub

    Private Sub FrmHizmetListesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Yenile()
    End Sub
    Private Sub EkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EkleToolStripMenuItem.Click
        FrmHizmetKarti.MdiParent = Me.MdiParent
        FrmHizmetKarti.Show()
        FrmHizmetKarti.Yenile("")
    End Sub
    Sub Gonder()

        ' TextBox1 names the calling form. Any other text matches neither branch, so Gonder does
        ' nothing and this list stays open.
        If TextBox1.Text = "Verilen Hizmet Faturası" Then

            ' Any exception while copying the code or running the lookup is shown to the user, and
            ' this window stays open.
            Try
                FrmVerilenHizmetFaturasi.DataGridKalemler.Item("Stok_Kodu", FrmVerilenHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Hizmet_Kodu", DataGridView1.CurrentCell.RowIndex).Value
                FrmVerilenHizmetFaturasi.StokKoduAra()
            Catch ex As Exception
                MessageBox.Show(ex.Message)
                Exit Sub
            End Try

            FrmVerilenHizmetFaturasi.DataGridKalemler.Select()
            ' Focus goes to Miktar on the last row (RowCount - 1), which need not be the row that
            ' was just filled.
            FrmVerilenHizmetFaturasi.DataGridKalemler.CurrentCell = FrmVerilenHizmetFaturasi.DataGridKalemler.Item("Miktar", FrmVerilenHizmetFaturasi.DataGridKalemler.RowCount - 1)
            Close()
        End If

        If TextBox1.Text = "Alınan Hizmet Faturası" Then

            ' This branch has no Try, so an error here reaches the caller. Cari_Iskonto_Getir runs
            ' before StokKoduAra.
            FrmAlinanHizmetFaturasi.DataGridKalemler.Item("Stok_Kodu", FrmAlinanHizmetFaturasi.DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView1.Item("Hizmet_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanHizmetFaturasi.Cari_Iskonto_Getir()
            FrmAlinanHizmetFaturasi.StokKoduAra()

            FrmAlinanHizmetFaturasi.DataGridKalemler.Select()
            FrmAlinanHizmetFaturasi.DataGridKalemler.CurrentCell = FrmAlinanHizmetFaturasi.DataGridKalemler.Item("Miktar", FrmAlinanHizmetFaturasi.DataGridKalemler.RowCount - 1)
            Close()
        End If
    End Sub
    Private Sub InceleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InceleToolStripMenuItem.Click
        ' On an empty grid CurrentCell is Nothing, so reading RowIndex throws.
        FrmHizmetKarti.Yenile(CStr(DataGridView1.Item("Hizmet_Kodu", DataGridView1.CurrentCell.RowIndex).Value))
        FrmHizmetKarti.MdiParent = Me.MdiParent
        FrmHizmetKarti.Show()
    End Sub
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Column index -1 is the row header. Row index 0 is labelled "1", drawn right-aligned and
        ' centred vertically.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView1.Rows.Count Then
            Dim RowNumber As String = (e.RowIndex + 1).ToString
            Dim size As SizeF = e.Graphics.MeasureString(RowNumber, DataGridView1.Font)
            Dim p As PointF = New PointF(e.CellBounds.Width - size.Width, CSng(e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2))))
            ' The default header is painted first so the number sits on top of it. Handled then
            ' stops the grid from painting over it again.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(RowNumber, DataGridView1.Font, Brushes.Black, p)
            e.Handled = True
        End If
    End Sub
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        BeginInvoke(New MethodInvoker(AddressOf Gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Enter calls Gonder directly, unlike the double-click, which defers it.
            Gonder()
        End If
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class

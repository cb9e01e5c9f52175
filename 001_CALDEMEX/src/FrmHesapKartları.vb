' Lists the cash account cards for the company code typed on the login form, with each account's
' balance computed in SQL, and opens the shared account-entry form in three modes: add a parent
' account, add a sub-account, or edit. Yenile loads and formats the grid, and runs on load, on the
' refresh button and after a delete. Deletes go through KomutCalistir, which opens the shared
' connection only if it was closed. Row headers are painted with 1-based row numbers.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class FrmHesapKartları
    ''' <summary>
    ''' Hides the parent-account label and combo, so the entry form adds a top-level account.
    ''' </summary>
    Private Sub AnaHesapEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnaHesapEkleToolStripMenuItem.Click
        FrmHesapKartiEkle.Label3.Visible = False
        FrmHesapKartiEkle.CboxAnaHesap.Visible = False
        FrmHesapKartiEkle.MdiParent = Me.MdiParent
        FrmHesapKartiEkle.Show()
    End Sub

    ''' <summary>
    ''' Shows the parent-account picker so the new account can be placed under an existing parent.
    ''' </summary>
    Private Sub HesapEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HesapEkleToolStripMenuItem.Click
        FrmHesapKartiEkle.Label3.Visible = True
        FrmHesapKartiEkle.CboxAnaHesap.Visible = True
        FrmHesapKartiEkle.MdiParent = Me.MdiParent
        FrmHesapKartiEkle.Show()
    End Sub
    Private Sub FrmHesapKartları_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Yenile()
    End Sub
    ''' <summary>
    ''' Only row-header cells (column -1) of existing rows are custom painted. Row index 4 shows
    ''' "5", right-aligned against the header's edge.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView1.Rows.Count Then
            Dim headerText As String = (e.RowIndex + 1).ToString()
            Dim pos As SizeF = e.Graphics.MeasureString(headerText, DataGridView1.Font)
            ' Vertically centres the text: with a cell height of 22 and a text height of 14, the
            ' text starts 4 pixels below the cell top.
            Dim newLocation As New PointF(e.CellBounds.Width - pos.Width, e.CellBounds.Y + (CDbl(e.CellBounds.Height) / 2.0 - pos.Height / 2.0F))
            ' The default header is drawn first, and Handled stops the grid from painting over the
            ' number afterwards.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(headerText, DataGridView1.Font, Brushes.Black, newLocation)
            e.Handled = True
        End If
    End Sub
    Public Sub Yenile()
        Dim ds As New System.Data.DataSet
        Dim bs As New BindingSource
        Dim sorgu As String
        ' Tutar is total debit minus total credit over TBLKASAISL rows for this account and
        ' company with F=0. For example, 500 debit and 200 credit gives 300. ISNULL turns the NULL
        ' from an account with no rows into 0.
        sorgu = " SELECT " & vbCr &
            " HesapKodu " & vbCr &
            " ,HesapAdi " & vbCr &
            " ,(SELECT ISNULL(SUM(dbo.TBLKASAISL.Borc) - SUM(dbo.TBLKASAISL.Alacak), 0) FROM TBLKASAISL WHERE Hesap_Kodu =TBLKSHESAP.HesapKodu AND Sirket_Kodu=@SirketKodu and F=0) as Tutar " & vbCr &
            " ,AnaHesap " & vbCr &
            " ,AnaHesapKodu " & vbCr &
            " FROM TBLKSHESAP WHERE SirketKodu=@SirketKodu order by AnaHesapKodu,HesapKodu,AnaHesap "
        Dim komut As New SqlCommand(sorgu, baglanti)
        ' One parameter filters both the outer query and the balance subquery.
        komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As SqlDataAdapter
        da = New SqlDataAdapter(komut)
        da.Fill(ds, "tblhskasa")
        bs.DataSource = ds.Tables("tblhskasa")
        DataGridView1.DataSource = bs
        DataGridView1.Refresh()
        DataGridView1.Columns.Item("HesapKodu").HeaderText = "Hesap Kodu"
        DataGridView1.Columns.Item("HesapAdi").HeaderText = "Hesap Adı"
        DataGridView1.Columns.Item("HesapAdi").Width = 300
        ' These columns stay in the data source, because the bold loop and the edit handler read
        ' them while they are hidden.
        DataGridView1.Columns.Item("AnaHesap").Visible = False
        DataGridView1.Columns.Item("AnaHesapKodu").Visible = False
        DataGridView1.Columns.Item("Tutar").DefaultCellStyle.Format = "N2"
        Dim row As Integer
        For row = 0 To DataGridView1.Rows.Count - 1
            ' Parent accounts are shown in bold.
            If DataGridView1.Item("AnaHesap", row).Value = True Then
                DataGridView1.Rows(row).DefaultCellStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold)
            End If
        Next
        DataGridView1.ClearSelection()
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Yenile()
    End Sub

    Private Sub SilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SilToolStripMenuItem.Click
        Dim cevap As Integer
        cevap = MsgBox("Uyarı : " & vbCr &
                      "Bu Kaydı Silmek İstediginizden Eminmisiniz?" & vbCr & "Dizin : " & vbCr & System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Kasa\Hesap Kartları",
                       MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp,
                       "© Cyletix Yazılım")
        If cevap = MsgBoxResult.Yes Then
            ' The empty-selection check runs only after the user confirms.
            If DataGridView1.CurrentCell Is Nothing Then Exit Sub
            Dim satir As Integer = DataGridView1.CurrentCell.RowIndex
            ' The row is matched on code, name and company together, so it is removed only if all
            ' three match.
            Using komut As New SqlCommand("DELETE FROM [TBLKSHESAP] WHERE HesapKodu=@HesapKodu AND HesapAdi=@HesapAdi AND SirketKodu=@SirketKodu", baglanti)
                komut.Parameters.AddWithValue("@HesapKodu", DataGridView1.Item("HesapKodu", satir).Value)
                komut.Parameters.AddWithValue("@HesapAdi", DataGridView1.Item("HesapAdi", satir).Value)
                komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                KomutCalistir(komut)
            End Using
            Yenile()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub KomutCalistir(komut As SqlCommand)
        ' acildi records whether this method opened the connection. A connection that was already
        ' open is left open afterwards.
        Dim acildi As Boolean = komut.Connection.State = System.Data.ConnectionState.Closed
        If acildi Then komut.Connection.Open()
        Try
            komut.ExecuteNonQuery()
        Finally
            If acildi Then komut.Connection.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the entry form in edit mode, filled from the current row, with the account code
    ''' locked. For a parent account, the parent picker is hidden and its text cleared.
    ''' </summary>
    Private Sub MenuItemIncele_Click(sender As Object, e As EventArgs) Handles MenuItemIncele.Click
        FrmHesapKartiEkle.MdiParent = Me.MdiParent
        FrmHesapKartiEkle.Show()
        FrmHesapKartiEkle.duzelt = True
        FrmHesapKartiEkle.TxtHesapKodu.Text = DataGridView1.Item("HesapKodu", DataGridView1.CurrentCell.RowIndex).Value
        FrmHesapKartiEkle.TxtHesapKodu.Enabled = False
        FrmHesapKartiEkle.TxtHesapAdi.Text = DataGridView1.Item("HesapAdi", DataGridView1.CurrentCell.RowIndex).Value
        FrmHesapKartiEkle.CboxAnaHesap.SelectedValue = DataGridView1.Item("AnaHesapKodu", DataGridView1.CurrentCell.RowIndex).Value
        If DataGridView1.Item("AnaHesap", DataGridView1.CurrentCell.RowIndex).Value = True Then
            FrmHesapKartiEkle.Label3.Visible = False
            FrmHesapKartiEkle.CboxAnaHesap.Visible = False
            FrmHesapKartiEkle.CboxAnaHesap.Text = ""
        Else
            FrmHesapKartiEkle.Label3.Visible = True
            FrmHesapKartiEkle.CboxAnaHesap.Visible = True
        End If

    End Sub
End Class

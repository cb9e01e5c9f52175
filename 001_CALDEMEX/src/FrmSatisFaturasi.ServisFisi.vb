' Turns a service slip into a sales invoice draft on this form. ServisFisini_Fatura_Olustur clears
' the header fields and the item grid, then loads the slip's item lines from TBL_SDSERVIS into
' DataGridView10. It copies those lines row by row into DataGridKalemler and recomputes totals. It
' then loads the slip header from TBLSRV, takes the customer from that header's first row, fetches
' the tax ID from TBLCARI and runs the customer checks. The other handlers show or hide the
' barcode entry panel, insert a blank item row and commit combo box edits at once.
Imports System.Data.SqlClient
Imports FastReport
Imports InposExt.Net
Imports Ionic.Zip
Imports RestSharp
Imports System.Xml.Serialization
Imports System.Web.Services.Protocols
Imports System.IO.Ports
Imports System.Management


Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every query here is scoped to the given slip number and the branch code in
    ''' FrmGiris.txtsubekodu, and only rows whose F column is '0' are taken.
    ''' </summary>
    Public Sub ServisFisini_Fatura_Olustur(ByVal servisno As String)
        Me.servis_no = servisno
        Me.DataGridKalemler.Rows.Clear()
        Me.txtcarikod.Text = ""
        Me.txtcariadi.Text = ""
        Me.TextBox8.Text = ""
        Me.TxtSiparisNo.Text = ""
        DtFaturaTarihi.Value = Now
        ' The time text comes from the same Now value as the date picker, so both agree, e.g.
        ' 14:05:09.
        TxtDuzSaati.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")

        Dim TABLODATASET As New DataSet
        Dim VERITABLOSU As New BindingSource
        Dim selstr As String = "SELECT     * FROM         dbo.TBL_SDSERVIS WHERE     (Fis_No = @Fis_No) AND (Sirket_Kodu = @Sirket_Kodu)  AND (F='0') "

        Dim TABLOKOMUTU1 As New SqlCommand(selstr, baglanti)
        TABLOKOMUTU1.Parameters.AddWithValue("@Fis_No", servisno)
        TABLOKOMUTU1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim VERITABLOADAPTORU1 As New SqlDataAdapter(TABLOKOMUTU1)
        VERITABLOADAPTORU1.Fill(TABLODATASET, "tblsdteklif")
        VERITABLOSU.DataSource = TABLODATASET.Tables("tblsdteklif")
        ' Item values are read back by cell from DataGridView10, not from the DataTable, so the
        ' copy below relies on that grid's columns carrying the table's column names.
        DataGridView10.DataSource = VERITABLOSU
        DataGridView10.Refresh()
        Dim sayac As Integer
        Dim sayac1 As Integer = 1

        If VERITABLOSU.Count > 0 Then
            DtFaturaTarihi.Value = Now
            For sayac = 0 To VERITABLOSU.Count - 1
                ' The grid was cleared above, so inserting one row at index sayac appends the slip
                ' lines in query order.
                Me.DataGridKalemler.Rows.Insert(sayac, 1)
                Me.DataGridKalemler.Item("Tur", sayac).Value = DataGridView10.Item("Tur", sayac).Value
                Me.DataGridKalemler.Item("Barkod_Kodu", sayac).Value = DataGridView10.Item("Barkod_Kodu", sayac).Value
                Me.DataGridKalemler.Item("Stok_Kodu", sayac).Value = DataGridView10.Item("Stok_Kodu", sayac).Value
                Me.DataGridKalemler.Item("Stok_Adi", sayac).Value = DataGridView10.Item("Stok_Adi", sayac).Value
                Me.DataGridKalemler.Item("Miktar", sayac).Value = DataGridView10.Item("Miktar", sayac).Value
                Me.DataGridKalemler.Item("Birim", sayac).Value = DataGridView10.Item("Birim", sayac).Value
                ' Birim_Fiyat2 gets a Double conversion while Birim_Fiyat below is copied
                ' unchanged; CDbl throws if the price is DBNull.
                Me.DataGridKalemler.Item("Birim_Fiyat2", sayac).Value = CDbl(DataGridView10.Item("Birim_Fiyat", sayac).Value)
                ' Every copied line gets the second entry of the Kdv_D_H column's item list,
                ' whatever the slip held.
                Me.DataGridKalemler.Item("Kdv_D_H", sayac).Value = Me.Kdv_D_H.Items(1).ToString
                Me.DataGridKalemler.Item("Birim_Fiyat", sayac).Value = DataGridView10.Item("Birim_Fiyat", sayac).Value

                Me.DataGridKalemler.Item("Dovizli_Birim_Fiyat", sayac).Value = DataGridView10.Item("Dovizli_Birim_Fiyat", sayac).Value
                Me.DataGridKalemler.Item("Doviz_Turu", sayac).Value = DataGridView10.Item("Doviz_Turu", sayac).Value
                ' OrElse stops at IsDBNull, so a DBNull never reaches the string comparisons; a
                ' null or empty discount becomes 0.
                If IsDBNull(DataGridView10.Item("Indirim", sayac).Value) OrElse DataGridView10.Item("Indirim", sayac).Value = "" OrElse DataGridView10.Item("Indirim", sayac).Value = Nothing Then
                    Me.DataGridKalemler.Item("Indirim", sayac).Value = 0
                Else
                    Me.DataGridKalemler.Item("Indirim", sayac).Value = DataGridView10.Item("Indirim", sayac).Value
                End If
                Me.DataGridKalemler.Item("Kdv", sayac).Value = DataGridView10.Item("Kdv", sayac).Value
                Me.DataGridKalemler.Item("Vergi_Kodu", sayac).Value = DataGridView10.Item("Vergi_Kodu", sayac).Value
                ' Same rule as the discount: a missing tax rate is stored as 0.
                If IsDBNull(DataGridView10.Item("Vergi_Orani", sayac).Value) OrElse DataGridView10.Item("Vergi_Orani", sayac).Value = "" OrElse DataGridView10.Item("Vergi_Orani", sayac).Value = Nothing Then
                    Me.DataGridKalemler.Item("Vergi_Orani", sayac).Value = 0
                Else
                    Me.DataGridKalemler.Item("Vergi_Orani", sayac).Value = DataGridView10.Item("Vergi_Orani", sayac).Value
                End If
                Me.DataGridKalemler.Item("Tutar", sayac).Value = DataGridView10.Item("Tutar", sayac).Value
                Me.DataGridKalemler.Item("Doviz_Tutari", sayac).Value = DataGridView10.Item("Doviz_Tutari", sayac).Value
                Me.DataGridKalemler.Item("Kdv_Tutari", sayac).Value = DataGridView10.Item("Kdv_Tutari", sayac).Value
                Me.DataGridKalemler.Item("Vergi_Tutari", sayac).Value = DataGridView10.Item("Vergi_Tutari", sayac).Value
                Me.DataGridKalemler.Item("Ozel_Hareket_No", sayac).Value = DataGridView10.Item("Ozel_Hareket_No", sayac).Value
                Me.DataGridKalemler.Item("Teslimat_No", sayac).Value = DataGridView10.Item("Teslimat_No", sayac).Value
                Me.DataGridKalemler.Item("Cikis_Izleme_No", sayac).Value = DataGridView10.Item("Cikis_Izleme_No", sayac).Value
                Me.DataGridKalemler.Item("Siparis_Fis_No", sayac).Value = DataGridView10.Item("Siparis_Fis_No", sayac).Value
                Me.DataGridKalemler.Item("Siparis_Tarihi", sayac).Value = DataGridView10.Item("Siparis_Tarihi", sayac).Value
                Me.DataGridKalemler.Item("Odeme_Sekli", sayac).Value = DataGridView10.Item("Odeme_Sekli", sayac).Value
                ' The source columns are named Puan_Miktar and Puan_Deger, unlike the target
                ' columns.
                Me.DataGridKalemler.Item("Puan", sayac).Value = DataGridView10.Item("Puan_Miktar", sayac).Value
                Me.DataGridKalemler.Item("Puan_Degeri", sayac).Value = DataGridView10.Item("Puan_Deger", sayac).Value
                sayac1 = sayac1 + 1
            Next
        Else

            ' With no item lines the loop is skipped and Label30 shows 0.
            Me.Label30.Text = "0"
        End If
        ' Runs only after all item rows are in place, so it sees the copied amounts.
        Satirtoplamlarial()

        Dim TABLODATASET23 As New DataSet
        Dim VERITABLOSU23 As New BindingSource
        Dim selstr23 As String = "SELECT * FROM TBLSRV WHERE Fis_No=@Fis_No AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim TABLOKOMUTU23 As New SqlCommand(selstr23, baglanti)
        TABLOKOMUTU23.Parameters.AddWithValue("@Fis_No", servisno)
        TABLOKOMUTU23.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim VERITABLOADAPTORU23 As New SqlDataAdapter(TABLOKOMUTU23)
        VERITABLOADAPTORU23.Fill(TABLODATASET23, "primirs")
        VERITABLOSU23.DataSource = TABLODATASET23.Tables("primirs")
        Me.DataGridResmiBilgiler.DataSource = VERITABLOSU23

        Me.DataGridResmiBilgiler.Refresh()

        ' The key and branch columns are hidden; the branch is already fixed by the query.
        Me.DataGridResmiBilgiler.Columns("Primary_Key").Visible = False
        Me.DataGridResmiBilgiler.Columns("Sirket_Kodu").Visible = False


        ' Expects at least one TBLSRV row for the slip, since row 0 is read directly.
        Me.txtcarikod.Text = Me.DataGridResmiBilgiler("Cari_Kodu", 0).Value
        Me.txtcariadi.Text = Me.DataGridResmiBilgiler("Cari_Adi", 0).Value
        Dim vno As String = ""
        Dim TABLOCARI As New DataTable
        ' The lookup uses the customer code just taken from the header, so it must come after the
        ' two lines above.
        Dim TABLOKOMUTUCARI As New SqlCommand("SELECT Vergi_Kimlik_No FROM TBLCARI WHERE Cari_Kod=@Cari_Kod ", baglanti)
        TABLOKOMUTUCARI.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
        Dim VERITABLOADAPTORUCARI As New SqlDataAdapter(TABLOKOMUTUCARI)
        VERITABLOADAPTORUCARI.Fill(TABLOCARI)
        ' If there is no customer row or the tax ID is null, vno stays empty and the field is
        ' cleared.
        If TABLOCARI.Rows.Count > 0 AndAlso Not IsDBNull(TABLOCARI.Rows(0)("Vergi_Kimlik_No")) Then
            vno = TABLOCARI.Rows(0)("Vergi_Kimlik_No").ToString
        End If
        TxtVdNo.Text = vno

        ' Both checks run last, after the customer code, name and tax ID fields are filled.
        Cari_Efatura_Kontrol()
        Cari_Kontrol_Yap()

        txtfaturano.Focus()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub

    Private Sub BarkodGirisiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BarkodGirisiToolStripMenuItem.Click
        Panel3.Visible = True
        ' Centres the panel on the form, e.g. form width 1000 and panel width 400 give x = 300.
        Panel3.Location = New Point(CInt((Me.Width - Panel3.Width) / 2), CInt((Me.Height - Panel3.Height) / 2))
        TextBox62.SelectionStart = 0
        ' Selecting from the start lets a new scan overwrite the previous barcode text.
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub

    Private Sub SatırEkleToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one blank row above the current row; a current cell must exist.
        Me.DataGridKalemler.Rows.Insert(Me.DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    Private Sub DataGridkalemler_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        ' Ending the edit as soon as a combo box cell changes commits the chosen value immediately
        ' instead of when the user leaves the cell.
        If DataGridKalemler.IsCurrentCellDirty AndAlso TypeOf (DataGridKalemler.CurrentCell) Is DataGridViewComboBoxCell Then
            DataGridKalemler.EndEdit()
        End If
    End Sub

End Class

' Fills the line grid of the returned-goods dispatch form from three sources: stored document
' lines keyed by TxtIslemNo, a quote, or a service slip. Each loader reads rows into
' DataGridView10 and copies chosen columns into DataGridKalemler, zeroing every price, tax and
' amount. It then calls Satirtoplamlarial and loads the matching header rows into DataGridView6.
' The loaders share baglanti, DataGridView10, DataGridView6 and Label30. Other handlers open the
' Panel3 and Panel4 popups, fill warehouse and plate choices, and copy a TBLCARI record into the
' e-dispatch customer fields. ExecuteScalar and ExecuteReader need baglanti already open.
Imports System.Windows.Input
Imports FastReport
Imports FastReport.Data
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports Ionic.Zip
Imports System
Imports Tulpep.NotificationWindow
Imports System.Web.Script.Serialization
Imports InposExt
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Data.Common
Imports FastReport.Utils


Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The irsaliyeno argument only goes into txtirsaliyeno. Both queries filter by TxtIslemNo.Text
    ''' and the branch code in FrmGiris.txtsubekodu, so TxtIslemNo must hold the wanted number
    ''' before this is called.
    ''' </summary>
    Sub Irsaliye_Olustur(irsaliyeno As String)
        txtirsaliyeno.Text = irsaliyeno
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""

        ' Both the date picker and the HH:mm:ss text take the current moment. A call at 14:05:09
        ' puts 14:05:09 in TextBox2.
        Dim dvtarih As New DateTime
        dvtarih = Now
        DtDTarih.Value = dvtarih
        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")

        'SQL cümlesi
        Dim dset121 As New DataSet
        Dim bsource121 As New BindingSource

        ' GROUP BY merges rows that match on every selected column except Miktar, which is summed.
        ' Two rows for the same stock, unit, warehouse and Kdv with Miktar 3 and 2 become one line
        ' of 5. If they differ in any grouped column, such as Depo_Kodu, they stay separate. Only
        ' rows with F='0' take part.
        Dim strsql44 As String = "SELECT     Irsaliye_No, Barkod_Kodu, Stok_Kodu, Stok_Adi, SUM(Miktar) AS Miktar, Birim, Depo_Kodu, Depo_Adi, Sirket_Kodu, Tur, Kdv FROM         dbo.TBL_SDFATURA WHERE     (IslemNo = @IslemNo) AND (Sirket_Kodu = @SirketKodu)  AND (F='0') GROUP BY Irsaliye_No, Barkod_Kodu, Stok_Kodu, Stok_Adi, Birim, Depo_Kodu, Depo_Adi, Sirket_Kodu, Tur, Kdv"

        Dim komut44 As New SqlClient.SqlCommand(strsql44, baglanti)
        komut44.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        komut44.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptor44 As New SqlClient.SqlDataAdapter(komut44)
        ' The result is shown in DataGridView10 through a BindingSource, and the loop below reads
        ' cells back from that grid by row index y. Grid row y must therefore match result row y.
        Adaptor44.Fill(dset121, "primk2222")
        bsource121.DataSource = dset121.Tables("primk2222")
        DataGridView10.DataSource = bsource121
        DataGridView10.Refresh()
        Dim y As Integer
        ' With no rows, Label30 becomes "0". Cari_Eirsaliye_Kontrol acts only when Label30 is "1",
        ' so it will do nothing until Label30 changes again.
        If bsource121.Count > 0 Then
            DtDTarih.Text = Now
            DtFSTarih.Text = Now

            Dim stokad As String
            Dim sayac As Integer
            sayac = 1
            For y = 0 To bsource121.Count - 1

                ' The grid was cleared at the start, so inserting one row at index y appends the
                ' rows in result order. Index y then addresses the new row in both grids.
                DataGridKalemler.Rows.Insert(y, 1)

                ' Only Tur, barcode, stock code and name, quantity, unit, Kdv and warehouse come
                ' from the source. Prices, discount, tax, amounts and points start at 0, text
                ' fields start empty, and Siparis_Tarihi gets the current time.
                DataGridKalemler.Item("Tur", y).Value = DataGridView10.Item("Tur", y).Value
                DataGridKalemler.Item("Barkod_Kodu", y).Value = DataGridView10.Item("Barkod_Kodu", y).Value
                DataGridKalemler.Item("Stok_Kodu", y).Value = DataGridView10.Item("Stok_Kodu", y).Value
                DataGridKalemler.Item("Stok_Adi", y).Value = DataGridView10.Item("Stok_Adi", y).Value
                DataGridKalemler.Item("Miktar", y).Value = DataGridView10.Item("Miktar", y).Value
                DataGridKalemler.Item("Birim", y).Value = DataGridView10.Item("Birim", y).Value
                DataGridKalemler.Item("Birim_Fiyat", y).Value = 0
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", y).Value = 0
                DataGridKalemler.Item("Doviz_Turu", y).Value = ""
                DataGridKalemler.Item("Indirim", y).Value = 0
                DataGridKalemler.Item("Kdv", y).Value = DataGridView10.Item("Kdv", y).Value
                DataGridKalemler.Item("Vergi_Kodu", y).Value = ""
                DataGridKalemler.Item("Vergi_Orani", y).Value = 0
                DataGridKalemler.Item("Tutar", y).Value = 0
                DataGridKalemler.Item("Doviz_Tutari", y).Value = 0
                DataGridKalemler.Item("Kdv_Tutari", y).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", y).Value = 0
                DataGridKalemler.Item("Ozel_Hareket_Kodu", y).Value = ""
                DataGridKalemler.Item("Teslimat_No", y).Value = ""
                DataGridKalemler.Item("Cikis_Izleme_No", y).Value = ""
                DataGridKalemler.Item("Siparis_Fis_No", y).Value = ""
                DataGridKalemler.Item("Siparis_Tarihi", y).Value = Now
                DataGridKalemler.Item("Odeme_Sekli", y).Value = ""
                DataGridKalemler.Item("Depo_Kodu", y).Value = DataGridView10.Item("Depo_Kodu", y).Value
                DataGridKalemler.Item("Depo_Adi", y).Value = DataGridView10.Item("Depo_Adi", y).Value
                DataGridKalemler.Item("Puan", y).Value = 0
                DataGridKalemler.Item("Puan_Degeri", y).Value = 0

                sayac = sayac + 1
            Next
        Else
            Label30.Text = "0"
        End If
        ' Runs after the grid is rebuilt, and also when no lines were found, so anything it
        ' derives from DataGridKalemler sees the new contents.
        Satirtoplamlarial()

        Dim dset13 As New DataSet
        Dim bsource13 As New BindingSource
        ' SELECT * must return columns named Primary_Key and Sirket_Kodu, because the two lines
        ' after the load hide them by name.
        Dim strsql13 As String = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@SirketKodu AND F='0'"
        Dim komut13 As New SqlClient.SqlCommand(strsql13, baglanti)
        komut13.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        komut13.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptor13 As New SqlClient.SqlDataAdapter(komut13)
        Adaptor13.Fill(dset13, "primirs")
        bsource13.DataSource = dset13.Tables("primirs")
        DataGridView6.DataSource = bsource13
        DataGridView6.Refresh()
        DataGridView6.Columns("Primary_Key").Visible = False
        DataGridView6.Columns("Sirket_Kodu").Visible = False
    End Sub
    ''' <summary>
    ''' Follows the same steps as Irsaliye_Olustur but reads TBL_SDTEKLIF by Teklif_No and keeps the
    ''' number in teklif_no. There is no GROUP BY, so a stock that appears twice in the quote gives
    ''' two grid lines.
    ''' </summary>
    Sub Teklifi_Irsaliye_Olustur(teklifno As String)
        teklif_no = teklifno
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""

        Dim dvtarih As New DateTime
        dvtarih = Now
        DtDTarih.Value = dvtarih
        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")

        'SQL cümlesi
        Dim dset121 As New DataSet
        Dim bsource121 As New BindingSource

        ' The quote number comes from the argument, not from TxtIslemNo. txtirsaliyeno is left
        ' unchanged on this path.
        Dim strsql44 As String = "SELECT     Teklif_No, Barkod_Kodu, Stok_Kodu, Stok_Adi, Miktar, Birim,Birim_Fiyat , Depo_Kodu, Depo_Adi, Sirket_Kodu, Tur, Kdv FROM         dbo.TBL_SDTEKLIF WHERE     (Teklif_No = @TeklifNo) AND (Sirket_Kodu = @SirketKodu)  AND (F='0') "
        Dim komut44 As New SqlClient.SqlCommand(strsql44, baglanti)
        komut44.Parameters.AddWithValue("@TeklifNo", teklifno)
        komut44.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptor44 As New SqlClient.SqlDataAdapter(komut44)
        Adaptor44.Fill(dset121, "tblsdteklif")
        bsource121.DataSource = dset121.Tables("tblsdteklif")
        DataGridView10.DataSource = bsource121
        DataGridView10.Refresh()
        Dim y As Integer
        If bsource121.Count > 0 Then
            DtDTarih.Text = Now
            DtFSTarih.Text = Now

            Dim stokad As String
            Dim sayac As Integer
            sayac = 1
            For y = 0 To bsource121.Count - 1

                DataGridKalemler.Rows.Insert(y, 1)

                DataGridKalemler.Item("Tur", y).Value = DataGridView10.Item("Tur", y).Value
                DataGridKalemler.Item("Barkod_Kodu", y).Value = DataGridView10.Item("Barkod_Kodu", y).Value
                DataGridKalemler.Item("Stok_Kodu", y).Value = DataGridView10.Item("Stok_Kodu", y).Value
                DataGridKalemler.Item("Stok_Adi", y).Value = DataGridView10.Item("Stok_Adi", y).Value
                DataGridKalemler.Item("Miktar", y).Value = DataGridView10.Item("Miktar", y).Value
                DataGridKalemler.Item("Birim", y).Value = DataGridView10.Item("Birim", y).Value
                DataGridKalemler.Item("Birim_Fiyat", y).Value = 0
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", y).Value = 0
                DataGridKalemler.Item("Doviz_Turu", y).Value = ""
                DataGridKalemler.Item("Indirim", y).Value = 0
                DataGridKalemler.Item("Kdv", y).Value = DataGridView10.Item("Kdv", y).Value
                DataGridKalemler.Item("Vergi_Kodu", y).Value = ""
                DataGridKalemler.Item("Vergi_Orani", y).Value = 0
                DataGridKalemler.Item("Tutar", y).Value = 0
                DataGridKalemler.Item("Doviz_Tutari", y).Value = 0
                DataGridKalemler.Item("Kdv_Tutari", y).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", y).Value = 0
                DataGridKalemler.Item("Ozel_Hareket_Kodu", y).Value = ""
                DataGridKalemler.Item("Teslimat_No", y).Value = ""
                DataGridKalemler.Item("Cikis_Izleme_No", y).Value = ""
                DataGridKalemler.Item("Siparis_Fis_No", y).Value = ""
                DataGridKalemler.Item("Siparis_Tarihi", y).Value = Now
                DataGridKalemler.Item("Odeme_Sekli", y).Value = ""
                DataGridKalemler.Item("Depo_Kodu", y).Value = DataGridView10.Item("Depo_Kodu", y).Value
                DataGridKalemler.Item("Depo_Adi", y).Value = DataGridView10.Item("Depo_Adi", y).Value
                DataGridKalemler.Item("Puan", y).Value = 0
                DataGridKalemler.Item("Puan_Degeri", y).Value = 0

                sayac = sayac + 1
            Next
        Else
            Label30.Text = "0"
        End If
        Satirtoplamlarial()

        Dim dset13 As New DataSet
        Dim bsource13 As New BindingSource
        Dim strsql13 As String = "SELECT * FROM TBL_SGTEKLIF WHERE Teklif_No=@TeklifNo AND Sirket_Kodu=@SirketKodu AND F='0'"
        Dim komut13 As New SqlClient.SqlCommand(strsql13, baglanti)
        komut13.Parameters.AddWithValue("@TeklifNo", teklifno)
        komut13.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptor13 As New SqlClient.SqlDataAdapter(komut13)
        Adaptor13.Fill(dset13, "primirs")
        bsource13.DataSource = dset13.Tables("primirs")
        DataGridView6.DataSource = bsource13
        DataGridView6.Refresh()
        DataGridView6.Columns("Primary_Key").Visible = False
        DataGridView6.Columns("Sirket_Kodu").Visible = False

        ' Row 0 of DataGridView6 is read directly, so the header query must have returned at least
        ' one row. The customer code and name are set before Cari_Kontrol_Yap runs, so that call
        ' sees them.
        txtcarikod.Text = DataGridView6.Item("Cari_Kodu", 0).Value
        txtcariadi.Text = DataGridView6.Item("Cari_Adi", 0).Value
        Cari_Kontrol_Yap()

        ' Focus moves to the dispatch number box because this path does not fill it.
        txtirsaliyeno.Focus()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub
    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub
    ''' <summary>
    ''' Follows the same steps as the quote loader but reads lines from TBL_SDSERVIS and the header
    ''' from TBLSRV by Fis_No. The slip number is kept in servis_no.
    ''' </summary>
    Sub ServisFisini_Irsaliye_Olustur(servisno As String)
        servis_no = servisno
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""

        Dim dvtarih As New DateTime
        dvtarih = Now
        DtDTarih.Value = dvtarih
        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")

        'SQL cümlesi
        Dim dset121 As New DataSet
        Dim bsource121 As New BindingSource

        Dim strsql44 As String = "SELECT     Fis_No, Barkod_Kodu, Stok_Kodu, Stok_Adi, Miktar, Birim,Birim_Fiyat , Depo_Kodu, Depo_Adi, Sirket_Kodu, Tur, Kdv FROM         dbo.TBL_SDSERVIS WHERE     (Fis_No = @FisNo) AND (Sirket_Kodu = @SirketKodu)  AND (F='0') "
        Dim komut44 As New SqlClient.SqlCommand(strsql44, baglanti)
        komut44.Parameters.AddWithValue("@FisNo", servisno)
        komut44.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptor44 As New SqlClient.SqlDataAdapter(komut44)
        Adaptor44.Fill(dset121, "tblsdteklif")
        bsource121.DataSource = dset121.Tables("tblsdteklif")
        DataGridView10.DataSource = bsource121
        DataGridView10.Refresh()
        Dim y As Integer
        If bsource121.Count > 0 Then
            DtDTarih.Text = Now
            DtFSTarih.Text = Now

            Dim stokad As String
            Dim sayac As Integer
            sayac = 1
            For y = 0 To bsource121.Count - 1

                DataGridKalemler.Rows.Insert(y, 1)

                DataGridKalemler.Item("Tur", y).Value = DataGridView10.Item("Tur", y).Value
                DataGridKalemler.Item("Barkod_Kodu", y).Value = DataGridView10.Item("Barkod_Kodu", y).Value
                DataGridKalemler.Item("Stok_Kodu", y).Value = DataGridView10.Item("Stok_Kodu", y).Value
                DataGridKalemler.Item("Stok_Adi", y).Value = DataGridView10.Item("Stok_Adi", y).Value
                DataGridKalemler.Item("Miktar", y).Value = DataGridView10.Item("Miktar", y).Value
                DataGridKalemler.Item("Birim", y).Value = DataGridView10.Item("Birim", y).Value
                DataGridKalemler.Item("Birim_Fiyat", y).Value = 0
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", y).Value = 0
                DataGridKalemler.Item("Doviz_Turu", y).Value = ""
                DataGridKalemler.Item("Indirim", y).Value = 0
                DataGridKalemler.Item("Kdv", y).Value = DataGridView10.Item("Kdv", y).Value
                DataGridKalemler.Item("Vergi_Kodu", y).Value = ""
                DataGridKalemler.Item("Vergi_Orani", y).Value = 0
                DataGridKalemler.Item("Tutar", y).Value = 0
                DataGridKalemler.Item("Doviz_Tutari", y).Value = 0
                DataGridKalemler.Item("Kdv_Tutari", y).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", y).Value = 0
                DataGridKalemler.Item("Ozel_Hareket_Kodu", y).Value = ""
                DataGridKalemler.Item("Teslimat_No", y).Value = ""
                DataGridKalemler.Item("Cikis_Izleme_No", y).Value = ""
                DataGridKalemler.Item("Siparis_Fis_No", y).Value = ""
                DataGridKalemler.Item("Siparis_Tarihi", y).Value = Now
                DataGridKalemler.Item("Odeme_Sekli", y).Value = ""
                DataGridKalemler.Item("Depo_Kodu", y).Value = DataGridView10.Item("Depo_Kodu", y).Value
                DataGridKalemler.Item("Depo_Adi", y).Value = DataGridView10.Item("Depo_Adi", y).Value
                DataGridKalemler.Item("Puan", y).Value = 0
                DataGridKalemler.Item("Puan_Degeri", y).Value = 0

                sayac = sayac + 1
            Next
        Else
            Label30.Text = "0"
        End If
        Satirtoplamlarial()

        Dim dset13 As New DataSet
        Dim bsource13 As New BindingSource
        Dim strsql13 As String = "SELECT * FROM TBLSRV WHERE Fis_No=@FisNo AND Sirket_Kodu=@SirketKodu AND F='0'"
        Dim komut13 As New SqlClient.SqlCommand(strsql13, baglanti)
        komut13.Parameters.AddWithValue("@FisNo", servisno)
        komut13.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptor13 As New SqlClient.SqlDataAdapter(komut13)
        Adaptor13.Fill(dset13, "primirs")
        bsource13.DataSource = dset13.Tables("primirs")
        DataGridView6.DataSource = bsource13
        DataGridView6.Refresh()
        DataGridView6.Columns("Primary_Key").Visible = False
        DataGridView6.Columns("Sirket_Kodu").Visible = False

        ' As in the quote path, the first header row supplies the customer, so at least one TBLSRV
        ' row must match.
        txtcarikod.Text = DataGridView6.Item("Cari_Kodu", 0).Value
        txtcariadi.Text = DataGridView6.Item("Cari_Adi", 0).Value
        Cari_Kontrol_Yap()

        txtirsaliyeno.Focus()
    End Sub

    ''' <summary>
    ''' Opens the barcode entry popup. It first counts the branch's warehouses so it can fill in the
    ''' warehouse automatically when there is only one.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim sayi1 As Integer
        ' COUNT(Depo_Kodu) counts only non-null codes. The null and DBNull guard leaves sayi1 at 0
        ' if no value comes back.
        Using komutSay As New SqlClient.SqlCommand("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu=@SirketKodu", baglanti)
            komutSay.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim sonuc As Object = komutSay.ExecuteScalar()
            If sonuc IsNot Nothing AndAlso Not IsDBNull(sonuc) Then
                sayi1 = Convert.ToInt32(sonuc)
            Else
                sayi1 = 0
            End If
        End Using

        ' The warehouse is filled in only when exactly one exists. With 0 or 2 or more, TextBox26
        ' and TextBox64 keep whatever they held before.
        If sayi1 = 1 Then

            Using komutDepo As New SqlClient.SqlCommand("SELECT Depo_Kodu, Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu=@SirketKodu", baglanti)
                komutDepo.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                Using rdrDepo As SqlClient.SqlDataReader = komutDepo.ExecuteReader
                    ' Only the first row is read, which with a count of 1 is the single warehouse.
                    If rdrDepo.Read Then
                        TextBox26.Text = rdrDepo.Item("Depo_Kodu").ToString
                        TextBox64.Text = rdrDepo.Item("Depo_Adi").ToString
                    Else
                        TextBox26.Text = ""
                        TextBox64.Text = ""
                    End If
                End Using
            End Using
        End If

        Panel3.Visible = True
        ' Centres the panel on the form. With a form width of 1000 and a panel width of 400, X =
        ' (1000 - 400) / 2 = 300. The division gives a Double that is converted to Integer for the
        ' Point.
        Panel3.Location = New Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        ' Selecting from position 0 marks the existing text, so the next scan or typed barcode
        ' replaces it instead of adding to it. TextBox limits the length to the text actually
        ' present.
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Panel3.Visible = False
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' Label1 is set before Show, so the warehouse list already has the text when it opens. It
        ' shares this form's MDI parent.
        FrmDepoListesi.Label1.Text = "Verilen Iade Irsaliyesi"
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
    End Sub

    Private Sub TextBox62_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter hands the whole text to barkodkoduara. Other keys just edit the box.
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    ''' <summary>
    ''' Combo box cells normally commit only when the cell loses focus. Calling EndEdit on the dirty
    ''' event commits the choice at once, so value-change handling sees the new selection
    ''' immediately.
    ''' </summary>
    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        If DataGridKalemler.IsCurrentCellDirty Then
            If TypeOf DataGridKalemler.CurrentCell Is DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resets every e-dispatch customer field. Cari_Eirsaliye_Kontrol calls it first so that a
    ''' value from an earlier customer cannot remain when the new record lacks that value.
    ''' </summary>
    Sub CariBilgiFormuTemizle()
        TextBox32.Clear()
        CheckSahisSirketi.Checked = False
        TxtVdNo.Clear()
        TxtAd.Clear()
        TxtSoyad.Clear()
        TxtIl.Clear()
        TxtIlce.Clear()
        TxtUlke.Clear()
        TxtPostaKodu.Clear()
        TxtTelefon.Clear()
        TxtUnvan.Clear()
        TxtAdres.Clear()
        TxtFax.Clear()
        TxtEPosta.Clear()
        TxtWebsite.Clear()
        TxtVergiDairesi.Clear()
        CBoxSenaryo.Text = ""
    End Sub
    ''' <summary>
    ''' Runs only when Label30 is "1". It loads the customer matching txtcarikod and the branch into
    ''' DataGridView5, then copies row 0 into the form. A missing or invalid field shows a message
    ''' and stays blank from the reset, but the remaining fields are still copied.
    ''' </summary>
    Sub Cari_Eirsaliye_Kontrol()
        If Label30.Text = "1" Then
            CariBilgiFormuTemizle()
            Dim dset32 As New DataSet
            Dim bsource32 As New BindingSource
            Dim strsql32 As String = "SELECT * From TBLCARI WHERE Cari_Kod=@CariKod AND Sirket_Kodu=@SirketKodu"
            Dim komut32 As New SqlClient.SqlCommand(strsql32, baglanti)
            komut32.Parameters.AddWithValue("@CariKod", txtcarikod.Text)
            komut32.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim Adaptor42 As New SqlClient.SqlDataAdapter(komut32)
            Adaptor42.Fill(dset32, "efatcari")
            bsource32.DataSource = dset32.Tables("efatcari")
            DataGridView5.DataSource = bsource32
            DataGridView5.Refresh()
            If DataGridView5.Rows.Count > 0 Then
                TextBox32.Text = DataGridView5.Item("Cari_Tipi", 0).Value
                ' Sahis_Sirketi picks which identity number goes into TxtVdNo. If true,
                ' TC_Kimlik_No must have 11 characters. Otherwise Vergi_Kimlik_No must have 10. A
                ' 10-character value on a record flagged true therefore shows the message and
                ' leaves TxtVdNo empty.
                CheckSahisSirketi.Checked = DataGridView5.Item("Sahis_Sirketi", 0).Value

                If DataGridView5.Item("Sahis_Sirketi", 0).Value = "True" Then
                    If DataGridView5.Item("TC_Kimlik_No", 0).Value.ToString.Length = 11 Then

                        TxtVdNo.Text = DataGridView5.Item("TC_Kimlik_No", 0).Value
                    Else
                        MsgBox("Tc Kimlik No Hatalı/Eksik", , "Cyletix Yazılım")
                    End If

                    ' The message appears only when both Ad and Soyad are empty. If either has
                    ' text, both are copied, so one of them may still be blank.
                    If DataGridView5.Item("Ad", 0).Value.ToString.Length <= 0 And DataGridView5.Item("Soyad", 0).Value.ToString.Length <= 0 Then

                        MsgBox("Ad ve Soyad Hatalı/Eksik", , "Cyletix Yazılım")
                    Else
                        TxtAd.Text = DataGridView5.Item("Ad", 0).Value
                        TxtSoyad.Text = DataGridView5.Item("Soyad", 0).Value
                    End If
                Else

                    If DataGridView5.Item("Vergi_Kimlik_No", 0).Value.ToString.Length = 10 Then
                        TxtVdNo.Text = DataGridView5.Item("Vergi_Kimlik_No", 0).Value

                    Else
                        MsgBox("Vergi Kimlik No Hatalı/Eksik", , "Cyletix Yazılım")
                    End If
                End If

                If DataGridView5.Item("Il", 0).Value.ToString.Length > 0 Then

                    TxtIl.Text = DataGridView5.Item("Il", 0).Value
                Else
                    MsgBox("Il Bilgisi Hatalı/Eksik", , "Cyletix Yazılım")
                End If

                If DataGridView5.Item("Ilce", 0).Value.ToString.Length > 0 Then
                    TxtIlce.Text = DataGridView5.Item("Ilce", 0).Value

                Else
                    MsgBox("Ilce Bilgisi Hatalı/Eksik", , "Cyletix Yazılım")
                End If


                If DataGridView5.Item("Ulke", 0).Value.ToString.Length > 0 Then

                    TxtUlke.Text = DataGridView5.Item("Ulke", 0).Value
                Else
                    MsgBox("Ulke Bilgisi Hatalı/Eksik", , "Cyletix Yazılım")
                End If

                ' Posta_Kodu, Fax, E_Posta and Web_Sayfa are copied with ToString and no check, so
                ' DBNull becomes an empty string and raises no message.
                TxtPostaKodu.Text = DataGridView5.Item("Posta_Kodu", 0).Value.ToString

                If DataGridView5.Item("Telefon1", 0).Value.ToString.Length > 0 Then
                    TxtTelefon.Text = DataGridView5.Item("Telefon1", 0).Value
                Else
                    MsgBox("Telefon Bilgisi Hatalı/Eksik", , "Cyletix Yazılım")
                End If


                TxtUnvan.Text = DataGridView5.Item("Cari_Adi", 0).Value
                TxtAdres.Text = DataGridView5.Item("Adres", 0).Value
                TxtFax.Text = DataGridView5.Item("Fax", 0).Value.ToString
                TxtEPosta.Text = DataGridView5.Item("E_Posta", 0).Value.ToString
                TxtWebsite.Text = DataGridView5.Item("Web_Sayfa", 0).Value.ToString

                If DataGridView5.Item("Vergi_Dairesi", 0).Value.ToString.Length > 0 Then
                    TxtVergiDairesi.Text = DataGridView5.Item("Vergi_Dairesi", 0).Value
                Else
                    MsgBox("Vergi Dairesi Hatalı/Eksik", , "Cyletix Yazılım")
                End If
                ' The scenario is set whenever a customer record was found, even if validation
                ' messages were shown above.
                CBoxSenaryo.Text = "TEMELIRSALIYE"

            End If
        End If
    End Sub


    ''' <summary>
    ''' PanelMatbu is shown only for the exact text MATBUDAN and hidden for every other choice.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        If ComboBox6.Text = "MATBUDAN" Then
            PanelMatbu.Visible = True
        Else
            PanelMatbu.Visible = False
        End If
    End Sub

    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        ' The caller text in TextBox6 is set before Temizle and Show. Focus then moves to TextBox1
        ' once the list is visible.
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Iade Irsaliyesi-Personel"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' The plate list is cleared first, so opening the panel again does not add duplicates.
    ''' DISTINCT returns each plate once for this branch's F='0' dispatch headers. A NULL plate
    ''' gives a single entry that ToString turns into an empty string.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles BtnAracBilgileri.Click
        CBoxAracPlaka.Items.Clear()
        Using CMD1 As New SqlClient.SqlCommand("SELECT DISTINCT(Arac_Plaka) as Arac_Plaka FROM TBL_SGIRSALIYE WHERE  Sirket_Kodu=@SirketKodu AND F='0'", baglanti)
            CMD1.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Using rdr As SqlClient.SqlDataReader = CMD1.ExecuteReader
                If rdr.HasRows Then
                    Do While rdr.Read
                        CBoxAracPlaka.Items.Add(rdr.Item("Arac_Plaka").ToString)
                    Loop
                End If
            End Using
        End Using

        ' Centres Panel4 with the same half-difference arithmetic as Panel3, after the plate list
        ' is filled.
        Panel4.Location = New Point((Me.Width - Panel4.Width) / 2, (Me.Height - Panel4.Height) / 2)
        Panel4.Visible = True
    End Sub
End Class

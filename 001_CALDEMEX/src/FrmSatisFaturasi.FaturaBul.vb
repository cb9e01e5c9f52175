' Loads a saved sales invoice and its related data into the form's controls, checks a selected
' customer's lock status, and shows the offer history for the selected line's stock item.
' Fatura_Bul_Goster reads the invoice header by TxtIslemNo, then its linked waybills, then its
' lines, and finally calls Satirtoplamlarial so totals are computed only after every line is in
' DataGridKalemler. Every query filters by the company code in FrmGiris.txtsubekodu and by F='0'.
' The methods share the form-level connection baglanti and the fields fiyatturu, durumkodu and
' faturaprimary. Tek_Deger_Al is the single-value lookup used by both the customer check and the
' invoice loader.
Imports System.Data.SqlClient

Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    Public Sub Teklifleri_Goster()
        ' Runs only while the "Teklifler" tab is selected and the grid has at least two rows; a
        ' RowCount of 1 gives 0 > 0, so nothing is queried.
        If TabControl1.SelectedTab.Text = "Teklifler" And DataGridKalemler.RowCount - 1 > 0 Then
            ' This branch lists offers for the stock item from any customer; the RadioButton4
            ' branch below narrows the same query to the current customer.
            If RadioButton3.Checked = True Then

                Dim ds As New DataSet
                Dim tocrem As String
                Dim d1 As BindingSource = New BindingSource()

                ' Only rows with F='0' are returned, newest date first, so the latest offer price
                ' is at the top of DataGridView14.
                tocrem = "SELECT [Tarih],[Teklif_No],[Cari_Kodu],[Cari_Adi],[Birim_Fiyat],[Birim],[Miktar],[Fatura_No],[Irsaliye_No] FROM TBL_SDTEKLIF WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim Komut As New SqlCommand(tocrem, baglanti)
                ' The stock code comes from the row holding the current cell, so CurrentCell must
                ' not be Nothing when this runs.
                Komut.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim Da As New SqlDataAdapter(Komut)
                Da.Fill(ds, "TBLSTOKhar")
                d1.DataSource = ds.Tables("TBLSTOKhar")
                DataGridView14.DataSource = d1
                DataGridView14.Refresh()
                ' Column widths, formats and headers are set after binding because the columns
                ' only exist once the table is attached; "N2" shows a price of 12.5 as 12.50.
                DataGridView14.Columns("Tarih").Width = 75
                DataGridView14.Columns("Teklif_No").Width = 75
                DataGridView14.Columns("Birim_Fiyat").Width = 65
                DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView14.Columns("Birim").Width = 65
                DataGridView14.Columns("Cari_Kodu").Width = 75
                DataGridView14.Columns("Cari_Adi").Width = 170
                DataGridView14.Columns("Teklif_No").HeaderText = "Teklif No"
                DataGridView14.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView14.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView14.Columns("Birim_Fiyat").HeaderText = "Birim Fiyat"
                DataGridView14.Columns("Fatura_No").HeaderText = "Fatura No"
                DataGridView14.Columns("Irsaliye_No").HeaderText = "Irsaliye No"

            End If
            ' Checked separately from RadioButton3; if both were checked, this second query would
            ' replace the grid's data source.
            If RadioButton4.Checked = True Then
                Dim ds As New DataSet
                Dim tocrem As String
                Dim d1 As BindingSource = New BindingSource()
                tocrem = "SELECT [Tarih],[Teklif_No],[Cari_Kodu],[Cari_Adi],[Birim_Fiyat],[Birim],[Miktar],[Fatura_No],[Irsaliye_No] FROM TBL_SDTEKLIF WHERE Stok_Kodu=@Stok_Kodu And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim Komut As New SqlCommand(tocrem, baglanti)
                Komut.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                ' The customer code is taken from the text box as typed, so an empty box matches
                ' only offers whose Cari_Kodu is empty.
                Komut.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim Da As New SqlDataAdapter(Komut)
                Da.Fill(ds, "TBLSTOKhar")
                d1.DataSource = ds.Tables("TBLSTOKhar")
                DataGridView14.DataSource = d1
                DataGridView14.Refresh()
                DataGridView14.Columns("Tarih").Width = 75
                DataGridView14.Columns("Teklif_No").Width = 75
                DataGridView14.Columns("Birim_Fiyat").Width = 65
                DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView14.Columns("Birim_Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView14.Columns("Birim").Width = 65
                DataGridView14.Columns("Cari_Kodu").Width = 75
                DataGridView14.Columns("Cari_Adi").Width = 170
                DataGridView14.Columns("Teklif_No").HeaderText = "Teklif No"
                DataGridView14.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView14.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView14.Columns("Birim_Fiyat").HeaderText = "Birim Fiyat"
                DataGridView14.Columns("Fatura_No").HeaderText = "Fatura No"
                DataGridView14.Columns("Irsaliye_No").HeaderText = "Irsaliye No"


            End If
        End If

    End Sub
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click

        ' Every click on the tab strip re-runs Hareketleri_Goster; Teklifleri_Goster is not called
        ' from here.
        Call Hareketleri_Goster()


    End Sub
    Public Sub Cari_Kontrol_Yap()

        Dim Kilit As String

        ' Both lookups return "" when the customer row is missing or the column is NULL, since
        ' Tek_Deger_Al maps both cases to an empty string.
        fiyatturu = Tek_Deger_Al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod=@Cari_Kod", "@Cari_Kod", txtcarikod.Text)
        Kilit = Tek_Deger_Al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod", "@Cari_Kod", txtcarikod.Text)
        ' Three outcomes: "Etkin" blocks the customer and clears the fields; "" shows a warning
        ' that the lock value could not be read but still continues; any other value continues
        ' silently.
        If Kilit <> "Etkin" Then
            If Kilit = "" Then GoTo kontrolle
        Else
            MsgBox("Uyarı : " & Chr(13) & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")

            ' Clearing code and name before leaving stops the locked customer from staying on the
            ' invoice, and Cari_Efatura_Kontrol is skipped for it.
            txtcarikod.Text = ""
            txtcariadi.Text = ""
            Exit Sub
        End If
        GoTo cont
' Reached only when Kilit is empty; after the message, execution falls through to cont and the
' e-invoice check still runs.
kontrolle: MsgBox("Uyarı : " & Chr(13) & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
cont:

        ' Runs for every customer that was not blocked above, including one whose lock value was
        ' empty.
        Cari_Efatura_Kontrol()
    End Sub


    Private Sub Button11_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button11.Click
        ' The text box on the list form is filled before Show, so the value is already in place
        ' when that form appears.
        FrmCariListe.TextBox6.Text = "Satış Faturası Sevkiyat"
        FrmCariListe.Show()
    End Sub
    ''' <summary>
    ''' Clears the line grid and customer fields first, so a failed lookup leaves an empty form with
    ''' Label30 set to "0".
    ''' </summary>
    Public Sub Fatura_Bul_Goster()
        Dim bilgial As String
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""
        ' The invoice date is reset to now and is overwritten below only when the invoice is
        ' found.
        DtFaturaTarihi.Value = Now()
        bilgial = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim Komut As New SqlCommand(bilgial, baglanti)
        Komut.Connection = baglanti
        Komut.CommandText = bilgial
        Komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' ExecuteReader needs an open connection, and this method never opens baglanti, so callers
        ' must have opened it beforehand.
        Dim Dr As SqlDataReader = Komut.ExecuteReader

        Dim satir As Integer
        Dim bilgial6 As String
        Dim Komut6 As SqlCommand
        Dim Dr6 As SqlDataReader
        If Dr.Read() Then
            ' Label30 acts as a found flag: "1" after a header row is read, "0" in the Else
            ' branch.
            Label30.Text = "1"
            txtcarikod.Text = Dr("Cari_Kodu").ToString()
            txtcariadi.Text = Dr("Cari_Adi").ToString()
            durumkodu = Dr("Fatura_Durum_Kodu").ToString()
            ' Cari_Efatura_Kontrol runs as soon as the customer code is known, before the
            ' remaining header fields are filled.
            Call Cari_Efatura_Kontrol()

            DataGridIrsaliyeler.Rows.Clear()


            bilgial6 = "SELECT * FROM TBL_FATIRSHAR WHERE Fat_IslemNo=@Fat_IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
            Komut6 = New SqlCommand(bilgial6, baglanti)
            Komut6.Connection = baglanti
            Komut6.CommandText = bilgial6
            Komut6.Parameters.AddWithValue("@Fat_IslemNo", TxtIslemNo.Text)
            Komut6.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dr6 = Komut6.ExecuteReader
            While Dr6.Read
                ' Each waybill is inserted at index 0, so rows appear in reverse read order; three
                ' rows read as A, B, C are shown as C, B, A.
                DataGridIrsaliyeler.Rows.Insert(0, 1)
                DataGridIrsaliyeler("Irsaliye_No", 0).Value = Dr6("Irsaliye_No").ToString()
                DataGridIrsaliyeler("Irsaliye_Tarihi", 0).Value = Dr6("Irsaliye_Tarihi").ToString()
                DataGridIrsaliyeler("Irs_IslemNo", 0).Value = Dr6("Irs_IslemNo").ToString()

            End While

            faturaprimary = Dr("Primary_Key").ToString()
            txtfaturano.Text = Dr("Fatura_No").ToString()
            TxtDuzSaati.Text = Dr("Zaman").ToString()
            TextBox8.Text = Dr("Kdv_Muafiyet_Kodu").ToString()
            TextBox25.Text = Dr("Otv_Muafiyet_Kodu").ToString()
            ' The stored value "KAMU" is shown as "KAMU FATURASI" in the scenario box; any other
            ' value is shown unchanged.
            If Dr("Senaryo").ToString() = "KAMU" Then
                CBoxSenaryo.Text = "KAMU FATURASI"
            Else
                CBoxSenaryo.Text = Dr("Senaryo").ToString()
            End If

            ComboBox6.Text = Dr("Fatura_Tipi").ToString()
            ComboEtiket.Text = Dr("Etiket").ToString()
            DtFaturaTarihi.Value = Dr("Tarih")
            DtIrsaliye.Value = Dr("Irsaliye_Tarihi")
            ' The column's text (for example "True" or "False") is converted to Boolean when it is
            ' assigned to Checked.
            Checkirsaliyeyerinegecer.Checked = Dr("IrsaliyeYerineGecer").ToString()
            txtsiparisislemno.Text = Dr("Siparis_IslemNo")
            TxtSiparisNo.Text = Dr("Siparis_No")
            DtSiparisTarihi.Value = Dr("Siparis_Tarihi")
            CBoxGonderimTipi.Text = Dr("Gonderim_Tipi").ToString()
            CboxPlasiyer.Text = Dr("Plasiyer_Adi").ToString()
            txtteklifno.Text = Dr("Teklif_No").ToString()

            ' SelectedValue selects the item whose value member equals Depo_Kodu; the combo's
            ' bindings determine what happens when no item matches.
            CBoxDepo.SelectedValue = Dr("Depo_Kodu")
            TextBox27.Text = Dr("Sevk_Cari_Kodu").ToString()
            TextBox28.Text = Dr("Sevk_Cari_Adi").ToString()
            TextBox31.Text = Dr("Aciklama").ToString()
            TxtNot1.Text = Dr("Notlar1").ToString()
            TxtNot2.Text = Dr("Notlar2").ToString()
            TxtNot3.Text = Dr("Notlar3").ToString()
            TxtNot4.Text = Dr("Notlar4").ToString()
            CheckBox2.Checked = Dr("Internet_Satis").ToString()
            TextBox53.Text = Dr("Website").ToString()
            ComboBox4.Text = Dr("Odeme_Yontemi").ToString()
            TextBox5.Text = Dr("Odeme_Yontemi_Aciklama").ToString()
            CBoxOdemeSekliKanali.SelectedValue = Dr("Odeme_Sekli_Kodu")
            CBoxOdemeKanalKodu.SelectedValue = Dr("Odeme_Kanal_Kodu")
            DtSonOdemeTarihi.Value = Dr("Son_Odeme_Tarihi")
            txtIban.Text = Dr("Iban").ToString()
            txtParaBirimi.Text = Dr("Para_Birimi").ToString()
            txtBankaAdi.Text = Dr("Banka_Adi").ToString()
            txtSubeAdi.Text = Dr("Sube_Adi").ToString()
            txtharcamabirimicarikod.Text = Dr("Harcama_Birim_Cari_Kodu").ToString()
            txtharcamabirimicariad.Text = Dr("Harcama_Birim_Cari_Adi").ToString()
            txtETTN.Text = Dr("UUID").ToString()

            ' Unlike the direct date assignments above, these two keep the picker's current value
            ' when the column is NULL.
            If Dr("Odeme_Tarihi") Is Nothing OrElse IsDBNull(Dr("Odeme_Tarihi")) Then
            Else
                DtOdemeTarihi.Value = Dr("Odeme_Tarihi")
            End If
            If Dr("Tasima_Tarihi") Is Nothing OrElse IsDBNull(Dr("Tasima_Tarihi")) Then
            Else
                DtTasimaTarihi.Value = Dr("Tasima_Tarihi")

            End If

            TextBox54.Text = Dr("Tasiyici_Unvan").ToString()
            TextBox55.Text = Dr("Tasiyici_VKN_TCKN").ToString()
            ' FormatNumber with 2 decimals turns a stored 1500 into "1,500.00" under the current
            ' culture's separators.
            txtozelmatrah.Text = FormatNumber(Dr("OzelMatrah"), 2)
            txtyuzde.Text = FormatNumber(Dr("Oran"), 2)
            txtvergitutari.Text = FormatNumber(Dr("OMVergiTutari"), 2)
            txtomkodu.Text = Dr("OMKodu").ToString()

            fiyatturu = Tek_Deger_Al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod=@Cari_Kod", "@Cari_Kod", txtcarikod.Text)
            ' A cancelled invoice disables both save buttons; nothing here re-enables them when
            ' Iptal is False.
            If Dr("Iptal") = True Then
                SfBtnKaydet.Enabled = False
                SfBtnKaydetYeni.Enabled = False
            End If
            Dim KasaKod As String
            ' The cash account is found through the cash-transaction table using the same
            ' transaction number; an empty result clears the selection with SelectedIndex -1.
            KasaKod = Tek_Deger_Al("SELECT Kasa_Kodu FROM TBLKASAISL WHERE Islem_No=@Islem_No", "@Islem_No", TxtIslemNo.Text)
            If KasaKod <> "" Then
                CBoxKasa.SelectedValue = KasaKod
            Else
                CBoxKasa.SelectedIndex = -1
            End If

            Dim bilgial1 As String
            ' Lines are ordered by Primary_Key ascending and appended at increasing indexes, so
            ' the grid keeps that order.
            bilgial1 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"

            Dim Komut1 As New SqlCommand(bilgial1, baglanti)

            Komut1.Connection = baglanti
            Komut1.CommandText = bilgial1
            Komut1.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            Komut1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

            Dim Dr1 As SqlDataReader = Komut1.ExecuteReader
            satir = 0
            While Dr1.Read
                DataGridKalemler.Rows.Insert(satir, 1)
                DataGridKalemler("Primary", satir).Value = Dr1("Primary_Key").ToString()
                DataGridKalemler("Tur", satir).Value = Dr1("Tur").ToString()
                DataGridKalemler("Barkod_Kodu", satir).Value = Dr1("Barkod_Kodu").ToString()
                DataGridKalemler("Stok_Kodu", satir).Value = Dr1("Stok_Kodu").ToString()
                DataGridKalemler("Stok_Adi", satir).Value = Dr1("Stok_Adi").ToString()
                DataGridKalemler("Aciklama", satir).Value = Dr1("Aciklama").ToString()
                DataGridKalemler("Miktar", satir).Value = CDbl(Dr1("Miktar").ToString())
                DataGridKalemler("Birim", satir).Value = Dr1("Birim").ToString()
                DataGridKalemler("Birim_Fiyat", satir).Value = CDbl(Dr1("Birim_Fiyat").ToString())
                DataGridKalemler("Dovizli_Birim_Fiyat", satir).Value = CDbl(Dr1("Dovizli_Birim_Fiyat").ToString())
                DataGridKalemler("Doviz_Turu", satir).Value = Dr1("Doviz_Turu").ToString()
                ' A NULL Indirim becomes "" through ToString, and in VB comparing "" with Nothing
                ' is also true, so both give a discount of 0.
                If Dr1("Indirim").ToString() = "" Or Dr1("Indirim").ToString() = Nothing Then
                    DataGridKalemler("Indirim", satir).Value = 0
                Else
                    DataGridKalemler("Indirim", satir).Value = Dr1("Indirim").ToString()
                End If
                ' CInt parses the VAT rate as text, so the column must hold a whole-number value.
                DataGridKalemler("Kdv", satir).Value = CInt(Dr1("Kdv").ToString())
                DataGridKalemler("Vergi_Kodu", satir).Value = Dr1("Vergi_Kodu").ToString()
                ' A line with tax code "9015" switches the invoice type box to "TEVKIFAT",
                ' overriding the Fatura_Tipi value set from the header.
                If Dr1("Vergi_Kodu").ToString() = "9015" Then
                    ComboBox6.Text = "TEVKIFAT"
                End If
                If Dr1("Vergi_Orani").ToString() = "" Or Dr1("Vergi_Orani").ToString() = Nothing Then
                    DataGridKalemler("Vergi_Orani", satir).Value = 0
                Else
                    DataGridKalemler("Vergi_Orani", satir).Value = Dr1("Vergi_Orani").ToString()
                End If

                DataGridKalemler("ReasonCode", satir).Value = Dr1("ReasonCode").ToString()
                ' Tutar is stored in the grid as formatted text, while the other amount columns
                ' are stored as Double.
                DataGridKalemler("Tutar", satir).Value = FormatNumber(Dr1("Tutar").ToString(), 2)
                DataGridKalemler("Doviz_Tutari", satir).Value = CDbl(Dr1("Doviz_Tutari").ToString())
                DataGridKalemler("Kdv_Tutari", satir).Value = CDbl(Dr1("Kdv_Tutari").ToString())
                DataGridKalemler("Vergi_Tutari", satir).Value = CDbl(Dr1("Vergi_Tutari").ToString())
                DataGridKalemler("Siparis_Fis_No", satir).Value = Dr1("Siparis_Fis_No").ToString()
                DataGridKalemler("Siparis_Tarihi", satir).Value = Dr1("Siparis_Tarihi")
                DataGridKalemler("Puan", satir).Value = CDbl(Dr1("Puan_Miktar").ToString())
                DataGridKalemler("Puan_Degeri", satir).Value = CDbl(Dr1("Puan_Deger").ToString())

                ' For VAT-inclusive lines, Birim_Fiyat2 shows the gross price: 100 with Kdv 18
                ' gives 100 × 118 / 100 = 118.00; otherwise it shows the net price as text.
                If Dr1("Kdv_D_H").ToString() = "Dahil" Then
                    DataGridKalemler("Birim_Fiyat2", satir).Value = FormatNumber(System.Math.Round(Dr1("Birim_Fiyat") * ((100 + Dr1("Kdv")) / 100), 2), 2)
                Else
                    DataGridKalemler("Birim_Fiyat2", satir).Value = Dr1("Birim_Fiyat").ToString()
                End If

                DataGridKalemler("Kdv_D_H", satir).Value = Dr1("Kdv_D_H").ToString()

                satir = satir + 1

            End While


            ' Totals are computed once, after all lines are loaded.
            Call Satirtoplamlarial()


        Else

            Label30.Text = "0"

        End If
    End Sub
    ''' <summary>
    ''' Returns the first column of the first row as text for a query with one parameter, or "" when
    ''' there is no row or the value is NULL.
    ''' </summary>
    Private Function Tek_Deger_Al(sorgu As String, parametreAdi As String, deger As String) As String
        ' The connection is opened only if it was closed and closed only if opened here, so a
        ' caller that already holds baglanti open keeps it open.
        Dim acildi As Boolean = (baglanti.State = ConnectionState.Closed)
        If acildi Then baglanti.Open()
        Try
            Using Komut As New SqlCommand(sorgu, baglanti)
                Komut.Parameters.AddWithValue(parametreAdi, deger)
                Dim sonuc As Object = Komut.ExecuteScalar()
                If sonuc Is Nothing OrElse IsDBNull(sonuc) Then Return ""
                Return sonuc.ToString()
            End Using
        Finally
            ' Runs even when the query throws, so a connection opened by this function never stays
            ' open after it returns.
            If acildi Then baglanti.Close()
        End Try
    End Function
    Private Sub SfBtnKapat_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles SfBtnKapat.Click
        Dim sonuc As Integer
        ' The form closes only when the user answers Yes; any other answer keeps it open with its
        ' unsaved changes.
        sonuc = MsgBox("Uyarı : " & Chr(13) & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satıs Faturası", vbQuestion + vbYesNo + vbMsgBoxHelp, "© Cyletix Yazılım")
        If sonuc = vbYes Then
            Me.Close()
        End If
    End Sub
    Private Sub DataGridkalemler_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellClick


        ' Uses the current cell's row, not e.RowIndex; an empty Tur on that row defaults to
        ' "Malzeme".
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
    End Sub
End Class

' Loads an issued proforma invoice by transaction number, checks its customer's lock status, and
' shows the stock movement history of the selected line; it also highlights input fields while
' they have focus. Fatura_Bul_Goster is the main path. It reads the TBL_SGFATURA header for
' TxtIslemNo and the branch code, fills the header controls, and calls Cari_Kontrol_Yap, which
' reads the customer's values through Cari_Deger_Al. It then copies the TBL_SDFATURA lines into
' DataGridKalemler and calls Satirtoplamlarial. Every query runs on the shared baglanti connection
' and filters on FrmGiris.txtsubekodu and F='0'. Hareketleri_Goster relies on the grid filled by
' that load.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the shared default instance of FrmCariListe inside this form's MDI parent. TextBox6 is
    ''' set to this form's tag before Temizle and Show, so the list is reset each time it opens and
    ''' focus lands on its first search box.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Proforma Fatura"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Does exactly what Button1 does, so either button opens the same customer list in the same
    ''' way.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Proforma Fatura"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Each GotFocus/LostFocus pair below follows one pattern. While the control has focus, it gets
    ''' a light yellow background and its caption label turns blue. Losing focus restores white and
    ''' black.
    ''' </summary>
    Private Sub TextBox27_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox27.GotFocus
        TextBox27.BackColor = Color.LightYellow
        Label25.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox27_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox27.LostFocus
        TextBox27.BackColor = Color.White
        Label25.ForeColor = Color.Black
    End Sub

    Private Sub TextBox28_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox28.GotFocus
        TextBox28.BackColor = Color.LightYellow
        Label26.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox28_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox28.LostFocus
        TextBox28.BackColor = Color.White
        Label26.ForeColor = Color.Black
    End Sub

    Private Sub TextBox30_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox30.GotFocus
        TextBox30.BackColor = Color.LightYellow
        Label28.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox30_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox30.LostFocus
        TextBox30.BackColor = Color.White
        Label28.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The handler names say TextBox29 and DateTimePicker2, but the Handles clauses bind them to
    ''' Txtirsaliyeno and DtIrsaliyeTarihi, and the Handles clause is what counts.
    ''' </summary>
    Private Sub TextBox29_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtirsaliyeno.GotFocus
        Txtirsaliyeno.BackColor = Color.LightYellow
        Label27.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox29_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtirsaliyeno.LostFocus
        Txtirsaliyeno.BackColor = Color.White
        Label27.ForeColor = Color.Black
    End Sub

    Private Sub DateTimePicker2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtIrsaliyeTarihi.GotFocus
        DtIrsaliyeTarihi.BackColor = Color.LightYellow
        Label29.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtIrsaliyeTarihi.LostFocus
        DtIrsaliyeTarihi.BackColor = Color.White
        Label29.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' TextBox31 has no single label, so its enclosing GroupBox10 caption is recolored instead.
    ''' </summary>
    Private Sub TextBox31_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox31.GotFocus
        TextBox31.BackColor = Color.LightYellow
        GroupBox10.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox31_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox31.LostFocus
        TextBox31.BackColor = Color.White
        GroupBox10.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Fills DataGridView12 with stock movements for the item in the grid's current row. It only
    ''' runs while the "Hareketler" tab is selected and the grid has at least two rows: RowCount 2
    ''' gives 1 &gt; 0, while RowCount 1 skips the query. A current cell must exist, because its row
    ''' index picks the item.
    ''' </summary>
    Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then
            ' RadioButton1 shows this item's movements for every customer in the branch, excluding
            ' rows whose F is not '0', newest date first.
            If RadioButton1.Checked = True Then
                Dim Mybindingsource As New Windows.Forms.BindingSource
                Dim MyDataSet As New DataSet
                Dim MyQuery As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu" _
        & " And Stok_Adi=@Stok_Adi And Sirket_Kodu=@Sirket_Kodu" _
        & " AND F='0' ORDER BY Tarih DESC"
                Dim MyCommand As New SqlCommand(MyQuery, baglanti)
                ' Convert.ToString turns a Nothing cell value into an empty string, so an unfilled
                ' cell queries for an empty code rather than failing.
                MyCommand.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                MyCommand.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                MyCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim MyDataAdapter As New SqlDataAdapter(MyCommand)
                ' SqlDataAdapter.Fill opens baglanti if it is closed and returns it to its prior
                ' state. The table name given here must match the one read back on the next line.
                MyDataAdapter.Fill(MyDataSet, "TBLSTOKhar")
                Mybindingsource.DataSource = MyDataSet.Tables("TBLSTOKhar")
                DataGridView12.DataSource = Mybindingsource
                DataGridView12.Refresh()
                ' Column widths, captions and formats can only be set after binding, because the
                ' columns are generated from the SELECT list. Each name used here must appear in
                ' that list. N2 shows the price with two decimals, for example 12.5 as 12.50.
                DataGridView12.Columns("Tarih").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170
                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView12.Columns("Giris_Miktari").HeaderText = "Giriş Miktarı"
                DataGridView12.Columns("Cikis_Miktari").HeaderText = "Cıkış Miktarı"
            End If
            ' RadioButton2 runs the same query narrowed by Cari_Kodu to the invoice's customer in
            ' txtcarikod. If that box is empty, it matches only rows whose Cari_Kodu is empty.
            If RadioButton2.Checked = True Then
                Dim Mybindingsource As New Windows.Forms.BindingSource
                Dim MyDataSet As New DataSet
                Dim MyQuery As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu" _
                    & " And Stok_Adi=@Stok_Adi And Cari_Kodu=@Cari_Kodu" _
                    & " AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim MyCommand As New SqlCommand(MyQuery, baglanti)
                MyCommand.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                MyCommand.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                MyCommand.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                MyCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim MyDataAdapter As New SqlDataAdapter(MyCommand)
                MyDataAdapter.Fill(MyDataSet, "TBLSTOKhar")
                Mybindingsource.DataSource = MyDataSet.Tables("TBLSTOKhar")
                DataGridView12.DataSource = Mybindingsource
                DataGridView12.Refresh()
                DataGridView12.Columns("Tarih").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170
                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView12.Columns("Giris_Miktari").HeaderText = "Giriş Miktarı"
                DataGridView12.Columns("Cikis_Miktari").HeaderText = "Cıkış Miktarı"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking any tab header reruns the history query, so switching to "Hareketler" always shows
    ''' fresh data for the current row.
    ''' </summary>
    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Closes the form only when the user answers Yes to the discard-changes prompt. No or closing
    ''' the dialog leaves the form open.
    ''' </summary>
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim cevap As Integer
        cevap = MsgBox("Uyarı : " & Chr(13) & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Verilen Proforma Faturası", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If cevap = vbYes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Stores the customer's price type in the fiyatturu field and reads its Kilit value. With
    ''' "Etkin", the customer is locked, so both customer boxes are cleared. With an empty result
    ''' (no matching customer or a NULL lock), only a warning is shown and the fields stay. Any
    ''' other value passes without a message.
    ''' </summary>
    Sub Cari_Kontrol_Yap()
        Dim durumu As String

        fiyatturu = Cari_Deger_Al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu")
        durumu = Cari_Deger_Al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu")

        Select Case durumu
            Case "Etkin"
                MsgBox("Uyarı : " & Chr(13) & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                Me.txtcarikod.Text = ""
                Me.txtcariadi.Text = ""
            Case ""
                MsgBox("Uyarı : " & Chr(13) & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

        End Select

    End Sub

    Private Function Cari_Deger_Al(ByVal sorgu As String) As String
        Using komut As New SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@Cari_Kod", Me.txtcarikod.Text)
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim sonuc As Object = komut.ExecuteScalar()
            If sonuc Is Nothing OrElse IsDBNull(sonuc) Then
                Return ""
            End If
            Return sonuc.ToString
        End Using
    End Function

    ''' <summary>
    ''' Opens the customer list for choosing the shipment customer, with a different tag. Unlike
    ''' Button1, it neither sets MdiParent nor calls Temizle.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Verilen Proforma Fatura Sevkiyat"
        FrmCariListe.Show()
    End Sub

    ''' <summary>
    ''' Clears the line grid and customer fields and resets the invoice date to now first, so a
    ''' number that matches nothing leaves an empty form rather than the previous invoice.
    ''' </summary>
    Sub Fatura_Bul_Goster()
        DataGridKalemler.Rows.Clear()
        Me.txtcarikod.Text = ""
        Me.txtcariadi.Text = ""
        Me.DtFaturaTarihi.Value = Now
        Dim FaturaKomutu As SqlCommand
        Dim Fokuma As SqlDataReader
        Dim mysorgu As String
        ' Reads the header row for the typed transaction number within the current branch,
        ' skipping rows whose F is not '0'.
        mysorgu = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        FaturaKomutu = New SqlCommand(mysorgu, baglanti)
        FaturaKomutu.Connection = baglanti
        FaturaKomutu.CommandText = mysorgu
        FaturaKomutu.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        FaturaKomutu.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Fokuma = FaturaKomutu.ExecuteReader
        If Fokuma.Read() = True Then
            ' faturaprimary keeps the loaded header's key in a form-level field for other members
            ' of the form to use.
            faturaprimary = Fokuma.Item("Primary_Key").ToString
            Me.txtfaturano.Text = Fokuma.Item("Fatura_No").ToString
            Me.TextBox2.Text = Fokuma.Item("Zaman").ToString
            Me.TextBox8.Text = Fokuma.Item("Kdv_Muafiyet_Kodu").ToString
            Me.TextBox25.Text = Fokuma.Item("Otv_Muafiyet_Kodu").ToString
            ' The raw column value is assigned to the picker, so Tarih, and Irsaliye_Tarihi below,
            ' must hold real dates.
            Me.DtFaturaTarihi.Value = Fokuma.Item("Tarih")
            Me.txtcarikod.Text = Fokuma.Item("Cari_Kodu").ToString
            Me.txtcariadi.Text = Fokuma.Item("Cari_Adi").ToString
            Me.CboxPlasiyer.Text = Fokuma.Item("Plasiyer_Adi").ToString
            Me.TextBox27.Text = Fokuma.Item("Sevk_Cari_Kodu").ToString
            Me.TextBox28.Text = Fokuma.Item("Sevk_Cari_Adi").ToString
            Me.Txtirsaliyeno.Text = Fokuma.Item("Irsaliye_No").ToString
            Me.TextBox30.Text = Fokuma.Item("Irsaliye_Turu").ToString
            Me.DtIrsaliyeTarihi.Value = Fokuma.Item("Irsaliye_Tarihi")
            Me.TextBox31.Text = Fokuma.Item("Aciklama").ToString
            ' Runs after txtcarikod is filled because the lock check reads that box. For a locked
            ' customer it clears the customer code and name just loaded.
            Cari_Kontrol_Yap()
            ' A cancelled invoice disables Button9. Nothing here re-enables it, so it stays
            ' disabled for later loads unless other code enables it.
            If Fokuma.Item("Iptal") = True Then
                Me.Button9.Enabled = False
            End If
            Dim FaturaKomutu2 As SqlCommand
            Dim Fokuma2 As SqlDataReader
            Dim mysorgu2 As String

            ' Lines are read in ascending Primary_Key order. The insert at index Sayac below keeps
            ' that order in the grid.
            mysorgu2 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"

            FaturaKomutu2 = New SqlCommand(mysorgu2, baglanti)
            FaturaKomutu2.Connection = baglanti
            FaturaKomutu2.CommandText = mysorgu2
            FaturaKomutu2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            FaturaKomutu2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Fokuma2 = FaturaKomutu2.ExecuteReader
            Dim Sayac As Integer = 0
            While Fokuma2.Read = True
                ' Inserts one empty row at position Sayac. Because Sayac grows by one per line
                ' read, rows 0, 1, 2… follow the reader order, ahead of any rows already at the
                ' end.
                DataGridKalemler.Rows.Insert(Sayac, 1)
                DataGridKalemler("Primary", Sayac).Value = Fokuma2.Item("Primary_Key").ToString
                DataGridKalemler("Tur", Sayac).Value = Fokuma2.Item("Tur").ToString
                DataGridKalemler("Barkod_Kodu", Sayac).Value = Fokuma2.Item("Barkod_Kodu").ToString
                DataGridKalemler("Stok_Kodu", Sayac).Value = Fokuma2.Item("Stok_Kodu").ToString
                DataGridKalemler("Stok_Adi", Sayac).Value = Fokuma2.Item("Stok_Adi").ToString
                ' These numeric columns must be non-null. A NULL gives "" from ToString, which
                ' CDbl cannot convert.
                DataGridKalemler("Miktar", Sayac).Value = CDbl(Fokuma2.Item("Miktar").ToString)
                DataGridKalemler("Birim", Sayac).Value = Fokuma2.Item("Birim").ToString
                DataGridKalemler("Birim_Fiyat", Sayac).Value = CDbl(Fokuma2.Item("Birim_Fiyat").ToString)
                DataGridKalemler("Dovizli_Birim_Fiyat", Sayac).Value = CDbl(Fokuma2.Item("Dovizli_Birim_Fiyat").ToString)
                DataGridKalemler("Doviz_Turu", Sayac).Value = Fokuma2.Item("Doviz_Turu").ToString
                ' A blank discount is shown as 0. Otherwise the stored text is copied unchanged.
                If Fokuma2.Item("Indirim").ToString = "" Or Fokuma2.Item("Indirim").ToString = Nothing Then
                    DataGridKalemler("Indirim", Sayac).Value = 0
                Else
                    DataGridKalemler("Indirim", Sayac).Value = Fokuma2.Item("Indirim").ToString
                End If
                ' Kdv is stored as a whole-number rate via CInt, so a value like "18" becomes 18.
                DataGridKalemler("Kdv", Sayac).Value = CInt(Fokuma2.Item("Kdv").ToString)
                DataGridKalemler("Vergi_Kodu", Sayac).Value = Fokuma2.Item("Vergi_Kodu").ToString
                ' A blank tax rate is treated like the discount: it becomes 0, otherwise the
                ' stored text is kept.
                If Fokuma2.Item("Vergi_Orani").ToString = "" Or Fokuma2.Item("Vergi_Orani").ToString = Nothing Then
                    DataGridKalemler("Vergi_Orani", Sayac).Value = 0
                Else
                    DataGridKalemler("Vergi_Orani", Sayac).Value = Fokuma2.Item("Vergi_Orani").ToString
                End If
                DataGridKalemler("ReasonCode", Sayac).Value = Fokuma2.Item("ReasonCode").ToString
                ' FormatNumber yields text with two decimals and culture grouping, for example
                ' 1234.5 becomes "1,234.50" in an English culture, so this cell holds a string,
                ' not a number.
                DataGridKalemler("Tutar", Sayac).Value = FormatNumber(Fokuma2.Item("Tutar").ToString, 2)
                DataGridKalemler("Doviz_Tutari", Sayac).Value = CDbl(Fokuma2.Item("Doviz_Tutari").ToString)
                DataGridKalemler("Kdv_Tutari", Sayac).Value = CDbl(Fokuma2.Item("Kdv_Tutari").ToString)
                DataGridKalemler("Vergi_Tutari", Sayac).Value = CDbl(Fokuma2.Item("Vergi_Tutari").ToString)
                DataGridKalemler("Ozel_Hareket_No", Sayac).Value = Fokuma2.Item("Ozel_Hareket_No").ToString
                DataGridKalemler("Teslimat_No", Sayac).Value = Fokuma2.Item("Teslimat_No").ToString
                DataGridKalemler("Cikis_Izleme_No", Sayac).Value = Fokuma2.Item("Cikis_Izleme_No").ToString
                DataGridKalemler("Siparis_Fis_No", Sayac).Value = Fokuma2.Item("Siparis_Fis_No").ToString
                ' The order date is copied as the raw value, so a NULL becomes DBNull in the cell
                ' rather than a date.
                DataGridKalemler("Siparis_Tarihi", Sayac).Value = Fokuma2.Item("Siparis_Tarihi")
                DataGridKalemler("Odeme_Sekli", Sayac).Value = Fokuma2.Item("Odeme_Sekli").ToString
                DataGridKalemler("Depo_Kodu", Sayac).Value = Fokuma2.Item("Depo_Kodu").ToString
                DataGridKalemler("Depo_Adi", Sayac).Value = Fokuma2.Item("Depo_Adi").ToString
                DataGridKalemler("Puan", Sayac).Value = CDbl(Fokuma2.Item("Puan_Miktar").ToString)
                DataGridKalemler("Puan_Degeri", Sayac).Value = CDbl(Fokuma2.Item("Puan_Deger").ToString)
                ' For VAT-inclusive lines, Birim_Fiyat2 is the price grossed up by the rate:
                ' Birim_Fiyat 100 with Kdv 18 gives 100 × 118 / 100 = 118. Other lines show the
                ' stored price as is.
                If Fokuma2.Item("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler("Birim_Fiyat2", Sayac).Value = Fokuma2.Item("Birim_Fiyat") * ((100 + Fokuma2.Item("Kdv")) / 100)
                Else
                    DataGridKalemler("Birim_Fiyat2", Sayac).Value = Fokuma2.Item("Birim_Fiyat").ToString
                End If
                DataGridKalemler("Kdv_D_H", Sayac).Value = Fokuma2.Item("Kdv_D_H").ToString
                Sayac = Sayac + 1
            End While
            ' The line reader is closed before Satirtoplamlarial runs, and the header reader stays
            ' open until the end of the method.
            Fokuma2.Close()
            Call Satirtoplamlarial()
        Else
            ' When no header matches, Label30 is reset to "0" instead of keeping the previous
            ' invoice's value.
            Me.Label30.Text = "0"
        End If
        Fokuma.Close()
    End Sub

    ''' <summary>
    ''' Clicking any cell gives a row with a blank Tur the default type "Malzeme", so new rows get a
    ''' type before editing.
    ''' </summary>
    Private Sub DataGridView11_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellClick
        If DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
    End Sub
End Class

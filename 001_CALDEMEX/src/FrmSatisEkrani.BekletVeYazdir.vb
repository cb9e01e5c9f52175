' Handles the sale screen's actions for holding a receipt, printing it, the change panel, the
' held-receipt list and the on-screen keypad. Most buttons first pass a permission code to
' Yetki_Sorgula and show the same refusal message when onay comes back False. Satis1Yazdir copies
' every DataGridSatis row into a DataTable, adds a currency-converted amount and a one-row totals
' table from SQL queries on baglanti, and prints them through a FastReport template. The keypad in
' GroupBox2 serves three modes, and the text put into Label6 selects the mode. The confirm tile
' reads that text to decide whether TextBox6 feeds TextBox2 or rewrites the current grid row's
' quantity or price and the amounts derived from them. After a change the form pushes the sale to
' FrmMusteriEkrani when that form is open, then returns focus to TxtBarkod.
Imports Tulpep.NotificationWindow
Imports System.Net.Mail
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holding needs permission 813 and a Yes on the prompt. onay starts False, so it stays False
    ''' unless Yetki_Sorgula sets it.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles BtnBeklet.Click
        Dim onay As Boolean
        Yetki_Sorgula("813", onay)

        If onay = True Then
            Dim S As Integer = MsgBox("Fiş Bekletilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Fiş Beklet")
            ' Any answer but Yes leaves the receipt as it is.
            If S = vbYes Then
                Fisi_Beklet()
                ' The customer display is refreshed only when an FrmMusteriEkrani instance is
                ' already open; none is created here.
                Dim musterieraniaciklar = Application.OpenForms().OfType(Of FrmMusteriEkrani)().Any
                If musterieraniaciklar = True Then
                    MusteriEkraninaYolla()
                Else
                End If
            Else

            End If
        Else
            Dim y As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Builds the print data straight from the grid as it stands, so it works on the sale currently
    ''' on screen rather than on a stored receipt.
    ''' </summary>
    Sub Satis1Yazdir()
        ' Values are added by position in Rows.Add below, so this column order must match that
        ' argument order; the names are the fields registered for the report.
        Dim TBmalzeme As New DataTable
        TBmalzeme.Columns.Add("Primary_Key", GetType(Integer))
        TBmalzeme.Columns.Add("Fis_Turu", GetType(String))
        TBmalzeme.Columns.Add("IslemNo", GetType(String))
        TBmalzeme.Columns.Add("Fis_No", GetType(String))
        TBmalzeme.Columns.Add("Tarih", GetType(Date))
        TBmalzeme.Columns.Add("Tip", GetType(String))
        TBmalzeme.Columns.Add("Tur", GetType(String))
        TBmalzeme.Columns.Add("Barkod_Kodu", GetType(String))
        TBmalzeme.Columns.Add("Stok_Kodu", GetType(String))
        TBmalzeme.Columns.Add("Stok_Adı", GetType(String))
        TBmalzeme.Columns.Add("Miktar", GetType(Double))
        TBmalzeme.Columns.Add("Birim", GetType(String))
        TBmalzeme.Columns.Add("Birim_fiyat", GetType(Double))
        TBmalzeme.Columns.Add("Dovizli_Birim_Fiyat", GetType(Double))
        TBmalzeme.Columns.Add("Doviz_Turu", GetType(String))
        TBmalzeme.Columns.Add("Indirim", GetType(String))
        TBmalzeme.Columns.Add("Kdv", GetType(Integer))
        TBmalzeme.Columns.Add("Otv_Tipi", GetType(String))
        TBmalzeme.Columns.Add("Otv", GetType(String))
        TBmalzeme.Columns.Add("Tutar", GetType(Double))
        TBmalzeme.Columns.Add("Doviz_Tutari", GetType(Double))
        TBmalzeme.Columns.Add("Kdv_Tutari", GetType(Double))
        TBmalzeme.Columns.Add("Otv_Tutari", GetType(Double))
        TBmalzeme.Columns.Add("Depo_Kodu", GetType(String))
        TBmalzeme.Columns.Add("Depo_Adi", GetType(String))
        TBmalzeme.Columns.Add("Sirket_Kodu", GetType(String))
        TBmalzeme.Columns.Add("Stok_Turu", GetType(String))
        TBmalzeme.Columns.Add("Indirim_Tutar", GetType(Double))
        TBmalzeme.Columns.Add("Kdvli_Tutar", GetType(Double))

        TBmalzeme.Columns.Add("Cari_Kodu", GetType(String))
        TBmalzeme.Columns.Add("Cari_Adi", GetType(String))
        TBmalzeme.Columns.Add("Vardiya_No", GetType(String))
        TBmalzeme.Columns.Add("F", GetType(Short)) '//Bekleme 
        TBmalzeme.Columns.Add("ID", GetType(String))

        Dim A As Integer
        For A = 0 To DataGridSatis.RowCount - 1 Step +1
            ' In VB a Dim without an initializer inside a loop keeps its value across iterations.
            ' A row whose Tur is Indirim therefore gets the ID of the row before it, or Nothing
            ' when it is the first row.
            Dim ID As String
            If DataGridSatis.Item("Tur", A).Value <> "Indirim" Then
                ID = Guid.NewGuid().ToString
            Else

            End If
            ' Each row gets fixed values: Primary_Key 0, Fis_Turu "99", Stok_Turu empty,
            ' Indirim_Tutar 0 and F 0. The timestamp string is converted to the Date column on
            ' add, and the grid columns KdvTutari1 and kdvli_tutar feed Kdv_Tutari and
            ' Kdvli_Tutar.
            TBmalzeme.Rows.Add("0", "99", toollblislemno.Text, TextBox7.Text, Format(Now, "yyyy-MM-dd HH:mm:ss"), DataGridSatis.Item("Tip", A).Value, DataGridSatis.Item("Tur", A).Value, DataGridSatis.Item("BarkodKodu", A).Value, DataGridSatis.Item("StokKodu", A).Value, DataGridSatis.Item("StokAdi", A).Value, DataGridSatis.Item("Miktar", A).Value, DataGridSatis.Item("Birim", A).Value, DataGridSatis.Item("BirimFiyat", A).Value, DataGridSatis.Item("DovizliBirimFiyat", A).Value, DataGridSatis.Item("DovizTuru", A).Value, DataGridSatis.Item("Indirim", A).Value, DataGridSatis.Item("Kdv", A).Value, DataGridSatis.Item("OtvTipi", A).Value, DataGridSatis.Item("Otv", A).Value, DataGridSatis.Item("Tutar", A).Value, DataGridSatis.Item("DovizTutari", A).Value, DataGridSatis.Item("KdvTutari1", A).Value, DataGridSatis.Item("OtvTutari", A).Value, txtdepokodu.Text, txtdepoadi.Text, FrmGiris.txtsubekodu.Text, "", "0", DataGridSatis.Item("kdvli_tutar", A).Value, sabitcarikod, sabitcariadi, vno, 0, ID)
        Next

        ' toplamnet is read before it is reassigned below, so this amount is whatever it held when
        ' the method was entered. The two replaces turn a culture-formatted number into SQL
        ' literal form; for example 1.234,50 becomes 1234.50, which assumes dot grouping and a
        ' comma decimal separator.
        Dim VergiToplam As String = FormatNumber((toplamnet), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        VergiToplam = VergiToplam.Replace(".", "")
        VergiToplam = VergiToplam.Replace(",", ".")

        Dim sqlcevir As String
        ' Divides the total by Tur_1 of the TBLDOVKUR row for the selected currency and this
        ' company. With no matching row the table stays empty, so the Alınan Para source has no
        ' rows.
        sqlcevir = "Select '" & VergiToplam & "'/Tur_1 as DovizTutar,@Doviz as Doviz  from TBLDOVKUR where Sembol=@Doviz And Sirket_Kodu=@Sirket_Kodu"
        Dim komutcevir1 As New SqlCommand(sqlcevir, baglanti)
        komutcevir1.Parameters.AddWithValue("@Doviz", CboxDovizTuru.Text)
        komutcevir1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adaptercevir1 As New SqlDataAdapter(komutcevir1)
        ' ExecuteNonQuery needs baglanti to be open already; Fill then runs the same query again
        ' to load the table.
        komutcevir1.ExecuteNonQuery()
        Dim tablocevir1 As New DataTable
        adaptercevir1.Fill(tablocevir1)

        ' Net total is the sum of line amounts, extra tax and VAT. The discount total is not
        ' subtracted here; it goes to the report separately.
        toplamnet = tutartoplam + ekvergitoplami + kdvtoplam

        Dim NetToplam As String = FormatNumber((tutartoplam + ekvergitoplami + kdvtoplam), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        NetToplam = NetToplam.Replace(".", "")
        NetToplam = NetToplam.Replace(",", ".")
        Dim NetGenelIskonto As String = FormatNumber((indirimtoplami), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
        NetGenelIskonto = NetGenelIskonto.Replace(".", "")
        NetGenelIskonto = NetGenelIskonto.Replace(",", ".")
        Dim sqlTOPLAM1 As String
        ' Returns one row of money values. Toplam carries the freshly computed sum, Indirim the
        ' discount total, and the column named NetToplam carries the VergiToplam figure.
        sqlTOPLAM1 = "Select CONVERT(money,'" & NetToplam & "') as Toplam," & "CONVERT(money,'" & NetGenelIskonto & "') as Indirim," & "CONVERT(money,'" & VergiToplam & "') as NetToplam"
        Dim komut4520 As New SqlCommand(sqlTOPLAM1, baglanti)
        Dim adapter4520 As New SqlDataAdapter(komut4520)
        komut4520.ExecuteNonQuery()
        Dim tablo4520 As New DataTable
        adapter4520.Fill(tablo4520)

        ' The template is loaded from the raporlar folder beside the executable. The three tables
        ' are registered under the names it binds to, and each is enabled so that Prepare includes
        ' it.
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\HızlıSatısFisi.frx")
        report1.RegisterData(TBmalzeme, "Satış Bilgileri")
        report1.GetDataSource("Satış Bilgileri").Enabled = True
        report1.RegisterData(tablocevir1, "Alınan Para")
        report1.GetDataSource("Alınan Para").Enabled = True
        report1.RegisterData(tablo4520, "Toplamlar")
        report1.GetDataSource("Toplamlar").Enabled = True

        report1.Prepare()
        ' Prints without showing a print dialog, so the cashier is not prompted.
        report1.PrintSettings.ShowDialog = False
        report1.Print()

        ' Selecting the barcode box's text lets the next scan overwrite what was there.
        TxtBarkod.Focus()
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100

    End Sub

    ''' <summary>
    ''' Printing requires permission 812. On refusal, focus also goes back to the barcode box with
    ''' its text selected.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles BtnYazdir.Click
        Dim onay As Boolean
        Yetki_Sorgula("812", onay)

        If onay = True Then
            Satis1Yazdir()

        Else
            Dim y As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100

            TxtBarkod.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Shows Panel2 centred on the form. For example, a 1000-wide form and a 400-wide panel give x
    ''' = 300; the Double results of / are converted to Integer for the Point.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles BtnParaUstu.Click
        Dim onay As Boolean
        Yetki_Sorgula("819", onay)

        If onay = True Then
            Panel2.Visible = True
            Panel2.Location = New Point((Me.Width - Panel2.Width) / 2, (Me.Height - Panel2.Height) / 2)
            TxtBarkod.Focus()
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100

        Else
            Dim y As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100

            TxtBarkod.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Hides the change panel and leaves focus where it is.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Lists the receipts in TBLHSBLIST for the current company whose F is '0', then rebuilds the
    ''' button strip in FlowLayoutPanel3 from them.
    ''' </summary>
    Sub BekleyenFisleriListele()
        Dim Baglayici As New BindingSource
        Dim Veri_Seti As New DataSet
        Dim Sorgu As String

        Sorgu = "SELECT  IslemNo,Fis_No,Tutar FROM [TBLHSBLIST] WHERE Sirket_Kodu=@Sirket_Kodu AND F='0'"

        Dim Komut_xs As New SqlCommand(Sorgu, baglanti)
        Komut_xs.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptor_xs As New SqlDataAdapter(Komut_xs)
        ' TBLCariHAR2 is only the DataSet key used on the next line to pick the filled table.
        Adaptor_xs.Fill(Veri_Seti, "TBLCariHAR2")
        Baglayici.DataSource = Veri_Seti.Tables("TBLCariHAR2")
        DataGridView7.DataSource = Baglayici
        DataGridView7.Refresh()
        ' Disposing a control removes it from its parent, so Controls(0) moves on with each pass
        ' and the loop ends when the panel is empty. A font is disposed only when it is not the
        ' panel's own font object, because the X buttons inherit the panel's font while each
        ' receipt button gets its own new Font.
        While FlowLayoutPanel3.Controls.Count > 0
            Dim eskibuton As Control = FlowLayoutPanel3.Controls(0)
            Dim eskifont As Font = eskibuton.Font
            Dim kendifontu As Boolean = eskifont IsNot FlowLayoutPanel3.Font
            eskibuton.Dispose()
            If kendifontu Then eskifont.Dispose()
        End While

        Dim index2 As Integer
        ' Each row of the freshly bound grid becomes a pair of buttons. The first is 130 wide and
        ' shows Fis_No, a dash and Tutar as currency with two decimals; the second is a 20-wide X
        ' button.
        For index2 = 0 To DataGridView7.RowCount - 1 Step +1
            kaldirbuton = New Button
            kaldirbuton.Text = "X"
            kaldirbuton.Tag = DataGridView7.Item("IslemNo", index2).Value
            kaldirbuton.Height = 40
            kaldirbuton.Width = 20
            kaldirbuton.Margin = New Padding(0, 3, 3, 3)
            kaldirbuton.TextAlign = ContentAlignment.MiddleCenter


            bekleyenbuton = New Button
            bekleyenbuton.Text = DataGridView7.Item("Fis_No", index2).Value & "-" & FormatCurrency(DataGridView7.Item("Tutar", index2).Value, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

            bekleyenbuton.Tag = DataGridView7.Item("IslemNo", index2).Value
            bekleyenbuton.Height = 40
            bekleyenbuton.Width = 130

            ' The zero right margin here and the zero left margin on the X button let the pair sit
            ' flush. Adding the receipt button first keeps it to the left of its X.
            bekleyenbuton.Margin = New Padding(3, 3, 0, 3)
            bekleyenbuton.Font = New Font("Tahoma", 8)
            bekleyenbuton.TextAlign = ContentAlignment.MiddleCenter
            FlowLayoutPanel3.Controls.Add(bekleyenbuton)
            FlowLayoutPanel3.Controls.Add(kaldirbuton)
            ' Both buttons in a pair hold the same IslemNo in Tag, and each handler receives the
            ' pressed button as sender. kaldirbuton and bekleyenbuton are form fields, so after
            ' the loop they point at the last pair.
            AddHandler bekleyenbuton.Click, AddressOf bekleyenbuton_Click
            AddHandler kaldirbuton.Click, AddressOf kaldirbuton_Click
        Next

    End Sub

    ''' <summary>
    ''' Listing requires permission 835. After the buttons are rebuilt, the form switches to the
    ''' second tab, index 1.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles BtnBListesi.Click
        Dim onay As Boolean
        Yetki_Sorgula("835", onay)

        If onay = True Then
            BekleyenFisleriListele()
            TabControl1.SelectedIndex = 1

        Else
            Dim y As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If

    End Sub

    ''' <summary>
    ''' Quick-cash buttons write a fixed amount to TextBox16 with two decimals in the current
    ''' culture; each press replaces the value rather than adding to it.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        TextBox16.Text = FormatNumber("200", 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        TextBox16.Text = FormatNumber("100", 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        TextBox16.Text = FormatNumber("50", 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        TextBox16.Text = FormatNumber("20", 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub

    Private Sub Button21_Click(sender As Object, e As EventArgs) Handles Button21.Click
        TextBox16.Text = FormatNumber("10", 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
    End Sub


    ''' <summary>
    ''' Closes the keypad without applying TextBox6 and returns focus to the barcode box.
    ''' </summary>
    Private Sub MetroTile32_Click(sender As Object, e As EventArgs) Handles MetroTile32.Click
        GroupBox2.Visible = False
        TxtBarkod.Focus()
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100
    End Sub

    ''' <summary>
    ''' Opens the keypad in pre-sale quantity mode. Label6's text is the mode flag that
    ''' BtnFiyatMiktarTamam compares, so these strings must match exactly. Unlike BtnMiktar, this
    ''' neither recentres GroupBox2 nor hides CheckFiyatDegistir.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        GroupBox2.Text = "Miktar Belirleme"
        GroupBox2.Visible = True
        Label6.Text = "Miktar Satıs Oncesi"
        TextBox6.Clear()
        TextBox6.Focus()
    End Sub

    ''' <summary>
    ''' Applies TextBox6 according to the mode text in Label6. Any other text changes nothing, but
    ''' the keypad still closes and the customer display is still refreshed.
    ''' </summary>
    Private Sub MetroTile31_Click(sender As Object, e As EventArgs) Handles BtnFiyatMiktarTamam.Click
        If Label6.Text = "Miktar Satıs Oncesi" Then
            ' Before the sale, the keypad value only goes to TextBox2, which TextBox2_TextChanged
            ' mirrors onto Button2. An empty or non-numeric value keeps the keypad open.
            If Not IsNumeric(TextBox6.Text) Then Exit Sub
            TextBox2.Text = TextBox6.Text
        End If
        ' Post-sale quantity edits the current grid row. Tutar is the VAT-free line amount:
        ' kdvli_fiyat divided by (100 + Kdv) / 100, times Miktar. For example, kdvli_fiyat 118,
        ' Kdv 18 and Miktar 2 give 200, then BirimFiyat 100, KdvTutari1 (118 − 100) × 2 = 36 and
        ' kdvli_tutar 236, each rounded to four places away from zero.
        If Label6.Text = "Miktar Satıs Sonrası" Then

            If TextBox6.Text.Trim() = "" Then Exit Sub
            DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value = TextBox6.Text
            DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value / ((100 + DataGridSatis.Item("Kdv", DataGridSatis.CurrentCell.RowIndex).Value) / 100) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)

            ' With Miktar 0 the division is skipped, so BirimFiyat keeps its earlier value and
            ' KdvTutari1 below comes out as 0.
            If CDbl(DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value) <> 0 Then DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value) / DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value, 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal((DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value - DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value) * (DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value)), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value * (DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value)), 4, MidpointRounding.AwayFromZero)

            ' kdvli_fiyat itself is rounded last, after the derived cells have been computed from
            ' its unrounded value.
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)

            ' Satirtoplamlarial runs only after all of the row's cells are rewritten, so it sees
            ' the new values.
            Satirtoplamlarial()

        End If


        ' Post-sale price replaces the VAT-inclusive unit price, then recomputes the same cells as
        ' the quantity mode, using the row's existing Miktar.
        If Label6.Text = "Fiyat Satıs Sonrası" Then
            If TextBox6.Text.Trim() = "" Then Exit Sub
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value = TextBox6.Text
            DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value / ((100 + DataGridSatis.Item("Kdv", DataGridSatis.CurrentCell.RowIndex).Value) / 100) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)

            If CDbl(DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value) <> 0 Then DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value) / DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value, 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal((DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value - DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value) * (DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value)), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value * (DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value)), 4, MidpointRounding.AwayFromZero)

            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            ' When CheckFiyatDegistir is ticked, the new price also becomes the stock card's
            ' Satis_Fiyati1, stored without VAT.
            If CheckFiyatDegistir.Checked = True Then


                Dim veritab25 As String
                veritab25 = TextBox6.Text
                veritab25 = veritab25.Replace(".", "")
                veritab25 = veritab25.Replace(",", ".")
                'KDVORAN
                Dim KDVORAN251 As Integer
                ' The VAT rate is looked up by stock code alone. If no row or a null comes back,
                ' KDVORAN251 stays 0 and the full entered price is stored.
                Dim kdvoransorgu As New SqlCommand("Select Kdv_Oran1 FROM TBLSTOK WHERE Stok_Kodu=@Stok_Kodu", baglanti)
                kdvoransorgu.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("StokKodu", DataGridSatis.CurrentCell.RowIndex).Value
                Dim kdvoransonuc As Object = kdvoransorgu.ExecuteScalar()
                If kdvoransonuc IsNot Nothing AndAlso Not IsDBNull(kdvoransonuc) Then
                    KDVORAN251 = Convert.ToInt32(kdvoransonuc)
                End If

                Dim yenisatisfiyati1 As String = "UPDATE [TBLSTOK]  SET [Satis_Fiyati1] = @SatisFiyati1 WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                Dim yenisatis1 As New SqlCommand(yenisatisfiyati1, baglanti)

                yenisatis1.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("StokKodu", DataGridSatis.CurrentCell.RowIndex).Value
                ' For example, an entered 59 with rate 18 stores 59 / 1.18 = 50. The update
                ' touches only the row for this stock code and company.
                yenisatis1.Parameters.Add("@SatisFiyati1", SqlDbType.Money).Value = Math.Round(TextBox6.Text / (((100 + (KDVORAN251))) / 100), 4)
                yenisatis1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                yenisatis1.ExecuteNonQuery()
            End If
            Satirtoplamlarial()

        End If

        ' This runs in every mode, including pre-sale quantity, before the keypad closes.
        Dim musterieraniaciklar = Application.OpenForms().OfType(Of FrmMusteriEkrani)().Any
        If musterieraniaciklar = True Then
            MusteriEkraninaYolla()
        Else
        End If

        GroupBox2.Visible = False
        TxtBarkod.Focus()
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100


    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Button2.Text = TextBox2.Text
    End Sub


    ''' <summary>
    ''' Clears the entry and enables MetroTile27, the comma key.
    ''' </summary>
    Private Sub MetroTile15_Click(sender As Object, e As EventArgs) Handles MetroTile15.Click
        TextBox6.Clear()
        MetroTile27.Enabled = True
    End Sub

    ''' <summary>
    ''' Digit tiles only append text; nothing checks the value until the confirm tile is pressed.
    ''' </summary>
    Private Sub MetroTile17_Click(sender As Object, e As EventArgs) Handles MetroTile17.Click
        TextBox6.Text = TextBox6.Text + "1"
    End Sub

    Private Sub MetroTile18_Click(sender As Object, e As EventArgs) Handles MetroTile18.Click
        TextBox6.Text = TextBox6.Text + "2"
    End Sub

    Private Sub MetroTile19_Click(sender As Object, e As EventArgs) Handles MetroTile19.Click
        TextBox6.Text = TextBox6.Text + "3"
    End Sub

    Private Sub MetroTile20_Click(sender As Object, e As EventArgs) Handles MetroTile20.Click
        TextBox6.Text = TextBox6.Text + "4"
    End Sub

    Private Sub MetroTile21_Click(sender As Object, e As EventArgs) Handles MetroTile21.Click
        TextBox6.Text = TextBox6.Text + "5"
    End Sub

    Private Sub MetroTile22_Click(sender As Object, e As EventArgs) Handles MetroTile22.Click
        TextBox6.Text = TextBox6.Text + "6"
    End Sub

    Private Sub MetroTile23_Click(sender As Object, e As EventArgs) Handles MetroTile23.Click
        TextBox6.Text = TextBox6.Text + "7"
    End Sub

    Private Sub MetroTile24_Click(sender As Object, e As EventArgs) Handles MetroTile24.Click
        TextBox6.Text = TextBox6.Text + "8"
    End Sub

    Private Sub MetroTile25_Click(sender As Object, e As EventArgs) Handles MetroTile25.Click
        TextBox6.Text = TextBox6.Text + "9"
    End Sub

    Private Sub MetroTile26_Click(sender As Object, e As EventArgs) Handles MetroTile26.Click
        TextBox6.Text = TextBox6.Text + "0"
    End Sub

    ''' <summary>
    ''' Adds one half unless the entry already has a comma. CDbl parses "0,5" with the current
    ''' culture, so the half depends on a comma decimal separator; 2 becomes 2,5, and the comma in
    ''' the result then blocks a second press. An empty or non-numeric entry raises
    ''' InvalidCastException and leaves the half alone.
    ''' </summary>
    Private Sub MetroTile28_Click(sender As Object, e As EventArgs) Handles MetroTile28.Click
        If TextBox6.Text.Contains(",") Then
            Exit Sub
        Else
            Try
                TextBox6.Text = CDbl(TextBox6.Text) + CDbl("0,5")
            Catch ex As InvalidCastException
                TextBox6.Text = 0 + CDbl("0,5")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Appends a decimal comma at most once per entry.
    ''' </summary>
    Private Sub MetroTile27_Click(sender As Object, e As EventArgs) Handles MetroTile27.Click
        If TextBox6.Text.Contains(",") Then
            Exit Sub
        Else
            TextBox6.Text = TextBox6.Text + ","
        End If
    End Sub

    ''' <summary>
    ''' Late-bound subtraction converts the text to a number, so 3 becomes 2, and the result may go
    ''' below zero. An empty or non-numeric entry raises InvalidCastException and gives -1.
    ''' </summary>
    Private Sub MetroTile30_Click(sender As Object, e As EventArgs) Handles MetroTile30.Click
        Try
            TextBox6.Text = TextBox6.Text - 1
        Catch ex As InvalidCastException
            TextBox6.Text = -1
        End Try
    End Sub

    ''' <summary>
    ''' As in the minus tile, the text is converted and added numerically, so 3 becomes 4 rather
    ''' than 31. An entry that cannot be converted gives 1.
    ''' </summary>
    Private Sub MetroTile29_Click(sender As Object, e As EventArgs) Handles MetroTile29.Click
        Try
            TextBox6.Text = TextBox6.Text + 1
        Catch ex As InvalidCastException
            TextBox6.Text = 1
        End Try
    End Sub

    ''' <summary>
    ''' A quantity change after the sale needs permission 818. It centres the keypad, hides
    ''' CheckFiyatDegistir (which only the price mode reads) and sets the post-sale quantity mode.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BtnMiktar.Click
        Dim onay As Boolean
        Yetki_Sorgula("818", onay)

        If onay = True Then

            GroupBox2.Text = "Miktar Belirleme"
            GroupBox2.Location = New Point((Me.Width - GroupBox2.Width) / 2, (Me.Height - GroupBox2.Height) / 2)
            CheckFiyatDegistir.Visible = False
            GroupBox2.Visible = True
            Label6.Text = "Miktar Satıs Sonrası"
            TextBox6.Clear()
            TextBox6.Focus()
        Else

            Dim y As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")

        End If
    End Sub

End Class

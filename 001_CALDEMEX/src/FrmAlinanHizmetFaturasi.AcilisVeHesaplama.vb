' Records a purchased-service invoice form: it sets up the line grid and its lookup lists on load,
' fills a line from the service table, totals the lines, and can post the net amount to a cash
' box. Every query runs on the shared connection `baglanti` and is filtered by the company code in
' `FrmGiris.txtsubekodu`. Several lookups fill a hidden grid first and then copy that grid's cells
' into a combo box. `Satirtoplamlarial` writes the net total into `TxtNetTutar`.
' `Fisi_Kasaya_Isle` later posts that text, so totals must be computed before posting.
Imports System.Data.SqlClient
Partial Public Class FrmAlinanHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts the invoice as a credit entry in the cash-box ledger, but only when a cash box is
    ''' shown in the combo. The load handler clears the cash-box selection, so nothing is posted
    ''' until the user picks one.
    ''' </summary>
    Public Sub Fisi_Kasaya_Isle()
        If CBoxKasa.Text <> "" Then
            ' The column list and the VALUES list must stay in the same order and have the same
            ' count; the parameters below are bound by name.
            Dim insertsorgu As String = "INSERT INTO [TBLKASAISL] " &
            "           ([Tarih]" &
            "          ,[Islem_No]" &
            "         ,[Belge_No]" &
            "        ,[Islem_Turu]" &
            "       ,[Aciklama]" &
            "      ,[K_Farki_D_Turu]" &
            "     ,[Borc]" &
            "    ,[Alacak]" &
            "   ,[Tutar]" &
            "  ,[Islem_Aciklamasi]" &
            "  ,[Kasa_Kodu]" &
            "  ,[Kasa_Adi]" &
            "  ,[Sirket_Kodu]" &
            "  ,[F]" &
            "  ,[Kullanici]" &
            "  ,[KayitTarihi])" &
            "   VALUES" &
            "         (@Tarih" &
            "       ,@Islem_No" &
            "      ,@Belge_No" &
            "     ,@Islem_Turu" &
            "    ,@Aciklama" &
            "   ,@K_Farki_D_Turu" &
            "  ,@Borc" &
            "         ,@Alacak" &
            "        ,@Tutar" &
            "       ,@Islem_Aciklamasi" &
            "      ,@Kasa_Kodu" &
            "     ,@Kasa_Adi" &
            "    ,@Sirket_Kodu" &
            "   ,@F" &
            "  ,@Kullanici" &
            "   ,@KayitTarihi)  "
            ' Runs on the form's shared connection, which must already be open when this is
            ' called.
            Dim insertkomutu As New SqlCommand(insertsorgu, baglanti)

            insertkomutu.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturatarihi.Value
            insertkomutu.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            insertkomutu.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
            ' A fixed label that marks the ledger row as coming from a purchased-service invoice.
            insertkomutu.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "ALINAN HIZMET FATURASI"
            insertkomutu.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            insertkomutu.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            insertkomutu.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
            ' The amount goes in as the formatted text of the net total, and the parameter
            ' converts it to money. Debit and Tutar stay zero, so the whole invoice shows as a
            ' credit.
            insertkomutu.Parameters.Add("@Alacak", SqlDbType.Money).Value = TxtNetTutar.Text
            insertkomutu.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            insertkomutu.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = ""
            ' Stores the cash box's code from ValueMember and its display name from DisplayMember.
            insertkomutu.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = CBoxKasa.SelectedValue.ToString
            insertkomutu.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = CBoxKasa.Text
            insertkomutu.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            ' F is always written as 0; the service lookup in this form filters its own table on
            ' F='0'.
            insertkomutu.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            insertkomutu.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            insertkomutu.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            insertkomutu.CommandType = CommandType.Text
            insertkomutu.ExecuteNonQuery()
        End If
    End Sub
    ''' <summary>
    ''' Restores the user's saved grid column layout, then loads the units, currencies, salespeople
    ''' and cash boxes used by the invoice lines and header.
    ''' </summary>
    Private Sub FrmAlinanHizmetFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sutunlar As String
        ' Reads the user's saved list of visible column names for this company.
        Dim kullanicikomut As New SqlCommand("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        kullanicikomut.Parameters.AddWithValue("@Kullanici_kodu", "" & FrmGiris.KullaniciKodu)
        kullanicikomut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' An empty string comes back when no row or a NULL value is found.
        sutunlar = Tekil_Deger_Al(kullanicikomut, "FaturaAlanlari", "")
        ' Lists every grid column name so each one can be checked against the saved layout.
        cols.Items.Clear()
        For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(DataGridKalemler.Columns(i).Name)
        Next
        ' The saved value is a comma-separated list of column names; text comparison is used when
        ' splitting.
        Dim kllan As Object = Split(sutunlar, ",", -1, CompareMethod.Text)
        For i As Integer = 0 To UBound(kllan)
            SecilenList.Items.Add(kllan(i))
        Next
        ' A column whose name is not in the saved list is hidden and moved to the removed list.
        ' With no saved list, no column is hidden.
        For Each obj In cols.Items
            If sutunlar <> "" AndAlso Not SecilenList.Items.Contains(obj) Then
                KaldirilanList.Items.Add(obj)
                DataGridKalemler.Columns(obj.ToString).Visible = False
            End If
        Next

        ' The unit price column is hidden after the layout is applied, whatever the saved list
        ' says.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        Dim kdvkomut As New SqlCommand("SELECT AL_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
        kdvkomut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' Reads the company's VAT-inclusion setting; without a row it defaults to "Dahil". The
        ' service lookup copies this into each line's Kdv_D_H cell.
        kdvstr = Tekil_Deger_Al(kdvkomut, "AL_Kdv_D_H", "Dahil")
        DtFaturatarihi.Value = Now
        DtIrsaliyetarihi.Value = Now
        ' Shows the time part of the invoice date, which was just set to now.
        TextBox2.Text = Format(DtFaturatarihi.Value, "HH:mm:ss")

        Dim bindingSource1 As New BindingSource()
        Dim dataSet1 As New DataSet()
        Dim sorguifadesi As String
        ' Loads the company's units into a hidden grid so they can become the items of the line
        ' grid's Birim column.
        sorguifadesi = "SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komut As New SqlCommand(sorguifadesi, baglanti)
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim adaptor = New SqlDataAdapter(komut)
        adaptor.Fill(dataSet1, "TBLSTOKBarkod")
        bindingSource1.DataSource = dataSet1.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = bindingSource1
        DataGridView5.Refresh()
        Birim.Items.Clear()

        For i As Integer = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5.Item("Birim", i).Value)
        Next
        ' Widths are set after the layout step, so they also apply to hidden columns.
        DataGridKalemler.Columns("Stok_Adi").Width = 300
        DataGridKalemler.Columns("Tur").Width = 85
        DataGridKalemler.Columns("Barkod_Kodu").Width = 85
        DataGridKalemler.Columns("Stok_Kodu").Width = 85
        DataGridKalemler.Columns("Miktar").Width = 85
        DataGridKalemler.Columns("Birim").Width = 85
        Dovizleri_Getir()
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' The salesperson and cash-box combos start with no selection, so the user must pick one.
        CboxPlasiyer.SelectedIndex = -1
        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        CBoxKasa.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Runs the query and returns the named field of the first row. It returns the given default
    ''' when no row comes back or the field is NULL, and ignores any further rows.
    ''' </summary>
    Private Function Tekil_Deger_Al(komut As SqlCommand, alan As String, varsayilan As String) As String
        Dim tablo As New DataTable()
        Using adaptor As New SqlDataAdapter(komut)
            adaptor.Fill(tablo)
        End Using
        If tablo.Rows.Count > 0 AndAlso Not IsDBNull(tablo.Rows(0)(alan)) Then
            Return tablo.Rows(0)(alan).ToString()
        End If
        Return varsayilan
    End Function
    ''' <summary>
    ''' Fills the currency combo with the company's currency symbols through the hidden grid
    ''' DataGridView2.
    ''' </summary>
    Public Sub Dovizleri_Getir()
        Dim i As Integer
        Dim bindingSource1 As New BindingSource()
        Dim dataSet1 As New DataSet()
        Dim sorguifadesi As String
        sorguifadesi = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komut As New SqlCommand(sorguifadesi, baglanti)
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim adaptor = New SqlDataAdapter(komut)
        adaptor.Fill(dataSet1, "TBLilCARI")
        bindingSource1.DataSource = dataSet1.Tables("TBLilCARI")
        DataGridView2.DataSource = bindingSource1
        DataGridView2.Refresh()
        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()
        For i = 0 To bindingSource1.Count - 1
            ComboBox1.Items.Add(DataGridView2.Item("Sembol", i).Value)
        Next
        ' Index 0 is selected only when the company has at least one currency row.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Looks up the service whose code was typed into the current line's Stok_Kodu cell. It
    ''' searches only active rows (F='0') of this company.
    ''' </summary>
    Public Sub StokKoduAra()
        Dim bindingSource1 As New BindingSource()
        Dim dataSet1 As New DataSet()
        Dim sorguifadesi As String
        sorguifadesi = "SELECT * FROM TBLHZMT WHERE F='0' AND Sirket_Kodu=@Sirket_Kodu AND Hizmet_Kodu = @Hizmet_Kodu"
        Dim komut As New SqlCommand(sorguifadesi, baglanti)
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' Prefixing with "" turns an empty or null cell into an empty string before it is used as
        ' the parameter.
        komut.Parameters.AddWithValue("@Hizmet_Kodu", "" & DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
        Dim adaptor = New SqlDataAdapter(komut)
        adaptor.Fill(dataSet1, "TBLSTOKHzmt")
        bindingSource1.DataSource = dataSet1.Tables("TBLSTOKHzmt")
        DataGridView4.DataSource = bindingSource1
        DataGridView4.Refresh()
        ' The line is filled only when the lookup grid holds exactly one row. Otherwise the line
        ' is left as it was.
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Hizmet_Kodu", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Hizmet_Adi", 0).Value
            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim", 0).Value
            ' The service's VAT rate becomes the line's Kdv percentage, which Satirtoplamlarial
            ' uses to compute Kdv_Tutari.
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Orani", 0).Value
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            ' Remembers the matched service's unit in `fiyatbirimi`.
            fiyatbirimi = DataGridView4.Item("Birim", 0).Value
        End If
    End Sub
    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one empty row above the current row, so a current cell must exist.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub
    ''' <summary>
    ''' Recomputes every line's amount, net and VAT, applies discount rows to the line above them,
    ''' and then writes the header totals. It reads the Tutar, Miktar, Birim_Fiyat, Kdv, Indirim,
    ''' Puan, Puan_Degeri, Vergi_Kodu and Vergi_Orani cells by column name.
    ''' </summary>
    Public Sub Satirtoplamlarial()
        indirimlitutar = 0
        Dim i As Integer
        Dim netTutartoplam As Double = 0
        Dim kdvToplam As Double
        Dim ExciseTaxToplam As Double
        Dim indirimtop As Double
        Dim satirDiscountedAmount As Double
        ' Despite its name, this holds the row index of the most recent normal line, which the
        ' following discount rows write back to.
        Dim ToplamVergi As Integer
        Dim vergitoplam As Double
        Dim tevkifattop As Double
        Dim indirimliTutarToplam As Double
        Dim PuanToplam As Double
        Dim ToplamPuanDegeri As Double
        Dim ToplamTevkifat As Double
        Dim distotal As Double
        Dim score As Double
        For i = 0 To DataGridKalemler.RowCount - 1
            ' Promotion rows and rows with a NULL Tutar are skipped here; they still count in the
            ' second loop. `And` does not short-circuit, so both sides are always evaluated.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value <> "Promosyon" Then
                If Not IsDBNull(DataGridKalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value) Then
                    ' Tutar is first set to quantity times unit price, rounded to 4 places. A
                    ' discount row then overwrites it with its discount amount.
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                    Select Case DataGridKalemler.Item("Tur", i).Value
                        Case "Indirim"
                            DataGridKalemler.Rows.Item(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows.Item(i).DefaultCellStyle.BackColor = Color.LightGray

                            ' Discounts cascade on the last normal line. For a 1000 line with 10%
                            ' then 5%, the first gives 100 and a net of 900. The second gives
                            ' (1000-100)*5/100 = 45, so the accumulated discount is 145 and the
                            ' line's net becomes 855.
                            score = DataGridKalemler.Item("Indirim", i).Value
                            distotal = Math.Round(((satirDiscountedAmount - indirimtop) * score) / 100, 2)
                            indirimtop = indirimtop + distotal
                            DataGridKalemler.Item("Tutar", i).Value = distotal
                            ' The discounted net and its VAT are written back to the normal line
                            ' at index ToplamVergi, not to the discount row.
                            DataGridKalemler.Item("NetTutar", ToplamVergi).Value = Math.Round(satirDiscountedAmount - indirimtop, 4)
                            DataGridKalemler.Item("Kdv_Tutari", ToplamVergi).Value = Math.Round(DataGridKalemler.Item("NetTutar", ToplamVergi).Value * (DataGridKalemler.Item("Kdv", ToplamVergi).Value / 100), 4)
                            indirimliTutarToplam = indirimliTutarToplam + distotal
                        Case Else
                            ' A normal line starts a new discount chain: its amount becomes the
                            ' base, and the accumulated discount and rate are reset.
                            satirDiscountedAmount = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                            ' VAT is added on top of the net at the line's Kdv rate, e.g. 1000 at
                            ' 20 gives 200.
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)
                            ToplamVergi = i
                            distotal = 0
                            indirimtop = 0
                            score = 0
                    End Select
                End If
            End If
            ' Expense lines are summed separately into the total shown in TxtToplamMasraf.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                tevkifattop = tevkifattop + DataGridKalemler.Item("NetTutar", i).Value
            End If
        Next
        Dim tevkifatsatirtoplam As Double = 0
        For i = 0 To DataGridKalemler.RowCount - 1
            ' Sums every row, discount rows included, so each summed cell must hold a number.
            kdvToplam = kdvToplam + DataGridKalemler.Item("Kdv_Tutari", i).Value
            netTutartoplam = netTutartoplam + DataGridKalemler.Item("NetTutar", i).Value
            PuanToplam = PuanToplam + DataGridKalemler.Item("Puan", i).Value
            ToplamPuanDegeri = ToplamPuanDegeri + DataGridKalemler.Item("Puan_Degeri", i).Value
            If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                ' Tax code "9015" marks withholding. The withheld part is that share of the line's
                ' VAT, e.g. 200 VAT at rate 50 withholds 100, and no extra tax is charged on the
                ' line. Any other code charges an extra tax on the net at Vergi_Orani.
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = "9015" Then
                    tevkifatsatirtoplam = DataGridKalemler.Item("Kdv_Tutari", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = 0
                    ComboBox6.Text = "TEVKIFAT"
                Else
                    ExciseTaxToplam = DataGridKalemler.Item("NetTutar", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = ExciseTaxToplam
                    tevkifatsatirtoplam = 0
                End If
                ToplamTevkifat = ToplamTevkifat + tevkifatsatirtoplam
            End If
            vergitoplam = vergitoplam + DataGridKalemler.Item("Vergi_Tutari", i).Value
        Next
        Dim netodeme As Double
        ' Net plus extra taxes plus VAT less withholding. For a net of 1000, VAT of 200 and
        ' withholding of 100, this gives 1100.
        netodeme = netTutartoplam + vergitoplam + (kdvToplam - ToplamTevkifat)
        TxtToplamKdv.Text = FormatNumber(Math.Round(kdvToplam, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(indirimliTutarToplam, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(vergitoplam, 2), 2)
        TxtNetTutar.Text = FormatNumber(Math.Round(netodeme, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(netTutartoplam, 2), 2)
        TextBox20.Text = FormatNumber(Math.Round(PuanToplam, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(ToplamPuanDegeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(tevkifattop, 2), 2)
        ' Withholding is displayed as a negative amount because it reduces the payable total.
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-ToplamTevkifat, 2), 2)
    End Sub
End Class

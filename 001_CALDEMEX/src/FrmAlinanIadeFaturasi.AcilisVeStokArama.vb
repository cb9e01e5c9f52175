' Sets up an invoice form, fills its item rows from the stock table, and posts the invoice to the
' cash ledger. On load it reads the company's VAT setting, unit names, currency symbols, sales
' reps, cash boxes and depots. It then restores the item grid's column layout from a settings
' file, creating that file from the current grid when it cannot be read. StokKoduAra prices the
' current grid row using the kdvstr value set during load and the fiyatturu field.
' Fisi_Kasaya_Isle writes the net total as a credit to the chosen cash box and refreshes the cash
' transactions form.
Imports System.Data.SqlClient

Partial Public Class FrmAlinanIadeFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one cash-ledger row for this invoice. The amount goes in Alacak, while Borc and Tutar
    ''' stay 0. ExecuteNonQuery needs baglanti to be open already, because unlike the adapter Fill
    ''' calls in this form it does not open the connection itself.
    ''' </summary>
    Public Sub Fisi_Kasaya_Isle()
        ' With no cash box text, nothing is written. Load clears the cash box selection, so
        ' nothing is posted until the user picks a box.
        If CBoxKasa.Text = "" Then
        Else
            Dim KasaIslemKaydetSorgusu As String = "INSERT INTO [TBLKASAISL]" &
                                                   "            ([Tarih]" &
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
                                                   "  ,@F" &
                                                   "  ,@Kullanici" &
                                                   "  ,@KayitTarihi) "
            Dim KasaIslemKaydetKmtBlg As SqlCommand = New SqlCommand(KasaIslemKaydetSorgusu, baglanti)

            KasaIslemKaydetKmtBlg.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
            KasaIslemKaydetKmtBlg.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            KasaIslemKaydetKmtBlg.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            KasaIslemKaydetKmtBlg.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "A.IADE FATURASI"
            KasaIslemKaydetKmtBlg.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            KasaIslemKaydetKmtBlg.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            KasaIslemKaydetKmtBlg.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
            ' The text box string is handed to a Money parameter, so it is converted only when the
            ' command runs.
            KasaIslemKaydetKmtBlg.Parameters.Add("@Alacak", SqlDbType.Money).Value = TxtNetTutar.Text
            KasaIslemKaydetKmtBlg.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            KasaIslemKaydetKmtBlg.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = ""
            ' The code is taken from the combo's ValueMember (Kasa_Kodu) and the name from its
            ' displayed text.
            KasaIslemKaydetKmtBlg.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = CBoxKasa.SelectedValue.ToString
            KasaIslemKaydetKmtBlg.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = CBoxKasa.Text
            KasaIslemKaydetKmtBlg.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            KasaIslemKaydetKmtBlg.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            KasaIslemKaydetKmtBlg.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            KasaIslemKaydetKmtBlg.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            KasaIslemKaydetKmtBlg.CommandType = CommandType.Text
            KasaIslemKaydetKmtBlg.ExecuteNonQuery()
            ' Refreshes the cash transactions form so the new row shows there.
            FrmKasaIslemleri.Yenile()
        End If
    End Sub

    ''' <summary>
    ''' Load order matters. kdvstr must be set before StokKoduAra runs, and the combos and unit list
    ''' are filled before the saved column layout is applied to DataGridKalemler.
    ''' </summary>
    Private Sub FrmAlinanIadeFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns.Add("KolonAdi", GetType(String))
        dt.Columns.Add("Gizli", GetType(Boolean))
        dt.Columns.Add("Sira", GetType(Integer))
        dt.Columns.Add("Genislik", GetType(Integer))

        ' Id numbers the layout rows 1, 2, 3 and so on as they are added. It serves as the key
        ' because column names are not used as one.
        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1

        dt.PrimaryKey = {dt.Columns("Id")}

        Dim Tip As New DataTable
        Tip.Columns.Add("TipAdi", GetType(String))
        Tip.Columns.Add("TipID", GetType(Integer))
        Tip.Rows.Add("", 0)
        Tip.Rows.Add("Ağırlıklı", 1)
        Tip.Rows.Add("Adetli", 2)

        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' Reads the company's VAT-included/excluded setting for purchases. A missing row or a NULL
        ' value falls back to "Dahil", which StokKoduAra treats as VAT-included.
        Dim KdvSorgusu As New SqlCommand("SELECT AL_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
        KdvSorgusu.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim KdvTablosu As New DataTable
        Dim KdvAdapter As New SqlDataAdapter(KdvSorgusu)
        KdvAdapter.Fill(KdvTablosu)
        If KdvTablosu.Rows.Count > 0 AndAlso Not IsDBNull(KdvTablosu.Rows(0)("AL_Kdv_D_H")) Then
            kdvstr = KdvTablosu.Rows(0)("AL_Kdv_D_H").ToString
        Else
            kdvstr = "Dahil"
        End If
        DtFaturaTarihi.Value = Now()
        DtIrsaliyeTarihi.Value = Now()
        TxtDuzSaati.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")
        '//////////DATA GRİD VİEW5 DOLACAK DATA 
        Dim BS4 As BindingSource = New BindingSource
        ' The unit names go into the grid DataGridView5 first, and the Birim list is then copied
        ' from that grid's cells.
        Dim Ds4 As New DataSet
        Dim SorguKodunuOlustur4 As String = "SELECT Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim cmd4 As New SqlCommand(SorguKodunuOlustur4, baglanti)
        cmd4.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DataAdapter4 As New SqlDataAdapter(cmd4)
        DataAdapter4.Fill(Ds4, "TBLSTOKBarkod")
        BS4.DataSource = Ds4.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = BS4
        DataGridView5.Refresh()

        ' Clearing first keeps the unit list from collecting duplicates.
        Birim.Items.Clear()
        For l As Integer = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5.Item("Birim", l).Value())
        Next l

        '//////////DATA GRİD VİEW2 DOLACAK DATA  DOVİZLERİ GETİRECEK

        Dovizleri_Getir()


        '/////////////DOLACAK YERLER PLASİYER DEPO KASA
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' Sales rep and cash box start unselected, so the user must choose them.
        CboxPlasiyer.SelectedIndex = -1
        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        CBoxKasa.SelectedIndex = -1
        CBoxDepo.DataSource = Depolar()
        CBoxDepo.DisplayMember = "Depo_Adi"
        CBoxDepo.ValueMember = "Depo_Kodu"
        ' The first depot is preselected, which needs at least one depot row.
        CBoxDepo.SelectedIndex = 0

        Dim oku As String
        Dim msjstr As String = Nothing
        Try
            ' The layout file holds one entry per column, separated by commas, each as
            ' Name-Visible-DisplayIndex-Width, for example
            ' "Stok_Kodu-True-0-100,Stok_Adi-True-1-200".
            oku = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Ayarlar\DtAliadeFat.dat")
        Catch ex As Exception
            ' When the file cannot be read, the current grid layout is turned into the same text
            ' format. It is saved and then used as if it had been read.
            For l As Integer = 0 To DataGridKalemler.Columns.Count - 1
                msjstr &= DataGridKalemler.Columns(l).Name & "-" & DataGridKalemler.Columns(l).Visible & "-" & DataGridKalemler.Columns(l).DisplayIndex & "-" & DataGridKalemler.Columns(l).Width & ","
            Next l

            ' Drops the trailing comma left by the loop.
            msjstr = msjstr.Remove(msjstr.Length - 1, 1)
            ' The True argument appends to the file instead of overwriting it.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtAliadeFat.dat", msjstr, True)
            oku = msjstr

        End Try

        ' Entries are split on "," and "-", so column names must contain neither character or the
        ' fields shift.
        dt.Rows.Clear()
        Dim kolonlar() = oku.Split(",")
        For Each kolon In kolonlar
            Dim detay() = kolon.Split("-")
            Dim satir As DataRow = dt.NewRow
            satir("KolonAdi") = detay(0)
            ' The "True"/"False" text is converted to Boolean by the column's type, and the
            ' numbers are converted to Integer the same way.
            satir("Gizli") = detay(1)
            satir("Sira") = detay(2)
            satir("Genislik") = detay(3)
            dt.Rows.Add(satir)
        Next

        ' Every entry must name an existing grid column. The stored Visible, DisplayIndex and
        ' Width are applied to that column in file order.
        For Each sat As DataRow In dt.Rows
            Dim kolonadi = sat("KolonAdi")
            DataGridKalemler.Columns.Item(kolonadi).Visible = sat("Gizli")
            DataGridKalemler.Columns.Item(kolonadi).DisplayIndex = sat("Sira")
            DataGridKalemler.Columns.Item(kolonadi).Width = sat("Genislik")
        Next

        txtfaturano.Focus()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with the company's currency symbols by way of the grid DataGridView2.
    ''' </summary>
    Sub Dovizleri_Getir()
        Dim BS3 As BindingSource = New BindingSource
        Dim Ds3 As New DataSet
        Dim SorguKodunuOlustur As String = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim cmd3 As New SqlCommand(SorguKodunuOlustur, baglanti)
        cmd3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DataAdapter3 As New SqlDataAdapter(cmd3)
        DataAdapter3.Fill(Ds3, "TBLilCARI")
        BS3.DataSource = Ds3.Tables("TBLilCARI")
        DataGridView2.DataSource = BS3
        DataGridView2.Refresh()


        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()
        For l As Integer = 0 To BS3.Count - 1
            ComboBox1.Items.Add(DataGridView2.Item("Sembol", l).Value())
        Next l
        ' Nothing is selected when the company has no currency rows.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Looks up the stock code typed in the current row of DataGridKalemler. When it matches, the
    ''' row's barcode, name, unit, VAT rate, VAT mode, sales prices and purchase price are filled
    ''' in.
    ''' </summary>
    Public Sub StokKoduAra()
        Dim BS5 As BindingSource = New BindingSource
        Dim Ds5 As New DataSet
        Dim SorguKodunuOlustur5 As String = ("SELECT Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Alis_Fiyati1,Satis_Fiyati1,Satis_Fiyati2,Satis_Fiyati3,Satis_Fiyati4,Fiyat_Birimi FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu")
        Dim cmd5 As New SqlCommand(SorguKodunuOlustur5, baglanti)
        cmd5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Appending "" turns an empty cell (Nothing) into an empty string, so the query simply
        ' finds no match.
        cmd5.Parameters.AddWithValue("@Stok_Kodu", DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value & "")
        Dim DataAdapter5 As New SqlDataAdapter(cmd5)
        DataAdapter5.Fill(Ds5, "TBLSTOKStokKodu")
        BS5.DataSource = Ds5.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = BS5
        DataGridView4.Refresh()
        ' The row is filled only when exactly one row comes back. Otherwise the item row is left
        ' as it was.
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Barkod", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
            ' Each new row takes the company-wide VAT mode read on load.
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            Try
                Dim oran As Integer
                ' With VAT-excluded ("Hariç"), the sales prices are copied unchanged and oran is
                ' 0. In any other mode they are raised by the VAT rate.
                If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    DataGridKalemler.Item("Sf1", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value
                    DataGridKalemler.Item("Sf2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati2", 0).Value
                    DataGridKalemler.Item("Sf3", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati3", 0).Value
                    DataGridKalemler.Item("Sf4", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati4", 0).Value
                    oran = 0
                Else
                    oran = DataGridView4.Item("Kdv_Oran1", 0).Value
                    ' The factor is 1.18 for oran 18; for example, a price of 100 becomes 118.00.
                    DataGridKalemler.Item("Sf1", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + oran) * 0.01), 2), 2)
                    DataGridKalemler.Item("Sf2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + oran) * 0.01), 2), 2)
                    DataGridKalemler.Item("Sf3", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + oran) * 0.01), 2), 2)
                    DataGridKalemler.Item("Sf4", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + oran) * 0.01), 2), 2)
                End If
                ' fiyatturu picks which purchase price fills Birim_Fiyat2. If it matches none of
                ' the four strings, Birim_Fiyat2 keeps its earlier value.
                If fiyatturu = "1-1.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + oran) * 0.01)
                End If
                If fiyatturu = "2-2.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + oran) * 0.01)
                End If
                If fiyatturu = "3-3.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + oran) * 0.01)
                End If
                If fiyatturu = "4-4.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + oran) * 0.01)
                End If
                ' Dividing by the same factor turns Birim_Fiyat back into the price without VAT.
                ' For example, a purchase price of 50 at oran 18 gives Birim_Fiyat2 = 59 and
                ' Birim_Fiyat = 50. In "Hariç" mode oran is 0, so both equal the purchase price.
                DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + oran) / 100)
            Catch ex As ArgumentOutOfRangeException
            End Try
            ' Stores the matched item's price unit in the form field fiyatbirimi. An
            ' ArgumentOutOfRangeException in the pricing steps is ignored, and the code still
            ' continues to here.
            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
            ' The tax rate and tax amount are reset to 0 on every successful lookup.
            DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
    End Sub
End Class

' Drives an invoice form: it sets up the form on load, fills item lines in DataGridKalemler from
' stock lookups by stock code or barcode, and posts the net total to the cash ledger table
' TBLKASAISL. Every query runs on the shared connection baglanti and is limited to the company
' code in FrmGiris.txtsubekodu. Load stores the VAT-inclusion setting in the shared field kdvstr,
' which StokKoduAra and barkodkoduara read together with fiyatturu to price a line; both also set
' the shared fiyatbirimi. DataGridView4 and DataGridView5 serve as hidden staging grids: a lookup
' binds its result there and the code then reads the first row's cells.
Imports System.Data.SqlClient

Partial Public Class FrmVerilenIadeFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes one ledger row for this invoice: the net total goes to Borc, Alacak and Tutar are 0,
    ''' and the row is stamped with the logged-in user and the current time.
    ''' </summary>
    Public Sub Fisi_Kasaya_Isle()
        ' Empty Text means no cash box was picked; Load sets SelectedIndex to -1, so nothing is
        ' posted until the user chooses one.
        If CBoxKasa.Text <> "" Then
            Dim sorgu As String
            sorgu = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi]) " &
                 "  VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F   ,@Kullanici    ,@KayitTarihi )  "

            Dim komut As New SqlCommand(sorgu, baglanti)
            komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
            komut.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            komut.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            komut.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "V.IADE FATURASI"
            komut.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            komut.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            ' The text is converted to money only when the command runs, so a blank or non-numeric
            ' TxtNetTutar fails at ExecuteNonQuery.
            komut.Parameters.Add("@Borc", SqlDbType.Money).Value = TxtNetTutar.Text
            komut.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            komut.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = ""
            ' The code comes from the selected item's value and the name from the displayed text,
            ' as bound in Load through ValueMember and DisplayMember.
            komut.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = CBoxKasa.SelectedValue.ToString
            komut.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = CBoxKasa.Text
            komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            komut.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            komut.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            komut.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            komut.CommandType = CommandType.Text
            ' ExecuteNonQuery does not open the connection itself, so baglanti must already be
            ' open here.
            komut.ExecuteNonQuery()
            ' Refreshes the cash operations form so the new row appears there.
            FrmKasaIslemleri.Yenile()
        End If
    End Sub
    ''' <summary>
    ''' Resets only these three customer fields; the other customer fields are left as they are.
    ''' </summary>
    Public Sub CariBilgiFormuTemizle()
        TextBox32.Clear()
        TxtVdNo.Clear()
        CBoxSenaryo.Text = ""
    End Sub

    ''' <summary>
    ''' Load sequence: restore the user's visible columns, read the VAT setting, set the dates, fill
    ''' units and currencies, then bind the salesperson, cash box and warehouse lists with nothing
    ''' selected.
    ''' </summary>
    Private Sub FrmVerilenIadeFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ComboArray
        Dim stralanlar As String
        ' Reads the comma-separated column list saved for this user and company; the result is
        ' expected in stralanlar.
        strdeger_al("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FaturaAlanlari", "", stralanlar)

        Dim i As Integer
        ' cols is rebuilt with every grid column name so each one can be checked against the saved
        ' list.
        cols.Items.Clear()
        For i = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(DataGridKalemler.Columns(i).Name)
        Next

        ' With no saved list no column is hidden below.
        ComboArray = Split(stralanlar, ",", -1, CompareMethod.Text)
        ' With stralanlar = "Stok_Kodu,Miktar" SecilenList gets those two names, and every other
        ' column is hidden below.
        For i = 0 To UBound(ComboArray)
            SecilenList.Items.Add(ComboArray(i))
        Next

        For Each cb As String In cols.Items
            ' Contains is an exact string match, so a saved name with stray spaces hides the real
            ' column.
            If stralanlar <> "" AndAlso Not SecilenList.Items.Contains(cb) Then
                KaldirilanList.Items.Add(cb)
                DataGridKalemler.Columns(cb.ToString).Visible = False
            End If
        Next
        ' Birim_Fiyat is hidden whatever the saved list says; the pricing code derives it from
        ' Birim_Fiyat2.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False

        ' kdvstr falls back to "Dahil"; the pricing code only checks for "Hariç", so any other
        ' value is treated as VAT-inclusive.
        strdeger_al("SELECT ST_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ST_Kdv_D_H", "Dahil", kdvstr)

        DtFaturaTarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now
        ' The time field is taken from the invoice date that was just set to Now.
        TxtDuzSaati.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")

        ' DataGridView5 holds the unit list only until the Birim column items are copied from it
        ' below.
        Dim BS_TBLBirim As New BindingSource
        Dim DS_TBLBirim As New DataSet
        Dim strsorgu As String = "SELECT Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim cmd5 As New SqlCommand(strsorgu, baglanti)
        cmd5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da5 As New SqlDataAdapter(cmd5)
        da5.Fill(DS_TBLBirim, "TBLSTOKBarkod")
        BS_TBLBirim.DataSource = DS_TBLBirim.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = BS_TBLBirim
        DataGridView5.Refresh()

        Birim.Items.Clear()
        Dim i13 As Integer
        For i13 = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5.Item("Birim", i13).Value)
        Next

        DataGridKalemler.Columns("Stok_Adi").Width = 300
        DataGridKalemler.Columns("Tur").Width = 85
        DataGridKalemler.Columns("Barkod_Kodu").Width = 85
        DataGridKalemler.Columns("Stok_Kodu").Width = 85
        DataGridKalemler.Columns("Miktar").Width = 85
        DataGridKalemler.Columns("Birim").Width = 85

        ' This must come after the unit copy, because Dovizleri_Getir rebinds DataGridView5 to the
        ' currency rows.
        Dovizleri_Getir()

        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' SelectedIndex -1 leaves each list unselected until the user picks a value.
        CboxPlasiyer.SelectedIndex = -1

        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        CBoxKasa.SelectedIndex = -1

        CBoxDepo.DataSource = Depolar()
        CBoxDepo.DisplayMember = "Depo_Adi"
        CBoxDepo.ValueMember = "Depo_Kodu"
        CBoxDepo.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Loads the company's currency symbols through DataGridView5 and copies them into ComboBox1.
    ''' </summary>
    Public Sub Dovizleri_Getir()
        Dim i13 As Integer
        Dim BS_TBLBirim As New BindingSource
        Dim DS_TBLBirim As New DataSet
        Dim strsorgu As String = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"

        Dim cmd5 As New SqlCommand(strsorgu, baglanti)
        cmd5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da5 As New SqlDataAdapter(cmd5)
        da5.Fill(DS_TBLBirim, "TBLilCARI")
        BS_TBLBirim.DataSource = DS_TBLBirim.Tables("TBLilCARI")
        DataGridView5.DataSource = BS_TBLBirim
        DataGridView5.Refresh()

        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()
        ' BS_TBLBirim.Count matches the rows bound to DataGridView5, so the loop reads each symbol
        ' once.
        For i13 = 0 To BS_TBLBirim.Count - 1
            ComboBox1.Items.Add(DataGridView5.Item("Sembol", i13).Value)
        Next
        ' Nothing is selected when the company has no currency rows.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills the current line from the TBLSTOK row whose Stok_Kodu equals the code typed in that
    ''' line.
    ''' </summary>
    Public Sub StokKoduAra()
        Dim BS_TBLSTOK As New BindingSource
        Dim DS_TBLSTOK As New DataSet
        Dim strsorgu As String = "SELECT  Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Alis_Fiyati1 ,Alis_Fiyati2 ,Alis_Fiyati3 ,Alis_Fiyati4 ,Fiyat_Birimi  FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu"
        Dim cmd2 As New SqlCommand(strsorgu, baglanti)
        cmd2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Convert.ToString turns an empty cell into "", so a blank code searches for an empty
        ' Stok_Kodu.
        cmd2.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        Dim da2 As New SqlDataAdapter(cmd2)
        da2.Fill(DS_TBLSTOK, "TBLSTOKStokKodu")
        BS_TBLSTOK.DataSource = DS_TBLSTOK.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = BS_TBLSTOK
        DataGridView4.Refresh()
        ' The line is filled only when exactly one stock row matches; zero or several matches
        ' leave it unchanged.
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Barkod", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
            ' Each line keeps its own copy of kdvstr, which the next step reads back.
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            Dim carpan1 As Integer
            ' An ArgumentOutOfRangeException ends the price step silently; the fields set above
            ' stay in place.
            Try
                ' With VAT excluded the multiplier is 0, so the list price is used unchanged.
                If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    carpan1 = 0
                Else
                    carpan1 = DataGridView4.Item("Kdv_Oran1", 0).Value
                End If

                ' carpan1 = 18 turns Alis_Fiyati1 = 100 into a gross Birim_Fiyat2 of 118.
                If fiyatturu = "1-1.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + carpan1) * 0.01)
                If fiyatturu = "2-2.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + carpan1) * 0.01)
                If fiyatturu = "3-3.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + carpan1) * 0.01)
                If fiyatturu = "4-4.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + carpan1) * 0.01)
                ' Reverses the gross-up: 118 / ((100 + 18) / 100) gives 100 again. If fiyatturu
                ' matches none of the four values, Birim_Fiyat2 keeps its earlier value and the
                ' net price is derived from that.
                DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + carpan1) / 100)
            Catch ex As ArgumentOutOfRangeException
            End Try
            ' fiyatbirimi is a shared field, so it ends up holding the unit of the most recently
            ' looked-up item.
            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
            ' The extra tax rate and amount are reset to 0 for every looked-up item.
            DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Resolves a scanned barcode to a stock item and a quantity, then either adds the quantity to
    ''' a line with the same barcode or inserts a new line at the top.
    ''' </summary>
    Public Sub barkodkoduara(ByVal barkod As String)
        Dim miktarhesap As Double
        Dim Bolen As Integer
        Dim aciklama As String
        Dim bark As String
        ' The first two characters are the prefix that selects the Bolen factor and the Aciklama
        ' rule in tblbrkdayr.
        anadeger_al("Select bolen from tblbrkdayr where Barkod_Oneki='" & Replace(Microsoft.VisualBasic.Left(barkod, 2), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Bolen", 0, Bolen)
        strdeger_al("Select Aciklama from tblbrkdayr where Barkod_Oneki='" & Replace(Microsoft.VisualBasic.Left(barkod, 2), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Aciklama", "", aciklama)
        If aciklama = "Gramaj" Then
            ' For "2800123012500" with Bolen 1000: bark = "00123" and the quantity is 01250 / 1000
            ' = 1.25.
            bark = Mid(barkod, 3, 5)
            miktarhesap = Mid(barkod, 8, 5) / Bolen
        End If
        If aciklama = "Adet" Then
            bark = Mid(barkod, 3, 5)
            ' For a count barcode, "00003" in characters 8 to 12 with Bolen 6 gives a quantity of
            ' 18.
            miktarhesap = Mid(barkod, 8, 5) * Bolen
        End If
        ' A prefix with no rule uses the whole barcode, with the quantity typed in TextBox63.
        If aciklama = "" Then
            bark = barkod
            miktarhesap = TextBox63.Text
        End If
        Dim BS_TBLSTOK As New BindingSource
        Dim DS_TBLSTOK As New DataSet
        Dim strsorgu As String = " Select *   FROM  TBLSTOK   WHERE     (Barkod = @Barkod) AND (Sirket_Kodu = @Sirket_Kodu) "
        Dim cmd As New SqlCommand(strsorgu, baglanti)
        ' For any other Aciklama value bark stays Nothing, so the lookup searches for an empty
        ' barcode.
        cmd.Parameters.AddWithValue("@Barkod", If(bark, ""))
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(DS_TBLSTOK, "TBLSTOKBarkod")
        BS_TBLSTOK.DataSource = DS_TBLSTOK.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = BS_TBLSTOK
        DataGridView4.Refresh()
        ' No match does nothing here; several matches only show a message. The totals are
        ' recalculated in every case.
        Select Case DataGridView4.RowCount
            Case = 1
                For Each mysatir As DataGridViewRow In DataGridKalemler.Rows
                    ' Values are trimmed on both sides, so padded barcodes still match an existing
                    ' line.
                    If Trim(mysatir.Cells("Barkod_Kodu").Value) = Trim(bark) Then
                        mysatir.Cells("Miktar").Value += miktarhesap
                        TextBox63.Text = 1
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        ' Exit Select skips inserting a new line, but Satirtoplamlarial after End
                        ' Select still runs.
                        Exit Select
                    End If
                Next
                ' New lines go in at index 0 and become current, so the CurrentCell-based writes
                ' below target that line.
                DataGridKalemler.Rows.Insert(0, 1)
                DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)

                DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = bark
                DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
                DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
                DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
                DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Turu", 0).Value
                DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = miktarhesap
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = CBoxDepo.SelectedValue
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = CBoxDepo.Text

                ' A new line's Birim is Nothing, which equals "" in Visual Basic, so the stock's
                ' unit is filled in unless a unit is already set.
                If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
                Dim carpan1 As Integer
                Try
                    If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        carpan1 = 0
                    Else
                        carpan1 = DataGridView4.Item("Kdv_Oran1", 0).Value
                    End If
                    If fiyatturu = "1-1.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + carpan1) * 0.01)
                    If fiyatturu = "2-2.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + carpan1) * 0.01)
                    If fiyatturu = "3-3.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + carpan1) * 0.01)
                    If fiyatturu = "4-4.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + carpan1) * 0.01)
                    DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + carpan1) / 100)
                Catch ex As ArgumentOutOfRangeException
                End Try
                fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
                DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                ' Resets the quantity to 1 and selects the scan box text, so the next scan
                ' replaces it.
                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()
            Case > 1
                MsgBox("Birden Fazla Urun Bulundu")

        End Select
        Satirtoplamlarial()
    End Sub

    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' The blank row is inserted at the current index, which pushes the current row down; a
        ' current cell must exist.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    ''' <summary>
    ''' Highlights the customer code box and its label while it has focus.
    ''' </summary>
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub


End Class

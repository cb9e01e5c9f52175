' Runs the service-invoice form: on load it hides the line-item columns that are not in the user's
' stored field list, fills the unit, currency, salesperson and cash-register pickers, and sets
' every date picker to the current time. Satirtoplamlarial walks the DataGridKalemler rows to
' recompute each line's amounts, tax and VAT, applies discount rows to the line above them, and
' writes the totals into the summary boxes. Fisi_Kasaya_Isle then records txtnettutar as a debit
' in TBLKASAISL when a cash register is named. DataGridView5 and DataGridView4 act as scratch
' grids: query results are bound to them and values are copied out row by row.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Imports Tulpep.NotificationWindow

Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Posts nothing unless CBoxKasa has text. Borc is read from txtnettutar.Text, so
    ''' Satirtoplamlarial must run first. This method never opens baglanti, and ExecuteNonQuery
    ''' needs an open connection, so the caller must open it beforehand.
    ''' </summary>
    Sub Fisi_Kasaya_Isle()
        If Not CBoxKasa.Text = "" Then
            Dim str As String
            str = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F   ,@Kullanici    ,@KayitTarihi )  "
            Dim Cmd As SqlCommand = New SqlCommand(str, baglanti)
            Cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Dtfaturatarihi.Value
            Cmd.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            Cmd.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
            Cmd.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "VERILEN HIZMET FATURASI"
            Cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            Cmd.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            Cmd.Parameters.Add("@Borc", SqlDbType.Money).Value = txtnettutar.Text
            Cmd.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            Cmd.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            Cmd.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = ""
            Cmd.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = CBoxKasa.SelectedValue.ToString
            Cmd.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = CBoxKasa.Text
            Cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            Cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            Cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            Cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
            Cmd.CommandType = CommandType.Text
            Cmd.ExecuteNonQuery()
        End If
    End Sub

    ''' <summary>
    ''' Blanks every customer-detail input and unticks the sole-proprietor box so a new customer can
    ''' be entered.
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
        TxtEposta.Clear()
        TxtWebsite.Clear()
        TxtVergiDairesi.Clear()
        CBoxSenaryo.Text = ""
    End Sub

    Private Sub FrmVerilenHizmetFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim secilen As String
        ' Reads the comma-separated list of visible columns for this user and branch. A missing
        ' row or a NULL comes back as "" through TekDegerAl.
        secilen = TekDegerAl("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", "",
                             New SqlParameter("@Kullanici_kodu", FrmGiris.KullaniciKodu),
                             New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
        ' cols receives every grid column name, so each name can be checked against the stored
        ' list below.
        cols.Items.Clear()

        For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(DataGridKalemler.Columns(i).Name)
        Next

        Dim Values
        ' Column names must match exactly. Items.Contains compares strings case-sensitively, and
        ' spaces after commas are not trimmed. With no stored list no column is hidden.
        Values = Split(secilen, ",", -1, CompareMethod.Text)
        ' Split of "" returns a single empty element, so SecilenList then holds one blank item.
        ' The secilen <> "" test in the next loop is what keeps every column visible in that case.
        For i = 0 To UBound(Values)
            SecilenList.Items.Add(Values(i))
        Next
        For Each sutunad In cols.Items
            If secilen <> "" AndAlso Not SecilenList.Items.Contains(sutunad) Then
                KaldirilanList.Items.Add(sutunad)
                DataGridKalemler.Columns(sutunad.ToString()).Visible = False
            End If
        Next

        ' Birim_Fiyat is hidden whatever the stored list says. Satirtoplamlarial still reads it
        ' for every row.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False

        ' kdvstr falls back to "Dahil" when the branch has no VAT setting row.
        kdvstr = TekDegerAl("SELECT ST_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", "Dahil",
                            New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))


        Dtfaturatarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now
        DtOdemeTarihi.Value = Now
        DtTasimaTarihi.Value = Now
        DtSiparisTarihi.Value = Now

        ' TextBox2 shows only the time of day of the invoice date set just above.
        TextBox2.Text = Format(Dtfaturatarihi.Value, "HH:mm:ss")

        Dim CARIBNDNG As New BindingSource
        Dim ds5 As New DataSet

        Dim adb5 As SqlDataAdapter


        Dim sorguc5 As String

        ' Units go through DataGridView5 into the Birim column's item list. "TBLSTOKBarkod" is
        ' only the DataSet table key, not the source table.
        sorguc5 = "SELECT Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"

        Dim cmdc5 = New SqlCommand(sorguc5, baglanti)
        cmdc5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        adb5 = New SqlDataAdapter(cmdc5)

        adb5.Fill(ds5, "TBLSTOKBarkod")
        CARIBNDNG.DataSource = ds5.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = CARIBNDNG
        DataGridView5.Refresh()
        Dim i1 As Integer
        Birim.Items.Clear()

        For i1 = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5.Item("Birim", i1).Value)
        Next i1

        DataGridKalemler.Columns("Stok_Adi").Width = 300

        DataGridKalemler.Columns("Tur").Width = 85
        DataGridKalemler.Columns("Barkod_Kodu").Width = 85
        DataGridKalemler.Columns("Stok_Kodu").Width = 85
        DataGridKalemler.Columns("Miktar").Width = 85
        DataGridKalemler.Columns("Birim").Width = 85


        ' Dovizleri_Getir rebinds DataGridView5 to currencies, so the unit list must be copied out
        ' before this call.
        Dovizleri_Getir()
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' Index -1 leaves no salesperson or register chosen. Fisi_Kasaya_Isle then skips the cash
        ' posting until the user picks a register.
        CboxPlasiyer.SelectedIndex = -1
        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        CBoxKasa.SelectedIndex = -1
        txtfaturano.Focus()
    End Sub

    ''' <summary>
    ''' Runs a scalar query and returns varsayilan when no row or a DB NULL comes back; otherwise it
    ''' returns the value's text. It notes whether baglanti was already open and closes it in
    ''' Finally only if it opened it itself, so a caller holding an open connection keeps it open
    ''' even if the query throws.
    ''' </summary>
    Private Function TekDegerAl(sorgu As String, varsayilan As String, ParamArray parametreler() As SqlParameter) As String
        Using cmd As New SqlCommand(sorgu, baglanti)
            cmd.Parameters.AddRange(parametreler)
            Dim acikti As Boolean = baglanti.State = ConnectionState.Open
            If Not acikti Then baglanti.Open()
            Try
                Dim sonuc As Object = cmd.ExecuteScalar()
                If sonuc Is Nothing OrElse IsDBNull(sonuc) Then Return varsayilan
                Return sonuc.ToString()
            Finally
                If Not acikti Then baglanti.Close()
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Loads the branch's currency symbols into ComboBox1 through DataGridView5. The loop counts
    ''' DOVBND rows but reads from the grid, which shows the same rows in the same order.
    ''' </summary>
    Sub Dovizleri_Getir()
        Dim i As Integer
        Dim DOVBND As New BindingSource
        Dim ds As New DataSet

        Dim adb As SqlDataAdapter
        Dim sorguc As String



        sorguc = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim cmdc = New SqlCommand(sorguc, baglanti)
        cmdc.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        adb = New SqlDataAdapter(cmdc)
        adb.Fill(ds, "TBLilCARI")
        DOVBND.DataSource = ds.Tables("TBLilCARI")

        DataGridView5.DataSource = DOVBND
        DataGridView5.Refresh()
        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()

        For i = 0 To DOVBND.Count - 1
            ComboBox1.Items.Add(DataGridView5.Item("Sembol", i).Value)
        Next i
        ' Index 0 is selected only when there is a currency row; on an empty list it throws.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        txtfaturano.Focus()
    End Sub

    ''' <summary>
    ''' Looks up the code in the current row's Stok_Kodu cell among the branch's TBLHZMT records
    ''' with F='0'. "" &amp; makes an empty cell a blank string. Only when the result grid shows
    ''' exactly one row are the name, unit and VAT rate copied in, the depot cells blanked and
    ''' fiyatbirimi set. With no match or several matches the row is left unchanged.
    ''' </summary>
    Sub StokKoduAra()
        Dim STOKBND As New BindingSource
        Dim ds31 As New DataSet
        Dim sorguc As String


        sorguc = "SELECT * FROM TBLHZMT WHERE F='0' AND Sirket_Kodu=@Sirket_Kodu AND Hizmet_Kodu = @Hizmet_Kodu"
        Dim cmdc3 = New SqlCommand(sorguc, baglanti)
        cmdc3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        cmdc3.Parameters.AddWithValue("@Hizmet_Kodu", "" & DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
        Dim adb3 As New SqlDataAdapter(cmdc3)
        adb3.Fill(ds31, "TBLSTOKHzmt")
        STOKBND.DataSource = ds31.Tables("TBLSTOKHzmt")

        DataGridView4.DataSource = STOKBND
        DataGridView4.Refresh()
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Hizmet_Kodu", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Hizmet_Adi", 0).Value
            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim", 0).Value
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Orani", 0).Value

            DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = ""

            fiyatbirimi = DataGridView4.Item("Birim", 0).Value
        End If
        DataGridKalemler.Focus()
    End Sub

    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one empty row above the current row. This needs a current cell, so an empty grid
        ' with no selection cannot use it.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    ''' <summary>
    ''' Marks the customer-code box and its label as the active field while it has focus.
    ''' </summary>
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Same highlighting for the customer-name box.
    ''' </summary>
    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' First pass: for each row with a Tutar that is not Promosyon and that has Miktar and
    ''' Birim_Fiyat, Tutar becomes Miktar × Birim_Fiyat. An ordinary row also sets NetTutar and
    ''' Kdv_Tutari and becomes enson, the target for any discount rows that follow. Second pass:
    ''' sums VAT, net, points and extra taxes over all rows and fills the summary boxes.
    ''' </summary>
    Sub Satirtoplamlarial()
        Dim toplam As Double
        Dim KDVTOPLAM As Double
        Dim ekvergiler As Double
        Dim vergituru As Double
        Dim NetTutar As Double
        Dim tevkifatlitutar As Double
        Dim toplamindirim As Double
        Dim toplampuan As Double
        Dim puandegeri As Double
        Dim ekmasraf As Double
        Dim indirimsiztutar As Double
        Dim indirimskon As Double
        Dim indirimtutar As Double
        Dim indirimoran As Double
        Dim i As Integer
        Dim enson As Integer
        indirimlitutar = 0
        toplam = 0


        For i = 0 To DataGridKalemler.RowCount - 1
            ' Promosyon rows skip the recalculation but are still summed in the second pass with
            ' whatever cell values they hold.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value <> "Promosyon" Then
                If Not IsDBNull(DataGridKalemler.Item("Miktar", i).Value) And Not IsDBNull(DataGridKalemler.Item("Birim_Fiyat", i).Value) Then
                    DataGridKalemler.Item("Tutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                    Select Case DataGridKalemler.Item("Tur", i).Value
                        Case "Indirim"
                            DataGridKalemler.Rows(i).DefaultCellStyle.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Bold)
                            DataGridKalemler.Rows(i).DefaultCellStyle.BackColor = Color.LightGray

                            ' Discounts compound on the line's remaining amount. For a line of 2 ×
                            ' 50 = 100 at 20% VAT, a 10% Indirim row gives (100−0)×10/100 = 10,
                            ' leaving NetTutar 90 and Kdv_Tutari 18. A second 10% row gives
                            ' (100−10)×10/100 = 9, leaving NetTutar 81 and Kdv_Tutari 16.2.
                            indirimoran = DataGridKalemler.Item("Indirim", i).Value
                            indirimtutar = Math.Round((indirimsiztutar - indirimskon) * indirimoran / 100, 2)
                            indirimskon = indirimskon + (indirimtutar)
                            DataGridKalemler.Item("Tutar", i).Value = indirimtutar
                            DataGridKalemler.Item("NetTutar", enson).Value = Math.Round(indirimsiztutar - indirimskon, 4)
                            DataGridKalemler.Item("Kdv_Tutari", enson).Value = Math.Round(DataGridKalemler.Item("NetTutar", enson).Value * (DataGridKalemler.Item("Kdv", enson).Value / 100), 4)
                            toplamindirim = toplamindirim + indirimtutar

                        Case Else
                            ' Remembers the undiscounted amount and resets the running discount,
                            ' so discount rows act only on this line until the next ordinary row.
                            indirimsiztutar = DataGridKalemler.Item("Tutar", i).Value
                            DataGridKalemler.Item("NetTutar", i).Value = Math.Round(DataGridKalemler.Item("Miktar", i).Value * DataGridKalemler.Item("Birim_Fiyat", i).Value, 4)
                            DataGridKalemler.Item("Kdv_Tutari", i).Value = Math.Round(DataGridKalemler.Item("NetTutar", i).Value * (DataGridKalemler.Item("Kdv", i).Value / 100), 4)
                            enson = i
                            indirimtutar = 0 : indirimskon = 0
                            indirimoran = 0
                    End Select

                End If
            End If

            ' Masraf rows are tallied on their own from NetTutar. They are also part of toplam in
            ' the next loop.
            If Not IsDBNull(DataGridKalemler.Item("Tutar", i).Value) And DataGridKalemler.Item("Tur", i).Value = "Masraf" Then
                ekmasraf = ekmasraf + DataGridKalemler.Item("NetTutar", i).Value
            End If
        Next

        Dim tevkifat As Double
        For i = 0 To DataGridKalemler.RowCount - 1
            KDVTOPLAM = KDVTOPLAM + DataGridKalemler.Item("Kdv_Tutari", i).Value
            toplam = toplam + DataGridKalemler.Item("NetTutar", i).Value
            toplampuan = toplampuan + DataGridKalemler.Item("Puan", i).Value
            puandegeri = puandegeri + DataGridKalemler.Item("Puan_Degeri", i).Value
            If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then

                ' For rows with Vergi_Kodu "9015", Vergi_Orani is the percentage of the row's VAT
                ' that is withheld. With Kdv_Tutari 18 and rate 50, 9 is withheld, Vergi_Tutari is
                ' zeroed and ComboBox6 shows TEVKIFAT. Other rows instead get Vergi_Tutari =
                ' NetTutar × Vergi_Orani / 100 as an extra tax.
                If DataGridKalemler.Item("Vergi_Kodu", i).Value = "9015" Then
                    tevkifat = (DataGridKalemler.Item("Kdv_Tutari", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value) / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = 0
                    ComboBox6.Text = "TEVKIFAT"
                Else
                    vergituru = (DataGridKalemler.Item("NetTutar", i).Value * DataGridKalemler.Item("Vergi_Orani", i).Value) / 100
                    DataGridKalemler.Item("Vergi_Tutari", i).Value = vergituru
                    tevkifat = 0
                End If

                tevkifatlitutar = tevkifatlitutar + tevkifat

            End If
            ekvergiler = ekvergiler + DataGridKalemler.Item("Vergi_Tutari", i).Value
        Next
        ' Net total = line nets + extra taxes + VAT − withheld VAT. With the figures above: 90 + 0
        ' + 18 − 9 = 99.
        NetTutar = toplam + ekvergiler + (KDVTOPLAM + -tevkifatlitutar)

        ' Every total is rounded to two decimals before FormatNumber adds grouping.
        ' TxtToplamTevkifat shows the withheld amount as a negative number.
        TxtToplamKdv.Text = FormatNumber(Math.Round(KDVTOPLAM, 2), 2)
        TxtToplamIndirim.Text = FormatNumber(Math.Round(toplamindirim, 2), 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(ekvergiler, 2), 2)
        txtnettutar.Text = FormatNumber(Math.Round(NetTutar, 2), 2)
        TxtToplam.Text = FormatNumber(Math.Round(toplam, 2), 2)
        TextBox20.Text = FormatNumber(Math.Round(toplampuan, 2), 2)
        TextBox24.Text = FormatNumber(Math.Round(puandegeri, 2), 2)
        TxtToplamMasraf.Text = FormatNumber(Math.Round(ekmasraf, 2), 2)
        TxtToplamTevkifat.Text = FormatNumber(Math.Round(-tevkifatlitutar, 2), 2)


    End Sub

End Class

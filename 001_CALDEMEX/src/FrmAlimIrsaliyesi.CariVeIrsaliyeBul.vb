' Backs the purchase delivery note form: it loads a saved note and its lines, checks the selected
' account's lock flag, shows stock movements for the current line, and warns when the note is
' already invoiced. Every query is filtered by the branch code in FrmGiris.txtsubekodu and runs on
' the shared connection baglanti. Irsaliye_Bul_Goster fills DataGridKalemler from TxtIslemNo, and
' Hareketleri_Goster later reads the current row of that grid. Each data reader is closed before
' the next command runs on baglanti, because SqlClient allows only one open reader per connection
' unless MARS is enabled.
Imports System.Data.SqlClient
Partial Public Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the shared FrmCariListe instance inside the same MDI parent, clears it with Temizle
    ''' and puts focus on its first search box; Button2 runs the same steps, so a change here should
    ''' be made in both handlers.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        ' The text "Alım Irsaliyesi" is written into the list form's TextBox6 before it is shown,
        ' while Button11 writes a different text there.
        FrmCariListe.TextBox6.Text = "Alım Irsaliyesi"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alım Irsaliyesi"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub


    ''' <summary>
    ''' Each GotFocus/LostFocus pair in this group highlights the field and its caption while it has
    ''' focus and restores white and black when focus leaves.
    ''' </summary>
    Private Sub TextBox27_GotFocus(sender As Object, e As EventArgs) Handles TextBox27.GotFocus
        TextBox27.BackColor = Drawing.Color.LightYellow
        Label25.ForeColor = Drawing.Color.Blue
    End Sub

    Private Sub TextBox27_LostFocus(sender As Object, e As EventArgs) Handles TextBox27.LostFocus
        TextBox27.BackColor = Drawing.Color.White
        Label25.ForeColor = Drawing.Color.Black

    End Sub

    Private Sub TextBox28_GotFocus(sender As Object, e As EventArgs) Handles TextBox28.GotFocus
        TextBox28.BackColor = Drawing.Color.LightYellow
        Label26.ForeColor = Drawing.Color.Blue
    End Sub

    Private Sub TextBox28_LostFocus(sender As Object, e As EventArgs) Handles TextBox28.LostFocus
        TextBox28.BackColor = Drawing.Color.White
        Label26.ForeColor = Drawing.Color.Black

    End Sub

    Private Sub TextBox31_GotFocus(sender As Object, e As EventArgs) Handles TextBox31.GotFocus
        TextBox31.BackColor = Drawing.Color.LightYellow
        GroupBox10.ForeColor = Drawing.Color.Blue
    End Sub

    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs) Handles TextBox31.LostFocus
        TextBox31.BackColor = Drawing.Color.White
        GroupBox10.ForeColor = Drawing.Color.Black

    End Sub


    ''' <summary>
    ''' Runs only when the selected tab's text is exactly "Hareketler" and the grid has a RowCount
    ''' of at least 2. It reads the stock code and name from the row of the current cell, so a null
    ''' CurrentCell would throw.
    ''' </summary>
    Public Sub Hareketleri_Goster()
        ' The And here is not short-circuiting, so both sides are always evaluated.
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then
            ' RadioButton1 lists every movement of the stock in the branch, while RadioButton2
            ' adds a Cari_Kodu filter taken from TxtCarikod. If neither is checked, DataGridView12
            ' keeps whatever it was bound to before.
            If RadioButton1.Checked = True Then ' burdaki işlemlere göre
                Dim bd As New BindingSource
                Dim ds As New DataSet
                ' Both tables are merged with UNION ALL, so duplicate rows stay, and ORDER BY
                ' applies to the whole union, newest date first. The CASE gives a NULL Tur for any
                ' Irsaliye_Turu other than 16, 17, 22 or 23.
                Dim Cmd As String = "SELECT  " + Chr(13) +
" CASE Irsaliye_Turu " + Chr(13) +
" when 16 then 'Satış Irsaliyesi' " + Chr(13) +
" when 17 then 'Alım Irsaliyesi' " + Chr(13) +
" when 22 then 'Alınan Iade Irsaliyesi' " + Chr(13) +
" when 23 then 'Verilen Iade Irsaliyesi' end as Tur" + Chr(13) +
",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_ADIRSALIYE  WHERE Stok_Kodu=@StokKodu  " +
                "And Stok_Adi=@StokAdi  " +
                "And Sirket_Kodu=@SirketKodu AND F='0'  " +
                "UNION ALL  " +
"SELECT  " + Chr(13) +
" CASE Irsaliye_Turu " + Chr(13) +
" when 16 then 'Satış Irsaliyesi' " + Chr(13) +
" when 17 then 'Alım Irsaliyesi' " + Chr(13) +
" when 22 then 'Alınan Iade Irsaliyesi' " + Chr(13) +
" when 23 then 'Verilen Iade Irsaliyesi' end as Tur" + Chr(13) +
",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_SDIRSALIYE  " +
"WHERE Stok_Kodu=@StokKodu  " +
                "And Stok_Adi=@StokAdi  " +
                "And Sirket_Kodu=@SirketKodu AND F='0'  " +
                "ORDER BY D_Tarih DESC "



                Dim cmd1 As SqlCommand
                cmd1 = New SqlCommand(Cmd, baglanti)
                ' Convert.ToString turns a null cell value into an empty string, so an empty row
                ' matches only records whose stock code and name are also empty.
                cmd1.Parameters.AddWithValue("@StokKodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                cmd1.Parameters.AddWithValue("@StokAdi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                cmd1.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                Dim da As SqlDataAdapter
                da = New SqlDataAdapter(cmd1)
                da.Fill(ds, "TBLSTOKhar")
                bd.DataSource = ds.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bd
            End If

            If RadioButton2.Checked = True Then
                Dim bd As New BindingSource
                Dim ds As New DataSet
                Dim Cmd As String = "SELECT  " + Chr(13) +
" CASE Irsaliye_Turu " + Chr(13) +
" when 16 then 'Satış Irsaliyesi' " + Chr(13) +
" when 17 then 'Alım Irsaliyesi' " + Chr(13) +
" when 22 then 'Alınan Iade Irsaliyesi' " + Chr(13) +
" when 23 then 'Verilen Iade Irsaliyesi' end as Tur" + Chr(13) +
",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_ADIRSALIYE   WHERE Stok_Kodu=@StokKodu " +
                " And Stok_Adi=@StokAdi " +
                " And Cari_Kodu=@CariKodu And Sirket_Kodu=@SirketKodu AND F='0'  " +
                " UNION ALL " +
"SELECT  " + Chr(13) +
" CASE Irsaliye_Turu " + Chr(13) +
" when 16 then 'Satış Irsaliyesi' " + Chr(13) +
" when 17 then 'Alım Irsaliyesi' " + Chr(13) +
" when 22 then 'Alınan Iade Irsaliyesi' " + Chr(13) +
" when 23 then 'Verilen Iade Irsaliyesi' end as Tur" + Chr(13) +
",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_SDIRSALIYE  " +
" WHERE Stok_Kodu=@StokKodu " +
                " And Stok_Adi=@StokAdi " +
                " And Cari_Kodu=@CariKodu And Sirket_Kodu=@SirketKodu AND F='0'  " +
                " ORDER BY D_Tarih DESC "

                Dim cmd1 As SqlCommand
                cmd1 = New SqlCommand(Cmd, baglanti)
                cmd1.Parameters.AddWithValue("@StokKodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                cmd1.Parameters.AddWithValue("@StokAdi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                cmd1.Parameters.AddWithValue("@CariKodu", TxtCarikod.Text)
                cmd1.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                Dim da As SqlDataAdapter
                da = New SqlDataAdapter(cmd1)
                da.Fill(ds, "TBLSTOKhar")
                bd.DataSource = ds.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bd
            End If


            ' The column names used below come from the SELECT lists above, so renaming a selected
            ' column means changing these lines as well.
            DataGridView12.Refresh()
            DataGridView12.Columns("D_Tarih").Width = 65
            DataGridView12.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
            DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"

        End If
    End Sub

    ''' <summary>
    ''' The handler fires on every click on the tab strip, and Hareketleri_Goster itself decides
    ''' whether the Hareketler tab is the one selected.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' MsgBox returns vbYes only on the Yes button, and any other answer leaves the form open with
    ''' its changes in place.
    ''' </summary>
    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles BtnIptal.Click

        Dim sonuc As Integer
        sonuc = MsgBox("Uyarı : " +
            vbCr +
"Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" +
            vbCr +
"Dizin : " +
            vbCr +
            Application.ExecutablePath +
            vbCr +
           "Gecerli Modul : " + "Irsaliye\Alım Irsaliye",
            vbQuestion + vbYesNo + vbMsgBoxHelpButton,
            "© Örnek Yazılım")

        If sonuc = vbYes Then
            Me.Close()
        Else
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' The account is looked up by TxtCarikod and the branch code, with single quotes doubled
    ''' because both values are concatenated into the SQL. Fiyat_Turu goes into fiyatturu, and Kilit
    ''' is then tested through Deger.
    ''' </summary>
    Public Sub Cari_Kontrol_Yap()
        strdeger_al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod='" & TxtCarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Fiyat_Turu", "", fiyatturu)
        Dim Deger As String
        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & TxtCarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Kilit", "", Deger)
        ' An empty Deger is treated as lock information that could not be reached. "Etkin" means
        ' the account is locked: the code and name fields are cleared so no account stays
        ' selected. Any other non-empty value lets the account through without a message.
        If Deger <> "" Then

            If Deger = "Etkin" Then
                Dim sonuc As Integer
                sonuc = MsgBox("Uyarı : " +
        vbCr +
"Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" +
        vbCr +
"Dizin : " +
        vbCr +
        Application.ExecutablePath +
        vbCr +
       "Gecerli Modul : " + "Fatura\Alım Irsaliyesi",
        vbInformation + vbMsgBoxHelpButton,
        "© Örnek Yazılım")
                TxtCarikod.Text = ""
                Txtcariadi.Text = ""
                Exit Sub
            End If

        Else
            Dim sonuc As Integer
            sonuc = MsgBox("Uyarı : " +
            vbCr +
"CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." +
            vbCr +
    "Dizin : " +
            vbCr +
            Application.ExecutablePath +
            vbCr +
           "Gecerli Modul : " + "Fatura\Alım Irsaliyesi",
            vbInformation + vbMsgBoxHelpButton,
            "© Örnek Yazılım")

            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Unlike Button1, this handler neither calls Temizle nor sets MdiParent before showing the
    ''' list form.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Alım Irsaliyesi Sevkiyat"
        FrmCariListe.Show()

    End Sub
    ''' <summary>
    ''' Clears the line grid, the account fields and the date first, so a number with no match
    ''' leaves an empty form and Label30 set to "0".
    ''' </summary>
    Public Sub Irsaliye_Bul_Goster()
        DataGridKalemler.Rows.Clear()
        TxtCarikod.Text = "" : Txtcariadi.Text = ""
        DtDTarih.Value = Now

        Dim str3 As String = "SELECT * FROM TBL_AGIRSALIYE WHERE IslemNo=@IslemNo AND Sirket_Kodu=@SirketKodu AND F='0'"
        Dim komut3 As SqlCommand = New SqlCommand(str3, baglanti)
        komut3.Connection = baglanti
        komut3.CommandText = str3
        komut3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        komut3.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim oku3 As SqlDataReader = komut3.ExecuteReader
        If oku3.Read Then
            TxtCarikod.Text = oku3("Cari_Kodu").ToString
            Txtcariadi.Text = oku3("Cari_Adi").ToString
            ' CDate throws on a DBNull, so D_Tarih and F_Sevk_Tarihi must be non-null, while
            ' Tasima_Tarihi is guarded and leaves DateTimePicker5 unchanged when it is null.
            DtDTarih.Value = CDate(oku3("D_Tarih"))
            DtFSTarih.Value = CDate(oku3("F_Sevk_Tarihi"))
            txtirsaliyeno.Text = oku3("Irsaliye_No").ToString
            TextBox2.Text = oku3("Zaman").ToString
            ComboBox3.Text = oku3("Senaryo").ToString
            ComboBox6.Text = oku3("Irsaliye_Tipi").ToString
            CboxPlasiyer.Text = oku3("Plasiyer_Adi").ToString
            TextBox27.Text = oku3("Sevk_Cari_Kodu").ToString
            TextBox28.Text = oku3("Sevk_Cari_Adi").ToString
            TextBox31.Text = oku3("Aciklama").ToString
            TextBox78.Text = oku3("Tasiyici_Unvan").ToString
            TextBox77.Text = oku3("Tasiyici_VKN_TCKN").ToString
            If Not IsDBNull(oku3("Tasima_Tarihi")) Then DateTimePicker5.Value = CType(oku3("Tasima_Tarihi").ToString, Date)
            ' The reader has to be closed here because Cari_Kontrol_Yap runs its own queries on
            ' baglanti. If that check clears a locked account, loading still goes on with the
            ' lines and invoices below.
            oku3.Close()
            Cari_Kontrol_Yap()


            Dim str2 As String = "SELECT * FROM TBL_ADIRSALIYE WHERE IslemNo=@IslemNo AND Sirket_Kodu=@SirketKodu AND F='0'"
            Dim komut2 As SqlCommand = New SqlCommand(str2, baglanti)
            komut2.Connection = baglanti
            komut2.CommandText = str2
            komut2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            komut2.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim oku2 As SqlDataReader = komut2.ExecuteReader
            Dim kayitsayi3 As Integer = 0
            ' Rows.Insert at index kayitsayi3, which counts up from 0, appends each record, so
            ' grid rows keep the order in which the reader returns them.
            While oku2.Read
                DataGridKalemler.Rows.Insert(kayitsayi3, 1)
                DataGridKalemler.Item("Tur", kayitsayi3).Value = oku2("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", kayitsayi3).Value = oku2("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", kayitsayi3).Value = oku2("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", kayitsayi3).Value = oku2("Stok_Adi").ToString
                DataGridKalemler.Item("Miktar", kayitsayi3).Value = oku2("Miktar").ToString
                DataGridKalemler.Item("Birim", kayitsayi3).Value = oku2("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", kayitsayi3).Value = oku2("Birim_Fiyat").ToString
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", kayitsayi3).Value = oku2("Dovizli_Birim_Fiyat").ToString
                DataGridKalemler.Item("Doviz_Turu", kayitsayi3).Value = oku2("Doviz_Turu").ToString
                DataGridKalemler.Item("Indirim", kayitsayi3).Value = oku2("Indirim").ToString
                DataGridKalemler.Item("Kdv", kayitsayi3).Value = oku2("Kdv").ToString
                DataGridKalemler.Item("Vergi_Kodu", kayitsayi3).Value = oku2("Vergi_Kodu").ToString
                DataGridKalemler.Item("Vergi_Orani", kayitsayi3).Value = oku2("Vergi_Orani").ToString
                DataGridKalemler.Item("Tutar", kayitsayi3).Value = oku2("Tutar").ToString
                DataGridKalemler.Item("Doviz_Tutari", kayitsayi3).Value = oku2("Doviz_Tutari").ToString
                DataGridKalemler.Item("Kdv_Tutari", kayitsayi3).Value = oku2("Kdv_Tutari").ToString
                DataGridKalemler.Item("Vergi_Tutari", kayitsayi3).Value = oku2("Vergi_Tutari").ToString
                DataGridKalemler.Item("Ozel_Hareket_No", kayitsayi3).Value = oku2("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", kayitsayi3).Value = oku2("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", kayitsayi3).Value = oku2("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", kayitsayi3).Value = oku2("Siparis_Fis_No").ToString
                DataGridKalemler.Item("Siparis_Tarihi", kayitsayi3).Value = oku2("Siparis_Tarihi").ToString
                DataGridKalemler.Item("Odeme_Sekli", kayitsayi3).Value = oku2("Odeme_Sekli").ToString
                DataGridKalemler.Item("Depo_Kodu", kayitsayi3).Value = oku2("Depo_Kodu").ToString
                DataGridKalemler.Item("Depo_Adi", kayitsayi3).Value = oku2("Depo_Adi").ToString
                DataGridKalemler.Item("Puan", kayitsayi3).Value = oku2("Puan_Miktar").ToString
                DataGridKalemler.Item("Puan_Degeri", kayitsayi3).Value = oku2("Puan_Deger").ToString
                ' For prices marked as VAT-included, Birim_Fiyat2 is the stored price multiplied
                ' by (100 + Kdv) / 100. For example, 50 with Kdv 18 gives 50 * 118 / 100 = 59.
                ' Otherwise the stored price is copied as text.
                If oku2("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", kayitsayi3).Value = oku2("Birim_Fiyat") * ((100 + oku2("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", kayitsayi3).Value = oku2("Birim_Fiyat").ToString
                End If

                DataGridKalemler.Item("Kdv_D_H", kayitsayi3).Value = oku2("Kdv_D_H").ToString
                kayitsayi3 = kayitsayi3 + 1
            End While
            oku2.Close()
            ' Satirtoplamlarial is called only after every line is in the grid, so it sees the
            ' complete set of rows.
            Satirtoplamlarial()

            Dim Veri As New DataSet
            Dim bind As New BindingSource
            ' Invoices that share this note's IslemNo are bound to DataGridView6, and the key and
            ' branch columns are hidden after binding because they only exist once Fill has
            ' created the table.
            Dim str As String = "SELECT * FROM TBL_AGFATURA WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu"
            Dim komut As New SqlCommand(str, baglanti)
            komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim adap As New SqlDataAdapter(komut)
            adap.Fill(Veri, "primirs")
            bind.DataSource = Veri.Tables("primirs")
            DataGridView6.DataSource = bind
            DataGridView6.Refresh()
            DataGridView6.Columns("Primary_Key").Visible = False
            DataGridView6.Columns("Sirket_Kodu").Visible = False
        Else
            oku3.Close()
            Label30.Text = "0"
        End If


    End Sub
    ''' <summary>
    ''' Builds an in-memory table with one row per invoice and delivery note process number pair for
    ''' the branch, then looks up TxtIslemNo in it. If a match is found, it shows the first matching
    ''' invoice number.
    ''' </summary>
    Public Sub Ft_No_Getir()

        Dim d As String
        Dim dt As DataTable = New DataTable
        'DataTabloya kolon ekleme için add methodu kullanıyoruz
        'Birinci parametre  : Kolon adı
        'ikinci parametre   : Kolona ait değerlerin tipi
        dt.Columns.Add("faturano", GetType(String))
        dt.Columns.Add("islemno", GetType(String))
        dt.Columns.Add("irsaliye_islemno", GetType(String))
        dt.Columns.Add("irsaliyeno", GetType(String))
        ' Id auto-increments from 1 and serves as the primary key, because the same invoice can
        ' produce several rows that share faturano and islemno.
        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1
        dt.PrimaryKey = New DataColumn() {dt.Columns("Id")}

        Dim dr As DataRow
        dr = dt.NewRow()
        Dim str1 As String = "SELECT Fatura_No,IslemNo,Irsaliye_No,Irsaliye_IslemNo FROM TBL_AGFATURA WHERE Sirket_Kodu=@SirketKodu AND F='0'"
        Dim komut1 As New SqlCommand(str1, baglanti)
        komut1.CommandText = str1
        komut1.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)

        komut1.ExecuteNonQuery()
        Dim oku1 As SqlDataReader = komut1.ExecuteReader
        Dim rowArea As DataRow()
        While oku1.Read()
            d = oku1("Irsaliye_IslemNo").ToString
            ' Irsaliye_IslemNo may hold several entries joined by ";", and each piece becomes its own
            ' row, e.g. "12;15" gives rows with irsaliye_islemno "12" and "15". Pieces are not
            ' trimmed, so "12; 15" yields " 15". An empty Irsaliye_IslemNo still gives one row with an
            ' empty piece.
            Dim p() = d.Split(";")
            For i = 0 To p.Length - 1
                dr = dt.NewRow()


                dr("islemno") = oku1("IslemNo").ToString
                dr("faturano") = oku1("Fatura_No").ToString

                dr("irsaliye_islemno") = p(i)
                dr("irsaliyeno") = oku1("Irsaliye_No").ToString

                dt.Rows.Add(dr)
            Next i
        End While
        oku1.Close()


        ' DataTable.Select uses its own expression syntax, where quotes are doubled as in SQL. The
        ' match is exact string equality against each split piece, so an untrimmed " 15" does not
        ' match "15".
        rowArea = dt.Select("irsaliye_islemno='" & TxtIslemNo.Text.Replace("'", "''") & "'")
        Dim Result As Integer
        ' When a match exists, the warning names only the first matching invoice even if several
        ' invoices list this note. When nothing matches, the method returns without any message.
        If rowArea.Length > 0 Then
            Result = MsgBox("Uyarı : " +
            vbCr +
            txtirsaliyeno.Text + " Nolu Irsaliyenin Fatura No : " + rowArea(0).Item("faturano").ToString +
            vbCr +
    "Dizin : " +
            vbCr +
            Application.ExecutablePath +
            vbCr +
           "Gecerli Modul : " + "Irsaliye\Alım Irsaliyesi",
            vbInformation + vbMsgBoxHelpButton,
            "© Örnek Yazılım")

            Exit Sub
        End If
    End Sub
End Class

' Code-behind for part of the quick-sale form. It covers a quick stock-entry panel, form start-up,
' product search, adding a searched product to the sale grid, and keeping a second-monitor
' customer display in step with the grid. Start-up fills fields that later handlers read: the
' depot fields, the default customer, the operation number in toollblislemno and the expiry-date
' picker. The quick-stock save writes through the shared connection baglanti under one
' transaction. Search filters the in-memory MiktarliStokListesi, and a double-click either merges
' the product into a matching sale row or appends a new one.
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports InposExt.Net
Imports System.Runtime.Remoting.Messaging

Partial Public Class FrmSatisEkrani
    Inherits Form

    ''' <summary>
    ''' Validates six required inputs, draws a new stock code, and writes the product row, an
    ''' opening movement row and a zero-quantity depot row. ComboBox4 decides whether the entered
    ''' price is treated as including VAT.
    ''' </summary>
    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles BtnHizliStokKaydet.Click
        ' Or evaluates every operand, which is harmless here because each is only a Text.Length
        ' check. One empty field is enough to stop the save.
        If txtbarkodhk.Text.Length = 0 Or txtstokadihk.Text.Length = 0 Or txtsatisfiyatiHK.Text.Length = 0 Or txtkdvoranhk.Text.Length = 0 Or CBoxBirimHK.Text.Length = 0 Or ComboBox4.Text.Length = 0 Then
            MsgBox("Lütfen Boş Alanları Doldurunuz", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
            Exit Sub
        End If

        ' These two calls run before the transaction opens. The values left in seri, kod1, ayrac
        ' and kod2 afterwards are joined into the stock code below, so whatever they do is not
        ' undone by a rollback.
        Numara_Getir("STOK KODU", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        Numara_Kaydet(seri, kod1, ayrac, kod2, "STOK KODU", FrmGiris.txtsubekodu.Text)


        Dim stokkodu As String = seri + kod1 + ayrac + kod2
        ' The four inserts below share one transaction: a failing one (e.g. a rate that is not a
        ' whole number) rolls back those before it and is rethrown.
        Dim tran As SqlTransaction = baglanti.BeginTransaction()
        ' The outer Try wraps all four inserts, so the Commit only happens after the last insert
        ' succeeds.
        Try
        ' The image read and the TBLSTMULT insert sit in their own Try. An exception in either is
        ' caught here and does not stop the TBLSTOK, TBLSTHARK and TBLSTDEPO inserts.
        Try
            Dim fs As New System.IO.FileStream(Application.StartupPath + "\Dosya\" + "Resim.jpg", System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Read)
            Dim b((fs.Length)) As Byte
            fs.Read(b, 0, fs.Length)
            fs.Close()
            ' The same image bytes go into both Resim and Resim2.
            Dim sqlstr As String = " INSERT INTO [TBLSTMULT] " &
               "          ([Stok_Kodu] " &
               "           ,[Stok_Adi] " &
               "           ,[Resim] " &
               "           ,[Resim2] " &
               "           ,[Sirket_Kodu]) " &
               "     VALUES " &
               "           (@Stok_Kodu " &
               "           ,@Stok_Adi " &
               "           ,@Resim " &
               "           ,@Resim2 " &
               "           ,@Sirket_Kodu) "

            Dim komut1 As New SqlCommand(sqlstr, baglanti)

            komut1.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = stokkodu
            komut1.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = txtstokadihk.Text

            komut1.Parameters.Add("@Resim", SqlDbType.VarBinary).Value = b
            komut1.Parameters.Add("@Resim2", SqlDbType.VarBinary).Value = b
            komut1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            komut1.CommandType = CommandType.Text
            komut1.Transaction = tran
            komut1.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Dim sqlstri As String = "INSERT INTO [TBLSTOK] " &
            "([Sirket_Kodu] " &
            " ,[Stok_Turu] " &
            " ,[Stok_Kodu] " &
            " ,[Stok_Adi] " &
            " ,[Risk] " &
            " ,[Zaman_Birimi] " &
            " ,[Kdv_Oran1] " &
            " ,[Fiyat_Birimi] " &
            " ,[Grup_Kodu] " &
            " ,[Azami_Miktar] " &
            " ,[Asgari_Miktar] " &
            " ,[Alis_Fiyati1] " &
            " ,[Satis_Fiyati1] " &
            " ,[Satis_Fiyati2] " &
            " ,[Satis_Fiyati3] " &
            " ,[Satis_Fiyati4] " &
            " ,[Barkod] " &
            " ,[Terazi] " &
            " ,[SKullanilan] " &
            " ,[YerliUretim] " &
            " ,[OlusturulmaTarihi] " &
            " ,[Kullanici] " &
            " ,[KayitTarihi] " &
            " ,[TETT],[Sira]) VALUES (" &
            "@Sirket_Kodu " &
        " ,@Stok_Turu " &
        " ,@Stok_Kodu " &
        " ,@Stok_Adi " &
        " ,@Risk " &
        " ,@Zaman_Birimi " &
        " ,@Kdv_Oran1 " &
        " ,@Fiyat_Birimi " &
        " ,@Grup_Kodu " &
        " ,@Azami_Miktar " &
        " ,@Asgari_Miktar " &
        " ,@Alis_Fiyati1 " &
        " ,@Satis_Fiyati1 " &
        " ,@Satis_Fiyati2 " &
        " ,@Satis_Fiyati3 " &
        " ,@Satis_Fiyati4 " &
        " ,@Barkod " &
        " ,@Terazi " &
        " ,@SKullanilan " &
        " ,@YerliUretim " &
        " ,@OlusturulmaTarihi " &
        " ,@Kullanici " &
        " ,@KayitTarihi " &
        " ,@TETT,@Sira) "

        Dim komut11 As New SqlCommand(sqlstri, baglanti)

        komut11.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' Quick entry always files the product under this fixed stock type. Risk, limits, group
        ' and purchase price are zero or empty and can only be set elsewhere.
        komut11.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = "01 - Ticari Mal"
        komut11.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = stokkodu
        komut11.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = txtstokadihk.Text
        komut11.Parameters.Add("@Risk", SqlDbType.Real).Value = 0
        komut11.Parameters.Add("@Zaman_Birimi", SqlDbType.VarChar, 50).Value = ""

        komut11.Parameters.Add("@Kdv_Oran1", SqlDbType.Int).Value = txtkdvoranhk.Text
        komut11.Parameters.Add("@Fiyat_Birimi", SqlDbType.VarChar, 50).Value = CBoxBirimHK.Text
        komut11.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = ""
        komut11.Parameters.Add("@Azami_Miktar", SqlDbType.Int).Value = 0
        komut11.Parameters.Add("@Asgari_Miktar", SqlDbType.Int).Value = 0
        komut11.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = 0

        ' Only the exact text "Kdv Dahil" counts as VAT-inclusive. Any other value stores the
        ' entered price unchanged.
        If ComboBox4.Text = "Kdv Dahil" Then
            ' The net price is the gross price divided by (100 + rate) / 100. A price of 118 with
            ' rate 18 gives 118 / 1.18 = 100. With late binding, 100 + the text adds numerically,
            ' and all four price levels receive the same net value.
            komut11.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = txtsatisfiyatiHK.Text / ((100 + txtkdvoranhk.Text) / 100)
            komut11.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = txtsatisfiyatiHK.Text / ((100 + txtkdvoranhk.Text) / 100)
            komut11.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = txtsatisfiyatiHK.Text / ((100 + txtkdvoranhk.Text) / 100)
            komut11.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = txtsatisfiyatiHK.Text / ((100 + txtkdvoranhk.Text) / 100)
        Else
            komut11.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = txtsatisfiyatiHK.Text
            komut11.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = txtsatisfiyatiHK.Text
            komut11.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = txtsatisfiyatiHK.Text
            komut11.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = txtsatisfiyatiHK.Text
        End If

        komut11.Parameters.Add("@Barkod", SqlDbType.VarChar, 50).Value = txtbarkodhk.Text
        komut11.Parameters.Add("@Terazi", SqlDbType.Bit).Value = CheckBox2.Checked
        komut11.Parameters.Add("@SKullanilan", SqlDbType.Bit).Value = CheckBox1.Checked
        komut11.Parameters.Add("@YerliUretim", SqlDbType.Bit).Value = CheckYerliUretim.Checked
        komut11.Parameters.Add("@OlusturulmaTarihi", SqlDbType.DateTime).Value = Now
        komut11.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        komut11.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        ' The picker's value is passed as a date-only string, so the time part is dropped.
        ' Start-up sets this picker to its MaxDate, which stays the default unless the user
        ' changes it.
        komut11.Parameters.Add("@TETT", SqlDbType.DateTime).Value = Format(DtTTETT_SKT.Value, "yyyy-MM-dd")
        komut11.Parameters.Add("@Sira", SqlDbType.Int).Value = -1

        komut11.CommandType = CommandType.Text
        komut11.Transaction = tran
        komut11.ExecuteNonQuery()

        ' Writes an opening movement ("Acılıs") with zero quantities, price and balance. It is
        ' tagged with the operation number that start-up placed in toollblislemno.
        Dim sqlstring2 As String = " INSERT INTO [TBLSTHARK] " &
          "           ([Stok_Kodu]" &
          "           ,[Stok_Adi]" &
          "           ,[Tarih]" &
          "           ,[IslemNo]" &
          "           ,[Fis_No]" &
          "           ,[Islem]" &
          "           ,[Cari_Kodu]" &
          "           ,[Cari_Adi]" &
          "           ,[Fiyat]" &
          "           ,[Birim]" &
          "           ,[Giris_Miktari]" &
          "           ,[Cikis_Miktari]" &
          "           ,[Bakiye]" &
          "           ,[Aciklama]" &
          "           ,[Sirket_Kodu]" &
          "           ,[Depo_Kodu]" &
          "           ,[Depo_Adi]" &
          "           ,[F] " &
          "           ,[Alis_Fiyat]  " &
          "           ,[Kullanici]  " &
          "           ,[KayitTarihi])  " &
          "     VALUES" &
          "           (@Stok_Kodu" &
          "           ,@Stok_Adi" &
          "           ,@Tarih" &
          "           ,@IslemNo" &
          "           ,@Fis_No" &
          "           ,@Islem" &
          "           ,@Cari_Kodu" &
          "           ,@Cari_Adi" &
          "           ,@Fiyat " &
          "           ,@Birim" &
          "           ,@Giris_Miktari " &
          "           ,@Cikis_Miktari" &
          "           ,@Bakiye " &
          "           ,@Aciklama" &
          "           ,@Sirket_Kodu" &
          "           ,@Depo_Kodu" &
          "           ,@Depo_Adi" &
          "           ,@F" &
          "           ,@Alis_Fiyat  " &
          "           ,@Kullanici  " &
          "           ,@KayitTarihi ) "

        Dim komut2 As New SqlCommand(sqlstring2, baglanti)
        komut2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = stokkodu
        komut2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = txtstokadihk.Text
        ' Tarih gets today's date with no time, while KayitTarihi below keeps the full timestamp.
        komut2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd")
        komut2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = toollblislemno.Text
        komut2.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = "-"
        komut2.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "Acılıs"
        komut2.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
        komut2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = ""
        komut2.Parameters.Add("@Fiyat", SqlDbType.Money).Value = 0
        komut2.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = CBoxBirimHK.Text
        komut2.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0
        komut2.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
        komut2.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
        komut2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "Acılıs Fisi"

        komut2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        komut2.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = txtdepokodu.Text
        komut2.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = txtdepoadi.Text
        komut2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        komut2.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = 0
        komut2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        komut2.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        komut2.CommandType = CommandType.Text
        komut2.Transaction = tran
        komut2.ExecuteNonQuery()

        ' Registers the new product in the current depot with quantity 0 and empty shelf fields.
        ' txtdepokodu and txtdepoadi come from the TBL_HSSABIT row loaded at start-up.
        Dim sqlstring3 As String = "INSERT INTO [TBLSTDEPO] " &
            "([Depo_Kodu]" &
            ",[Depo_Adi]" &
            ",[Raf_Sutun_No]" &
            ",[Raf_No]" &
            ",[Sirket_Kodu]" &
            ",[Stok_Kodu]" &
            ",[Stok_Adi]" &
            ",[Miktar])" &
            " VALUES " &
            "(@Depo_Kodu,@Depo_Adi,'','',@Sirket_Kodu,@Stok_Kodu,@Stok_Adi,'0')"

        Dim komut3 As New SqlCommand(sqlstring3, baglanti)
        komut3.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = txtdepokodu.Text
        komut3.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = txtdepoadi.Text
        komut3.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        komut3.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = stokkodu
        komut3.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = txtstokadihk.Text

        Dim da3 As New SqlDataAdapter(komut3)
        Dim ds3 As New DataSet
        Dim bs3 As New BindingSource()

        komut3.Transaction = tran
        komut3.ExecuteNonQuery()
            ' All four inserts become permanent together at this point.
            tran.Commit()
        Catch
            ' A SqlTransaction's Connection becomes Nothing once it is committed or rolled back.
            ' The check skips Rollback for a transaction that is already finished, and Throw
            ' passes the original error on.
            If tran.Connection IsNot Nothing Then tran.Rollback()
            Throw
        End Try

        ' The panel is hidden and success is reported only when the commit went through. On
        ' failure the exception leaves the method before reaching here.
        Panel3.Visible = False
        MsgBox("Ürün Başarıyla Kayıt Edilmiştir.", MsgBoxStyle.OkOnly, "Cyletix Yazılım")

    End Sub
    ''' <summary>
    ''' Closes the quick-stock panel without saving. Focus returns to the barcode box with its text
    ''' selected, so the next scan or keystroke replaces it.
    ''' </summary>
    Private Sub Button24_Click(sender As Object, e As EventArgs) Handles Button24.Click
        Panel3.Visible = False
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100
        TxtBarkod.Focus()
    End Sub
    ''' <summary>
    ''' Start-up runs in a fixed order: sale number, currency list, shift check, parameter row,
    ''' customer and depot defaults, the optional device login, then background loading. A missing
    ''' shift or parameter row ends the handler early, and every later step is skipped.
    ''' </summary>
    Private Sub SatisEkrani_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The number drawn for "HIZLI SATIS" becomes both AsilHsira and the number shown in
        ' TextBox7.
        Numara_Getir("HIZLI SATIS", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        Numara_Kaydet(seri, kod1, ayrac, kod2, "HIZLI SATIS", FrmGiris.txtsubekodu.Text)

        CboxDovizTuru.DataSource = Dovizler()
        CboxDovizTuru.DisplayMember = "Sembol"
        CboxDovizTuru.ValueMember = "Primary_Key"
        ' The first currency is preselected only when the list has entries, which avoids an
        ' out-of-range SelectedIndex on an empty source.
        If CboxDovizTuru.Items.Count > 0 Then CboxDovizTuru.SelectedIndex = 0
        TextBox16.Text = FormatNumber(0, 2)
        Me.AsilHsira = seri + kod1 + ayrac + kod2
        TextBox7.Text = seri + kod1 + ayrac + kod2
        toollblislemno.Text = IslemNoGetir()
        DtTTETT_SKT.Value = DtTTETT_SKT.MaxDate

        ' TextBox13 holds the row type ("S") that the double-click handler compares against and
        ' stamps on new sale rows.
        TextBox13.Text = "S"

        Dim Terazi As Boolean = False
        ' Single quotes in the branch code are doubled so they cannot end the SQL literal. Terazi
        ' stays False unless the setting is read as true, and only then is InitPort called.
        booldeger_al("Select TeraziGoster from TBL_HSSABIT WHERE Sirket_Kodu='" + Replace(FrmGiris.txtsubekodu.Text, "'", "''") + "'", "TeraziGoster", False, Terazi)
        If Terazi Then
            InitPort()
        End If

        ' The port is opened whether or not the scale setting is on. Any failure to open it is
        ' ignored and start-up continues.
        Try
            lcdport.Open()
        Catch ex As Exception

        End Try

        Call SikKullanilanlar()

        ' vno is the shift number flagged as focused for this module and branch. An empty result
        ' stops start-up here.
        Call strdeger_al("Select Vardiya_No From TBLVARD WHERE Modul='HIZLI SATIS' AND Focus='True' AND Sirket_Kodu='" + Replace(FrmGiris.txtsubekodu.Text, "'", "''") + "'", "Vardiya_No", "", vno)

        If vno = "" Then
            MsgBox("Lütfen Vardiya Bilgilerini Düzenleyiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If

        ToolStripLabel4.Text = vno

        ' Loads this branch's quick-sale settings. Only the first row is used: it supplies the
        ' default customer and depot.
        Dim bs11 As New BindingSource
        Dim ds11 As New DataSet
        Dim sorgu11 As String = "SELECT * FROM TBL_HSSABIT WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komut11 As New SqlCommand(sorgu11, baglanti)
        komut11.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim da11 As New SqlDataAdapter(komut11)
        da11.Fill(ds11, "TBLSTOKhs")
        bs11.DataSource = ds11.Tables("TBLSTOKhs")
        DataGridView6.DataSource = bs11
        DataGridView6.Refresh()
        ' Without a settings row the form cannot work. The settings form is opened in the same MDI
        ' parent and this form closes itself.
        If DataGridView6.Rows.Count < 1 Then
            MsgBox("Lütfen Hızlı Satış Parametrelerini Düzenleyiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Satis_Ekrani_Parametreler.MdiParent = Me.MdiParent
            Satis_Ekrani_Parametreler.Show()
            Me.Close()
            Exit Sub
        End If
        Me.sabitcarikod = DataGridView6.Item("Cari_Kod", 0).Value
        Me.sabitcariadi = DataGridView6.Item("Cari_Adi", 0).Value

        ' The default customer is applied only when both customer boxes are empty, so a customer
        ' already chosen is kept.
        If TextBox3.Text = "" And TextBox4.Text = "" Then
            TextBox4.Text = Me.sabitcarikod
            TextBox3.Text = Me.sabitcariadi
        End If

        txtdepokodu.Text = DataGridView6.Item("Depo_Kodu", 0).Value
        txtdepoadi.Text = DataGridView6.Item("Depo_Adi", 0).Value

        ' Order matters here: the device connection is made first, then Timer1 starts, then the
        ' cashier login is sent.
        If Yetki_Okc Then
            PBoxYk.Visible = True
            PBoxYkDurum.Visible = True

            Okc_Inpos.Okc_Baglan()
            Timer1.Enabled = True
            Okc_Inpos.Kasiyer_Giris()
        End If

        ' Background loading starts only when one of the product tabs is present. It receives the
        ' branch code as its argument.
        If TabControl1.TabPages.Contains(TabUrunAramaListe) Or TabControl1.TabPages.Contains(TabPage3) Then
            BackgroundWorker1.RunWorkerAsync(FrmGiris.txtsubekodu.Text)
        End If

    End Sub
    ''' <summary>
    ''' Keeps Label21 showing the customer name held in TextBox3.
    ''' </summary>
    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        Label21.Text = TextBox3.Text
    End Sub
    ''' <summary>
    ''' Opens the customer list inside the same MDI parent, with TextBox6 set to "Hızlı Satıs". The
    ''' list is cleared and its search box receives focus, ready for typing.
    ''' </summary>
    Private Sub Button26_Click(sender As Object, e As EventArgs) Handles BtnCariSec.Click

        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Hızlı Satıs"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.SelectAll()
        FrmCariListe.TextBox1.Focus()


    End Sub
    Private Sub Button22_Click(sender As Object, e As EventArgs) Handles Button22.Click
        TextBox16.Clear()
        TextBox15.Clear()
    End Sub
    ''' <summary>
    ''' Acts only when a second monitor exists. The display goes to screens(1), and the grid
    ''' contents are sent to it straight away.
    ''' </summary>
    Private Sub BtnMEkrani_Click(sender As Object, e As EventArgs) Handles BtnMEkrani.Click
        Dim screens = Screen.AllScreens
        If screens.Length > 1 Then

            ShowMaximizedOnScreen(screens(1), FrmMusteriEkrani)
            MusteriEkraninaYolla()
        End If
    End Sub
    ''' <summary>
    ''' StartPosition Manual makes Show keep the Location given here. Setting it to the screen's
    ''' top-left before maximizing makes the form maximize on that screen.
    ''' </summary>
    Public Shared Sub ShowMaximizedOnScreen(ByVal screen As Screen, ByVal form As Form)
        form.Location = screen.Bounds.Location
        form.WindowState = FormWindowState.Maximized
        form.StartPosition = FormStartPosition.Manual
        form.Show()
    End Sub
    ''' <summary>
    ''' Edits and deletions in the sale grid are pushed to the customer display only while that form
    ''' is open.
    ''' </summary>
    Private Sub DataGridSatis_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridSatis.CellValueChanged
        If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
            MusteriEkraninaYolla()
        Else

        End If
    End Sub
    Private Sub DataGridSatis_UserDeletedRow(sender As Object, e As DataGridViewRowEventArgs) Handles DataGridSatis.UserDeletedRow
        If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
            MusteriEkraninaYolla()
        Else

        End If
    End Sub
    ''' <summary>
    ''' Filters the stock list already in memory rather than querying stock again. Each call reads
    ''' the depot code from TBL_HSSABIT, with " - " as the default.
    ''' </summary>
    Public Sub StokAdiAra()
        Dim Depo_Kodu As String

        Call strdeger_al("SELECT [Depo_Kodu] FROM  [TBL_HSSABIT] WHERE Sirket_Kodu='" + Replace(FrmGiris.txtsubekodu.Text, "'", "''") + "'", "Depo_Kodu", " - ", Depo_Kodu)

        ' Quotes are doubled in both the depot code and the search text so they stay inside the
        ' RowFilter literals. The search text matches anywhere in Stok_Adi.
        Me.MiktarliStokListesi.DefaultView.RowFilter = "Depo_Kodu='" + Replace(Depo_Kodu, "'", "''") + "' AND Stok_Adi LIKE '%" & Replace(TxtUrunara.Text, "'", "''") & "%'"
        bin.DataSource = Me.MiktarliStokListesi
        DataGridUrunArama.DataSource = bin
        ' These column lookups by name require MiktarliStokListesi to contain every one of these
        ' columns.
        DataGridUrunArama.Columns("Primary_Key").Visible = False
        DataGridUrunArama.Columns("Depo_Kodu").Visible = False

        DataGridUrunArama.Columns("Stok_Kodu").Visible = False
        DataGridUrunArama.Columns("Barkod").Visible = False
        DataGridUrunArama.Columns("Sirket_Kodu").Visible = False
        DataGridUrunArama.Columns("Stok_Turu").Visible = False
        DataGridUrunArama.Columns("miktar").Width = 75
        DataGridUrunArama.Columns("Birim").Width = 75

        DataGridUrunArama.Columns("Depo_Adi").HeaderText = "Depo Adı"

        DataGridUrunArama.Columns("Stok_Adi").HeaderText = "Stok Adı"
        DataGridUrunArama.Columns("Stok_Adi").Width = 250
        DataGridUrunArama.Columns("miktar").DefaultCellStyle.Format = "N2"
        DataGridUrunArama.Columns("Stok_Adi").DisplayIndex = 0
        DataGridUrunArama.Columns("miktar").DisplayIndex = 1
        DataGridUrunArama.Columns("Birim").DisplayIndex = 2
        DataGridUrunArama.Refresh()

    End Sub
    ''' <summary>
    ''' Every keystroke re-runs the depot lookup and the filter.
    ''' </summary>
    Private Sub TxtUrunara_TextChanged(sender As Object, e As EventArgs) Handles TxtUrunara.TextChanged
        StokAdiAra()
    End Sub
    ''' <summary>
    ''' Adds the selected search result to the sale. A row with the same stock code and the same Tip
    ''' as TextBox13 is increased instead of duplicated, and the customer display is refreshed when
    ''' it is open.
    ''' </summary>
    Private Sub DataGridUrunArama_DoubleClick(sender As Object, e As EventArgs) Handles DataGridUrunArama.DoubleClick
        Dim I, z As Integer
        ' An empty list, such as a search that found nothing, has no current row to add.
        If DataGridUrunArama.CurrentRow Is Nothing Then Exit Sub


        ' The loop does not stop at the first hit, so every matching row is increased. Any hit
        ' sets z to 1, which skips the new-row branch.
        For I = 0 To DataGridSatis.Rows.Count - 1
            If DataGridSatis.Item("StokKodu", I).Value = DataGridUrunArama.Item("Stok_Kodu", DataGridUrunArama.CurrentRow.Index).Value And DataGridSatis.Item("Tip", I).Value = TextBox13.Text Then
                ' The quantity in TextBox2 is added to the row. For example, 2 already in the row
                ' plus 1 gives 3.
                DataGridSatis.Item("Miktar", I).Value = CDbl(DataGridSatis.Item("Miktar", I).Value) + CDbl(TextBox2.Text)
                ' The line total is quantity times the VAT-inclusive price rounded to 2 places. A
                ' quantity of 3 at 4.999 gives 3 × 5.00 = 15.
                DataGridSatis.Item("kdvli_tutar", I).Value = DataGridSatis.Item("Miktar", I).Value * Math.Round(CDbl(DataGridSatis.Item("kdvli_fiyat", I).Value), 2, MidpointRounding.AwayFromZero)
                celleave()
                Satirtoplamlarial()

                If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                    MusteriEkraninaYolla()
                Else

                End If
                z = 1
            End If
        Next

        If z = 0 Then
            ' The new row goes at the end, carrying only the stock code and Tip. The following
            ' lines read BirimFiyat, Kdv and Miktar from this row, so StokKoduAra(False) is
            ' expected to have filled them.
            Me.DataGridSatis.Rows.Insert(Me.DataGridSatis.Rows.Count, 1)
            DataGridSatis.Item("StokKodu", DataGridSatis.Rows.Count - 1).Value = DataGridUrunArama.Item("Stok_Kodu", DataGridUrunArama.CurrentRow.Index).Value
            DataGridSatis.Item("Tip", DataGridSatis.Rows.Count - 1).Value = TextBox13.Text
            DataGridSatis.FirstDisplayedScrollingRowIndex = DataGridSatis.RowCount - 1

            StokKoduAra(False)
            ' The VAT-inclusive price is the unit price (rounded to 4 places) times (Kdv + 100) /
            ' 100. A unit price of 10 with Kdv 18 gives 11.8. This branch rounds to 4 places,
            ' while the merge branch above rounds to 2.
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value), 4) * ((DataGridSatis.Item("Kdv", DataGridSatis.Rows.Count - 1).Value + 100) / 100)
            DataGridSatis.Item("kdvli_tutar", DataGridSatis.Rows.Count - 1).Value = DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value * Math.Round(CDbl(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value), 4, MidpointRounding.AwayFromZero)

            Satirtoplamlarial()

            If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                MusteriEkraninaYolla()
            Else

            End If
        End If

        ' The row type returns to "S" after every add, so any other type applies to a single item
        ' only.
        TextBox13.Text = "S"
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100
        TxtBarkod.Focus()
    End Sub

End Class

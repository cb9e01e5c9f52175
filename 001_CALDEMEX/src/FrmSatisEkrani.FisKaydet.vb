' Saves a quick-sale receipt and runs the sales screen around it. SATISLARI_KAYDET_1 checks the
' customer's lock flag and account limit. It then writes one header row to TBL_HSGFIS and one
' detail row per grid line to TBL_HSDFIS, and finally draws the next receipt number and
' transaction number. Fisi_Beklet parks the receipt in TBLHSBLIST, posts stock movements and calls
' that save; it learns whether the save went through by comparing the transaction number before
' and after. The cash and card buttons chain payment handlers into completing the sale, TextBox16
' drives the change shown to the cashier, and TeraziUrunleriniGetir pages weighed products into
' clickable picture tiles.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Security.Cryptography
Imports System
Imports RestSharp
Imports System.Diagnostics
Imports System.Web
Imports Tulpep.NotificationWindow.PopupPosition
Imports Tulpep.NotificationWindow.PopupNotifier
Imports Tulpep.NotificationWindow
Imports Tulpep
Imports ExcelDataReader

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

#Region "Satış Faturasını Kaydetme"
    ''' <summary>
    ''' Writes the current receipt for the given customer, or returns without writing anything when
    ''' the customer is locked or the limit would be passed. Only a completed write replaces
    ''' toollblislemno, and Fisi_Beklet relies on that to detect a refusal.
    ''' </summary>
    Sub SATISLARI_KAYDET_1(ByVal cari_kodu1 As String, ByVal cari_adi1 As String)

        ' Single quotes are doubled so the codes can sit inside the string-built lookups below;
        ' the parameterised inserts further down receive the raw values instead.
        Dim carikodsql As String = Replace(cari_kodu1, "'", "''")
        Dim subekodsql As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")

        Dim kilitdurumu1 As String
        ' When no customer row matches, the default "" is returned and the sale goes ahead; only
        ' the exact text "Etkin" blocks it.
        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & carikodsql & "' And Sirket_Kodu='" & subekodsql & "'", "Kilit", "", kilitdurumu1)
        If kilitdurumu1 <> "" Then
            If kilitdurumu1 = "Etkin" Then
                ' A locked customer also has the customer fields cleared, so the screen no longer
                ' shows the refused customer.
                MsgBox("Uyarı : " & Chr(13) & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                TextBox3.Text = ""
                TextBox4.Text = ""
                Exit Sub

            End If
        Else

        End If

        Dim ceksenkarisikmi As Double
        ' Balance is the sum of debits minus the sum of credits over this customer's movements
        ' with F='0'; with no such rows the default 0 is used. A positive result means the
        ' customer owes money.
        dbldeger_al("SELECT Sum(Borc_Bakiye)-Sum(Alacak_Bakiye) as Kalan_Bakiye FROM TBLCARIHAR WHERE Cari_Kod='" & carikodsql & "' And Sirket_Kodu='" & subekodsql & "' AND F='0'", "Kalan_Bakiye", "0", ceksenkarisikmi)

        Dim limit As Double
        ' A missing customer or an empty limit comes back as 0, which switches the check below
        ' off.
        dbldeger_al("SELECT Hesap_Limiti FROM TBLCARI WHERE Cari_Kod='" & carikodsql & "' And Sirket_Kodu='" & subekodsql & "'", "Hesap_Limiti", "0", limit)

        ' The limit check runs whenever the limit is nonzero, also for a zero balance. A limit of
        ' 0 therefore never blocks a sale.
        If limit <> 0 Then
            ' The receipt total is added to the balance. For example, balance 900 plus a total of
            ' 150 gives 1050, which is over a limit of 1000, so the sale is refused.
            Dim limitasilyormu As Double = ceksenkarisikmi + toplamnet

            ' The comparison is strict, so reaching the limit exactly is allowed: a balance of 850
            ' plus a total of 150 against a limit of 1000 passes.
            If limitasilyormu > limit Then
                MsgBox("Uyarı : " & Chr(13) & "Bu Fatura ile Birlikte Hesap Limiti Aşılmaktadır.Bu Satış Yapılamaz" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                Exit Sub
            Else

            End If
        End If

#Region "Stok_hareketlerindeki işlem numarasına göre fatura numarasını alma olayı"

        ' The stopwatch only feeds the Debug output and has no effect on what is saved.
        Dim stopWatch As New Stopwatch()
        stopWatch.Start()
        Dim SorguIceriksatismaster As String = "INSERT INTO [TBL_HSGFIS]
     ([Fis_Turu]
   ,[IslemNo]
   ,[Fis_No]
   ,[Irsaliye_No]
   ,[Tarih]
   ,[Irsaliye_Tarihi]
   ,[Zaman]
   ,[Cari_Kodu]
   ,[Cari_Adi]
   ,[Odemeler] 
   ,[Ticari_Islem_G] 
   ,[T_Masraf] 
   ,[T_Indirim]  
   ,[T_Tutar]  
   ,[T_Ek_Vergiler] 
   ,[T_Kdv] 
   ,[Net_Tutar] 
   ,[Kasa_Kodu] 
   ,[Kasa_Adi] 
   ,[Plasiyer_Kodu] 
   ,[Plasiyer_Adi] 
   ,[Durum]
   ,[Senaryo]
   ,[UUID]
   ,[Fatura_Turu]
   ,[Fatura_No]
   ,[Vardiya_No]
   ,[Notlar]
   ,[YK_FisNo]
   ,[Sirket_Kodu] 
   ,[F]  
   ,[Kullanici]  
   ,[KayitTarihi])
  VALUES
     (@Fis_Turu 
   ,@IslemNo  
   ,@Fis_No 
   ,@Irsaliye_No
   ,@Tarih
   ,@Irsaliye_Tarihi   
   ,@Zaman  
   ,@Cari_Kodu  
   ,@Cari_Adi  
   ,@Odemeler 
   ,@Ticari_Islem_G
   ,@T_Masraf
   ,@T_Indirim 
   ,@T_Tutar 
   ,@T_Ek_Vergiler
   ,@T_Kdv
   ,@Net_Tutar
   ,@Kasa_Kodu
   ,@Kasa_Adi
   ,@Plasiyer_Kodu
   ,@Plasiyer_Adi
   ,@Durum
   ,@Senaryo
   ,@UUID
   ,@Fatura_Turu
   ,@Fatura_No
   ,@Vardiya_No
   ,@Notlar
   ,@YK_FisNo
   ,@Sirket_Kodu
   ,@F
   ,@Kullanici
   ,@KayitTarihi ) "

        ' The header totals come from form fields such as toplamnet and kdvtoplam, which must
        ' already hold this receipt's figures when the method is called.
        Dim SorguIceriksatismast As New SqlCommand(SorguIceriksatismaster, baglanti)
        SorguIceriksatismast.Parameters.Add("@Fis_Turu", SqlDbType.VarChar, 50).Value = "99"  ' Fatura Kaydetme
        SorguIceriksatismast.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = toollblislemno.Text
        ' The receipt number in TextBox7 and the transaction number in toollblislemno are written
        ' to the header and to every detail row, which is what ties them together; both are
        ' replaced once the save ends.
        SorguIceriksatismast.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TextBox7.Text
        SorguIceriksatismast.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = ""
        ' Formatting drops the fractions of a second before the text is turned back into a
        ' DateTime. Irsaliye_Tarihi keeps only the day at midnight, while KayitTarihi further down
        ' gets the full current time.
        SorguIceriksatismast.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd HH:mm:ss")
        SorguIceriksatismast.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = Format(Now.Date, "yyyy-MM-dd")
        SorguIceriksatismast.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = Format(Now, "HH:mm:ss")
        SorguIceriksatismast.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = cari_kodu1
        SorguIceriksatismast.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = cari_adi1
        SorguIceriksatismast.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
        SorguIceriksatismast.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = ""
        SorguIceriksatismast.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = masraftutartoplam
        SorguIceriksatismast.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = indirimtoplami
        SorguIceriksatismast.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = tutartoplam
        SorguIceriksatismast.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = ekvergitoplami
        SorguIceriksatismast.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = kdvtoplam
        SorguIceriksatismast.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = toplamnet
        SorguIceriksatismast.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
        SorguIceriksatismast.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
        SorguIceriksatismast.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
        SorguIceriksatismast.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        SorguIceriksatismast.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
        SorguIceriksatismast.Parameters.Add("@Durum", SqlDbType.VarChar, 50).Value = ""
        ' For a String, VB treats Nothing and "" as equal here, so both an unset and an empty uuid
        ' are stored as "".
        If uuid = Nothing Then
            SorguIceriksatismast.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
        Else
            SorguIceriksatismast.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = uuid
        End If

        SorguIceriksatismast.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = ""
        SorguIceriksatismast.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = ""
        SorguIceriksatismast.Parameters.Add("@Vardiya_No", SqlDbType.VarChar, 50).Value = vno
        SorguIceriksatismast.Parameters.Add("@Notlar", SqlDbType.VarChar, 500).Value = Txtnotlar.Text
        SorguIceriksatismast.Parameters.Add("@YK_FisNo", SqlDbType.VarChar, 50).Value = gelenfisno
        SorguIceriksatismast.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        SorguIceriksatismast.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        SorguIceriksatismast.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        SorguIceriksatismast.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        SorguIceriksatismast.CommandType = CommandType.Text
        SorguIceriksatismast.ExecuteNonQuery()
        stopWatch.Stop()
        Dim watchedFihmasterbirlestir As Integer = stopWatch.ElapsedMilliseconds
        Debug.WriteLine("TBLHSGFIS : " & watchedFihmasterbirlestir)

#End Region

#Region "Stok Hareketi oluşturup stokları ekleyip çıkarma işlemleri"

        Dim stopWatch1 As New Stopwatch()
        stopWatch1.Start()
        ' Each grid row is inserted by its own command, one round trip per row.
        For i As Integer = 0 To DataGridSatis.RowCount - 1 'satış veri gridviewindeki kayıtları bir bir kaydediyoruz
            Dim uu As String = ""
            ' Rows whose Tur is "Indirim" keep an empty ID; every other row gets a fresh GUID.
            If DataGridSatis.Item("Tur", i).Value <> "Indirim" Then
                uu = Guid.NewGuid.ToString 'üretiyoruz
            Else


            End If
            Dim SorguIceriksatismastdetay As String = " INSERT INTO [dbo].[TBL_HSDFIS] 
           ([Fis_Turu] 
           ,[IslemNo] 
           ,[Fis_No] 
           ,[Tarih] 
           ,[Tip] 
           ,[Tur] 
           ,[Barkod_Kodu] 
           ,[Stok_Kodu] 
           ,[Stok_Adi] 
           ,[Miktar] 
           ,[Birim] 
           ,[Birim_Fiyat] 
           ,[Dovizli_Birim_Fiyat] 
           ,[Doviz_Turu] 
           ,[Indirim] 
           ,[Kdv] 
           ,[Tutar] 
           ,[Doviz_Tutari] 
           ,[Kdv_Tutari] 
           ,[Sirket_Kodu] 
           ,[Indirim_Tutar] 
           ,[Kdvli_Tutar] 
           ,[Vardiya_No] 
           ,[F] 
           ,[ID]) 
     VALUES 
           (@Fis_Turu 
           ,@IslemNo 
           ,@Fis_No 
           ,@Tarih 
           ,@Tip 
           ,@Tur 
           ,@Barkod_Kodu 
           ,@Stok_Kodu 
           ,@Stok_Adi 
           ,@Miktar 
           ,@Birim 
           ,@Birim_Fiyat 
           ,@Dovizli_Birim_Fiyat 
           ,@Doviz_Turu 
           ,@Indirim 
           ,@Kdv 
           ,@Tutar 
           ,@Doviz_Tutari 
           ,@Kdv_Tutari 
           ,@Sirket_Kodu 
           ,@Indirim_Tutar 
           ,@Kdvli_Tutar 
           ,@Vardiya_No 
           ,@F 
           ,@ID) "
            Dim SorguIceriksatismastdeta As New SqlCommand(SorguIceriksatismastdetay, baglanti)
            SorguIceriksatismastdeta.Parameters.Add("@Fis_Turu", SqlDbType.VarChar, 50).Value = "99"
            SorguIceriksatismastdeta.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = toollblislemno.Text
            SorguIceriksatismastdeta.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TextBox7.Text
            SorguIceriksatismastdeta.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd HH:mm:ss")
            SorguIceriksatismastdeta.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("Tip", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("Tur", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("BarkodKodu", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("StokKodu", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridSatis.Item("StokAdi", i).Value
            ' Miktar goes in as a single-precision Real and Kdv as an Int, so the grid values are
            ' converted to those types when the command runs.
            SorguIceriksatismastdeta.Parameters.Add("@Miktar", SqlDbType.Real).Value = DataGridSatis.Item("Miktar", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("Birim", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridSatis.Item("BirimFiyat", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = DataGridSatis.Item("DovizliBirimFiyat", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("DovizTuru", i).Value
            ' The line's discount is sent as text, while Indirim_Tutar is always written as 0.
            SorguIceriksatismastdeta.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = DataGridSatis.Item("Indirim", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridSatis.Item("Kdv", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridSatis.Item("Tutar", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = DataGridSatis.Item("DovizTutari", i).Value
            ' The VAT amount is read from the grid column KdvTutari1, not KdvTutari.
            SorguIceriksatismastdeta.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridSatis.Item("KdvTutari1", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            SorguIceriksatismastdeta.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
            SorguIceriksatismastdeta.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = DataGridSatis.Item("kdvli_tutar", i).Value
            SorguIceriksatismastdeta.Parameters.Add("@Vardiya_No", SqlDbType.VarChar, 50).Value = vno
            SorguIceriksatismastdeta.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            SorguIceriksatismastdeta.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = uu
            SorguIceriksatismastdeta.CommandType = CommandType.Text
            SorguIceriksatismastdeta.ExecuteNonQuery()

        Next
        stopWatch1.Stop()
        Dim watchedFihmasterbirlestir1 As Integer = stopWatch1.ElapsedMilliseconds
        Debug.WriteLine("TBLHSDFIS : " & watchedFihmasterbirlestir1)
        ' After the last row the customer falls back to the fixed default account and the notes
        ' are cleared; the grid itself is emptied by the caller.
        TextBox4.Text = sabitcarikod
        TextBox3.Text = sabitcariadi
        Txtnotlar.Clear()
        ' The series name and branch go in together with seri, kod1, ayrac and kod2. The same four
        ' are handed to Numara_Kaydet and then joined with no separators into TextBox7 as the next
        ' receipt number.
        Numara_Getir("HIZLI SATIS", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        Numara_Kaydet(seri, kod1, ayrac, kod2, "HIZLI SATIS", FrmGiris.txtsubekodu.Text)
        TextBox7.Text = seri & kod1 & ayrac & kod2
        ' A new transaction number here marks the save as complete; Fisi_Beklet compares against
        ' the old one to tell success from refusal.
        toollblislemno.Text = IslemNoGetir()
        bekleyenfis = False
        If TabControl1.TabPages.Contains(TabUrunAramaListe) Or TabControl1.TabPages.Contains(TabPage3) Then

        End If

#End Region

    End Sub

    ''' <summary>
    ''' Change is the tendered amount minus Tutar, shown with two decimals. For example, 200
    ''' tendered against 137.50 shows 62.50, and 100 tendered shows -37.50.
    ''' </summary>
    Sub Paraustu(ByVal Tutar As Double)
        Try
            ' The text is converted to a number for this comparison, so "0" and "0,00" both count
            ' as nothing tendered. Empty or non-numeric text throws and lands in the Catch, which
            ' shows 0.00.
            If TextBox16.Text <> 0 Then
                TextBox15.Text = FormatNumber(TextBox16.Text - Tutar, 2)
            Else
                TextBox15.Text = FormatNumber(0, 2)
            End If
        Catch ex As Exception
            TextBox15.Text = FormatNumber(0, 2)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Deleting a sale line needs the permission checked through Yetki_Sorgula. Without it the
    ''' deletion is cancelled and focus returns to the barcode box with its text selected, ready for
    ''' the next scan.
    ''' </summary>
    Private Sub DataGridView1_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridSatis.UserDeletingRow
        Dim k As Boolean
        Yetki_Sorgula("808", k)
        If k = True Then
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            DataGridSatis.ClearSelection()
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
            e.Cancel = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Runs the payment steps in a fixed order: open payment, take cash, then complete the sale.
    ''' The value 1 is passed as sender to each handler, and only the completion step's time is
    ''' reported.
    ''' </summary>
    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles BtnNakit.Click
        Dim stopWatch As New Stopwatch()
        stopWatch.Start()
        BtnOdemeAl_Click(1, e)
        BtnOdemeAl_Nakit_Click(1, e)
        Dim stopWatch1 As New Stopwatch()
        stopWatch1.Start()
        BtnSatisiTamamla_Click(1, e)
        stopWatch1.Stop()
        Dim watchedsatistamamla As Integer = stopWatch1.ElapsedMilliseconds
        Debug.WriteLine("SAtışı Tamamla toplam ............ : " & watchedsatistamamla)
    End Sub

    ''' <summary>
    ''' Same chain as the cash button, with the card payment handler in the middle step.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles BtnKrediKart.Click
        BtnOdemeAl_Click(1, e)
        BtnOdemeAl_KK_Click(1, e)
        BtnSatisiTamamla_Click(1, e)
    End Sub

    ''' <summary>
    ''' Selecting the first 100 characters on focus lets the next keystrokes replace the amount
    ''' instead of appending to it.
    ''' </summary>
    Private Sub TextBox16_GotFocus(sender As Object, e As EventArgs) Handles TextBox16.GotFocus
        TextBox16.Focus()
        TextBox16.SelectionStart = 0
        TextBox16.SelectionLength = 100
    End Sub

    ''' <summary>
    ''' Every edit of the tendered amount recalculates change against the total shown in Label11. If
    ''' that label is not numeric, the cast fails and 0 is used, so the change equals the tendered
    ''' amount.
    ''' </summary>
    Private Sub TextBox16_TextChanged(sender As Object, e As EventArgs) Handles TextBox16.TextChanged
        Try
            Paraustu(Label11.Text)
        Catch ex As System.InvalidCastException
            Paraustu(0)
        End Try
    End Sub

    ''' <summary>
    ''' Shows one page of weighed products as picture-and-label tiles. Tile width and height come
    ''' from TBL_HSSABIT for the branch, falling back to 100 when no value is found.
    ''' </summary>
    Public Sub TeraziUrunleriniGetir(ByVal sayfa As Integer)
        Dim subekodsql As String = Replace(FrmGiris.txtsubekodu.Text, "'", "''")
        Dim genislik As Integer
        anadeger_al("SELECT TUrun_Genislik From TBL_HSSABIT WHERE Sirket_Kodu='" & subekodsql & "'", "TUrun_Genislik", "100", genislik)
        Dim yukseklik As Integer
        anadeger_al("SELECT TUrun_Yukseklik From TBL_HSSABIT WHERE Sirket_Kodu='" & subekodsql & "'", "TUrun_Yukseklik", "100", yukseklik)
        Dim table As New DataTable()
        ' The page size is TListelemeSayisi, and rows are numbered by Plu_No descending. Page n
        ' covers rows (n-1)*size+1 through n*size: with size 12, page 3 shows rows 25 to 36. The
        ' price includes VAT, so 50 at a rate of 8 becomes 54. The inner join keeps only products
        ' with a TBLSTMULT row, and a product with several such rows yields one tile per row.
        Dim SorguTerazi As String = " DECLARE @pageIndex AS INT; 
 DECLARE @pageSize AS float; 
 SET @pageIndex = '" & sayfa & "'; 
 SET @pageSize = (select TListelemeSayisi From TBL_HSSABIT WHERE Sirket_Kodu=@SirketKodu); 
   ;WITH SayfalamaOrnekCTE AS( 
  SELECT     MULT.Resim, st.Stok_Adi, st.Stok_Kodu 
      ,st.Satis_Fiyati1*((convert(Int,100)+convert(real,st.Kdv_Oran1))/100) as SatisFiyati1 
      ,ROW_NUMBER() OVER (ORDER BY st.Plu_No DESC) AS RowNum 
 FROM       dbo.TBLSTOK st 
 INNER JOIN   dbo.TBLSTMULT mult  ON mult.Stok_Kodu = st.Stok_Kodu 
             WHERE      (st.Terazi = 1) AND (st.Sirket_Kodu = @SirketKodu) ) 
 SELECT *  FROM SayfalamaOrnekCTE
   WHERE RowNum BETWEEN  (@pageIndex -1) * @pageSize + 1 
                  AND @pageIndex * @pageSize; "
        ' The single @SirketKodu parameter serves both the page-size lookup and the product
        ' filter.
        Dim adaptorTerazi As New SqlDataAdapter(SorguTerazi, baglanti)
        adaptorTerazi.SelectCommand.Parameters.Add("@SirketKodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        adaptorTerazi.Fill(table)
        ' The result is bound to DataGridView7, and the tiles below are built by reading that
        ' grid's rows.
        DataGridView7.DataSource = table
        DataGridView7.Refresh()
        ' Tiles from the previous page are removed before the new page is added, and disposed
        ' with their pictures and the labels' fonts, so their handles do not pile up.
        KutucuklariBirak(FLayoutTeraziUrunleri)
        FLayoutTeraziUrunleri.Controls.Clear()

        For i As Integer = 0 To DataGridView7.RowCount - 1
            Dim Teraziresimniyap As Bitmap
            Try
                Dim ms As New MemoryStream
                ' An empty picture comes back as DBNull, and casting it to Byte() throws
                ' InvalidCastException. That case alone falls back to Dosya\Resim.jpg under the
                ' startup folder.
                Dim b() As Byte = CType(DataGridView7.Rows(i).Cells("Resim").Value, Byte())
                Dim pic As Image = Nothing
                ms = New MemoryStream(b)
                ' Each picture is redrawn at the configured tile size.
                Teraziresimniyap = New Bitmap(Image.FromStream(ms), genislik, yukseklik)
            Catch ex As System.InvalidCastException
                Teraziresimniyap = New Bitmap(Image.FromFile(Application.StartupPath & "\Dosya\Resim.jpg"), genislik, yukseklik)
            End Try
            ' teraziurunlabel and teraziurunresmi are form fields reassigned on every pass, so
            ' after the loop they refer only to the last tile; each tile is reached through the
            ' panel's Controls instead.
            teraziurunlabel = New Windows.Forms.Label()
            teraziurunlabel.BackColor = Color.Black
            teraziurunlabel.ForeColor = Color.White
            teraziurunlabel.Font = New System.Drawing.Font("Tahoma", 8)
            teraziurunlabel.AutoSize = False
            teraziurunlabel.Width = genislik
            ' The label shows the name followed by the VAT-inclusive price, formatted as currency
            ' for the current culture.
            teraziurunlabel.Text = DataGridView7.Rows(i).Cells("Stok_Adi").Value & " " & FormatCurrency(DataGridView7.Rows(i).Cells("SatisFiyati1").Value, 2)
            ' The label and the picture both carry the row's Stok_Kodu in Tag.
            teraziurunlabel.Tag = DataGridView7.Rows(i).Cells("Stok_Kodu").Value
            teraziurunlabel.TextAlign = ContentAlignment.MiddleCenter
            teraziurunresmi = New Windows.Forms.PictureBox()
            teraziurunresmi.Image = Teraziresimniyap
            teraziurunresmi.Tag = DataGridView7.Rows(i).Cells("Stok_Kodu").Value
            teraziurunresmi.Height = yukseklik
            teraziurunresmi.Width = genislik
            teraziurunresmi.SizeMode = PictureBoxSizeMode.StretchImage
            ' The picture is added before its label, so the flow panel shows each product as an
            ' image followed by its caption.
            FLayoutTeraziUrunleri.Controls.Add(teraziurunresmi)
            FLayoutTeraziUrunleri.Controls.Add(teraziurunlabel)
            AddHandler teraziurunresmi.Click, AddressOf Me.teraziurunresmi_Click
            AddHandler teraziurunlabel.Click, AddressOf Me.teraziurunlabel_Click

        Next
    End Sub

    ''' <summary>
    ''' Parks the current receipt in TBLHSBLIST, saves the stock movements and the sale, then, once
    ''' the sale is saved, resets the screen for the next customer.
    ''' </summary>
    Sub Fisi_Beklet()
        ' The parked row records the transaction number, the receipt number from toolfisno, the
        ' net total and the customer, for the branch.
        Dim sorgufaturamast As String = " INSERT INTO [TBLHSBLIST]
            ([IslemNo] 
            ,[Fis_No] 
            ,[Tutar] 
            ,[Cari_Kod] 
            ,[Cari_Adi] 
            ,[Sirket_Kodu] 
            ,[F]) 
     VALUES 
            (@IslemNo 
            ,@Fis_No 
            ,@Tutar 
            ,@Cari_Kod  
            ,@Cari_Adi  
            ,@Sirket_Kodu 
            ,@F) "
        Dim yenikomutfatura1 As New SqlCommand(sorgufaturamast, baglanti)
        yenikomutfatura1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = toollblislemno.Text
        ' This Fis_No is taken from toolfisno, whereas the sale header uses TextBox7.
        yenikomutfatura1.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = toolfisno.Text
        yenikomutfatura1.Parameters.Add("@Tutar", SqlDbType.Money).Value = toplamnet
        yenikomutfatura1.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = TextBox4.Text
        yenikomutfatura1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = TextBox3.Text
        yenikomutfatura1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        yenikomutfatura1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        yenikomutfatura1.CommandType = CommandType.Text
        ' The parked row is written before the lock and limit checks in SATISLARI_KAYDET_1, which
        ' takes a new transaction number only once the sale is written. When it refuses the
        ' customer, the parked row and stock movements of this number are voided and the items
        ' stay on the screen.
        Dim beklenenislemno As String = toollblislemno.Text
        yenikomutfatura1.ExecuteNonQuery()
        ' Stock movements are posted before the sale is saved, using the same customer fields.
        STOK_HAREKETLERINE_ISLE(TextBox4.Text, TextBox3.Text)
        SATISLARI_KAYDET_1(TextBox4.Text, TextBox3.Text)
        If toollblislemno.Text = beklenenislemno Then Kaldir(beklenenislemno) : Exit Sub
        ' Reached only after a successful save: the grid is emptied and the totals are recomputed
        ' over the empty grid.
        DataGridSatis.Rows.Clear()
        Satirtoplamal_Satis1()
        ' Setting the tendered amount to 0.00 raises TextChanged, which runs Paraustu again
        ' against the new total.
        TextBox16.Text = FormatNumber(0, 2)
        TextBox4.Text = sabitcarikod
        TextBox3.Text = sabitcariadi
        ' Both rows and columns of the exchange-rate grid are cleared.
        DataGridKurlar.Rows.Clear()
        DataGridKurlar.Columns.Clear()
        ' Focus and a full selection return to the barcode box, ready for the next customer's
        ' first scan.
        TxtBarkod.Focus()
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100
    End Sub

End Class

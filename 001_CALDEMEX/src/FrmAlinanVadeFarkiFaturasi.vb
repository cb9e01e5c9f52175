' Edits and saves invoices of type "08" for the company code held in FrmGiris.txtsubekodu. Headers
' are read from and written to TBL_AGFATURA, lines to TBL_ADFATURA, and an account movement row to
' TBLCARIHAR, all over the shared connection baglanti. Fatura_Bul_Goster loads the live (F='0')
' header and lines for TxtIslemNo into the controls and DataGridkalemler, and Satirtoplamial turns
' the grid into the KDV, other-tax, withholding and net totals shown in text boxes. Button9_Click
' saves by reading those boxes back rather than recomputing them, so grid edits only reach the
' saved totals through the cell handlers that call Satirtoplamial. baglanti must be open before
' any handler runs, and it must accept a second command while a reader is still open, because
' Fatura_Bul_Goster keeps its header reader open while it runs further queries.
Imports System.Data.SqlClient
Public Class FrmAlinanVadeFarkiFaturasi
    ''' <summary>
    ''' Primary_Key of the header row found by Fatura_Bul_Goster; it stays "" until an invoice has
    ''' been loaded.
    ''' </summary>
    Dim faturaprimary As String = ""
    Dim indirimlitutar As Double
    Dim Yazilitutar As String
    ''' <summary>
    ''' Set by faturanokontrol: True after it finds the typed invoice number already live for this
    ''' account, False after a check that finds none, and unchanged when the check is skipped
    ''' because a box is empty.
    ''' </summary>
    Dim uyarildimi As Boolean
    ''' <summary>
    ''' Both pickers start at the current moment, and the time-of-day text in TextBox2 is what gets
    ''' saved as Zaman. SelectedIndex -1 leaves no salesperson chosen, so CboxPlasiyer.Text is empty
    ''' and the save paths store "" for both salesperson fields.
    ''' </summary>
    Private Sub FrmAlinanVadeFarkiFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DtFaturaTarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now
        ' "HH:mm:ss" gives a 24-hour clock string such as 14:05:09, which fits the VarChar(10)
        ' Zaman parameter used on save.
        TextBox2.Text = Format$(DtFaturaTarihi.Value, "HH:mm:ss")
        Dovizleri_Getir()
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        CboxPlasiyer.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with the currency symbols of the current company by binding the query result
    ''' to DataGridView2 and then reading each row's Sembol cell back. ComboBox1.Text is later
    ''' written as Doviz_Turu in the TBLCARIHAR row.
    ''' </summary>
    Sub Dovizleri_Getir()
        Dim i As Integer
        Dim ds As DataSet
        ds = New DataSet
        Dim da As SqlDataAdapter
        Dim bs As BindingSource
        bs = New BindingSource
        Dim dott As String
        dott = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komut As SqlCommand = New SqlCommand(dott, baglanti)
        ' Every query in the form is scoped by this company code, which is read from the login
        ' form's default instance.
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        da = New SqlDataAdapter(komut)
        ' "TBLilCARI" is only the DataSet table name; the next line uses it to look the filled
        ' table up.
        da.Fill(ds, "TBLilCARI")
        bs.DataSource = ds.Tables("TBLilCARI")
        DataGridView2.DataSource = bs
        DataGridView2.Refresh()
        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()
        Dim kayitsayisi As Integer
        ' With no currency rows, kayitsayisi is -1, so the loop below runs zero times and the
        ' combo stays empty.
        kayitsayisi = bs.Count - 1
        For i = 0 To (kayitsayisi)
            ComboBox1.Items.Add(DataGridView2("Sembol", i).Value())
        Next
        ' Index 0 is selected only when the company has at least one currency row.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Each input follows the same pattern: on GotFocus its background turns LightYellow and its
    ''' label turns blue, and the matching LostFocus handler sets them back to White and Black.
    ''' </summary>
    Private Sub TextBox6_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox7_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Inserts one TBLCARIHAR row for the invoice with Tip "08", which matches the Fatura_Turu
    ''' written on the header and the lines. Button9_Click calls it only after the header and line
    ''' transaction has committed. It runs on baglanti with no transaction, so a failure here leaves
    ''' the committed invoice in place and ends the save before the form closes.
    ''' </summary>
    Sub FATURAYI_CARIYE_ISLE()
        Dim scaritipi As String
        ' Deger_Al returns "" when no TBLCARI row matches, and also when Cari_Tipi is NULL,
        ' because DBNull.ToString is "".
        scaritipi = Deger_Al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu", "Cari_Tipi", "",
            New SqlParameter("@Cari_Kod", SqlDbType.VarChar, 50) With {.Value = txtcarikod.Text},
            New SqlParameter("@Sirket_Kodu", SqlDbType.VarChar, 50) With {.Value = FrmGiris.txtsubekodu.Text})
        TextBox32.Text = scaritipi
        Dim stranaizah As String
        stranaizah = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo]" _
         & ",[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye]" _
         & ",[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F]" _
         & ",[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES" _
         & " (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No" _
         & ",@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye" _
         & ",@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi" _
         & ",@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
        Dim tcomutr As New SqlCommand(stranaizah, baglanti)
        tcomutr.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text
        tcomutr.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        ' Tarih and Vade_Tarihi both take the invoice date, so the movement falls due on the day
        ' it is dated.
        tcomutr.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        tcomutr.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "08"
        tcomutr.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        tcomutr.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
        tcomutr.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "A.VADE FARKI FATURASI"
        tcomutr.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text
        tcomutr.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        ' TextBox32 is a hidden holder for Cari_Tipi. Any other value, including "" for an unknown
        ' account, gets the same balance parameters.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then
            tcomutr.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
            ' The net total text produced by Satirtoplamial goes straight into a Money parameter.
            ' The provider converts the text when the command runs, so text that cannot be read as
            ' a number makes ExecuteNonQuery throw.
            tcomutr.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TextBox16.Text
            tcomutr.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        Else
            tcomutr.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
            tcomutr.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TextBox16.Text
            tcomutr.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
        End If
        ' In VB, comparing a String with Nothing treats Nothing as "", so this branch is taken
        ' whenever the combo text is empty.
        If CboxPlasiyer.Text = Nothing Then
            tcomutr.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            tcomutr.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            ' SelectedValue gives Plasiyer_Kodu because the Load handler set ValueMember; Text
            ' gives the displayed Plasiyer_Adi.
            tcomutr.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            tcomutr.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If
        tcomutr.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        tcomutr.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' F = 0 marks the row live. The void batch in Button9_Click later sets F='1' on rows that
        ' share this IslemNo.
        tcomutr.Parameters.Add("@F", SqlDbType.VarChar, 10).Value = 0
        tcomutr.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
        tcomutr.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
        tcomutr.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' KayitTarihi records the client clock at insert time. The void batch instead stamps its
        ' updates with the server's GETDATE().
        tcomutr.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        tcomutr.CommandType = CommandType.Text

        tcomutr.ExecuteNonQuery()
    End Sub
    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtFaturaNo.GotFocus
        TxtFaturaNo.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Pressing Enter here reloads the form with Fatura_Bul_Goster. That lookup uses TxtIslemNo,
    ''' not the invoice number typed in this box, and it overwrites this box with the stored number.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFaturaNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fatura_Bul_Goster()
        End If
    End Sub
    ''' <summary>
    ''' Leaving the invoice-number box runs the duplicate check against the live invoices of the
    ''' selected account.
    ''' </summary>
    Private Sub TextBox1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TxtFaturaNo.LostFocus
        faturanokontrol()
    End Sub
    Sub faturanokontrol()
        Dim sFaturaKontrol As String
        If Len(TxtFaturaNo.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
                sFaturaKontrol = Deger_Al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_AGFATURA where RTRIM(Fatura_No)=@Fatura_No AND Cari_Kodu=@Cari_Kodu AND F='0' AND Sirket_Kodu=@Sirket_Kodu", "Fatura_No", "-1",
                    New SqlParameter("@Fatura_No", SqlDbType.VarChar, 50) With {.Value = TxtFaturaNo.Text},
                    New SqlParameter("@Cari_Kodu", SqlDbType.VarChar, 50) With {.Value = txtcarikod.Text},
                    New SqlParameter("@Sirket_Kodu", SqlDbType.VarChar, 50) With {.Value = FrmGiris.txtsubekodu.Text})
                ' A match paints the box red and sets uyarildimi; any other result clears the
                ' colours. The "-1" default can only match if "-1" itself is typed.
                If RTrim(TxtFaturaNo.Text) = sFaturaKontrol Then
                    MsgBox(TxtFaturaNo.Text + " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                    TxtFaturaNo.BackColor = Color.Red
                    TxtFaturaNo.ForeColor = Color.Black
                    uyarildimi = True
                Else
                    uyarildimi = False
                    TxtFaturaNo.BackColor = Color.White
                    TxtFaturaNo.ForeColor = Color.Black
                End If
        End If
    End Sub
    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles DtFaturaTarihi.GotFocus
        DtFaturaTarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub
    ''' <summary>
    ''' Resets the invoice date picker's focus colours; DtIrsaliyeTarihi has no such handlers here.
    ''' </summary>
    Private Sub DateTimePicker1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles DtFaturaTarihi.LostFocus
        DtFaturaTarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' TextBox2 carries the Zaman text that Load fills and Fatura_Bul_Goster restores from the
    ''' stored header.
    ''' </summary>
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub
    Private Sub TextBox6_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub
    Private Sub TextBox7_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub
    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Saves the invoice in this order: check the lock, void the earlier version, then insert
    ''' header, line and ledger entry. Only an account code and an invoice number are required up
    ''' front.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        ' The account code and invoice number are the only inputs checked before the confirmation
        ' box; totals, dates and grid lines are taken as they are.
        If Len(txtcarikod.Text) = 0 Then
            MsgBox("Lütfen Cari Seçiniz...", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
            Exit Sub
        End If
        If Len(TxtFaturaNo.Text) = 0 Then
            MsgBox("Lütfen Fatura No Giriniz...", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
            Exit Sub
        End If
        Dim msg As Integer
        ' MsgBox returns a MsgBoxResult, which is stored as its integer value and compared with
        ' vbYes below. The prompt also shows the executable path and the module name.
        msg = MsgBox("Uyarı : " + vbCr + "Fatura Kayıt Edilecektir. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Vade Farkı Faturası", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

        If msg = vbYes Then

            'Cariye Fatura Kayıt Edilmiş Ise Siliyoruz
            Dim stranaizah As String = "SET XACT_ABORT ON declare @sayi as int" & vbCr _
                & "BEGIN TRAN " & vbCr _
                & "set @sayi=(select count(IslemNo) from tbl_agfatura where IslemNo=@IslemNo and F=0 and Sirket_Kodu=@Sirket_Kodu) " & vbCr _
                & "if @sayi>0 begin" & vbCr _
                & " UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBL_AGFATURA SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBL_ADFATURA SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " _
                & " UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu" & vbCr _
                & " end COMMIT TRAN"
            ' The void batch is built now but runs only after the lock check, inside the client
            ' transaction. It counts live headers for this IslemNo. Only if there is at least one
            ' does it set F='1' on the matching TBLCARIHAR, TBL_AGFATURA, TBL_ADFATURA, TBLSTHARK
            ' and TBLKASAISL rows (TBLKASAISL keys on Islem_No). The TBL_ADFATURA update has no
            ' F=0 filter. Inside the client transaction, BEGIN TRAN and COMMIT TRAN only raise and
            ' lower the nesting count, so tran.Commit is what makes the batch permanent, and
            ' XACT_ABORT turns any batch error into a rollback.
            Dim tcomutrd As New SqlCommand(stranaizah, baglanti)
            ' The key is TxtIslemNo, the same one Fatura_Bul_Goster loads by. Saving a loaded
            ' invoice therefore replaces it, while an IslemNo with no live header voids nothing
            ' and only inserts.
            tcomutrd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            tcomutrd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            tcomutrd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text

            'Cari Kilit Kontrolu Yapılıyor
            Dim cariKilitKontrol As String
            ' This runs before the void batch, so an exit on a locked account leaves the earlier
            ' rows live.
            cariKilitKontrol = Deger_Al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", "Kilit", "",
                New SqlParameter("@Cari_Kod", SqlDbType.VarChar, 50) With {.Value = txtcarikod.Text},
                New SqlParameter("@Sirket_Kodu", SqlDbType.VarChar, 50) With {.Value = FrmGiris.txtsubekodu.Text})
            ' There are three outcomes. "Etkin" shows the lock message, clears the account boxes
            ' and abandons the save. Any other non-empty value goes on to save. "" means no
            ' TBLCARI row was found or Kilit is NULL; a warning is shown, and the save still
            ' continues.
            If cariKilitKontrol <> "" Then
                If cariKilitKontrol = "Etkin" Then
                    MsgBox("Uyarı : " + vbCr + "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Vade Farkı Faturası", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım") 'Bilgi Mesajı Information
                    ' With the account boxes cleared, a repeated click stops at the empty account
                    ' check at the top.
                    txtcarikod.Text = ""
                    txtcariadi.Text = ""
                    Exit Sub
                End If
            Else
                MsgBox("Uyarı : " + vbCr + "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Vade Farkı Faturası", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım") 'Bilgi Mesajı Information
            End If
            ' The void, the header and the lines share one transaction.
            Dim tran As SqlTransaction = baglanti.BeginTransaction()
            ' Any exception from the void batch, the header insert or the commit reaches the outer
            ' Catch, which rolls back and rethrows. In that case FATURAYI_CARIYE_ISLE never runs
            ' and the form stays open.
            Try
            tcomutrd.Transaction = tran
            tcomutrd.ExecuteNonQuery()

            'FATURA ANA BILGILER

            Dim bs As BindingSource
            bs = New BindingSource
            Dim ds As DataSet
            ds = New DataSet

            ' Inserts the header row with F = 0 so it is live. Its totals come from the text boxes
            ' that Satirtoplamial last filled, not from a fresh pass over the grid.
            Dim cmdText As String = "INSERT INTO [TBL_AGFATURA]    ([Fatura_Turu]   ,[IslemNo]   ,[Fatura_No]" _
                & "   ,[Irsaliye_No]   ,[Tarih]   ,[Irsaliye_Tarihi]   ,[Zaman]   ,[Cari_Kodu]" _
                & "   ,[Cari_Adi]   ,[Odemeler]    ,[Ticari_Islem_G]   ,[Kdv_Muafiyet_Kodu]" _
                & "  ,[Otv_Muafiyet_Kodu]   ,[T_Masraf]   ,[T_Indirim]    ,[T_Tutar]" _
                & "    ,[T_Ek_Vergiler]    ,[T_Kdv]    ,[T_Tevkifat]    ,[Net_Tutar]" _
                & "    ,[Kasa_Kodu]    ,[Kasa_Adi]    ,[Plasiyer_Kodu]  ,[Plasiyer_Adi]" _
                & "   ,[Cevap_Durum_Kodu]  ,[Cevap_Durum_Aciklamasi]  ,[Cevap_Durum_Aciklamasi_Detay]" _
                & "  ,[Fatura_Cevabi]  ,[Fatura_Cevap_Notu]  ,[Fatura_Cevap_Tarihi]" _
                & "  ,[Fatura_Durum_Kodu]  ,[Fatura_Durum_Aciklamasi]  ,[Fatura_Durum_Aciklamasi_Detay]" _
                & "  ,[Zarf_No]  ,[Zarf_Tarihi]  ,[Iptal] ,[Senaryo]  ,[UUID]" _
                & "   ,[Fatura_Tipi]  ,[Etiket]            ,[Sevk_Cari_Kodu]" _
                & "            ,[Sevk_Cari_Adi]            ,[Irsaliye_Turu]" _
                & "            ,[Odeme_Tipi]            ,[Aciklama]" _
                & "            ,[Notlar1]            ,[Notlar2]            ,[Notlar3]" _
                & "            ,[Notlar4]            ,[Yaziyla_Tutar]  ,[Sirket_Kodu]" _
                & "   ,[F]   ,[Kullanici]   ,[KayitTarihi])  VALUES " _
                & "     (@Fatura_Turu    ,@IslemNo    ,@Fatura_No   ,@Irsaliye_No" _
                & "  ,@Tarih  ,@Irsaliye_Tarihi" _
                & "        ,@Zaman       ,@Cari_Kodu" _
                & "      ,@Cari_Adi     ,@Odemeler    ,@Ticari_Islem_G   ,@Kdv_Muafiyet_Kodu" _
                & "  ,@Otv_Muafiyet_Kodu  ,@T_Masraf  ,@T_Indirim       ,@T_Tutar" _
                & "      ,@T_Ek_Vergiler     ,@T_Kdv     ,@T_Tevkifat    ,@Net_Tutar" _
                & "   ,@Kasa_Kodu  ,@Kasa_Adi   ,@Plasiyer_Kodu   ,@Plasiyer_Adi" _
                & "   ,@Cevap_Durum_Kodu  ,@Cevap_Durum_Aciklamasi  ,@Cevap_Durum_Aciklamasi_Detay" _
                & "  ,@Fatura_Cevabi  ,@Fatura_Cevap_Notu  ,@Fatura_Cevap_Tarihi" _
                & "  ,@Fatura_Durum_Kodu  ,@Fatura_Durum_Aciklamasi  ,@Fatura_Durum_Aciklamasi_Detay" _
                & "  ,@Zarf_No  ,@Zarf_Tarihi  ,@Iptal  ,@Senaryo   ,@UUID" _
                & "   ,@Fatura_Tipi  ,@Etiket            ,@Sevk_Cari_Kodu" _
                & "            ,@Sevk_Cari_Adi            ,@Irsaliye_Turu" _
                & "            ,@Odeme_Tipi            ,@Aciklama" _
                & "            ,@Notlar1            ,@Notlar2            ,@Notlar3" _
                & "            ,@Notlar4            ,@Yaziyla_Tutar  ,@Sirket_Kodu" _
                & "   ,@F   ,@Kullanici   ,@KayitTarihi)  "

            Dim cmd As SqlCommand = New SqlCommand(cmdText, baglanti)

            ' "08" is the invoice kind shared by the header, each line, and the Tip written by
            ' FATURAYI_CARIYE_ISLE.
            cmd.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "08"
            cmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            cmd.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
            cmd.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = txtirsaliyeno.Text
            cmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
            cmd.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtIrsaliyeTarihi.Value
            cmd.Parameters.Add("@Zaman", SqlDbType.VarChar, 10).Value = TextBox2.Text
            cmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
            cmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
            cmd.Parameters.Add("@Odemeler", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Ticari_Islem_G", SqlDbType.VarChar, 50).Value = TextBox4.Text
            cmd.Parameters.Add("@Kdv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Otv_Muafiyet_Kodu", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@T_Masraf", SqlDbType.Money).Value = 0
            cmd.Parameters.Add("@T_Indirim", SqlDbType.Money).Value = 0
            ' txttutar, TextBox13, TextBox61 and TextBox16 hold the plain total, the KDV total,
            ' the negated withholding and the net total. All four are written by Satirtoplamial as
            ' formatted text and converted by the provider when the command runs.
            cmd.Parameters.Add("@T_Tutar", SqlDbType.Money).Value = txttutar.Text
            cmd.Parameters.Add("@T_Ek_Vergiler", SqlDbType.Money).Value = 0
            cmd.Parameters.Add("@T_Kdv", SqlDbType.Money).Value = TextBox13.Text
            cmd.Parameters.Add("@T_Tevkifat", SqlDbType.Money).Value = TextBox61.Text
            cmd.Parameters.Add("@Net_Tutar", SqlDbType.Money).Value = TextBox16.Text
            cmd.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = ""
            If CboxPlasiyer.Text = Nothing Then
                cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
            Else
                cmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
                cmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
            End If
            cmd.Parameters.Add("@Cevap_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Cevap_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            cmd.Parameters.Add("@Cevap_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            cmd.Parameters.Add("@Fatura_Cevabi", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Fatura_Cevap_Notu", SqlDbType.VarChar, 500).Value = ""
            ' Fatura_Cevap_Tarihi and Zarf_Tarihi are both written as the fixed date 1900-01-01,
            ' passed as a string to a DateTime parameter.
            cmd.Parameters.Add("@Fatura_Cevap_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            cmd.Parameters.Add("@Fatura_Durum_Kodu", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Fatura_Durum_Aciklamasi", SqlDbType.VarChar, 150).Value = ""
            cmd.Parameters.Add("@Fatura_Durum_Aciklamasi_Detay", SqlDbType.VarChar, 500).Value = ""
            cmd.Parameters.Add("@Zarf_No", SqlDbType.VarChar, 150).Value = ""
            cmd.Parameters.Add("@Zarf_Tarihi", SqlDbType.DateTime).Value = "1900-01-01"
            cmd.Parameters.Add("@Iptal", SqlDbType.Bit).Value = False
            cmd.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@UUID", SqlDbType.VarChar, 50).Value = ""
            ' Satirtoplamial sets ComboBox6 to "TEVKIFAT" whenever a line carries tax code 9015,
            ' so that value reaches Fatura_Tipi here.
            cmd.Parameters.Add("@Fatura_Tipi", SqlDbType.VarChar, 50).Value = ComboBox6.Text
            cmd.Parameters.Add("@Etiket", SqlDbType.VarChar, 150).Value = ""
            cmd.Parameters.Add("@Sevk_Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Sevk_Cari_Adi", SqlDbType.VarChar, 250).Value = ""
            ' TextBox30 and TextBox31 are saved here as Irsaliye_Turu and Aciklama, and
            ' Fatura_Bul_Goster reads them back into the same boxes.
            cmd.Parameters.Add("@Irsaliye_Turu", SqlDbType.VarChar, 50).Value = TextBox30.Text
            cmd.Parameters.Add("@Odeme_Tipi", SqlDbType.VarChar, 50).Value = ""
            cmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = TextBox31.Text
            cmd.Parameters.Add("@Notlar1", SqlDbType.VarChar, 250).Value = ""
            cmd.Parameters.Add("@Notlar2", SqlDbType.VarChar, 250).Value = ""
            cmd.Parameters.Add("@Notlar3", SqlDbType.VarChar, 250).Value = ""
            cmd.Parameters.Add("@Notlar4", SqlDbType.VarChar, 250).Value = ""
            cmd.Parameters.Add("@Yaziyla_Tutar", SqlDbType.VarChar, 500).Value = ""
            cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            cmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            cmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            cmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            cmd.CommandType = CommandType.Text

            ' While a transaction is open on baglanti, SqlCommand requires its Transaction
            ' property to be set; without this line ExecuteNonQuery throws.
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()

            ' The inner Try catches only ArgumentOutOfRangeException from the line loop. Exit Try
            ' then skips the remaining lines, and the commit still runs with the lines already
            ' inserted. Any other exception from a line passes to the outer Catch and rolls back
            ' the header and the void as well.
            Try
                'FATURA ICERIK EKLEME
                Dim scmd As String = "INSERT INTO [TBL_ADFATURA]            ([Fatura_Turu]          ,[IslemNo]          ,[Fatura_No]" _
                & "         ,[Irsaliye_No]        ,[Tarih]       ,[Tur]      ,[Barkod_Kodu]     ,[Stok_Kodu]    ,[Stok_Adi]   ,[Miktar]  ,[Birim]" _
                & "           ,[Birim_Fiyat]          ,[Dovizli_Birim_Fiyat]         ,[Doviz_Turu]        ,[Indirim]       ,[Kdv]      ,[Vergi_kodu]" _
                & "     ,[Vergi_Orani]   ,[ReasonCode]   ,[Tutar]   ,[Doviz_Tutari]  ,[Kdv_Tutari]           ,[Vergi_Tutari]          ,[Ozel_Hareket_No]" _
                & "         ,[Teslimat_No]        ,[Cikis_Izleme_No]       ,[Siparis_Fis_No]      ,[Siparis_Tarihi]     ,[Odeme_Sekli]  ,[Depo_Kodu]" _
                & "           ,[Depo_Adi]          ,[Puan_Miktar]         ,[Puan_Deger]        ,[Sirket_Kodu]       ,[Stok_Turu]      ,[Indirim_Tutar]" _
                & "     ,[Kdvli_Tutar]    ,[Cari_Kodu]   ,[Cari_Adi]          ,[F],[ID])" _
                & "  VALUES       (@Fatura_Turu     ,@IslemNo     ,@Fatura_No    ,@Irsaliye_No   ,@Tarih  ,@Tur" _
                & "          ,@Barkod_Kodu         ,@Stok_Kodu        ,@Stok_Adi       ,@Miktar      ,@Birim" _
                & "     ,@Birim_Fiyat    ,@Dovizli_Birim_Fiyat   ,@Doviz_Turu  ,@Indirim" _
                & "           ,@Kdv          ,@Vergi_Kodu" _
                & "         ,@Vergi_Orani   ,@ReasonCode       ,@Tutar       ,@Doviz_Tutari      ,@Kdv_Tutari" _
                & "     ,@Vergi_Tutari    ,@Ozel_Hareket_No   ,@Teslimat_No" _
                & "  ,@Cikis_Izleme_No         ,@Siparis_Fis_No        ,@Siparis_Tarihi       ,@Odeme_Sekli" _
                & "    ,@Depo_Kodu   ,@Depo_Adi  ,@Puan_Miktar           ,@Puan_Deger          ,@Sirket_Kodu" _
                & "         ,@Stok_Turu        ,@Indirim_Tutar       ,@Kdvli_Tutar      ,@Cari_Kodu     ,@Cari_Adi" _
                & "   ,@F,@ID)"
                ' One line per grid row; the last row is the grid's empty new-row.
                For i As Integer = 0 To DataGridkalemler.RowCount - 2
                ' Each row gets a fresh command because the parameters are added anew on every
                ' pass. When the grid holds only its new-row, RowCount - 2 is -1, so a header is
                ' saved with no lines.
                Dim comutr As SqlCommand = New SqlCommand(scmd, baglanti)
                Dim sID As String
                ' sID has no initializer, and VB keeps a block local's value across loop passes.
                ' An "Indirim" row therefore reuses the ID of the row just before it. Any other
                ' row gets a new GUID, and so does an "Indirim" row that comes first, because sID
                ' is still Nothing then.
                If DataGridkalemler.Item("Tur", i).Value <> "Indirim" OrElse sID Is Nothing Then
                    sID = System.Guid.NewGuid().ToString()
                    comutr.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = sID
                Else
                    comutr.Parameters.Add("@ID", SqlDbType.VarChar, 50).Value = sID
                End If
                comutr.Parameters.Add("@Fatura_Turu", SqlDbType.VarChar, 50).Value = "08"
                comutr.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                comutr.Parameters.Add("@Fatura_No", SqlDbType.VarChar, 50).Value = TxtFaturaNo.Text
                comutr.Parameters.Add("@Irsaliye_No", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                comutr.Parameters.Add("@Irsaliye_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
                ' Tur is always saved as "", whatever the grid shows. A reloaded invoice therefore
                ' has empty Tur cells, and on the next save each of its rows receives its own
                ' GUID.
                comutr.Parameters.Add("@Tur", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Barkod_Kodu", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = "VADE FARKI"
                comutr.Parameters.Add("@Miktar", SqlDbType.Real).Value = 1
                comutr.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = "ADET"
                ' Birim_Fiyat and Tutar both take the row's Tutar, and Miktar is fixed at 1, so
                ' quantity times unit price equals the line amount.
                comutr.Parameters.Add("@Birim_Fiyat", SqlDbType.Money).Value = DataGridkalemler.Item("Tutar", i).Value
                comutr.Parameters.Add("@Dovizli_Birim_Fiyat", SqlDbType.Money).Value = 0
                comutr.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Indirim", SqlDbType.VarChar, 50).Value = 0
                ' The Kdv cell goes into an Int parameter; a cell that cannot be converted makes
                ' ExecuteNonQuery throw and rolls back the whole save.
                comutr.Parameters.Add("@Kdv", SqlDbType.Int).Value = DataGridkalemler.Item("Kdv", i).Value
                'vergikodu
                If DataGridkalemler.Item("Vergi_Kodu", i).Value = Nothing Then
                    comutr.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    comutr.Parameters.Add("@Vergi_Kodu", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Vergi_Kodu", i).Value
                End If
                'vergi orani
                If DataGridkalemler.Item("Vergi_Orani", i).Value = Nothing Then
                    ' Vergi_Orani is stored as VarChar(50); an empty rate is sent as 0.
                    comutr.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = 0
                Else
                    comutr.Parameters.Add("@Vergi_Orani", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("Vergi_Orani", i).Value
                End If
                'reason code
                If DataGridkalemler.Item("ReasonCode", i).Value = Nothing Then
                    comutr.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = ""
                Else
                    comutr.Parameters.Add("@ReasonCode", SqlDbType.VarChar, 50).Value = DataGridkalemler.Item("ReasonCode", i).Value
                End If
                comutr.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridkalemler.Item("Tutar", i).Value
                comutr.Parameters.Add("@Doviz_Tutari", SqlDbType.Money).Value = 0
                ' Kdv_Tutari is the value Satirtoplamial last wrote into the grid.
                comutr.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridkalemler.Item("Kdv_Tutari", i).Value
                ' Vergi_Tutari is saved as 0. A reload fills both K_Vade_Farki and Vergi_Tutari
                ' from that stored 0, until Satirtoplamial recomputes Vergi_Tutari; it does not
                ' recompute K_Vade_Farki.
                comutr.Parameters.Add("@Vergi_Tutari", SqlDbType.Money).Value = 0
                comutr.Parameters.Add("@Ozel_Hareket_No", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Teslimat_No", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Cikis_Izleme_No", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Siparis_Fis_No", SqlDbType.VarChar, 50).Value = ""
                ' Siparis_Tarihi is today's date formatted as yyyy-MM-dd, which the DateTime
                ' parameter reads back as midnight of today.
                comutr.Parameters.Add("@Siparis_Tarihi", SqlDbType.DateTime).Value = Format$((Now).Date, "yyyy-MM-dd")
                comutr.Parameters.Add("@Odeme_Sekli", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = ""
                comutr.Parameters.Add("@Puan_Miktar", SqlDbType.Real).Value = 0
                comutr.Parameters.Add("@Puan_Deger", SqlDbType.Money).Value = 0
                comutr.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                comutr.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = ""
                comutr.Parameters.Add("@Indirim_Tutar", SqlDbType.Money).Value = 0
                comutr.Parameters.Add("@Kdvli_Tutar", SqlDbType.Money).Value = 0
                comutr.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text
                comutr.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text
                comutr.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0

                comutr.CommandType = CommandType.Text

                comutr.Transaction = tran
                comutr.ExecuteNonQuery()
                Next

            Catch er As ArgumentOutOfRangeException

                Exit Try
            End Try
                ' Commits the void, the header and the lines together. After this, tran.Connection
                ' becomes Nothing, which is what the guard in the Catch tests.
                tran.Commit()
            Catch
                ' Rollback runs only while the transaction is still attached to its connection.
                ' Throw then rethrows the original exception unchanged to the caller.
                If tran.Connection IsNot Nothing Then tran.Rollback()
                Throw
            End Try
            ' The movement row is written only after a successful commit. Me.Close does not end
            ' this handler, so FrmFaturalar.Yenile still runs afterwards on that form's default
            ' instance.
            FATURAYI_CARIYE_ISLE()
            Me.Close()


            FrmFaturalar.Yenile()

        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Opens FrmCariListe as a child of the same MDI parent, with TextBox6 set to this invoice
    ''' kind's name and Temizle called before Show.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Vade Farkı Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' TextBox8 is filled from Kdv_Muafiyet_Kodu by Fatura_Bul_Goster. Both branches open
        ' FrmCariListe with the same steps, so the outcome does not depend on its value.
        If TextBox8.Text <> "Fatura Modulu" Then
            FrmCariListe.MdiParent = MdiParent
            FrmCariListe.TextBox6.Text = "Alınan Vade Farkı Faturası"
            FrmCariListe.Temizle()
            FrmCariListe.Show()
            FrmCariListe.TextBox1.Focus()
        Else
            FrmCariListe.MdiParent = MdiParent
            FrmCariListe.TextBox6.Text = "Alınan Vade Farkı Faturası"
            FrmCariListe.Temizle()
            FrmCariListe.Show()
            FrmCariListe.TextBox1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Closes the form without saving after a Yes/No confirmation; No leaves everything as it was.
    ''' </summary>
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        Dim msg As Integer
        msg = MsgBox("Uyarı : " + vbCr + "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Vade Farkı Faturası", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If msg = vbYes Then
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Runs the query with the given parameters and returns the named column of the first row as
    ''' text, or varsayilan when there are no rows. A NULL column returns "" rather than the
    ''' default, because DBNull.ToString is "". Callers build new SqlParameter objects on every
    ''' call, since one parameter cannot belong to two commands' collections. The Using blocks close
    ''' the reader and dispose the command even on the early Return.
    ''' </summary>
    Private Function Deger_Al(ByVal sorgu As String, ByVal alan As String, ByVal varsayilan As String, ByVal ParamArray parametreler As SqlParameter()) As String
        Using komut As New SqlCommand(sorgu, baglanti)
            komut.Parameters.AddRange(parametreler)
            Using okuyucu As SqlDataReader = komut.ExecuteReader()
                If okuyucu.Read() Then
                    Return okuyucu.Item(alan).ToString
                End If
            End Using
        End Using
        Return varsayilan
    End Function
    ''' <summary>
    ''' Performs the same lock lookup as the save path but never stops its caller. A value of
    ''' "Etkin" shows the message and clears the account boxes, any other non-empty value does
    ''' nothing, and "" shows the "not found" warning.
    ''' </summary>
    Sub Cari_Kontrol_Yap()
        'Cari Kilit Kontrolu Yapılıyor
        Dim cariKilitKontrol As String
        cariKilitKontrol = Deger_Al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", "Kilit", "",
            New SqlParameter("@Cari_Kod", SqlDbType.VarChar, 50) With {.Value = txtcarikod.Text},
            New SqlParameter("@Sirket_Kodu", SqlDbType.VarChar, 50) With {.Value = FrmGiris.txtsubekodu.Text})
        If cariKilitKontrol <> "" Then
            If cariKilitKontrol = "Etkin" Then
                MsgBox("Uyarı : " + vbCr + "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Vade Farkı Faturası", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım") 'Bilgi Mesajı Information
                txtcarikod.Text = ""
                txtcariadi.Text = ""
            Else

            End If
        Else
            MsgBox("Uyarı : " + vbCr + "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Vade Farkı Faturası", MsgBoxStyle.Information Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım") 'Bilgi Mesajı Information

        End If
    End Sub
    ''' <summary>
    ''' Resets the grid, the account boxes and both dates, then loads the live header for
    ''' TxtIslemNo. When none exists, Label30 is set to "0" and the other boxes keep whatever they
    ''' held.
    ''' </summary>
    Sub Fatura_Bul_Goster()
        DataGridkalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""

        DtFaturaTarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now

        Dim sguncelle As String
        sguncelle = "SELECT * FROM TBL_AGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim komut As SqlCommand = New SqlCommand(sguncelle, baglanti)
        komut.Connection = baglanti
        komut.CommandText = sguncelle
        komut.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

        Dim Chk_DataReader As SqlDataReader
        ' Chk_DataReader stays open until the end of this method, while Cari_Kontrol_Yap and the
        ' line query run further commands on baglanti. This only works on a connection that allows
        ' more than one active result set.
        Chk_DataReader = komut.ExecuteReader
        If Chk_DataReader.Read() Then
            'Primary Getiriyoruz
            faturaprimary = Chk_DataReader.Item("Primary_Key").ToString
            'Form Elemanlarını Doldurduruyoruz
            TxtFaturaNo.Text = Chk_DataReader.Item("Fatura_No").ToString
            TextBox2.Text = Chk_DataReader.Item("Zaman").ToString
            TextBox8.Text = Chk_DataReader.Item("Kdv_Muafiyet_Kodu").ToString
            ComboBox6.Text = Chk_DataReader.Item("Fatura_Tipi").ToString

            txtcarikod.Text = Chk_DataReader.Item("Cari_Kodu").ToString
            txtcariadi.Text = Chk_DataReader.Item("Cari_Adi").ToString
            ' Setting Text on the bound combo selects the item whose Plasiyer_Adi matches, which
            ' also sets SelectedValue for the next save.
            CboxPlasiyer.Text = Chk_DataReader.Item("Plasiyer_Adi").ToString
            ' The lock check runs once the account boxes are filled. If the account is locked the
            ' boxes are cleared, but the rest of the invoice still loads.
            Cari_Kontrol_Yap()

            DtFaturaTarihi.Value = Chk_DataReader.Item("Tarih")
            txtirsaliyeno.Text = Chk_DataReader.Item("Irsaliye_No").ToString
            TextBox30.Text = Chk_DataReader.Item("Irsaliye_Turu").ToString
            DtIrsaliyeTarihi.Value = Chk_DataReader.Item("Irsaliye_Tarihi")

            TextBox31.Text = Chk_DataReader.Item("Aciklama").ToString

            'FATURAYA AIT TASINACAK STOKLARI SELECT EDIYORUM
            Dim skalemler As String
            ' Lines are read in Primary_Key order, so the grid lists them in the order they were
            ' inserted.
            skalemler = "SELECT * FROM TBL_ADFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim komutcek As SqlCommand = New SqlCommand(skalemler, baglanti)
            komutcek.Connection = baglanti
            komutcek.CommandText = skalemler
            komutcek.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
            komutcek.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            Dim readerkalemler As SqlDataReader
            readerkalemler = komutcek.ExecuteReader
            Dim sayac As Integer = 0
            While readerkalemler.Read()
                ' Inserts one row at position sayac, ahead of the grid's new-row, which keeps the
                ' query's order.
                DataGridkalemler.Rows.Insert(sayac, 1)
                DataGridkalemler.Item("Tur", sayac).Value = readerkalemler.Item("Tur").ToString
                DataGridkalemler.Item("Kdv", sayac).Value = readerkalemler.Item("Kdv").ToString
                DataGridkalemler.Item("Tutar", sayac).Value = readerkalemler.Item("Tutar").ToString
                DataGridkalemler.Item("Kdv_Tutari", sayac).Value = readerkalemler.Item("Kdv_Tutari").ToString
                ' K_Vade_Farki is filled from the stored Vergi_Tutari column, not from a column of
                ' its own.
                DataGridkalemler.Item("K_Vade_Farki", sayac).Value = readerkalemler.Item("Vergi_Tutari").ToString
                DataGridkalemler.Item("ReasonCode", sayac).Value = readerkalemler.Item("ReasonCode").ToString
                DataGridkalemler.Item("Vergi_Kodu", sayac).Value = readerkalemler.Item("Vergi_Kodu").ToString
                DataGridkalemler.Item("Vergi_Orani", sayac).Value = readerkalemler.Item("Vergi_Orani").ToString
                DataGridkalemler.Item("Vergi_Tutari", sayac).Value = readerkalemler.Item("Vergi_Tutari").ToString
                sayac = sayac + 1
            End While
            readerkalemler.Close()
            ' Totals are recomputed from the loaded grid rows; the header's stored T_Tutar, T_Kdv
            ' and Net_Tutar are not read.
            Satirtoplamial()

        Else
            Label30.Text = "0"
        End If
        Chk_DataReader.Close()
    End Sub
    ''' <summary>
    ''' Reformats the current row's Tutar and K_Vade_Farki to two decimals with the regional number
    ''' settings, so 1234.5 becomes "1,234.50" under en-US settings. A value FormatNumber cannot
    ''' read becomes 0 formatted the same way. It then recomputes all totals.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridkalemler.CellEndEdit
        Try
            DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value, 2)
        Catch ex As Exception
            DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try
            DataGridkalemler.Item("K_Vade_Farki", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridkalemler.Item("K_Vade_Farki", DataGridkalemler.CurrentCell.RowIndex).Value, 2)
        Catch ex As Exception
            DataGridkalemler.Item("K_Vade_Farki", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Satirtoplamial()
    End Sub
    ''' <summary>
    ''' Does the same work as CellEndEdit each time the user leaves any cell, so totals stay current
    ''' even when no edit happened.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridkalemler.CellLeave
        Try
            DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value, 2)
        Catch ex As Exception
            DataGridkalemler.Item("Tutar", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try
            DataGridkalemler.Item("K_Vade_Farki", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridkalemler.Item("K_Vade_Farki", DataGridkalemler.CurrentCell.RowIndex).Value, 2)
        Catch ex As Exception
            DataGridkalemler.Item("K_Vade_Farki", DataGridkalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Satirtoplamial()
    End Sub
    ''' <summary>
    ''' Paints 1-based row numbers in the row headers, right-aligned and centred vertically; row
    ''' index 4 shows "5". The last row, the new-row, gets no number. Handled = True stops the grid
    ''' from painting the header again over the number.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridkalemler.CellPainting
        If e.ColumnIndex = -1 AndAlso (e.RowIndex > -1 AndAlso e.RowIndex < DataGridkalemler.Rows.Count - 1) Then
            Dim rowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(rowNumber, DataGridkalemler.Font)
            Dim location As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowNumber, DataGridkalemler.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Subscribing to DataError stops the grid's default error dialog; the empty body lets every
    ''' context pass silently.
    ''' </summary>
    Private Sub DataGridView11_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridkalemler.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then

        End If
    End Sub
    ''' <summary>
    ''' Entering an empty Vergi_Kodu cell opens FrmVergiListesi, after writing this invoice kind's
    ''' name into its TextBox1.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridkalemler.CellEnter
        If DataGridkalemler.CurrentCell.ColumnIndex = DataGridkalemler.Columns("Vergi_Kodu").Index Then
            If DataGridkalemler.Item("Vergi_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = "" Or DataGridkalemler.Item("Vergi_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = Nothing Then
                FrmVergiListesi.TextBox1.Text = "Alınan Vade Farkı Faturası"
                FrmVergiListesi.Show()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Recomputes every row and writes the totals to the text boxes that Button9_Click saves. Per
    ''' row, Kdv_Tutari = Tutar × Kdv / 100. Code 9015 adds Kdv_Tutari × Vergi_Orani / 100 to the
    ''' withholding; any other code sets Vergi_Tutari = Tutar × Vergi_Orani / 100. For example,
    ''' Tutar 1000, Kdv 18 and code 9015 at 90 give KDV 180 and withholding 162, so the net is 1000
    ''' + 180 − 162 = 1018, and TextBox61 shows -162.00. A non-9015 rate of 5 instead gives other
    ''' taxes 50 and a net of 1230.
    ''' </summary>
    Sub Satirtoplamial()
        Dim tutar As Double
        Dim kdvtutar As Double
        Dim tkdvtoplam As Double
        Dim tevkifattutar As Double
        ' The loop also covers the new-row, whose empty cells add nothing to the sums.
        For i As Integer = 0 To DataGridkalemler.Rows.Count - 1
            'KDV TUTARI
            If DataGridkalemler.Item("Tutar", i).Value <> Nothing And DataGridkalemler.Item("Kdv", i).Value <> Nothing Then
                DataGridkalemler.Item("Kdv_Tutari", i).Value = FormatNumber(((DataGridkalemler.Item("Tutar", i).Value * DataGridkalemler.Item("Kdv", i).Value / 100)), 2)
            Else
                DataGridkalemler.Item("Kdv_Tutari", i).Value = 0
            End If
            'VERGI TUTARI
            'KDV BEYANI, VERGI KODU 9015, VERGI ORANI % 90 YE KARSILIK GELIR VEYA KARSILIK GELMEK ZORUNDADIR.
            'TEVKIFAT HESAPLANIRKEN SADECE KDV TUTARI UZERINDEN YAPILMALIDIR. NE KDV ORANI UZERIDEN NE DE 
            'MALIN TOPLAM TUTARI UZERINDEN, SADECE KDV TUTARININ 9/10 U ALINMALIDIR!!!
            If DataGridkalemler.Item("Vergi_Kodu", i).Value = "9015" Then
                ' Only the KDV amount is reduced by the rate, never Tutar. The row's Vergi_Tutari
                ' is set to 0 so that its withholding is not also counted among the other taxes.
                tevkifattutar = tevkifattutar + (DataGridkalemler.Item("Kdv_Tutari", i).Value * DataGridkalemler.Item("Vergi_Orani", i).Value / 100)
                ComboBox6.Text = "TEVKIFAT"
                DataGridkalemler.Item("Vergi_Tutari", i).Value = 0
            Else
                If DataGridkalemler.Item("Tutar", i).Value <> Nothing And DataGridkalemler.Item("Vergi_Orani", i).Value <> Nothing Then
                    DataGridkalemler.Item("Vergi_Tutari", i).Value = (DataGridkalemler.Item("Tutar", i).Value * DataGridkalemler.Item("Vergi_Orani", i).Value / 100)
                    tkdvtoplam = tkdvtoplam + DataGridkalemler.Item("Vergi_Tutari", i).Value
                Else
                    DataGridkalemler.Item("Vergi_Tutari", i).Value = 0
                End If
            End If
            'TOPLAM TUTARLARI
            If DataGridkalemler.Item("Tutar", i).Value <> Nothing Then
                tutar = tutar + DataGridkalemler.Item("Tutar", i).Value
            Else
                tutar = tutar
            End If
            ' Kdv_Tutari was written earlier in this same pass, either as a formatted string or as
            ' 0, and it is summed here.
            kdvtutar = kdvtutar + DataGridkalemler.Item("Kdv_Tutari", i).Value
        Next
        'kalemlerin tutarları hesaplandı satır toplamları kısmını yazdırıyoruz
        txttutar.Text = FormatNumber(tutar, 2)
        TextBox13.Text = FormatNumber(kdvtutar, 2)
        TxtToplamEkVergiler.Text = FormatNumber(Math.Round(tkdvtoplam, 2), 2)
        ' The net is tutar + other taxes + KDV − withholding, formatted with the regional default
        ' number of digits.
        TextBox16.Text = FormatNumber(tutar + tkdvtoplam + (kdvtutar + -tevkifattutar), -1)
        ' The withholding is shown negated, and it is saved negated as T_Tevkifat.
        TextBox61.Text = FormatNumber(-tevkifattutar, 2)
    End Sub
    ''' <summary>
    ''' Hides Panel1; no other code shown here makes it visible again.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub
    ''' <summary>
    ''' "TEVKIFAT" shows the withholding controls and moves the net-total row down from y 103 to y
    ''' 127. Any other value hides them and moves the row back. SelectedIndexChanged repeats this so
    ''' that a picked item, typed text and the value set by Satirtoplamial all give the same layout.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox6.TextChanged

        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            TextBox61.Visible = True
            TextBox60.Visible = True
            Label17.Location = New Point(507, 127)
            TextBox16.Location = New Point(609, 127)
            TextBox3.Location = New Point(747, 127)
        Else
            Label66.Visible = False
            TextBox61.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(507, 103)
            TextBox16.Location = New Point(609, 103)
            TextBox3.Location = New Point(747, 103)
        End If

    End Sub

    ''' <summary>
    ''' Applies the same layout rule as the TextChanged handler when an item is picked from the
    ''' list.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged

        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            TextBox61.Visible = True
            TextBox60.Visible = True
            Label17.Location = New Point(507, 127)
            TextBox16.Location = New Point(609, 127)
            TextBox3.Location = New Point(747, 127)
        Else
            Label66.Visible = False
            TextBox61.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(507, 103)
            TextBox16.Location = New Point(609, 103)
            TextBox3.Location = New Point(747, 103)
        End If
    End Sub

    Private Sub TxtFaturaNo_TextChanged(sender As Object, e As EventArgs) Handles TxtFaturaNo.TextChanged

    End Sub
End Class

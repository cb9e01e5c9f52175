' Loads and shows a saved sales waybill on this form and supports it with customer lookup,
' stock-history and invoice-link queries. Irsaliye_Bul_Goster drives the main path: it reads the
' header by TxtIslemNo, runs the customer lock check, fills DataGridKalemler with the lines,
' recomputes totals and lists linked invoices. Every query is scoped to the branch code in
' FrmGiris.txtsubekodu and to rows with F='0', and the commands share the connection baglanti.
' Hareketleri_Goster and Ft_No_Getir are separate lookups keyed on the selected grid line and the
' current transaction number.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Management
Imports System.Security.Cryptography
Imports RestSharp

Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the customer list as a child of the same MDI parent. TextBox6 carries the caller label
    ''' "Satıs Irsaliyesi", and Temizle resets the list before it is shown.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click

        FrmCariListe.MdiParent = MdiParent
        FrmCariListe.TextBox6.Text = "Satıs Irsaliyesi"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()


    End Sub


    ''' <summary>
    ''' Does the same as Button1_Click, so the two buttons open the same customer picker in the same
    ''' state.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = MdiParent
        FrmCariListe.TextBox6.Text = "Satıs Irsaliyesi"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()


    End Sub


    ''' <summary>
    ''' Each GotFocus/LostFocus pair below highlights its box in light yellow and colours its
    ''' caption blue while the box has focus. LostFocus restores white and black.
    ''' </summary>
    Private Sub TextBox27_GotFocus(sender As Object, e As EventArgs) Handles TextBox27.GotFocus
        Me.TextBox27.BackColor = Color.LightYellow
        Me.Label25.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox27_LostFocus(sender As Object, e As EventArgs) Handles TextBox27.LostFocus
        Me.TextBox27.BackColor = Color.White
        Me.Label25.ForeColor = Color.Black
    End Sub

    Private Sub TextBox28_GotFocus(sender As Object, e As EventArgs) Handles TextBox28.GotFocus
        Me.TextBox28.BackColor = Color.LightYellow
        Me.Label26.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox28_LostFocus(sender As Object, e As EventArgs) Handles TextBox28.LostFocus
        Me.TextBox28.BackColor = Color.White
        Me.Label26.ForeColor = Color.Black
    End Sub

    Private Sub TextBox31_GotFocus(sender As Object, e As EventArgs) Handles TextBox31.GotFocus
        Me.TextBox31.BackColor = Color.LightYellow
        Me.GroupBox10.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs) Handles TextBox31.LostFocus
        Me.TextBox31.BackColor = Color.White
        Me.GroupBox10.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Fills DataGridView12 with the receipt history of the selected line's stock. It runs only
    ''' when the "Hareketler" tab is selected and RowCount is at least 2. Because VB's And does not
    ''' short-circuit, both conditions are evaluated every time.
    ''' </summary>
    Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then
            ' RadioButton1 lists movements for the stock across all customers. RadioButton2 adds a
            ' Cari_Kodu filter for the customer currently on the form.
            If RadioButton1.Checked = True Then
                Dim BSaraF As New BindingSource
                Dim DsSara As New DataSet
                ' Uses UNION ALL to combine rows from TBL_ADIRSALIYE and TBL_SDIRSALIYE, so
                ' duplicates are kept. The CASE turns type codes 16, 17, 22 and 23 into readable
                ' labels, and any other code gives a NULL Tur. The final ORDER BY sorts the
                ' combined result by date, newest first.
                Dim SqlSGF As String =
    "SELECT  " & vbCr &
    " CASE" & " Irsaliye_Turu " & vbCr &
    " when 16 then 'Satış Irsaliyesi' " & vbCr &
    " when 17 then 'Alım Irsaliyesi' " & vbCr &
    " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr &
    " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
    ",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_ADIRSALIYE " &
    " WHERE Stok_Kodu=@Stok_Kodu  " &
    "And Stok_Adi=@Stok_Adi  " &
    "And Sirket_Kodu=@Sirket_Kodu AND F='0'  " &
    "UNION ALL  " &
    "SELECT  " & vbCr &
    " CASE" & " Irsaliye_Turu " & vbCr &
    " when 16 then 'Satış Irsaliyesi' " & vbCr &
    " when 17 then 'Alım Irsaliyesi' " & vbCr &
    " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr &
    " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
    ",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_SDIRSALIYE  " &
    "WHERE Stok_Kodu=@Stok_Kodu  " &
    "And Stok_Adi=@Stok_Adi  " &
    "And Sirket_Kodu=@Sirket_Kodu AND F='0'  " &
    "ORDER BY D_Tarih DESC "

                Dim CmdSGF As SqlCommand = New SqlCommand(SqlSGF, baglanti)
                ' Stock code and name are taken from the row of the grid's current cell.
                ' Convert.ToString turns a Nothing cell value into an empty string.
                CmdSGF.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                CmdSGF.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                CmdSGF.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim DaAL As SqlDataAdapter = New SqlDataAdapter(CmdSGF)
                ' Fill loads the result into a fresh DataSet each call, so earlier results are not
                ' merged in.
                DaAL.Fill(DsSara, "TBLSTOKhar")


                BSaraF.DataSource = (DsSara.Tables("TBLSTOKhar"))
                DataGridView12.DataSource = BSaraF
            End If
            If RadioButton2.Checked = True Then

                ' Duplicates the RadioButton1 branch. The only differences are the extra
                ' @Cari_Kodu parameter in both halves of the union.
                Dim BSaraF As New BindingSource
                Dim DsSara As New DataSet
                Dim SqlSGF As String =
    "SELECT  " & vbCr &
    " CASE" & " Irsaliye_Turu " & vbCr &
    " when 16 then 'Satış Irsaliyesi' " & vbCr &
    " when 17 then 'Alım Irsaliyesi' " & vbCr &
    " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr &
    " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
    ",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_ADIRSALIYE  " &
    " WHERE Stok_Kodu=@Stok_Kodu " &
    " And Stok_Adi=@Stok_Adi " &
    " And Cari_Kodu=@Cari_Kodu And Sirket_Kodu=@Sirket_Kodu AND F='0'  " &
    " UNION ALL " &
    "SELECT  " & vbCr &
    " CASE" & " Irsaliye_Turu " & vbCr &
    " when 16 then 'Satış Irsaliyesi' " & vbCr &
    " when 17 then 'Alım Irsaliyesi' " & vbCr &
    " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr &
    " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
    ",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_SDIRSALIYE  " &
    " WHERE Stok_Kodu=@Stok_Kodu " &
    " And Stok_Adi=@Stok_Adi " &
    " And Cari_Kodu=@Cari_Kodu And Sirket_Kodu=@Sirket_Kodu AND F='0'  " &
    " ORDER BY D_Tarih DESC "

                Dim CmdSGF As SqlCommand = New SqlCommand(SqlSGF, baglanti)
                CmdSGF.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                CmdSGF.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                CmdSGF.Parameters.AddWithValue("@Cari_Kodu", Me.txtcarikod.Text)
                CmdSGF.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim DaAL As SqlDataAdapter = New SqlDataAdapter(CmdSGF)
                DaAL.Fill(DsSara, "TBLSTOKhar")


                BSaraF.DataSource = (DsSara.Tables("TBLSTOKhar"))
                DataGridView12.DataSource = BSaraF
            End If

            ' Column tweaks run after either branch. They rely on the grid having the column names
            ' produced by the SELECT above.
            DataGridView12.Refresh()
            DataGridView12.Columns("D_Tarih").Width = 65
            DataGridView12.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
            DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"

        End If
    End Sub
    ''' <summary>
    ''' Every click on the tab strip re-queries history, so switching to "Hareketler" always shows
    ''' data for the currently selected line.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()

    End Sub

    ''' <summary>
    ''' Confirms before closing. Style 36+16384 is Yes/No with a question icon plus a Help button,
    ''' and the form closes only on Yes.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles BtnIptal.Click
        Dim secim As Integer

        secim = MsgBox("Uyarı : " & vbCr & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Satıs Irsaliye", 36 + 16384, "© Cyletix Yazılım")
        If secim = vbYes Then
            Me.Close()
        End If


    End Sub


    ''' <summary>
    ''' Checks the customer in txtcarikod against TBLCARI for this branch. Single quotes are doubled
    ''' before the code and branch are concatenated into the SQL.
    ''' </summary>
    Sub Cari_Kontrol_Yap()
        Dim sql As String
        ' The price type is read into fiyatturu through strdeger_al's last argument. The same
        ' pattern is used below to read Kilit into sql, which the code then tests.
        strdeger_al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Fiyat_Turu", "", fiyatturu)

        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Kilit", "", sql)
        ' A Kilit value of "Etkin" means the customer is locked. The customer fields are cleared
        ' and Cari_Eirsaliye_Kontrol is skipped. Exit Sub leaves only this method, so a caller
        ' such as Irsaliye_Bul_Goster carries on loading the lines.
        If sql = "Etkin" Then
            MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", 64 + 16384, "© Cyletix Yazılım")
            txtcarikod.Text = ""
            txtcariadi.Text = ""
            Exit Sub
        ElseIf sql = "" Then
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", 64 + 16384, "© Cyletix Yazılım")
        End If
        Cari_Eirsaliye_Kontrol()
    End Sub

    ''' <summary>
    ''' Opens the customer list with a different caller label, "Satıs Irsaliyesi Sevkiyat", for
    ''' choosing the shipment customer. It does not set MdiParent or call Temizle.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Satıs Irsaliyesi Sevkiyat"
        FrmCariListe.Show()
    End Sub
    ''' <summary>
    ''' Rebuilds the form from the waybill whose transaction number is in TxtIslemNo. The grid,
    ''' customer fields and date are reset first. If no header is found, the form is left blank and
    ''' Label30 is set to "0".
    ''' </summary>
    Sub Irsaliye_Bul_Goster()
        DataGridKalemler.Rows.Clear()
        Me.txtcarikod.Text = ""
        Me.txtcariadi.Text = ""
        DtDTarih.Value = Now
        Dim Sorgu As String
        Sorgu = "SELECT * FROM TBL_SGIRSALIYE WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"

        Dim komut As New SqlCommand(Sorgu, baglanti)
        komut.Connection = baglanti
        komut.CommandText = Sorgu
        komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Reads at most one header row. Only the first match is used if several share the same
        ' IslemNo and branch.
        Dim dr1 As SqlDataReader = komut.ExecuteReader
        If dr1.Read Then
            TextBox2.Text = dr1("Zaman").ToString
            txtirsaliyeno.Text = dr1("Irsaliye_No").ToString
            CBoxSenaryo.Text = dr1("Senaryo").ToString
            CBoxEtiket.Text = dr1("Etiket").ToString
            TxtTeslialanadsoyad.Text = dr1("TeslimAlanAdSoyad").ToString
            ComboBox6.Text = dr1("Irsaliye_Tipi").ToString
            TextBox33.Text = dr1("Matbu_No").ToString
            ' The date is assigned from its string form and relies on implicit conversion to Date.
            DateTimePicker3.Value = dr1("Matbu_Tarihi").ToString
            CboxPlasiyer.Text = dr1("Plasiyer_adi").ToString
            txtcarikod.Text = dr1("Cari_Kodu").ToString
            txtcariadi.Text = dr1("Cari_Adi").ToString
            DtDTarih.Text = dr1("D_Tarih").ToString
            DtFSTarih.Text = dr1("F_Sevk_Tarihi").ToString
            TextBox27.Text = dr1("Sevk_Cari_Kodu").ToString
            TextBox28.Text = dr1("Sevk_Cari_Adi").ToString
            TextBox31.Text = dr1("Aciklama").ToString

            CBoxAracPlaka.Text = dr1("Arac_Plaka").ToString

            TxtTasiyiciAd.Text = dr1("Ad").ToString
            TxtTasiyiciSoyad.Text = dr1("Soyad").ToString
            TxtTasiyiciPersonelTCKN.Text = dr1("TCKN_VKN").ToString
            TxtIrsaliyeDuzenleyen.Text = dr1("Duzenleyen_AdSoyad").ToString
            TxtNot1.Text = dr1("Notlar1").ToString
            TxtNot2.Text = dr1("Notlar2").ToString
            TxtNot3.Text = dr1("Notlar3").ToString
            TxtNot4.Text = dr1("Notlar4").ToString
            TasiyiciBilgileriSorgula(dr1("Tasiyici_VKN_TCKN").ToString)
            ' Tasima_Tarihi is the only date column guarded against DBNull, so the picker keeps
            ' its current value when the column is empty.
            If Not IsDBNull(dr1("Tasima_Tarihi")) Then DtTasimaTarihi.Value = dr1("Tasima_Tarihi").ToString
            TxtTasiyiciUnvan.Text = dr1("Tasiyici_Unvan").ToString
            TxtTasiyiciVKNTCKN.Text = dr1("Tasiyici_VKN_TCKN").ToString
            ' The header reader is closed before the customer check and the line query, since
            ' komut2 runs on the same baglanti.
            dr1.Close()
            Cari_Kontrol_Yap()

            Dim Sorgu2 As String
            Sorgu2 = "SELECT * FROM TBL_SDIRSALIYE WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"

            Dim komut2 As New SqlCommand(Sorgu2, baglanti)
            komut2.Connection = baglanti
            komut2.CommandText = Sorgu2
            komut2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' Loads the waybill lines from TBL_SDIRSALIYE. Each line becomes one grid row.
            Dim dr2 As SqlDataReader = komut2.ExecuteReader
            Dim SatIrsator As Integer = 0
            While dr2.Read
                ' Inserts one row at index SatIrsator, which grows from 0, so grid order matches
                ' the reader's row order.
                DataGridKalemler.Rows.Insert(SatIrsator, 1)


                DataGridKalemler.Item("Tur", SatIrsator).Value = dr2("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", SatIrsator).Value = dr2("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", SatIrsator).Value = dr2("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", SatIrsator).Value = dr2("Stok_Adi").ToString
                DataGridKalemler.Item("Miktar", SatIrsator).Value = dr2("Miktar").ToString
                DataGridKalemler.Item("Birim", SatIrsator).Value = dr2("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", SatIrsator).Value = dr2("Birim_Fiyat").ToString
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", SatIrsator).Value = dr2("Dovizli_Birim_Fiyat").ToString
                DataGridKalemler.Item("Doviz_Turu", SatIrsator).Value = dr2("Doviz_Turu").ToString
                DataGridKalemler.Item("Indirim", SatIrsator).Value = dr2("Indirim").ToString
                DataGridKalemler.Item("Kdv", SatIrsator).Value = dr2("Kdv").ToString
                DataGridKalemler.Item("Vergi_Kodu", SatIrsator).Value = dr2("Vergi_Kodu").ToString
                DataGridKalemler.Item("Vergi_Orani", SatIrsator).Value = dr2("Vergi_Orani").ToString
                DataGridKalemler.Item("Tutar", SatIrsator).Value = dr2("Tutar").ToString
                DataGridKalemler.Item("Doviz_Tutari", SatIrsator).Value = dr2("Doviz_Tutari").ToString
                DataGridKalemler.Item("Kdv_Tutari", SatIrsator).Value = dr2("Kdv_Tutari").ToString
                DataGridKalemler.Item("Vergi_Tutari", SatIrsator).Value = dr2("Vergi_Tutari").ToString
                DataGridKalemler.Item("Ozel_Hareket_No", SatIrsator).Value = dr2("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", SatIrsator).Value = dr2("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", SatIrsator).Value = dr2("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", SatIrsator).Value = dr2("Siparis_Fis_No").ToString
                DataGridKalemler.Item("Siparis_Tarihi", SatIrsator).Value = dr2("Siparis_Tarihi").ToString
                DataGridKalemler.Item("Odeme_Sekli", SatIrsator).Value = dr2("Odeme_Sekli").ToString
                DataGridKalemler.Item("Depo_Kodu", SatIrsator).Value = dr2("Depo_Kodu").ToString
                DataGridKalemler.Item("Depo_Adi", SatIrsator).Value = dr2("Depo_Adi").ToString
                ' The grid's Puan and Puan_Degeri columns are fed from the differently named table
                ' columns Puan_Miktar and Puan_Deger.
                DataGridKalemler.Item("Puan", SatIrsator).Value = dr2("Puan_Miktar").ToString
                DataGridKalemler.Item("Puan_Degeri", SatIrsator).Value = dr2("Puan_Deger").ToString

                ' Birim_Fiyat2 holds the VAT-inclusive unit price when Kdv_D_H is "Dahil". For
                ' example, Birim_Fiyat 100 with Kdv 18 gives 100 * 118 / 100 = 118. Otherwise the
                ' stored price is copied as is.
                If dr2("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", SatIrsator).Value = dr2("Birim_Fiyat") * ((100 + dr2("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", SatIrsator).Value = dr2("Birim_Fiyat").ToString
                End If
                DataGridKalemler.Item("Kdv_D_H", SatIrsator).Value = dr2("Kdv_D_H").ToString

                SatIrsator += 1

            End While
            dr2.Close()
            Satirtoplamlarial()
            ' Shows the "transport" icon when any of the driver name, surname, TCKN or waybill
            ' type is blank. The "truck" icon is shown only when all four are filled.
            If Trim(TxtTasiyiciAd.Text) = "" Or Trim(TxtTasiyiciSoyad.Text) = "" Or Trim(TxtTasiyiciPersonelTCKN.Text) = "" Or Trim(ComboBox6.Text) = "" Then
                BtnAracBilgileri.Image = My.Resources.transport__2_
            Else
                BtnAracBilgileri.Image = My.Resources.truck__2_
            End If

            Satirtoplamlarial()

            Dim SqlSGF As String
            Dim dsso As New DataSet
            Dim Bsso As New BindingSource
            ' Lists the invoices in TBL_SGFATURA that share this IslemNo and branch. Internal key
            ' and branch columns are hidden from the user.
            SqlSGF = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"

            Dim CmdSGF As SqlCommand = New SqlCommand(SqlSGF, baglanti)
            CmdSGF.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            CmdSGF.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim DaAL As SqlDataAdapter = New SqlDataAdapter(CmdSGF)
            DaAL.Fill(dsso, "primirs")


            Bsso.DataSource = (dsso.Tables("primirs"))
            DataGridView6.DataSource = Bsso
            DataGridView6.Refresh()
            DataGridView6.Columns("Primary_Key").Visible = False
            DataGridView6.Columns("Sirket_Kodu").Visible = False
            ' Runs the e-waybill customer check again after all data is loaded. It also runs
            ' inside Cari_Kontrol_Yap when the customer is not locked.
            Cari_Eirsaliye_Kontrol()
        Else
            dr1.Close()
            Label30.Text = "0"
        End If
    End Sub
    ''' <summary>
    ''' Reports which sales invoice, if any, already covers the current waybill. Invoices store
    ''' their waybill transaction numbers in one semicolon-separated column, so the method expands
    ''' that column into one row per number before searching.
    ''' </summary>
    Sub Ft_No_Getir()
        Dim dttablo As New DataTable
        Dim Stok_islemno As String

        dttablo.Columns.Add("faturano", GetType(String))
        dttablo.Columns.Add("islemno", GetType(String))
        dttablo.Columns.Add("irsaliye_islemno", GetType(String))
        dttablo.Columns.Add("irsaliyeno", GetType(String))
        ' Id is an auto-increment primary key starting at 1. It only keeps the in-memory rows
        ' unique, since the same invoice can appear several times.
        dttablo.Columns.Add("Id", GetType(Integer))
        dttablo.Columns("Id").AutoIncrement = True
        dttablo.Columns("Id").AutoIncrementSeed = 1
        dttablo.Columns("Id").AutoIncrementStep = 1
        dttablo.PrimaryKey = New DataColumn() {dttablo.Columns("Id")}

        Dim satirveri As DataRow = dttablo.NewRow()


        ' Reads every active invoice of the branch. The whole result set is expanded client-side
        ' rather than filtered in SQL.
        Dim sorgu As String = "SELECT Fatura_No,IslemNo,Irsaliye_No,Irsaliye_IslemNo FROM TBL_SGFATURA WHERE Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim komut As New SqlCommand(sorgu, baglanti)
        komut.CommandText = sorgu
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.ExecuteNonQuery()

        Dim okuyucu As SqlDataReader = komut.ExecuteReader

        While okuyucu.Read
            Stok_islemno = okuyucu("Irsaliye_IslemNo").ToString

            ' Each part of the split becomes its own row with the invoice's numbers. For example,
            ' "12;15" yields two rows with irsaliye_islemno "12" and "15". An empty column still
            ' yields one row with an empty number.
            Dim parcala() As String = Stok_islemno.Split(";")

            For i = 0 To parcala.Length - 1
                satirveri = dttablo.NewRow()
                satirveri("islemno") = okuyucu("IslemNo").ToString
                satirveri("faturano") = okuyucu("Fatura_No").ToString
                satirveri("irsaliye_islemno") = parcala(i)
                satirveri("irsaliyeno") = okuyucu("Irsaliye_No").ToString
                dttablo.Rows.Add(satirveri)
            Next

        End While
        okuyucu.Close()


        Dim secmaRows() As DataRow
        ' DataTable.Select compares the parts as strings, with quotes in TxtIslemNo doubled for
        ' the filter expression. A stored part with surrounding spaces would not match.
        secmaRows = dttablo.Select("irsaliye_islemno='" & TxtIslemNo.Text.Replace("'", "''") & "'")

        Dim dosyaSecimi As Integer
        ' Only the first matching row's invoice number is shown, as an information box. Nothing is
        ' shown when no invoice references this waybill.
        If secmaRows.Length > 0 Then
            dosyaSecimi = MsgBox("Uyarı : " & vbCr & txtirsaliyeno.Text & " Nolu Irsaliyenin Fatura No : " & secmaRows(0)("faturano").ToString & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Satış Irsaliyesi", 64 + 16384, "© Cyletix Yazılım")

        End If

    End Sub
End Class

' Loads a saved goods-return note by its IslemNo and shows it on the form, and checks the chosen
' account's lock state. Irsaliye_Bul_Goster reads the header from TBL_AGIRSALIYE, runs
' Cari_Kontrol_Yap, fills DataGridKalemler from TBL_ADIRSALIYE, calls Satirtoplamlarial, and binds
' the matching TBL_AGFATURA rows to DataGridView6. Hareketleri_Goster lists the past movements of
' the selected line's item from both line tables, and Ft_No_Getir reports the invoice tied to the
' note. Every query runs on the shared connection baglanti and is limited to the branch code in
' FrmGiris.txtsubekodu. Readers and adapters need that connection to be usable when they run.
Imports System.Data.SqlClient

Partial Public Class FrmAlinanIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the account list as a child of the same MDI parent. It writes this form's marker into
    ''' its TextBox6, clears it with Temizle and puts focus on its TextBox1.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Iade Irsaliyesi"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' Same steps as Button1, so both buttons open the account list in the same way.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Iade Irsaliyesi"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub
    ''' <summary>
    ''' While TextBox27 has focus it turns light yellow and its label turns blue. The LostFocus
    ''' handler below restores white and black, and the other two fields follow the same pattern.
    ''' </summary>
    Private Sub TextBox27_GotFocus(sender As Object, e As EventArgs) Handles TextBox27.GotFocus
        TextBox27.BackColor = Color.LightYellow
        Label25.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox27_LostFocus(sender As Object, e As EventArgs) Handles TextBox27.LostFocus
        TextBox27.BackColor = Color.White
        Label25.ForeColor = Color.Black
    End Sub
    Private Sub TextBox28_GotFocus(sender As Object, e As EventArgs) Handles TextBox28.GotFocus
        TextBox28.BackColor = Color.LightYellow
        Label26.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox28_LostFocus(sender As Object, e As EventArgs) Handles TextBox28.LostFocus
        TextBox28.BackColor = Color.White
        Label26.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' For TextBox31 the highlight goes to the whole GroupBox10 rather than to a single label.
    ''' </summary>
    Private Sub TextBox31_GotFocus(sender As Object, e As EventArgs) Handles TextBox31.GotFocus
        TextBox31.BackColor = Color.LightYellow
        GroupBox10.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs) Handles TextBox31.LostFocus
        TextBox31.BackColor = Color.White
        GroupBox10.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Runs only when the tab titled "Hareketler" is selected and RowCount - 1 &gt; 0. A grid with
    ''' RowCount 1 is therefore skipped. The item is the one in the current cell's row. RadioButton1
    ''' lists its movements for every account, and RadioButton2 limits them to TxtCarikod.
    ''' </summary>
    Public Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then
            If RadioButton1.Checked Then
                Dim baglayici As New BindingSource
                Dim veriseti As New DataSet
                ' UNION ALL joins the two line tables and keeps duplicate rows, and the final
                ' ORDER BY sorts the combined result newest first. The CASE labels type codes 16,
                ' 17, 22 and 23, so any other Irsaliye_Turu leaves Tur NULL. Only rows with F='0'
                ' are included.
                Dim strSQL As String = "SELECT  " & vbCr & " CASE Irsaliye_Turu " & vbCr & " when 16 then 'Satış Irsaliyesi' " & vbCr & " when 17 then 'Alım Irsaliyesi' " & vbCr & " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr & " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_ADIRSALIYE  " &
"WHERE Stok_Kodu=@stokkodu  " &
"And Stok_Adi=@stokadi  " &
"And Sirket_Kodu=@sirketkodu AND F='0'  " &
"UNION ALL  " &
"SELECT  " & vbCr & " CASE Irsaliye_Turu " & vbCr & " when 16 then 'Satış Irsaliyesi' " & vbCr & " when 17 then 'Alım Irsaliyesi' " & vbCr & " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr & " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_SDIRSALIYE  " &
"WHERE Stok_Kodu=@stokkodu  " &
"And Stok_Adi=@stokadi  " &
"And Sirket_Kodu=@sirketkodu AND F='0'  " &
"ORDER BY D_Tarih DESC "
                Dim komut As New SqlCommand(strSQL, baglanti)
                ' CurrentCell.RowIndex requires a current cell. The stock code and stock name must
                ' both match exactly.
                komut.Parameters.AddWithValue("@stokkodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                komut.Parameters.AddWithValue("@stokadi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                komut.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
                Dim adaptor As New SqlDataAdapter(komut)
                adaptor.Fill(veriseti, "TBLSTOKhar")
                baglayici.DataSource = veriseti.Tables("TBLSTOKhar")
                DataGridView12.DataSource = baglayici
            End If
            ' Same query as above plus a Cari_Kodu filter. If neither radio button is checked, no
            ' query runs and DataGridView12 keeps its earlier source before the column settings
            ' below.
            If RadioButton2.Checked Then
                Dim baglayici As New BindingSource
                Dim veriseti As New DataSet
                Dim strSQL As String = "SELECT  " & vbCr & " CASE Irsaliye_Turu " & vbCr & " when 16 then 'Satış Irsaliyesi' " & vbCr & " when 17 then 'Alım Irsaliyesi' " & vbCr & " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr & " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_ADIRSALIYE   " &
"WHERE Stok_Kodu=@stokkodu " &
" And Stok_Adi=@stokadi " &
" And Cari_Kodu=@carikodu And Sirket_Kodu=@sirketkodu AND F='0'  " &
" UNION ALL " &
"SELECT  " & vbCr & " CASE Irsaliye_Turu " & vbCr & " when 16 then 'Satış Irsaliyesi' " & vbCr & " when 17 then 'Alım Irsaliyesi' " & vbCr & " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr & " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_SDIRSALIYE  " &
" WHERE Stok_Kodu=@stokkodu " &
" And Stok_Adi=@stokadi " &
" And Cari_Kodu=@carikodu And Sirket_Kodu=@sirketkodu AND F='0'  " &
" ORDER BY D_Tarih DESC "
                Dim komut As New SqlCommand(strSQL, baglanti)
                komut.Parameters.AddWithValue("@stokkodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                komut.Parameters.AddWithValue("@stokadi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                komut.Parameters.AddWithValue("@carikodu", TxtCarikod.Text)
                komut.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
                Dim adaptor As New SqlDataAdapter(komut)
                adaptor.Fill(veriseti, "TBLSTOKhar")
                baglayici.DataSource = veriseti.Tables("TBLSTOKhar")
                DataGridView12.DataSource = baglayici
            End If
            ' The column names used here must match the aliases returned by the query above, or
            ' the lookups find no column.
            DataGridView12.Refresh()
            DataGridView12.Columns("D_Tarih").Width = 65
            DataGridView12.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
            DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
        End If
    End Sub
    ''' <summary>
    ''' Any click on the tab control re-runs the query, and the tab check inside Hareketleri_Goster
    ''' decides whether anything happens.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub
    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles BtnIptal.Click
        Close()
    End Sub
    ''' <summary>
    ''' Reads the account's Fiyat_Turu into fiyatturu, then its Kilit value. "Etkin" means the
    ''' account is locked: a message appears and both account fields are cleared. Any other
    ''' non-empty value passes silently. An empty result shows a warning but leaves the account
    ''' fields as they are.
    ''' </summary>
    Sub Cari_Kontrol_Yap()
        ' These queries are built as text, so each inserted value first goes through SqlMetin.
        strdeger_al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod='" & SqlMetin(TxtCarikod.Text) & "' And Sirket_Kodu='" & SqlMetin(FrmGiris.txtsubekodu.Text) & "'", "Fiyat_Turu", "", fiyatturu)
        Dim Sip_Fis_Durum2 As String
        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & SqlMetin(TxtCarikod.Text) & "' And Sirket_Kodu='" & SqlMetin(FrmGiris.txtsubekodu.Text) & "'", "Kilit", "", Sip_Fis_Durum2)
        If Sip_Fis_Durum2 <> "" Then
            If Sip_Fis_Durum2 = "Etkin" Then
                MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Irsaliyesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                TxtCarikod.Text = ""
                Txtcariadi.Text = ""
            Else
            End If
        Else
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Irsaliyesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub
    ''' <summary>
    ''' Turns Nothing into an empty string and doubles each single quote, so a'b becomes a''b and
    ''' stays one literal inside the quoted SQL or DataTable filter.
    ''' </summary>
    Private Shared Function SqlMetin(ByVal deger As String) As String
        If deger Is Nothing Then Return ""
        Return deger.Replace("'", "''")
    End Function
    ''' <summary>
    ''' Opens the account list with a different marker. It does not set MdiParent, call Temizle or
    ''' move focus.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Alınan Iade Irsaliyesi Sevkiyat"
        FrmCariListe.Show()
    End Sub
    ''' <summary>
    ''' Resets the line grid, the account fields and the date before the lookup. A note that is not
    ''' found therefore leaves none of the previous values behind.
    ''' </summary>
    Sub Irsaliye_Bul_Goster()
        DataGridKalemler.Rows.Clear()
        TxtCarikod.Text = ""
        Txtcariadi.Text = ""
        DtDTarih.Value = Now
        Dim sorgu As String = "SELECT * FROM TBL_AGIRSALIYE WHERE IslemNo=@islemno AND Sirket_Kodu=@sirketkodu AND F='0'"
        Dim komut As New SqlCommand(sorgu, baglanti)
        komut.Connection = baglanti
        komut.CommandText = sorgu
        komut.Parameters.AddWithValue("@islemno", TxtIslemNo.Text)
        komut.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
        ' sorguoku stays open until the end of the method, across the line and invoice queries
        ' below. Only the first matching header row is read.
        Dim sorguoku As SqlDataReader = komut.ExecuteReader
        If sorguoku.Read = True Then
            TxtCarikod.Text = sorguoku("Cari_Kodu").ToString
            Txtcariadi.Text = sorguoku("Cari_Adi").ToString
            ' D_Tarih and F_Sevk_Tarihi must not be NULL here, because CDate is applied to them
            ' without the check used for Tasima_Tarihi.
            DtDTarih.Value = CDate(sorguoku("D_Tarih"))
            DtFSTarih.Value = CDate(sorguoku("F_Sevk_Tarihi"))
            txtirsaliyeno.Text = sorguoku("Irsaliye_No").ToString
            TextBox2.Text = sorguoku("Zaman").ToString
            ComboBox3.Text = sorguoku("Senaryo").ToString
            ComboBox6.Text = sorguoku("Irsaliye_Tipi").ToString
            CboxPlasiyer.Text = sorguoku("Plasiyer_Adi").ToString
            TextBox27.Text = sorguoku("Sevk_Cari_Kodu").ToString
            TextBox28.Text = sorguoku("Sevk_Cari_Adi").ToString
            TextBox31.Text = sorguoku("Aciklama").ToString
            TextBox78.Text = sorguoku("Tasiyici_Unvan").ToString
            TextBox77.Text = sorguoku("Tasiyici_VKN_TCKN").ToString
            ' A NULL Tasima_Tarihi would turn into an empty string, which CDate cannot convert, so the picker keeps its value.
            If Not IsDBNull(sorguoku("Tasima_Tarihi")) Then DateTimePicker5.Value = CDate(sorguoku("Tasima_Tarihi").ToString)
            ' Runs after TxtCarikod is filled, because the lock check reads it. If the account is
            ' locked, the account fields are cleared but the lines still load.
            Cari_Kontrol_Yap()
            Dim sorgublgsp As String = "SELECT * FROM TBL_ADIRSALIYE WHERE IslemNo=@islemno AND Sirket_Kodu=@sirketkodu AND F='0'"
            Dim komutsp As New SqlCommand(sorgublgsp, baglanti)
            komutsp.Connection = baglanti
            komutsp.CommandText = sorgublgsp
            komutsp.Parameters.AddWithValue("@islemno", TxtIslemNo.Text)
            komutsp.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
            Dim sorguokusp As SqlDataReader = komutsp.ExecuteReader
            ' i is both the row counter and the insert position. Each Insert(i, 1) adds one row at
            ' the end, so grid rows keep the reader's order.
            Dim i As Integer = 0
            Do While sorguokusp.Read = True
                DataGridKalemler.Rows.Insert(i, 1)
                DataGridKalemler.Item("Tur", i).Value = sorguokusp("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", i).Value = sorguokusp("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", i).Value = sorguokusp("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", i).Value = sorguokusp("Stok_Adi").ToString
                DataGridKalemler.Item("Miktar", i).Value = sorguokusp("Miktar").ToString
                DataGridKalemler.Item("Birim", i).Value = sorguokusp("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", i).Value = sorguokusp("Birim_Fiyat").ToString
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = sorguokusp("Dovizli_Birim_Fiyat").ToString
                DataGridKalemler.Item("Doviz_Turu", i).Value = sorguokusp("Doviz_Turu").ToString
                DataGridKalemler.Item("Indirim", i).Value = sorguokusp("Indirim").ToString
                DataGridKalemler.Item("Kdv", i).Value = sorguokusp("Kdv").ToString
                DataGridKalemler.Item("Vergi_Kodu", i).Value = sorguokusp("Vergi_Kodu").ToString
                DataGridKalemler.Item("Vergi_Orani", i).Value = sorguokusp("Vergi_Orani").ToString
                DataGridKalemler.Item("Tutar", i).Value = sorguokusp("Tutar").ToString
                DataGridKalemler.Item("Doviz_Tutari", i).Value = sorguokusp("Doviz_Tutari").ToString
                DataGridKalemler.Item("Kdv_Tutari", i).Value = sorguokusp("Kdv_Tutari").ToString
                DataGridKalemler.Item("Vergi_Tutari", i).Value = sorguokusp("Vergi_Tutari").ToString
                DataGridKalemler.Item("Ozel_Hareket_No", i).Value = sorguokusp("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", i).Value = sorguokusp("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", i).Value = sorguokusp("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", i).Value = sorguokusp("Siparis_Fis_No").ToString
                DataGridKalemler.Item("Siparis_Tarihi", i).Value = sorguokusp("Siparis_Tarihi").ToString
                DataGridKalemler.Item("Odeme_Sekli", i).Value = sorguokusp("Odeme_Sekli").ToString
                DataGridKalemler.Item("Depo_Kodu", i).Value = sorguokusp("Depo_Kodu").ToString
                DataGridKalemler.Item("Depo_Adi", i).Value = sorguokusp("Depo_Adi").ToString
                DataGridKalemler.Item("Puan", i).Value = sorguokusp("Puan_Miktar").ToString
                DataGridKalemler.Item("Puan_Degeri", i).Value = sorguokusp("Puan_Deger").ToString
                ' When VAT is included ("Dahil"), Birim_Fiyat2 holds the gross price Birim_Fiyat *
                ' (100 + Kdv) / 100. For example, 50 with Kdv 20 gives 50 * 120 / 100 = 60.
                ' Otherwise it holds the stored price as text. The arithmetic works on the raw
                ' reader values.
                If sorguokusp("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = sorguokusp("Birim_Fiyat") * ((100 + sorguokusp("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = sorguokusp("Birim_Fiyat").ToString
                End If
                DataGridKalemler.Item("Kdv_D_H", i).Value = sorguokusp("Kdv_D_H").ToString
                i = i + 1
            Loop
            sorguokusp.Close()
            ' Called only once every line row is in the grid and the line reader is closed.
            Satirtoplamlarial()
            Dim veriseti As New DataSet
            Dim baglayici As New BindingSource
            ' Loads the invoices carrying this note's IslemNo. Unlike the other queries, this one
            ' has no F='0' filter.
            Dim sorgu2 As String = "SELECT * FROM TBL_AGFATURA WHERE IslemNo=@islemno AND Sirket_Kodu=@sirketkodu"
            Dim komut2 As New SqlCommand(sorgu2, baglanti)
            komut2.Parameters.AddWithValue("@islemno", TxtIslemNo.Text)
            komut2.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
            Dim adaptor2 As New SqlDataAdapter(komut2)
            adaptor2.Fill(veriseti, "primirs")
            baglayici.DataSource = veriseti.Tables("primirs")
            DataGridView6.DataSource = baglayici
            DataGridView6.Refresh()
            ' The key and branch columns stay in the bound table but are hidden from view.
            DataGridView6.Columns("Primary_Key").Visible = False
            DataGridView6.Columns("Sirket_Kodu").Visible = False
        Else
            ' No header row was found for this IslemNo, so the grid and account fields stay in
            ' their reset state.
            Label30.Text = "0"
        End If
        ' Closed on both paths, after the nested queries that ran while it was open.
        sorguoku.Close()
    End Sub
    ''' <summary>
    ''' Reports the invoice linked to this note. It matches TxtIslemNo against the semicolon parts
    ''' of each invoice's Irsaliye_IslemNo in the current branch.
    ''' </summary>
    Sub Ft_No_Getir()
        ' In-memory lookup table. The auto-increment Id (seed 1, step 1) is the primary key, so
        ' rows that repeat the same invoice and note numbers still get distinct keys.
        Dim Dtablm4 As New DataTable
        Dtablm4.Columns.Add("faturano", GetType(String))
        Dtablm4.Columns.Add("islemno", GetType(String))
        Dtablm4.Columns.Add("irsaliye_islemno", GetType(String))
        Dtablm4.Columns.Add("irsaliyeno", GetType(String))
        Dtablm4.Columns.Add("Id", GetType(Integer))
        Dtablm4.Columns("Id").AutoIncrement = True
        Dtablm4.Columns("Id").AutoIncrementSeed = 1
        Dtablm4.Columns("Id").AutoIncrementStep = 1
        Dtablm4.PrimaryKey = {Dtablm4.Columns("Id")}
        Dim Drowblm4 = Dtablm4.NewRow
        Dim sorgu2 As String = "SELECT Fatura_No,IslemNo,Irsaliye_No,Irsaliye_IslemNo FROM TBL_AGFATURA WHERE Sirket_Kodu=@sirketkodu AND F='0'"
        Dim komut2 As New SqlCommand(sorgu2, baglanti)
        komut2.CommandText = sorgu2
        komut2.Parameters.AddWithValue("@sirketkodu", FrmGiris.txtsubekodu.Text)
        komut2.ExecuteNonQuery()
        Dim oku2 As SqlDataReader = komut2.ExecuteReader()
        Dim Irsno As String
        ' Reads every invoice row of the branch where F='0', not only the ones for this note, and
        ' splits each into rows below.
        While oku2.Read
            Irsno = oku2("Irsaliye_IslemNo").ToString
            ' Irsaliye_IslemNo can hold several values separated by semicolons, and each part becomes
            ' its own row. So "A;B" yields two rows carrying the same invoice number. An empty
            ' Irsaliye_IslemNo still yields one row, with an empty part.
            Dim parcalar() As String = Irsno.Split({";"c})
            Dim slt As Integer = parcalar.Length - 1
            For i = 0 To slt
                Drowblm4 = Dtablm4.NewRow
                Drowblm4.Item("islemno") = oku2("IslemNo").ToString
                Drowblm4.Item("faturano") = oku2("Fatura_No").ToString
                Drowblm4.Item("irsaliye_islemno") = parcalar(i)
                Drowblm4.Item("irsaliyeno") = oku2("Irsaliye_No").ToString
                Dtablm4.Rows.Add(Drowblm4)
            Next
        End While
        oku2.Close()
        ' Matches whole parts exactly. With "A; B" the second part is " B" with a leading space,
        ' so it would not match "B". Only the first match is reported, and with no match nothing
        ' is shown.
        Dim Dfld4 = Dtablm4.Select("irsaliye_islemno='" & SqlMetin(TxtIslemNo.Text) & "'")
        If Dfld4.Length > 0 Then
            MsgBox("Uyarı : " & vbCr & txtirsaliyeno.Text & " Nolu Irsaliyenin Fatura No : " & Dfld4(0)("faturano").ToString & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Irsaliye\Alım Irsaliyesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub
End Class

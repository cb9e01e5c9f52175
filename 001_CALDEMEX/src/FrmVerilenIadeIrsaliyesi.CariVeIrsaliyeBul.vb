' Implements a dispatch-note (irsaliye) form: picking a customer through FrmCariListe,
' highlighting shipment fields on focus, showing the stock history of the selected line, loading a
' saved note by transaction number, checking the customer's lock status, and warning when the note
' number already appears on an invoice. Every query runs on the shared connection baglanti and
' filters by the company code typed on FrmGiris (txtsubekodu) and by F='0'. Irsaliye_Bul_Goster
' fills DataGridKalemler. Hareketleri_Goster later reads the grid's current row, so a note must be
' loaded before its history can be shown.
Imports System.Data.SqlClient
Imports FastReport
Imports System.Web.Script.Serialization
Imports RestSharp
Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits Form

    ''' <summary>
    ''' Opens the default FrmCariListe instance as a sibling MDI child. Before showing it, this
    ''' writes the marker text into its TextBox6 and calls its Temizle, then puts focus in its
    ''' TextBox1. Button2 repeats exactly the same steps.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        FrmCariListe.MdiParent = Me.MdiParent

        FrmCariListe.TextBox6.Text = "Verilen Iade Irsaliyesi"
        FrmCariListe.Temizle()

        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()

    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        FrmCariListe.MdiParent = Me.MdiParent

        FrmCariListe.TextBox6.Text = "Verilen Iade Irsaliyesi"
        FrmCariListe.Temizle()

        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()

    End Sub

    ''' <summary>
    ''' Focus highlighting pattern used by the three shipment fields: while focused, the box turns
    ''' light yellow and its caption turns blue, and LostFocus restores white and black.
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
    ''' For TextBox31 the caption that changes colour is the whole GroupBox10 rather than a single
    ''' label.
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
    ''' Shows where the stock of the currently selected line appears in both dispatch-line tables.
    ''' It does nothing unless the "Hareketler" tab is selected and RowCount - 1 &gt; 0, which needs
    ''' at least two grid rows. For example, with RowCount 1 the method returns without querying.
    ''' </summary>
    Sub Hareketleri_Goster()

        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then

            ' RadioButton1 lists movements for every customer. The CASE turns type codes 16, 17,
            ' 22 and 23 into captions, and any other code yields NULL in Tur. UNION ALL keeps
            ' duplicate rows from the two tables, and ORDER BY sorts the combined result newest
            ' first.
            If RadioButton1.Checked Then

                Dim BS_STOKHAR As New BindingSource
                Dim DS_STOKHAR As New DataSet

                Dim sorgu_STOKHAR As String = "SELECT  " & vbCr &
                                              " CASE Irsaliye_Turu " & vbCr &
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
                                              " CASE Irsaliye_Turu " & vbCr &
                                              " when 16 then 'Satış Irsaliyesi' " & vbCr &
                                              " when 17 then 'Alım Irsaliyesi' " & vbCr &
                                              " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr &
                                              " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
                                              ",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_SDIRSALIYE  " &
                                              "WHERE Stok_Kodu=@Stok_Kodu  " &
                                              "And Stok_Adi=@Stok_Adi  " &
                                              "And Sirket_Kodu=@Sirket_Kodu AND F='0'  " &
                                              "ORDER BY D_Tarih DESC "

                Dim KOMUT_STOKHAR As SqlCommand = New SqlCommand(sorgu_STOKHAR, baglanti)
                ' Stock code and name come from the row of DataGridKalemler.CurrentCell, so a
                ' current cell must exist. Both values must match, not the code alone.
                KOMUT_STOKHAR.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                KOMUT_STOKHAR.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                KOMUT_STOKHAR.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim ADAPTER_STOKHAR As New SqlDataAdapter(KOMUT_STOKHAR)

                ' SqlDataAdapter.Fill opens baglanti itself if it is closed and returns it to its
                ' previous state afterwards.
                ADAPTER_STOKHAR.Fill(DS_STOKHAR, "TBLSTOKhar")
                BS_STOKHAR.DataSource = DS_STOKHAR.Tables("TBLSTOKhar")
                DataGridView12.DataSource = BS_STOKHAR

            End If

            ' RadioButton2 runs the same two-table query but narrows it to the customer code in
            ' txtcarikod. An empty txtcarikod therefore matches only rows whose Cari_Kodu is
            ' empty.
            If RadioButton2.Checked Then


                Dim BS_STOKHAR As New BindingSource
                Dim DS_STOKHAR As New DataSet

                Dim sorgu_STOKHAR As String = "SELECT  " & vbCr &
                                              " CASE Irsaliye_Turu " & vbCr &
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
                                              " CASE Irsaliye_Turu " & vbCr &
                                              " when 16 then 'Satış Irsaliyesi' " & vbCr &
                                              " when 17 then 'Alım Irsaliyesi' " & vbCr &
                                              " when 22 then 'Alınan Iade Irsaliyesi' " & vbCr &
                                              " when 23 then 'Verilen Iade Irsaliyesi' end as Tur" & vbCr &
                                              ",[D_Tarih],[Irsaliye_No],[Cari_Kodu],[Cari_Adi],[Net_Birim_Fiyat],[Birim],[Miktar] FROM TBL_SDIRSALIYE  " &
                                              " WHERE Stok_Kodu=@Stok_Kodu " &
                                              " And Stok_Adi=@Stok_Adi " &
                                              " And Cari_Kodu=@Cari_Kodu And Sirket_Kodu=@Sirket_Kodu AND F='0'  " &
                                              " ORDER BY D_Tarih DESC "


                Dim KOMUT_STOKHAR As SqlCommand = New SqlCommand(sorgu_STOKHAR, baglanti)
                KOMUT_STOKHAR.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                KOMUT_STOKHAR.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                KOMUT_STOKHAR.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                KOMUT_STOKHAR.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim ADAPTER_STOKHAR As New SqlDataAdapter(KOMUT_STOKHAR)

                ADAPTER_STOKHAR.Fill(DS_STOKHAR, "TBLSTOKhar")
                BS_STOKHAR.DataSource = DS_STOKHAR.Tables("TBLSTOKhar")
                DataGridView12.DataSource = BS_STOKHAR


            End If
            DataGridView12.Refresh()

            ' These column names and captions rely on the column names selected in both queries
            ' above, so renaming a selected column breaks these lines.
            DataGridView12.Columns("D_Tarih").Width = 65
            DataGridView12.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
            DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"

        End If

    End Sub


    ''' <summary>
    ''' Fires on any click on the tab strip. Hareketleri_Goster itself checks that the history tab
    ''' is the one selected.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub


    ''' <summary>
    ''' Asks Yes/No before closing. Only a Yes answer closes the form, and any other answer leaves
    ''' it open with its edits intact.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles BtnIptal.Click

        Dim Cevap

        Cevap = MsgBox("Uyarı : " & vbCr &
                       "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr &
                       "Dizin : " & vbCr &
                       Application.ExecutablePath & vbCr &
                       "Gecerli Modul : Irsaliye\Satıs Irsaliye", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

        If Cevap = vbYes Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Reads the customer's price type into the shared fiyatturu and the lock flag into a local,
    ''' using strdeger_al with SQL built by concatenation. Single quotes in the code and company
    ''' values are doubled so they stay inside the string literals.
    ''' </summary>
    Sub Cari_Kontrol_Yap()
        Dim Kilit_Kontrol As String


        strdeger_al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Fiyat_Turu", "", fiyatturu)

        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' And Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Kilit", "", Kilit_Kontrol)

        ' A lock value of "Etkin" blocks the customer: the code and name boxes are cleared and the
        ' method exits before Cari_Eirsaliye_Kontrol. An empty value only warns and then continues
        ' to that check, as does any other value.
        If Kilit_Kontrol = "Etkin" Then
            MsgBox("Uyarı : " & vbCr &
                   "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr &
                   "Dizin : " & vbCr &
                   Application.ExecutablePath & vbCr &
                   "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

            txtcarikod.Text = ""
            txtcariadi.Text = ""

            Exit Sub
        ElseIf Kilit_Kontrol = "" Then
            MsgBox("Uyarı : " & vbCr &
                   "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr &
                   "Dizin : " & vbCr &
                   Application.ExecutablePath & vbCr &
                   "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

        End If

        Cari_Eirsaliye_Kontrol()

    End Sub
    ''' <summary>
    ''' Uses a different marker text and shows FrmCariListe without setting MdiParent or calling
    ''' Temizle, unlike Button1 and Button2.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        FrmCariListe.TextBox6.Text = "Verilen Iade Irsaliyesi Sevkiyat"
        FrmCariListe.Show()
    End Sub

    ''' <summary>
    ''' Loads a saved note for the number in TxtIslemNo. The header row comes from TBL_SGIRSALIYE,
    ''' the lines from TBL_SDIRSALIYE, shipping and carrier fields from a second read of the header,
    ''' and linked invoices from TBL_SGFATURA. The grid and customer boxes are cleared and the date
    ''' reset first, so a number that is not found leaves an empty form.
    ''' </summary>
    Sub Irsaliye_Bul_Goster()
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""
        DtDTarih.Value = Now


        Dim sorgu_Irsaliye_Bul As String = "SELECT * FROM TBL_SGIRSALIYE WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim komut As SqlCommand = New SqlCommand(sorgu_Irsaliye_Bul, baglanti)
        komut.Connection = baglanti
        komut.CommandText = sorgu_Irsaliye_Bul
        komut.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim YEN As SqlDataReader = komut.ExecuteReader

        If YEN.Read = True Then


            txtirsaliyeno.Text = YEN("Irsaliye_No").ToString
            TextBox2.Text = YEN("Zaman").ToString
            CBoxSenaryo.Text = YEN("Senaryo").ToString
            CBoxEtiket.Text = YEN("Etiket").ToString
            TxtTeslialanadsoyad.Text = YEN("TeslimAlanAdSoyad").ToString
            ComboBox6.Text = YEN("Irsaliye_Tipi").ToString
            TextBox33.Text = YEN("Matbu_No").ToString
            DateTimePicker3.Value = YEN("Matbu_Tarihi").ToString
            CboxPlasiyer.Text = YEN("Plasiyer_adi").ToString
            txtcarikod.Text = YEN("Cari_Kodu").ToString
            txtcariadi.Text = YEN("Cari_Adi").ToString
            DtDTarih.Text = YEN("D_Tarih").ToString
            DtFSTarih.Text = YEN("F_Sevk_Tarihi").ToString
            ' Runs after txtcarikod is filled and may clear it again for a locked customer. For an
            ' unlocked customer, Cari_Eirsaliye_Kontrol runs here and again at the end of the
            ' load.
            Cari_Kontrol_Yap()


            Dim sorgu_Kalemler_Bul As String = "SELECT * FROM TBL_SDIRSALIYE WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
            Dim komut2 As SqlCommand = New SqlCommand(sorgu_Kalemler_Bul, baglanti)
            komut2.Connection = baglanti
            komut2.CommandText = sorgu_Kalemler_Bul
            komut2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim YEN2 As SqlDataReader = komut2.ExecuteReader

            ' Each reader row is inserted at index r, counting up from 0, so grid order matches
            ' the order the reader returns.
            Dim r = 0
            Do While YEN2.Read = True

                DataGridKalemler.Rows.Insert(r, 1)

                DataGridKalemler.Item("Tur", r).Value = YEN2("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", r).Value = YEN2("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", r).Value = YEN2("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", r).Value = YEN2("Stok_Adi").ToString
                DataGridKalemler.Item("Miktar", r).Value = YEN2("Miktar").ToString
                DataGridKalemler.Item("Birim", r).Value = YEN2("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", r).Value = YEN2("Birim_Fiyat").ToString
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", r).Value = YEN2("Dovizli_Birim_Fiyat").ToString
                DataGridKalemler.Item("Doviz_Turu", r).Value = YEN2("Doviz_Turu").ToString
                DataGridKalemler.Item("Indirim", r).Value = YEN2("Indirim").ToString
                DataGridKalemler.Item("Kdv", r).Value = YEN2("Kdv").ToString
                DataGridKalemler.Item("Vergi_Kodu", r).Value = YEN2("Vergi_Kodu").ToString
                DataGridKalemler.Item("Vergi_Orani", r).Value = YEN2("Vergi_Orani").ToString
                DataGridKalemler.Item("Tutar", r).Value = YEN2("Tutar").ToString
                DataGridKalemler.Item("Doviz_Tutari", r).Value = YEN2("Doviz_Tutari").ToString
                DataGridKalemler.Item("Kdv_Tutari", r).Value = YEN2("Kdv_Tutari").ToString
                DataGridKalemler.Item("Vergi_Tutari", r).Value = YEN2("Vergi_Tutari").ToString
                DataGridKalemler.Item("Ozel_Hareket_No", r).Value = YEN2("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", r).Value = YEN2("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", r).Value = YEN2("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", r).Value = YEN2("Siparis_Fis_No").ToString
                DataGridKalemler.Item("Siparis_Tarihi", r).Value = YEN2("Siparis_Tarihi").ToString
                DataGridKalemler.Item("Odeme_Sekli", r).Value = YEN2("Odeme_Sekli").ToString
                DataGridKalemler.Item("Depo_Kodu", r).Value = YEN2("Depo_Kodu").ToString
                DataGridKalemler.Item("Depo_Adi", r).Value = YEN2("Depo_Adi").ToString
                DataGridKalemler.Item("Puan", r).Value = YEN2("Puan_Miktar").ToString
                DataGridKalemler.Item("Puan_Degeri", r).Value = YEN2("Puan_Deger").ToString

                ' For VAT-inclusive lines, the displayed price adds VAT on top of Birim_Fiyat. For
                ' example, Birim_Fiyat 100 with Kdv 18 gives 100 × 118 / 100 = 118. Other lines
                ' copy Birim_Fiyat unchanged.
                If YEN2("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", r).Value = YEN2("Birim_Fiyat") * ((100 + YEN2("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", r).Value = YEN2("Birim_Fiyat").ToString
                End If

                DataGridKalemler.Item("Kdv_D_H", r).Value = YEN2("Kdv_D_H").ToString

                r = r + 1
            Loop
            YEN2.Close()


            ' Totals are computed from the grid rows filled just above.
            Satirtoplamlarial()

            ' Reads the same header query again, this time inside Using blocks so the reader and
            ' command are disposed. If several header rows match, the last one read wins because
            ' each pass overwrites the boxes.
            Using komut67 As SqlCommand = New SqlCommand("SELECT * FROM TBL_SGIRSALIYE WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'", baglanti)
                komut67.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
                komut67.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Using myread11 As SqlDataReader = komut67.ExecuteReader
                    If myread11.HasRows Then


                        While (myread11.Read())
                            TextBox27.Text = myread11("Sevk_Cari_Kodu").ToString()
                            TextBox28.Text = myread11("Sevk_Cari_Adi").ToString()
                            TextBox31.Text = myread11("Aciklama").ToString()
                            CBoxAracPlaka.Text = myread11("Arac_Plaka").ToString()
                            TxtTasiyiciAd.Text = myread11("Ad").ToString()
                            TxtTasiyiciSoyad.Text = myread11("Soyad").ToString()
                            TxtTasiyiciPersonelTCKN.Text = myread11("TCKN_VKN").ToString()
                            TxtIrsaliyeDuzenleyen.Text = myread11("Duzenleyen_AdSoyad").ToString()
                            TxtNot1.Text = myread11("Notlar1").ToString()
                            TxtNot2.Text = myread11("Notlar2").ToString()
                            TxtNot3.Text = myread11("Notlar3").ToString()
                            TxtNot4.Text = myread11("Notlar4").ToString()
                            ' Runs before TxtTasiyiciUnvan and TxtTasiyiciVKNTCKN are assigned
                            ' from the row, so the stored values replace whatever that call writes
                            ' to these two boxes.
                            TasiyiciBilgileriSorgula((myread11("Tasiyici_VKN_TCKN").ToString()))
                            ' Only a non-NULL Tasima_Tarihi is applied, so a missing date leaves
                            ' DtTasimaTarihi at its previous value.
                            If Not IsDBNull(myread11("Tasima_Tarihi")) Then DtTasimaTarihi.Value = myread11("Tasima_Tarihi").ToString()
                            TxtTasiyiciUnvan.Text = myread11("Tasiyici_Unvan").ToString()
                            TxtTasiyiciVKNTCKN.Text = myread11("Tasiyici_VKN_TCKN").ToString()
                        End While
                    End If
                End Using
            End Using


            ' The button shows the transport__2_ image if any of carrier name, surname, TCKN or
            ' ComboBox6 is blank after trimming. It shows truck__2_ only when all four are filled.
            If Trim(TxtTasiyiciAd.Text) = "" Or Trim(TxtTasiyiciSoyad.Text) = "" Or Trim(TxtTasiyiciPersonelTCKN.Text) = "" Or Trim(ComboBox6.Text) = "" Then
                BtnAracBilgileri.Image = My.Resources.transport__2_
            Else
                BtnAracBilgileri.Image = My.Resources.truck__2_
            End If

            Satirtoplamlarial()


            ' Invoices sharing this transaction number are bound to DataGridView6. SELECT * must
            ' return Primary_Key and Sirket_Kodu, because those two columns are hidden by name
            ' below.
            Dim dtBinding2 = New DataSet
            Dim binding2 = New BindingSource
            Dim sorgu2 As String
            sorgu2 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
            Dim komut2121 = New SqlCommand(sorgu2, baglanti)
            komut2121.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            komut2121.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim adapter12 = New SqlDataAdapter(komut2121)

            adapter12.Fill(dtBinding2, "primirs")
            binding2.DataSource = dtBinding2.Tables("primirs")
            DataGridView6.DataSource = binding2
            DataGridView6.Refresh()

            DataGridView6.Columns("Primary_Key").Visible = False
            DataGridView6.Columns("Sirket_Kodu").Visible = False
            Cari_Eirsaliye_Kontrol()

        Else
            ' When no header is found, only Label30 is reset to "0"; the lines and customer fields
            ' stay cleared from the start of the method.
            Label30.Text = "0"
        End If
        ' The header reader is closed on both the found and not-found paths.
        YEN.Close()
    End Sub


    ''' <summary>
    ''' Reports which invoice, if any, already lists the note number in txtirsaliyeno. Each
    ''' invoice's Irsaliye_No may hold several note numbers separated by ";", so they are expanded
    ''' into an in-memory table.
    ''' </summary>
    Sub Ft_No_Getir()
        Dim Irsaliye_No_Unutma As String

        Dim Faturalar As New DataTable
        ' Id is an auto-increment primary key starting at 1 and stepping by 1, so each added row
        ' gets a distinct key without setting it.
        Faturalar.Columns.Add("faturano", GetType(String))
        Faturalar.Columns.Add("irsaliyeno", GetType(String))
        Faturalar.Columns.Add("Id", GetType(Integer))
        Faturalar.Columns("Id").AutoIncrement = True
        Faturalar.Columns("Id").AutoIncrementSeed = 1
        Faturalar.Columns("Id").AutoIncrementStep = 1
        Faturalar.PrimaryKey = New DataColumn() {Faturalar.Columns("Id")}

        Dim row1 As DataRow = Faturalar.NewRow

        Dim sorgu2 As String = "SELECT Fatura_No,Irsaliye_No FROM TBL_SGFATURA WHERE Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim komut2 As SqlCommand = New SqlCommand(sorgu2, baglanti)
        komut2.CommandText = sorgu2
        komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut2.ExecuteNonQuery()
        Dim sonucsorgu2 As SqlDataReader = komut2.ExecuteReader()

        Do While sonucsorgu2.Read()
            Irsaliye_No_Unutma = sonucsorgu2("Irsaliye_No").ToString

            ' Splitting gives one table row per listed note. For example, invoice F5 with
            ' Irsaliye_No "A1;A2" yields (F5, A1) and (F5, A2). An empty Irsaliye_No still yields
            ' one row with an empty irsaliyeno.
            Dim Irsaliyeler = Irsaliye_No_Unutma.Split(";")

            For Each ayir In Irsaliyeler
                row1 = Faturalar.NewRow
                row1("faturano") = sonucsorgu2("Fatura_No").ToString
                row1("irsaliyeno") = ayir
                Faturalar.Rows.Add(row1)
            Next
        Loop
        sonucsorgu2.Close()

        ' Single quotes are doubled because DataTable.Select takes a filter expression with quoted
        ' string literals. When several invoices match, only the first one found is named in the
        ' message.
        Dim BulunanFatura = Faturalar.Select("irsaliyeno='" & txtirsaliyeno.Text.Replace("'", "''") & "'")
        If BulunanFatura.Length > 0 Then
            MsgBox("Uyarı : " & vbCr &
                   txtirsaliyeno.Text & " Nolu Irsaliyenin Fatura No : " & BulunanFatura(0)("faturano").ToString & vbCr &
                           "Dizin : " & vbCr &
                           Application.ExecutablePath & vbCr &
                           "Gecerli Modul : Fatura\Alım Irsaliyesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If


    End Sub


End Class

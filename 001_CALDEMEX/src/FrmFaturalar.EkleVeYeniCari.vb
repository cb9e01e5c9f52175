' Opens the invoice entry form that matches the type text selected in ComboBox1, puts a new
' process number on it and, in most branches only when the permission flag allows, a document
' number. Purchase-side types draw that number from the "ALIM FATURA NO" key and sales-side types
' from "SATIS FATURA NO", so these types share counters. The number parts live in the non-local
' seri, kod1, ayrac and kod2, which every branch reads after calling Numara_Getir and
' Numara_Kaydet. Tab clicks keep ComboBox1's index equal to the tab index, and the move methods
' page binalfat on tab 0 and binsafat on tab 1. YeniCariKayıt inserts a TBLCARI row from non-local
' sender fields, and the menu handler runs Ekle only after permission code 315 is granted.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form

    Private Sub FrmFaturalar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Starts on tab 1 with combo index 1, the same pairing that TabControl1_Click sets when
        ' tab 1 is clicked.
        TabControl1.SelectedIndex = 1
        ComboBox1.SelectedIndex = 1


    End Sub

    Sub Ekle()
        ' Flag for permission code "1700", used only by the "[09]" branch to decide whether the
        ' TabYediEmin page stays.
        Dim yetkisiz As Boolean
        ' Flag for permission code "1100". When it is False, a document number is generated and
        ' shown; when it is True, the number box is left to the opened form.
        Dim yetkisizfat As Boolean
        Yetki_Sorgula("1100", yetkisizfat)
        ' Each branch compares the exact combo text, so only one branch can run per call, and text
        ' that matches no branch opens nothing.
        If ComboBox1.Text = "[01] ALIM FATURASI" Then
            FrmAlimFaturasi.MdiParent = Me.MdiParent
            FrmAlimFaturasi.Show()
            ' TxtIslemNo is set after Show, so it replaces any value the form's own Load code put
            ' there; the same holds in every branch.
            FrmAlimFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                ' The four parts left in seri, kod1, ayrac and kod2 are passed on to Numara_Kaydet
                ' under the same key and branch code, then concatenated. For example, parts "A",
                ' "2024", "-" and "0001" give "A2024-0001".
                Numara_Getir("ALIM FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "ALIM FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmAlimFaturasi.txtfaturano.Text = seri + kod1 + ayrac + kod2
            End If
        End If
        If ComboBox1.Text = "[02] SATIS FATURASI" Then
            FrmSatisFaturasi.MdiParent = Me.MdiParent
            FrmSatisFaturasi.LayoutMdi(MdiLayout.TileVertical)
            FrmSatisFaturasi.Show()
            FrmSatisFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmSatisFaturasi.txtfaturano.Text = seri + kod1 + ayrac + kod2
            End If
        End If
        If ComboBox1.Text = "[04] ALINAN HIZMET FATURASI" Then
            FrmAlinanHizmetFaturasi.MdiParent = Me.MdiParent
            FrmAlinanHizmetFaturasi.Show()
            FrmAlinanHizmetFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                ' Received service invoices take their number from the purchase key, so they share
                ' the sequence with "[01]".
                Numara_Getir("ALIM FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "ALIM FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmAlinanHizmetFaturasi.TxtFaturaNo.Text = seri + kod1 + ayrac + kod2
            End If
        End If

        If ComboBox1.Text = "[09] VERILEN HIZMET FATURASI" Then
            FrmVerilenHizmetFaturasi.MdiParent = Me.MdiParent
            FrmVerilenHizmetFaturasi.Show()
            FrmVerilenHizmetFaturasi.TxtIslemNo.Text = IslemNoGetir()
            ' This second permission query runs only for this invoice type. When the flag stays
            ' False, the TabYediEmin page is removed from the form's tab control before the user
            ' sees it.
            Yetki_Sorgula("1700", yetkisiz)
            If yetkisiz = False Then
                FrmVerilenHizmetFaturasi.TabControl1.TabPages.Remove(FrmVerilenHizmetFaturasi.TabYediEmin)
            End If
            If yetkisizfat = False Then
                ' Given service invoices draw on the sales key, sharing the sequence with "[02]".
                Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmVerilenHizmetFaturasi.txtfaturano.Text = seri + kod1 + ayrac + kod2
            End If
        End If

        If ComboBox1.Text = "[05] ALINAN PROFORMA FATURA" Then
            FormAlinanProformaFatura.MdiParent = Me.MdiParent
            FormAlinanProformaFatura.Show()
            FormAlinanProformaFatura.TxtIslemNo.Text = IslemNoGetir()
            ' Unlike the other branches, both proforma types assign a number regardless of the
            ' "1100" flag.
            Numara_Getir("ALIM FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            Numara_Kaydet(seri, kod1, ayrac, kod2, "ALIM FATURA NO", FrmGiris.txtsubekodu.Text)
            FormAlinanProformaFatura.txtfaturano.Text = seri + kod1 + ayrac + kod2
        End If
        If ComboBox1.Text = "[10] VERILEN PROFORMA FATURA" Then
            FrmVerilenProformaFatura.MdiParent = Me.MdiParent
            FrmVerilenProformaFatura.Show()
            FrmVerilenProformaFatura.TxtIslemNo.Text = IslemNoGetir()
            Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
            FrmVerilenProformaFatura.txtfaturano.Text = seri + kod1 + ayrac + kod2
        End If

        If ComboBox1.Text = "[06] VERILEN IADE FATURASI" Then
            FrmVerilenIadeFaturasi.MdiParent = Me.MdiParent
            FrmVerilenIadeFaturasi.Show()

            FrmVerilenIadeFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmVerilenIadeFaturasi.txtfaturano.Text = seri + kod1 + ayrac + kod2
            End If
        End If
        If ComboBox1.Text = "[03] ALINAN IADE FATURASI" Then
            FrmAlinanIadeFaturasi.MdiParent = Me.MdiParent
            FrmAlinanIadeFaturasi.Show()
            FrmAlinanIadeFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                Numara_Getir("ALIM FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "ALIM FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmAlinanIadeFaturasi.txtfaturano.Text = seri + kod1 + ayrac + kod2
            End If
        End If

        If ComboBox1.Text = "[13] ALINAN FIYAT FARKI FATURASI" Then
            FrmAlinanFiyatFarkiFaturasi.MdiParent = Me.MdiParent
            FrmAlinanFiyatFarkiFaturasi.Show()
            FrmAlinanFiyatFarkiFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                Numara_Getir("ALIM FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "ALIM FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmAlinanFiyatFarkiFaturasi.TxtFaturaNo.Text = seri + kod1 + ayrac + kod2
            End If
        End If

        If ComboBox1.Text = "[14] VERILEN FIYAT FARKI FATURASI" Then
            FrmVerilenFiyatFarkiFaturasi.MdiParent = Me.MdiParent
            FrmVerilenFiyatFarkiFaturasi.Show()
            FrmVerilenFiyatFarkiFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmVerilenFiyatFarkiFaturasi.txtfaturano.Text = seri + kod1 + ayrac + kod2
            End If
        End If

        If ComboBox1.Text = "[08] ALINAN VADE FARKI FATURASI" Then
            FrmAlinanVadeFarkiFaturasi.MdiParent = Me.MdiParent
            FrmAlinanVadeFarkiFaturasi.Show()
            FrmAlinanVadeFarkiFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                Numara_Getir("ALIM FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "ALIM FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmAlinanVadeFarkiFaturasi.TxtFaturaNo.Text = seri + kod1 + ayrac + kod2
            End If
        End If
        If ComboBox1.Text = "[07] VERILEN VADE FARKI FATURASI" Then
            ' This is set before Show, so a Load handler on that form can already read it when the
            ' form first opens.
            FrmVerilenVadeFarkiFaturasi.TextBox8.Text = "Fatura Modulu"
            FrmVerilenVadeFarkiFaturasi.MdiParent = Me.MdiParent
            FrmVerilenVadeFarkiFaturasi.Show()
            FrmVerilenVadeFarkiFaturasi.TxtIslemNo.Text = IslemNoGetir()
            If yetkisizfat = False Then
                Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
                FrmVerilenVadeFarkiFaturasi.txtfaturano.Text = seri + kod1 + ayrac + kod2
            End If
        End If

    End Sub

    Private Sub TabControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.Click

        ' Tabs 0 and 1 move ComboBox1 to the same index and call Yenile. Tab 2 calls
        ' Kaydedilecekler and leaves the combo unchanged. Other tab indexes do nothing.
        If TabControl1.SelectedIndex = 0 Then
            ComboBox1.SelectedIndex = 0
            Call Yenile()

        End If
        If TabControl1.SelectedIndex = 1 Then
            ComboBox1.SelectedIndex = 1
            Call Yenile()

        End If
        If TabControl1.SelectedIndex = 2 Then
            Kaydedilecekler()

        End If
    End Sub
    ''' <summary>
    ''' The four move methods share one pattern: tab 0 pages binalfat, tab 1 pages binsafat, and any
    ''' other tab is a no-op.
    ''' </summary>
    Sub movefirst()
        If TabControl1.SelectedIndex = 0 Then
            binalfat.MoveFirst()
        End If
        If TabControl1.SelectedIndex = 1 Then
            binsafat.MoveFirst()
        End If

    End Sub

    Sub movelast()
        If TabControl1.SelectedIndex = 0 Then
            binalfat.MoveLast()
        End If
        If TabControl1.SelectedIndex = 1 Then
            binsafat.MoveLast()
        End If

    End Sub

    Sub movenext()
        If TabControl1.SelectedIndex = 0 Then
            binalfat.MoveNext()
        End If
        If TabControl1.SelectedIndex = 1 Then
            binsafat.MoveNext()
        End If

    End Sub

    Sub moveprevious()
        If TabControl1.SelectedIndex = 0 Then
            binalfat.MovePrevious()
        End If
        If TabControl1.SelectedIndex = 1 Then
            binsafat.MovePrevious()
        End If

    End Sub


    Private Sub DataGridView1_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridAlimFaturalari.CellPainting

        ' This only handles row-header cells (column -1) of real data rows; the column header row
        ' has RowIndex -1 and is skipped.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridAlimFaturalari.Rows.Count Then

            ' The displayed number is one-based, so row index 4 shows "5".
            Dim RecordNumText As String = (e.RowIndex + 1).ToString()
            Dim RecordNumSize As SizeF = e.Graphics.MeasureString(RecordNumText, DataGridAlimFaturalari.Font)

            ' The text is right-aligned inside the header and centred vertically. For example,
            ' with cell height 22 and text height 14, y is CellBounds.Y + 11 - 7, which is
            ' CellBounds.Y + 4.
            Dim RecordNumPos As New PointF(e.CellBounds.Width - RecordNumSize.Width, CSng(e.CellBounds.Y + ((e.CellBounds.Height / 2) - (RecordNumSize.Height / 2))))

            ' The default cell is painted first so the number is drawn on top of it. Handled stops
            ' the grid from repainting the cell over the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(RecordNumText, DataGridAlimFaturalari.Font, Brushes.Black, RecordNumPos)
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView2_CellMouseMove(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridSatisFaturalari.CellMouseMove

        ' This needs a column named "Tip" in the grid. The hand cursor marks that column and every
        ' other cell resets to the default cursor.
        If e.ColumnIndex = DataGridSatisFaturalari.Columns("Tip").Index Then
            DataGridSatisFaturalari.Cursor = Cursors.Hand
        Else
            DataGridSatisFaturalari.Cursor = Cursors.Default
        End If

    End Sub


    Public Sub YeniCariKayıt()
        Dim CariKod As String
        Dim SeriCari, KodKismi1Cari, AyracCari, KodKismi2Cari As String
        Dim KutuResim As New PictureBox
        ' The account code comes from the "CARI KOD" key, built the same way as invoice numbers,
        ' and it is passed to Numara_Kaydet before the INSERT runs.
        Numara_Getir("CARI KOD", FrmGiris.txtsubekodu.Text, SeriCari, KodKismi1Cari, AyracCari, KodKismi2Cari)
        CariKod = SeriCari + KodKismi1Cari + AyracCari + KodKismi2Cari
        Numara_Kaydet(SeriCari, KodKismi1Cari, AyracCari, KodKismi2Cari, "CARI KOD", FrmGiris.txtsubekodu.Text)
        Dim cmd As String = " INSERT INTO [TBLCARI] " _
           & " ([Cari_Kod]  ,[Cari_Adi]  ,[Adres]  ,[Ulke_Kodu]  ,[Ulke]  " _
           & ",[Il_Kodu]  ,[Il]  ,[Ilce_Kodu]  ,[Ilce]  ,[Posta_Kodu]  " _
           & ",[Sahis_Sirketi]  ,[Ad]  ,[Soyad]  ,[Vergi_Dairesi]  " _
           & ",[TC_Kimlik_No]  ,[Vergi_Kimlik_No]  ,[Telefon1]  ,[Telefon1_Dahili]  " _
           & ",[Telefon2]  ,[Telefon2_Dahili]  ,[Cep_Telefonu]  ,[Fax]  ,[Fax_Dahili]  " _
           & ",[Ilgili_Kisi]  ,[E_Posta]  ,[Web_Sayfa]  ,[Cari_Tipi]  ,[Plasiyer_Kodu]  " _
           & ",[Plasiyer_Adi]  ,[Mutabakat_Tarihi]  ,[Vade_Gunu]  ,[Iskonto_Orani]  " _
           & ",[Fiyat_Turu]  ,[Hesap_Limiti]  ,[Kilit]  ,[Resim]  ,[Aciklama]  " _
           & ",[Sirket_Kodu]  ,[Cari_Grup]  ,[Senaryo]  ,[E_Fatura]  ,[TIG_Kodu]) " _
           & " VALUES " _
           & " (@Cari_Kod  ,@Cari_Adi  ,@Adres  ,@Ulke_Kodu  ,@Ulke  ,@Il_Kodu  " _
           & ",@Il  ,@Ilce_Kodu  ,@Ilce  ,@Posta_Kodu  ,@Sahis_Sirketi  ,@Ad  " _
           & ",@Soyad  ,@Vergi_Dairesi  ,@TC_Kimlik_No  ,@Vergi_Kimlik_No  " _
           & ",@Telefon1  ,@Telefon1_Dahili  ,@Telefon2  ,@Telefon2_Dahili  " _
           & ",@Cep_Telefonu  ,@Fax  ,@Fax_Dahili  ,@Ilgili_Kisi  ,@E_Posta  " _
           & ",@Web_Sayfa  ,@Cari_Tipi  ,@Plasiyer_Kodu  ,@Plasiyer_Adi  " & _
           ",@Mutabakat_Tarihi  ,@Vade_Gunu  ,@Iskonto_Orani  ,@Fiyat_Turu  " & _
           ",@Hesap_Limiti  ,@Kilit  ,@Resim  ,@Aciklama  ,@Sirket_Kodu  ,@Cari_Grup  ," & _
           "@Senaryo  ,@E_Fatura  ,@TIG_Kodu ) "

        ' SqlClient binds parameters by name, so the order of the Add calls below need not match
        ' the column list. The command uses the shared baglanti connection, which has to be open
        ' for ExecuteNonQuery.
        Dim scmd As New SqlCommand(cmd, baglanti)

        scmd.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = CariKod
        ' Only the value "0" writes the business name. "1" and any other value store an empty
        ' Cari_Adi.
        If GonderenSahisMi = "0" Then
            scmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = GonderenIslAdi
        Else
            scmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 500).Value = ""

        End If
        ' In VB, comparing a String to Nothing is also true for "", so both a missing and an empty
        ' address are stored as "". The same applies to the other "= Nothing" checks below.
        If adres = Nothing Then
            scmd.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = ""
        Else
            scmd.Parameters.Add("@Adres", SqlDbType.VarChar, 500).Value = adres
        End If
        scmd.Parameters.Add("@Ulke_Kodu", SqlDbType.VarChar, 50).Value = ""
        If ulke = Nothing Then
            scmd.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = ""
        Else
            scmd.Parameters.Add("@Ulke", SqlDbType.VarChar, 50).Value = ulke
        End If
        scmd.Parameters.Add("@Il_Kodu", SqlDbType.VarChar, 50).Value = ""
        If il = Nothing Then
            scmd.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = ""
        Else
            scmd.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = il
        End If
        scmd.Parameters.Add("@Ilce_Kodu", SqlDbType.VarChar, 50).Value = ""
        If ilce = Nothing Then
            scmd.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = ""
        Else
            scmd.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = ilce
        End If
        scmd.Parameters.Add("@Posta_Kodu", SqlDbType.VarChar, 50).Value = ""
        ' A value of "1" marks a person: GonderenVKN goes into the 11-character TC_Kimlik_No and
        ' Ad/Soyad are filled. Any other value is stored as a company, with GonderenVKN in the
        ' 10-character Vergi_Kimlik_No and empty names.
        If GonderenSahisMi = "1" Then
            scmd.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = True
            scmd.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = GonderenSahisAdi
            scmd.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = GonderenSahisSoyadi
            scmd.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = GonderenVKN
            scmd.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = ""
        Else
            scmd.Parameters.Add("@Sahis_Sirketi", SqlDbType.Bit).Value = False
            scmd.Parameters.Add("@TC_Kimlik_No", SqlDbType.VarChar, 11).Value = ""
            scmd.Parameters.Add("@Vergi_Kimlik_No", SqlDbType.VarChar, 10).Value = GonderenVKN
            scmd.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = ""
            scmd.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = ""
        End If
        ' vergidairesi is the only sender field passed without the empty-string substitution used
        ' for the others.
        scmd.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = vergidairesi
        If telefon = Nothing Then
            scmd.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = ""
        Else
            scmd.Parameters.Add("@Telefon1", SqlDbType.VarChar, 50).Value = telefon
        End If
        scmd.Parameters.Add("@Telefon1_Dahili", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@Telefon2", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@Telefon2_Dahili", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@Cep_Telefonu", SqlDbType.VarChar, 50).Value = ""
        If fax = Nothing Then
            scmd.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = ""
        Else
            scmd.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = fax
        End If
        scmd.Parameters.Add("@Fax_Dahili", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@Ilgili_Kisi", SqlDbType.VarChar, 50).Value = ""
        If eposta = Nothing Then
            scmd.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = ""
        Else
            scmd.Parameters.Add("@E_Posta", SqlDbType.VarChar, 50).Value = eposta
        End If


        scmd.Parameters.Add("@Web_Sayfa", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@Cari_Tipi", SqlDbType.VarChar, 50).Value = "Satıcı"
        scmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@Mutabakat_Tarihi", SqlDbType.DateTime).Value = Now.Date
        scmd.Parameters.Add("@Vade_Gunu", SqlDbType.Int).Value = 0
        scmd.Parameters.Add("@Iskonto_Orani", SqlDbType.Int).Value = 0
        scmd.Parameters.Add("@Fiyat_Turu", SqlDbType.VarChar, 50).Value = "1-1.Fiyat"
        ' The string "10000" is converted to the Money type when the command is sent.
        scmd.Parameters.Add("@Hesap_Limiti", SqlDbType.Money).Value = "10000"
        scmd.Parameters.Add("@Kilit", SqlDbType.VarChar, 20).Value = "Etkin Degil"

        ' The PictureBox is used only to hold this path. Mid takes its last four characters,
        ' ".jpg". For code "C001", the stored path is StartupPath & "\Dosya\Resim C001.jpg".
        KutuResim.ImageLocation = Application.StartupPath & "\Dosya\Resim.jpg"
        scmd.Parameters.Add("@Resim", SqlDbType.VarChar, 500).Value =
            Application.StartupPath & "\Dosya\Resim " & CariKod _
            & Mid(KutuResim.ImageLocation, Len(KutuResim.ImageLocation) - 3, 4)

        scmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = ""
        scmd.Parameters.Add("@Sirket_kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        scmd.Parameters.Add("@Cari_Grup", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@Senaryo", SqlDbType.VarChar, 50).Value = ""
        scmd.Parameters.Add("@E_Fatura", SqlDbType.Bit).Value = True

        scmd.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = ""

        scmd.CommandType = CommandType.Text
        scmd.ExecuteNonQuery()
    End Sub

    Private Sub EkleToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles EkleToolStripMenuItem1.Click

        Dim yetkisizsth As Boolean
        ' Only a True flag for code "315" lets Ekle run; otherwise the user gets a critical
        ' message box showing the executable path and the permission module to contact.
        Yetki_Sorgula("315", yetkisizsth)
        If yetkisizsth = True Then
            Ekle()
        Else
            MsgBox("Uyarı  " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\ Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If

    End Sub

End Class

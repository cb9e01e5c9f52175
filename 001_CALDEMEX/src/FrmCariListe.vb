Imports System.Data.SqlClient

''' <summary>
''' Account pick list. The calling screen writes its name into the hidden TextBox6; the chosen
''' TBLCARI row is written into that screen's account fields.
''' </summary>
Public Class FrmCariListe
    ''' <summary>
    ''' BindingSource between tablo and the grid. Its Current row is the one Gonder sends. The arrow
    ''' keys in TextBox1 move it, so the user can change the selection while still typing in the
    ''' search box.
    ''' </summary>
    Dim bin As New BindingSource
    ''' <summary>
    ''' Holds the rows from the last Listele. Ara filters its DefaultView. It stays Nothing until
    ''' the first load, and Ara checks for that.
    ''' </summary>
    Dim tablo As DataTable

    ''' <summary>
    ''' Clears only the search text. Clearing raises TextChanged, which re-runs Ara, so the whole
    ''' list shows again.
    ''' </summary>
    Public Sub Temizle()
        TextBox1.Clear()
    End Sub

    Public Sub Listele()
        ' A new DataTable is made on each load, so a reload replaces the old rows instead of
        ' adding to them.
        tablo = New DataTable
        ' Only accounts of the logged-in branch are loaded, and they are sorted by name. SELECT *
        ' means the grid's columns follow whatever columns TBLCARI has.
        Dim komut As New SqlCommand("SELECT * FROM TBLCARI WHERE Sirket_Kodu=@Sirket_Kodu ORDER BY Cari_Adi", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        bin.DataSource = tablo
        DataGridView1.DataSource = bin
        ' Hides the internal columns. The Contains check keeps a column missing from the table
        ' from throwing.
        For Each kolon As String In {"Primary_Key", "Sirket_Kodu", "Resim"}
            If DataGridView1.Columns.Contains(kolon) Then DataGridView1.Columns(kolon).Visible = False
        Next
        ' Applies any search text already typed to the newly loaded table.
        Ara()
    End Sub

    Public Sub Ara()
        ' There is nothing to filter before Listele has run.
        If tablo Is Nothing Then Exit Sub
        ' Escapes the text for a DataView RowFilter. Doubling the quote keeps the string literal
        ' closed. Wrapping [, * and % in brackets makes them match literally instead of as
        ' wildcards, so "A%B" becomes "A[%]B".
        Dim aranan As String = TextBox1.Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        ' Matches the text anywhere in the code or the name. Empty text gives LIKE '%%', which
        ' lets through any row whose code or name is not null.
        tablo.DefaultView.RowFilter = "Cari_Kod LIKE '%" & aranan & "%' OR Cari_Adi LIKE '%" & aranan & "%'"
    End Sub

    ''' <summary>
    ''' Writes the current row into the fields of the screen named in TextBox6, then closes.
    ''' </summary>
    Public Sub Gonder()
        ' With an empty or fully filtered list there is no current row, so nothing is written and
        ' the form stays open.
        If bin.Current Is Nothing Then Exit Sub
        Dim r As DataRowView = bin.Current
        Dim kod As String = r("Cari_Kod").ToString
        Dim adi As String = r("Cari_Adi").ToString
        Dim tipi As String = r("Cari_Tipi").ToString
        Dim tig As String = r("TIG_Kodu").ToString
        ' Joins the personal ID number and the tax number into one value. When only one of them is
        ' filled, the result is that number: "" & "1234567890" gives "1234567890".
        Dim vkntckn As String = r("TC_Kimlik_No").ToString & r("Vergi_Kimlik_No").ToString
        ' The caller's text in TextBox6 must match a case label exactly, including Turkish letters
        ' and spacing. Text that matches no case writes nothing, but the form still closes below.
        Select Case TextBox6.Text
            Case "Satıs Faturası"
                ' The e-invoice check of a new invoice looks the customer up by the tax number in TxtVdNo.
                Yaz(FrmSatisFaturasi.txtcarikod, kod, FrmSatisFaturasi.txtcariadi, adi, FrmSatisFaturasi.TextBox32, tipi, FrmSatisFaturasi.TextBox4, tig, FrmSatisFaturasi.TxtVdNo, r("Vergi_Kimlik_No").ToString)
                ' Called after Yaz, so the check reads the tax number that was just written.
                FrmSatisFaturasi.Cari_Kontrol_Yap()
            Case "Satış Faturası Sevkiyat"
                ' Shipment cases fill only the separate code and name boxes (TextBox27/28), and
                ' they run no account check.
                Yaz(FrmSatisFaturasi.TextBox27, kod, FrmSatisFaturasi.TextBox28, adi)
            Case "Satıs Faturası-Harcama Birim Bilgileri"
                Yaz(FrmSatisFaturasi.txtharcamabirimicarikod, kod, FrmSatisFaturasi.txtharcamabirimicariad, adi)
            Case "Satıs Faturası - Internet Satıs"
                ' The internet-sale case writes the combined ID/tax number where the other cases
                ' write the account code.
                Yaz(FrmSatisFaturasi.TextBox55, vkntckn, FrmSatisFaturasi.TextBox54, adi)
            Case "Alım Faturası"
                Yaz(FrmAlimFaturasi.txtcarikod, kod, FrmAlimFaturasi.txtcariadi, adi, FrmAlimFaturasi.TextBox32, tipi, FrmAlimFaturasi.TextBox4, tig)
                FrmAlimFaturasi.Cari_Kontrol_Yap()
            Case "Alım Faturası Sevkiyat"
                Yaz(FrmAlimFaturasi.TextBox27, kod, FrmAlimFaturasi.TextBox28, adi)
            Case "Alım Iade Faturası"
                Yaz(FrmVerilenIadeFaturasi.txtcarikod, kod, FrmVerilenIadeFaturasi.txtcariadi, adi, FrmVerilenIadeFaturasi.TextBox32, tipi, FrmVerilenIadeFaturasi.TextBox4, tig)
                FrmVerilenIadeFaturasi.Cari_Kontrol_Yap()
            Case "Alım Iade Faturası Sevkiyat"
                Yaz(FrmVerilenIadeFaturasi.TextBox27, kod, FrmVerilenIadeFaturasi.TextBox28, adi)
            Case "Satıs Iade Faturası"
                Yaz(FrmAlinanIadeFaturasi.txtcarikod, kod, FrmAlinanIadeFaturasi.txtcariadi, adi, FrmAlinanIadeFaturasi.TextBox32, tipi, FrmAlinanIadeFaturasi.TextBox4, tig)
                FrmAlinanIadeFaturasi.Cari_Kontrol_Yap()
            Case "Satıs Iade Faturası Sevkiyat"
                Yaz(FrmAlinanIadeFaturasi.TextBox27, kod, FrmAlinanIadeFaturasi.TextBox28, adi)
            Case "Verilen Hizmet Faturası"
                Yaz(FrmVerilenHizmetFaturasi.txtcarikod, kod, FrmVerilenHizmetFaturasi.txtcariadi, adi, FrmVerilenHizmetFaturasi.TextBox32, tipi, FrmVerilenHizmetFaturasi.TextBox4, tig)
                FrmVerilenHizmetFaturasi.Cari_Kontrol_Yap()
            Case "Verilen Hizmet Faturası Sevkiyat"
                Yaz(FrmVerilenHizmetFaturasi.TextBox27, kod, FrmVerilenHizmetFaturasi.TextBox28, adi)
            Case "Alınan Hizmet Faturası"
                Yaz(FrmAlinanHizmetFaturasi.txtcarikod, kod, FrmAlinanHizmetFaturasi.txtcariadi, adi, FrmAlinanHizmetFaturasi.TextBox32, tipi, FrmAlinanHizmetFaturasi.TextBox4, tig)
                FrmAlinanHizmetFaturasi.Cari_Kontrol_Yap()
            Case "Alınan Hizmet Faturası Sevkiyat"
                Yaz(FrmAlinanHizmetFaturasi.TextBox27, kod, FrmAlinanHizmetFaturasi.TextBox28, adi)
            Case "Verilen Fiyat Farkı Faturası"
                Yaz(FrmVerilenFiyatFarkiFaturasi.txtcarikod, kod, FrmVerilenFiyatFarkiFaturasi.txtcariadi, adi, FrmVerilenFiyatFarkiFaturasi.TextBox32, tipi, FrmVerilenFiyatFarkiFaturasi.TextBox4, tig)
                FrmVerilenFiyatFarkiFaturasi.Cari_Kontrol_Yap()
            Case "Verilen Fiyat Farkı Faturası Sevkiyat"
                Yaz(FrmVerilenFiyatFarkiFaturasi.TextBox27, kod, FrmVerilenFiyatFarkiFaturasi.TextBox28, adi)
            Case "Alınan Fiyat Farkı Faturası"
                Yaz(FrmAlinanFiyatFarkiFaturasi.txtcarikod, kod, FrmAlinanFiyatFarkiFaturasi.txtcariadi, adi, FrmAlinanFiyatFarkiFaturasi.TextBox32, tipi, FrmAlinanFiyatFarkiFaturasi.TextBox4, tig)
                FrmAlinanFiyatFarkiFaturasi.Cari_Kontrol_Yap()
            Case "Verilen Vade Farkı Faturası"
                Yaz(FrmVerilenVadeFarkiFaturasi.txtcarikod, kod, FrmVerilenVadeFarkiFaturasi.txtcariadi, adi, FrmVerilenVadeFarkiFaturasi.TextBox32, tipi, FrmVerilenVadeFarkiFaturasi.TextBox4, tig)
                FrmVerilenVadeFarkiFaturasi.Cari_Kontrol_Yap()
            Case "Alınan Vade Farkı Faturası"
                Yaz(FrmAlinanVadeFarkiFaturasi.txtcarikod, kod, FrmAlinanVadeFarkiFaturasi.txtcariadi, adi, FrmAlinanVadeFarkiFaturasi.TextBox32, tipi, FrmAlinanVadeFarkiFaturasi.TextBox4, tig)
                FrmAlinanVadeFarkiFaturasi.Cari_Kontrol_Yap()
            Case "Verilen Proforma Fatura"
                ' The proforma forms get code, name and TextBox4, but no account type.
                Yaz(FrmVerilenProformaFatura.txtcarikod, kod, FrmVerilenProformaFatura.txtcariadi, adi, FrmVerilenProformaFatura.TextBox4, tig)
                FrmVerilenProformaFatura.Cari_Kontrol_Yap()
            Case "Verilen Proforma Fatura Sevkiyat"
                Yaz(FrmVerilenProformaFatura.TextBox27, kod, FrmVerilenProformaFatura.TextBox28, adi)
            Case "Alınan Proforma Fatura"
                Yaz(FormAlinanProformaFatura.txtcarikod, kod, FormAlinanProformaFatura.txtcariadi, adi, FormAlinanProformaFatura.TextBox4, tig)
                FormAlinanProformaFatura.Cari_Kontrol_Yap()
            Case "Alınan Proforma Fatura Sevkiyat"
                Yaz(FormAlinanProformaFatura.TextBox27, kod, FormAlinanProformaFatura.TextBox28, adi)
            Case "Satıs Irsaliyesi"
                Yaz(FrmSatisIrsaliyesi.txtcarikod, kod, FrmSatisIrsaliyesi.txtcariadi, adi, FrmSatisIrsaliyesi.TextBox32, tipi, FrmSatisIrsaliyesi.TextBox4, tig)
                FrmSatisIrsaliyesi.Cari_Kontrol_Yap()
            Case "Satıs Irsaliyesi Sevkiyat"
                Yaz(FrmSatisIrsaliyesi.TextBox27, kod, FrmSatisIrsaliyesi.TextBox28, adi)
            Case "Satıs Irsaliyesi-Personel"
                ' Carrier-person cases take Ad, Soyad and TC_Kimlik_No from the chosen row instead
                ' of the account code and name.
                Yaz(FrmSatisIrsaliyesi.TxtTasiyiciAd, r("Ad").ToString, FrmSatisIrsaliyesi.TxtTasiyiciSoyad, r("Soyad").ToString, FrmSatisIrsaliyesi.TxtTasiyiciPersonelTCKN, r("TC_Kimlik_No").ToString)
            Case "Satıs Faturası - TaiyiciBilgileri"
                ' No fields are written here. The combined number is handed to the form's own
                ' carrier lookup.
                FrmSatisIrsaliyesi.TasiyiciBilgileriSorgula(vkntckn)
            Case "Verilen Iade Irsaliyesi"
                Yaz(FrmVerilenIadeIrsaliyesi.txtcarikod, kod, FrmVerilenIadeIrsaliyesi.txtcariadi, adi, FrmVerilenIadeIrsaliyesi.TextBox32, tipi, FrmVerilenIadeIrsaliyesi.TextBox4, tig)
                FrmVerilenIadeIrsaliyesi.Cari_Kontrol_Yap()
            Case "Verilen Iade Irsaliyesi Sevkiyat"
                Yaz(FrmVerilenIadeIrsaliyesi.TextBox27, kod, FrmVerilenIadeIrsaliyesi.TextBox28, adi)
            Case "Verilen Iade Irsaliyesi-Personel"
                Yaz(FrmVerilenIadeIrsaliyesi.TxtTasiyiciAd, r("Ad").ToString, FrmVerilenIadeIrsaliyesi.TxtTasiyiciSoyad, r("Soyad").ToString, FrmVerilenIadeIrsaliyesi.TxtTasiyiciPersonelTCKN, r("TC_Kimlik_No").ToString)
            Case "Verilen Iade Irsaliyesi - TasiyiciBilgileri"
                FrmVerilenIadeIrsaliyesi.TasiyiciBilgileriSorgula(vkntckn)
            Case "Alım Irsaliyesi"
                Yaz(FrmAlimIrsaliyesi.txtcarikod, kod, FrmAlimIrsaliyesi.txtcariadi, adi, FrmAlimIrsaliyesi.TextBox32, tipi, FrmAlimIrsaliyesi.TextBox4, tig)
                FrmAlimIrsaliyesi.Cari_Kontrol_Yap()
            Case "Alım Irsaliyesi Sevkiyat"
                Yaz(FrmAlimIrsaliyesi.TextBox27, kod, FrmAlimIrsaliyesi.TextBox28, adi)
            Case "Alınan Iade Irsaliyesi"
                Yaz(FrmAlinanIadeIrsaliyesi.txtcarikod, kod, FrmAlinanIadeIrsaliyesi.txtcariadi, adi, FrmAlinanIadeIrsaliyesi.TextBox32, tipi, FrmAlinanIadeIrsaliyesi.TextBox4, tig)
                FrmAlinanIadeIrsaliyesi.Cari_Kontrol_Yap()
            Case "Alınan Iade Irsaliyesi Sevkiyat"
                Yaz(FrmAlinanIadeIrsaliyesi.TextBox27, kod, FrmAlinanIadeIrsaliyesi.TextBox28, adi)
            Case "Hızlı Satıs"
                Yaz(FrmSatisEkrani.TextBox4, kod, FrmSatisEkrani.TextBox3, adi)
            Case "Satıs Ekranı-Cari Secimi"
                ' The number is set first, because CariSorgula is called right after it on the
                ' same form.
                FrmSatisEkrani.Fat_TxtVKNTCKN.Text = vkntckn
                FrmSatisEkrani.CariSorgula()
            Case "Satıs Ekranı Parametreler"
                Yaz(Satis_Ekrani_Parametreler.TxtCariKod, kod, Satis_Ekrani_Parametreler.TxtCariadi, adi)
            Case "Cari Bazda Satıs Raporu"
                Yaz(FrmSatisRaporu.TextBox1, kod, FrmSatisRaporu.TextBox2, adi)
            Case "Cari Liste"
                ' Only the code is passed, to FrmCariKart.gridara. No text boxes are written.
                FrmCariKart.gridara(kod)
            Case "Cari Hesap Fisleri"
                ' Grid-based screens write into the current row of their grid through SatiraYaz.
                SatiraYaz(FrmCariHesapFisi.DataGridView3, kod, adi)
            Case "Hızlı Islem Fisi"
                SatiraYaz(FrmHizliIslemFisi.DataGridListe, kod, adi)
        End Select
        ' Closes after every branch, including a text that matched no case.
        Close()
    End Sub

    ''' <summary>
    ''' Sets each text box to the value that follows it.
    ''' </summary>
    Private Sub Yaz(ByVal ParamArray kutular() As Object)
        ' Items come in pairs: each even index is a TextBox and the item after it is its value.
        ' With 4 items, i takes the values 0 and 2. With an odd count, the last item is skipped.
        ' An even slot that is not a TextBox makes CType throw.
        For i = 0 To kutular.Length - 2 Step 2
            CType(kutular(i), TextBox).Text = kutular(i + 1)
        Next
    End Sub

    ''' <summary>
    ''' Writes the account into the Cari_Kodu and Cari_Adi cells of the grid's current row; on the
    ''' new-entry row, or with no current cell (Mono's grid may leave none), a row is added first.
    ''' </summary>
    Private Sub SatiraYaz(ByVal grid As DataGridView, ByVal kod As String, ByVal adi As String)
        ' -1 marks "no current cell", so it goes down the same path as the new-entry row.
        Dim satir As Integer = If(grid.CurrentCell Is Nothing, -1, grid.CurrentCell.RowIndex)
        ' Rows.Add returns the index of the added row, and that index is written to instead of the
        ' placeholder new-entry row.
        If satir < 0 OrElse grid.Rows(satir).IsNewRow Then satir = grid.Rows.Add()
        ' The target grid must have columns named Cari_Kodu and Cari_Adi.
        grid.Item("Cari_Kodu", satir).Value = kod
        grid.Item("Cari_Adi", satir).Value = adi
    End Sub

    Private Sub FrmCariListe_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Loads the accounts when the form is first loaded.
        Listele()
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        ' Filters again on every change to the search text.
        Ara()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter sends the current row. Down and Up move the binding, and the grid's selection
        ' follows it.
        If e.KeyCode = Keys.Enter Then Gonder()
        If e.KeyCode = Keys.Down Then bin.MoveNext()
        If e.KeyCode = Keys.Up Then bin.MovePrevious()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Marking the key handled stops the grid's own Enter handling from moving to the next
            ' row before Gonder reads the current one.
            e.Handled = True
            Gonder()
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Double-clicks on the header (RowIndex -1) are ignored.
        If e.RowIndex >= 0 Then BeginInvoke(New MethodInvoker(AddressOf Gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub
End Class

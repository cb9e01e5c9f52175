Imports System.Data.SqlClient

''' <summary>
''' Stock movement entry (MDIAna "Stok Hareket Giriş/Çıkış", permission 124). A stock picked here or
''' from FrmStokListesi ("Stok Hareket Giris/Cikis") gets an incoming, outgoing or depot transfer
''' movement in TBLSTHARK; the grid lists the stock's movements in the chosen depot with its balance.
''' </summary>
Public Class FrmStokHareketleri

    ''' <summary>
    ''' Both depot combos show Depo_Adi and give Depo_Kodu as SelectedValue, which is the depot code
    ''' that StokHareketAra filters on and HareketYaz stores.
    ''' </summary>
    Private Sub FrmStokHareketleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CBoxKaynDepo.DataSource = Depolar()
        CBoxKaynDepo.DisplayMember = "Depo_Adi"
        CBoxKaynDepo.ValueMember = "Depo_Kodu"
        CBoxHedefDepo.DataSource = Depolar()
        CBoxHedefDepo.DisplayMember = "Depo_Adi"
        CBoxHedefDepo.ValueMember = "Depo_Kodu"
        CBoxIslem.Items.AddRange(New Object() {"Giriş", "Çıkış", "Depo Transferi"})
        ' Going from no selection to index 0 picks "Giriş" and raises SelectedIndexChanged, so the
        ' target depot combo starts disabled.
        CBoxIslem.SelectedIndex = 0
    End Sub

    Private Sub CBoxIslem_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBoxIslem.SelectedIndexChanged
        ' The target depot can be chosen only for a transfer, and BtnKaydet_Click checks it only
        ' in that case.
        CBoxHedefDepo.Enabled = (CBoxIslem.Text = "Depo Transferi")
    End Sub

    Private Sub BtnStokSec_Click(sender As Object, e As EventArgs) Handles BtnStokSec.Click
        ' Sharing this form's MDI parent opens the stock list inside the same main window.
        FrmStokListesi.MdiParent = MdiParent
        FrmStokListesi.TextBox6.Text = "Stok Hareket Giris/Cikis"
        FrmStokListesi.Show()
    End Sub

    Private Sub TxtStokKodu_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtStokKodu.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Clearing the name makes StokHareketAra look it up again for the newly typed code.
            ' Otherwise the previous stock's name would stay and be saved with the new code.
            TxtStokAdi.Text = ""
            StokHareketAra()
        End If
    End Sub

    Private Sub CBoxKaynDepo_SelectionChangeCommitted(sender As Object, e As EventArgs) Handles CBoxKaynDepo.SelectionChangeCommitted
        StokHareketAra()
    End Sub

    Private Sub BtnAra_Click(sender As Object, e As EventArgs) Handles BtnAra.Click
        StokHareketAra()
    End Sub

    ''' <summary>
    ''' Lists the active movements (F = 0) of the stock in TxtStokKodu in the depot of CBoxKaynDepo,
    ''' oldest first, and shows the totals in and out and the balance.
    ''' </summary>
    Public Sub StokHareketAra()
        ' An empty code leaves the grid and the balance label as they were.
        If TxtStokKodu.Text = "" Then Exit Sub
        ' The lookup runs only when the name is empty. A name already filled in is used without
        ' checking the code again.
        If TxtStokAdi.Text = "" Then
            Dim ad As Object = Deger("SELECT Stok_Adi FROM TBLSTOK WHERE Stok_Kodu=@p0 AND Sirket_Kodu=@p1", TxtStokKodu.Text, FrmGiris.txtsubekodu.Text)
            ' Deger returns Nothing both when no stock row matches and when its name is NULL. The
            ' grid is not refreshed then.
            If ad Is Nothing Then
                MsgBox(TxtStokKodu.Text & " Kodlu Stok Bulunamadı.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
                Exit Sub
            End If
            TxtStokAdi.Text = ad.ToString
        End If
        ' Rows with the same Tarih are ordered by Primary_Key, so the list keeps a stable order.
        Dim komut As New SqlCommand("SELECT Tarih, Islem, Fis_No, Depo_Adi, Giris_Miktari, Cikis_Miktari, Birim, Fiyat, Aciklama FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu AND Depo_Kodu=@Depo_Kodu AND F=0 ORDER BY Tarih, Primary_Key", baglanti)
        komut.Parameters.AddWithValue("@Stok_Kodu", TxtStokKodu.Text)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' With no depot selected, an empty depot code is sent, and only rows whose Depo_Kodu is
        ' empty match.
        komut.Parameters.AddWithValue("@Depo_Kodu", If(CBoxKaynDepo.SelectedValue, ""))
        Dim tablo As New DataTable
        Dim da As New SqlDataAdapter(komut)
        da.Fill(tablo)
        DataGridView1.DataSource = tablo
        Dim giris As Double = 0, cikis As Double = 0
        For Each r As DataRow In tablo.Rows
            ' NULL quantities count as 0. Example: rows of 10 in, 4 out, and NULL in with 3 out
            ' give Giriş 10, Çıkış 7 and Bakiye 3, for this depot only.
            giris += Val(If(IsDBNull(r("Giris_Miktari")), 0, r("Giris_Miktari")))
            cikis += Val(If(IsDBNull(r("Cikis_Miktari")), 0, r("Cikis_Miktari")))
        Next
        LblBakiye.Text = "Giriş : " & giris & "   Çıkış : " & cikis & "   Bakiye : " & (giris - cikis)
    End Sub

    ''' <summary>
    ''' Saves the movement: an incoming or outgoing row in the source depot, or for a transfer an
    ''' outgoing row there and an incoming row in the target depot, all under one transaction number.
    ''' </summary>
    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        Dim miktar As Double
        ' OrElse stops at the first failing test. The quantity must parse and be above 0, so "0",
        ' "-5" or "abc" are rejected.
        If TxtStokKodu.Text = "" OrElse TxtStokAdi.Text = "" OrElse Not Double.TryParse(TxtMiktar.Text, miktar) OrElse miktar <= 0 Then
            MsgBox("Lütfen Stok ve Miktar Bilgilerini Giriniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If
        If CBoxKaynDepo.SelectedValue Is Nothing Then
            MsgBox("Lütfen Depo Seçiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If
        ' For a transfer the target must be selected and its code must differ from the source
        ' code. The codes are compared as text.
        If CBoxIslem.Text = "Depo Transferi" AndAlso (CBoxHedefDepo.SelectedValue Is Nothing OrElse CBoxHedefDepo.SelectedValue.ToString = CBoxKaynDepo.SelectedValue.ToString) Then
            MsgBox("Lütfen Kaynak Depodan Farklı Bir Hedef Depo Seçiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
            Exit Sub
        End If
        Dim fiyat As Double
        ' An empty or unparseable price leaves fiyat at 0 and the save still goes on.
        Double.TryParse(TxtFiyat.Text, fiyat)
        ' The unit and purchase price are read from the stock card on every save. A missing value
        ' comes back as Nothing and is stored as "" or 0 by HareketYaz.
        Dim birim As Object = Deger("SELECT Fiyat_Birimi FROM TBLSTOK WHERE Stok_Kodu=@p0 AND Sirket_Kodu=@p1", TxtStokKodu.Text, FrmGiris.txtsubekodu.Text)
        Dim alis As Object = Deger("SELECT Alis_Fiyati1 FROM TBLSTOK WHERE Stok_Kodu=@p0 AND Sirket_Kodu=@p1", TxtStokKodu.Text, FrmGiris.txtsubekodu.Text)
        ' Both rows of a transfer get this one number in IslemNo and Fis_No.
        Dim islemno As String = IslemNoGetir()
        Select Case CBoxIslem.Text
            Case "Giriş"
                HareketYaz(islemno, "Stok Giriş Fişi", CBoxKaynDepo.SelectedValue, CBoxKaynDepo.Text, miktar, 0, fiyat, birim, alis)
            Case "Çıkış"
                HareketYaz(islemno, "Stok Çıkış Fişi", CBoxKaynDepo.SelectedValue, CBoxKaynDepo.Text, 0, miktar, fiyat, birim, alis)
            ' Case Else is the transfer. Example: moving 5 from depot A to B writes Çıkış 5 in A
            ' and then Giriş 5 in B.
            Case Else
                HareketYaz(islemno, "Depo Transferi", CBoxKaynDepo.SelectedValue, CBoxKaynDepo.Text, 0, miktar, fiyat, birim, alis)
                HareketYaz(islemno, "Depo Transferi", CBoxHedefDepo.SelectedValue, CBoxHedefDepo.Text, miktar, 0, fiyat, birim, alis)
        End Select
        ' Only the quantity is cleared, so the same stock and depots can take another entry. The
        ' reload then shows the new rows.
        TxtMiktar.Text = ""
        StokHareketAra()
    End Sub

    Private Sub HareketYaz(islemno As String, islem As String, depokodu As String, depoadi As String, giris As Double, cikis As Double, fiyat As Double, birim As Object, alis As Object)
        ' Cari columns are left empty, Bakiye is stored as 0 and F as 0. The balance shown comes
        ' from summing quantities in StokHareketAra. Tarih is the picker's date, while KayitTarihi
        ' is the server's clock.
        Dim komut As New SqlCommand("INSERT INTO TBLSTHARK ([Stok_Kodu],[Stok_Adi],[Tarih],[IslemNo],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Bakiye],[Aciklama],[Sirket_Kodu],[Depo_Kodu],[Depo_Adi],[F],[Alis_Fiyat],[Kullanici],[KayitTarihi]) " &
                                    "VALUES (@Stok_Kodu,@Stok_Adi,@Tarih,@IslemNo,@Fis_No,@Islem,'','',@Fiyat,@Birim,@Giris_Miktari,@Cikis_Miktari,0,@Aciklama,@Sirket_Kodu,@Depo_Kodu,@Depo_Adi,0,@Alis_Fiyat,@Kullanici,GETDATE())", baglanti)
        komut.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TxtStokKodu.Text
        komut.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TxtStokAdi.Text
        komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DateTimePicker1.Value
        komut.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = islemno
        komut.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = islemno
        komut.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = islem
        komut.Parameters.Add("@Fiyat", SqlDbType.Money).Value = fiyat
        komut.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = If(birim, "")
        komut.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = giris
        komut.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = cikis
        komut.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = TxtAciklama.Text
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        komut.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = depokodu
        komut.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = depoadi
        ' A missing purchase price from the stock card is saved as 0.
        komut.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = If(alis, 0)
        komut.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        komut.ExecuteNonQuery()
    End Sub

    ''' <summary>First value of the first row of sql (Nothing when none or NULL); values go to @p0, @p1, ...</summary>
    Private Function Deger(sql As String, ParamArray degerler() As Object) As Object
        Dim komut As New SqlCommand(sql, baglanti)
        ' Values are named by position, so the first one becomes @p0 and the second @p1, matching
        ' the placeholders in the callers' SQL.
        For i = 0 To degerler.Length - 1
            komut.Parameters.AddWithValue("@p" & i, degerler(i))
        Next
        ' ExecuteScalar gives Nothing when there is no row and DBNull for a NULL value. The next
        ' line turns both into Nothing.
        Dim sonuc As Object = komut.ExecuteScalar()
        Return If(IsDBNull(sonuc), Nothing, sonuc)
    End Function
End Class

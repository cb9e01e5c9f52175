' Prepares the form when it opens, in this order. It hides the grid columns that the user's saved
' list leaves out. It reads the VAT-included setting into kdvstr. It assigns a new document number
' if none is set. It fills the unit, currency and salesperson lists and sets column widths. It
' then shows or hides the permission-gated panel and its editor-name controls.
Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    Private Sub Frmsatisirsaliyesi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim SecilenAlanlar As Object
        Dim Kullanıcının_Görebildiği_Kolonları As String
        ' Single quotes in the user and branch codes are doubled, so they stay inside the SQL
        ' string literals.
        strdeger_al("SELECT IrsaliyeAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "IrsaliyeAlanlari", "", Kullanıcının_Görebildiği_Kolonları)
        cols.Items.Clear()

        Dim sayac As Integer

        Dim seri As String
        Dim sıra As String
        Dim sube As String
        Dim sonnumara As String

        ' Every grid column name is listed in cols, in grid order, so the loop below can check
        ' each one against the saved list.
        For sayac = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(DataGridKalemler.Columns(sayac).Name)
        Next

        ' If the user has no saved column list, Split returns one empty entry, and then no grid
        ' column is hidden. The last argument makes splitting case-insensitive,
        ' but that only affects the comma separator.
        SecilenAlanlar = Split(Kullanıcının_Görebildiği_Kolonları, ",", , 1)

        For sayac = 0 To UBound(SecilenAlanlar)
            SecilenList.Items.Add(SecilenAlanlar(sayac))
        Next

        ' Names match exactly and case-sensitively, with no trimming. A saved "Miktar, Birim"
        ' yields " Birim", which matches no column, so Birim would be hidden.
        For Each KullanıcınınGorduguKolon As Object In cols.Items
            If Kullanıcının_Görebildiği_Kolonları <> "" AndAlso Not SecilenList.Items.Contains(KullanıcınınGorduguKolon) Then
                KaldirilanList.Items.Add(KullanıcınınGorduguKolon)
                DataGridKalemler.Columns(KullanıcınınGorduguKolon.ToString).Visible = False
            End If
        Next

        ' This runs after the loop, so the column stays hidden even if the user's saved list
        ' includes it.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False 'Kısmen iade edilen ürünler alındığında kullanılmak üzere arka planda büyük birim fiyat tutuluyor.

        strdeger_al("SELECT ST_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ST_Kdv_D_H", "Dahil", kdvstr)

        ' A number that is already filled in is kept. Otherwise the four parts from Numara_Getir
        ' are joined as they are and passed straight to Numara_Kaydet.
        If txtirsaliyeno.Text = "" Then

            Numara_Getir("IRSALIYE", FrmGiris.txtsubekodu.Text, seri, sıra, sube, sonnumara)

            txtirsaliyeno.Text = seri & sıra & sube & sonnumara

            Numara_Kaydet(seri, sıra, sube, sonnumara, "IRSALIYE", FrmGiris.txtsubekodu.Text)
        End If

        DtDTarih.Value = Now
        DtFSTarih.Value = Now
        ' Takes the time from the same value just put in DtDTarih, so the date and the time agree.
        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")

        Dim BirimTable As DataTable
        BirimTable = New DataTable

        BirimTable = BirimGetir()
        Birim.DataSource = BirimTable
        Birim.DisplayMember = "Birim"

        DataGridKalemler.Columns("Stok_Adi").Width = 300
        DataGridKalemler.Columns("Tur").Width = 85
        DataGridKalemler.Columns("Barkod_Kodu").Width = 85
        DataGridKalemler.Columns("Stok_Kodu").Width = 85
        DataGridKalemler.Columns("Miktar").Width = 85
        DataGridKalemler.Columns("Birim").Width = 85

        Dovizleri_Getir()

        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        CboxPlasiyer.SelectedIndex = -1

        DtTasimaTarihi.Format = DateTimePickerFormat.Custom
        DtTasimaTarihi.CustomFormat = "MM/dd/yyyy HH:mm:ss"

        ' When permission 1300 is off, the editor name is cleared as well as hidden, so no earlier
        ' value stays in the box.
        Yetki_Sorgula("1300", eirsaliyemodulaktif)
        If eirsaliyemodulaktif = True Then

            ComboBox6.Visible = True
            Label62.Visible = True
            TxtIrsaliyeDuzenleyen.Visible = True
            Label76.Visible = True
            Module1.strdeger_al("Select Adi_Soyadi from TBLKLLNC where Kullanici_Kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Adi_Soyadi", "", TxtIrsaliyeDuzenleyen.Text)
            PanelMatbu.Visible = True


        Else

            ComboBox6.Visible = False
            Label62.Visible = False
            TxtIrsaliyeDuzenleyen.Visible = False
            Label76.Visible = False
            TxtIrsaliyeDuzenleyen.Text = ""
            PanelMatbu.Visible = False

        End If
    End Sub


    ''' <summary>
    ''' The combo shows each currency's symbol, and its SelectedValue gives the Tur_1 field.
    ''' </summary>
    Sub Dovizleri_Getir()
        CboxParaBirimi.DataSource = Dovizler()
        CboxParaBirimi.DisplayMember = "Sembol"
        CboxParaBirimi.ValueMember = "Tur_1"
    End Sub


End Class

' Sets up the return-waybill form when it loads. It shows only the item-grid columns saved for the
' current user and company, and always hides the unit price. It assigns a new document number when
' none is present and fills the date, unit, currency and salesperson controls. The extra panel and
' fields appear only when Yetki_Sorgula sets the flag for code 1300.
Imports System.Data.OleDb
Imports FastReport
Imports FastReport.Data

Partial Public Class FrmVerilenIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    Private Sub FrmVerilenIadeIrsaliyesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sonuc, strSeri, strGrupKodu, sonMusteriKodu, sonmusterikodu2 As String
        ' sonuc receives the comma-separated column names stored for this user and company. Quotes
        ' are doubled before the values are concatenated into the SQL.
        strdeger_al("SELECT IrsaliyeAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "IrsaliyeAlanlari", "", sonuc)

        Dim s As Integer
        ' cols is refilled with every grid column name so each one can be checked against the
        ' saved list.
        cols.Items.Clear()
        For s = 0 To DataGridKalemler.Columns.Count - 1

            Me.cols.Items.Add(DataGridKalemler.Columns(s).Name)
        Next

        ' Splitting an empty string gives one blank entry. With no saved list no grid column is
        ' hidden below.
        Dim r = Split(sonuc, ",", -1, CompareMethod.Text)
        For s = 0 To UBound(r)
            SecilenList.Items.Add(r(s))
        Next
        For Each it As Object In cols.Items
            ' The match is exact and case-sensitive. A saved list of "Miktar, Birim" yields "
            ' Birim" with a leading space, so the Birim column is hidden.
            If sonuc <> "" AndAlso Not SecilenList.Items.Contains(it) Then
                KaldirilanList.Items.Add(it)
                DataGridKalemler.Columns(it.ToString).Visible = False
            End If
        Next

        ' This column is hidden whatever the saved list says.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        strdeger_al("SELECT ST_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ST_Kdv_D_H", "Dahil", kdvstr)

        If txtirsaliyeno.Text = "" Then


            ' The number is built from four parts returned here. Numara_Kaydet records them at
            ' once, before anything on the form is saved.
            Numara_Getir("IRSALIYE", FrmGiris.txtsubekodu.Text, strSeri, strGrupKodu, sonMusteriKodu, sonmusterikodu2)
            txtirsaliyeno.Text = strSeri & strGrupKodu & sonMusteriKodu & sonmusterikodu2
            Numara_Kaydet(strSeri, strGrupKodu, sonMusteriKodu, sonmusterikodu2, "IRSALIYE", FrmGiris.txtsubekodu.Text)
        End If


        DtDTarih.Value = Now
        DtFSTarih.Value = Now
        ' Holds only the time part of the document date, for example 14:05:09.
        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")

        Dim dt As New DataTable

        dt = BirimGetir()
        Birim.DataSource = dt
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
        ' After binding, no salesperson is left selected.
        CboxPlasiyer.SelectedIndex = -1

        DtTasimaTarihi.Format = DateTimePickerFormat.Custom
        DtTasimaTarihi.CustomFormat = "MM/dd/yyyy HH:mm:ss"
        Yetki_Sorgula("1300", eirsaliyemodulaktif)
        If eirsaliyemodulaktif = True Then
            ComboBox6.Visible = True
            Label62.Visible = True
            TxtIrsaliyeDuzenleyen.Visible = True
            Label76.Visible = True
            strdeger_al("Select Adi_Soyadi from TBLKLLNC where Kullanici_Kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Adi_Soyadi", "", TxtIrsaliyeDuzenleyen.Text)
            PanelMatbu.Visible = True

        Else
            ComboBox6.Visible = False
            Label62.Visible = False
            TxtIrsaliyeDuzenleyen.Visible = False
            Label76.Visible = False
            ' Cleared so the hidden field carries no name.
            TxtIrsaliyeDuzenleyen.Text = ""
            PanelMatbu.Visible = False
        End If

    End Sub


    ''' <summary>
    ''' Shows each currency's Sembol, while SelectedValue gives its Tur_1.
    ''' </summary>
    Sub Dovizleri_Getir()
        CboxParaBirimi.DataSource = Dovizler()
        CboxParaBirimi.DisplayMember = "Sembol"
        CboxParaBirimi.ValueMember = "Tur_1"

    End Sub


End Class

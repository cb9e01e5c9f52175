' Sets up the purchase price-difference invoice form when it loads. A per-user saved field list
' decides which item-grid columns stay visible. The company's VAT setting, the unit list and the
' currency list are read for the company code in FrmGiris.txtsubekodu. AlanDegeriAl reads a single
' value with a fallback, and DataGridView5 is reused as a staging grid for the unit and currency
' lookups.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub FrmAlinanFiyatFarkiFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim fatgelenstr As String

        Dim alanKomut As New SqlCommand("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        alanKomut.Parameters.AddWithValue("@Kullanici_kodu", FrmGiris.KullaniciKodu)
        alanKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' An empty string comes back when the user has no row or the field is NULL, and the hiding
        ' step below relies on that.
        fatgelenstr = AlanDegeriAl(alanKomut, "FaturaAlanlari", "")

        cols.Items.Clear()

        For I As Integer = 0 To DataGridkalemler.Columns.Count - 1

            cols.Items.Add(DataGridkalemler.Columns(I).Name)

        Next

        Dim alanlar As Object = Split(fatgelenstr, ",")

        For I As Integer = 0 To UBound(alanlar)

            SecilenList.Items.Add(alanlar(I))

        Next

        For Each temp As Object In cols.Items

            ' A column stays visible only if its Name exactly equals an entry in the saved list.
            ' With no saved list, no column is hidden.
            If fatgelenstr <> "" AndAlso Not SecilenList.Items.Contains(temp) Then

                KaldirilanList.Items.Add(temp)

                ' The column is found by the same Name that filled cols, so the lookup matches the
                ' grid's own columns.
                DataGridkalemler.Columns(temp.ToString()).Visible = False

            End If

        Next

        ' Birim_Fiyat is hidden after the saved-list filter runs, so it stays hidden even if the
        ' user's list names it.
        DataGridkalemler.Columns("Birim_Fiyat").Visible = False

        Dim kdvKomut As New SqlCommand("SELECT AL_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
        kdvKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' If the company has no row or a NULL value, kdvstr falls back to "Dahil".
        kdvstr = AlanDegeriAl(kdvKomut, "AL_Kdv_D_H", "Dahil")

        DtFaturaTarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now
        ' TextBox2 keeps only the time part of the invoice date that was just set to now.
        TextBox2.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")

        Dim binding As New BindingSource
        Dim dataset As New DataSet
        Dim depokayitlar As String = "SELECT Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim depokomut As New SqlCommand(depokayitlar, baglanti)
        depokomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim depoadapter As New SqlDataAdapter(depokomut)
        depoadapter.Fill(dataset, "TBLSTOKBarkod")
        binding.DataSource = dataset.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = binding
        DataGridView5.Refresh()
        Birim.Items.Clear()

        ' The unit list must be copied out here, because Dovizleri_Getir later rebinds
        ' DataGridView5 to currency data and these unit rows are then gone.
        For i As Integer = 0 To DataGridView5.RowCount - 1

            Birim.Items.Add(DataGridView5.Item("Birim", i).Value)

        Next

        'STOK ADI KOLONU UZUN YAPILDI
        DataGridkalemler.Columns("Stok_Adi").Width = 300
        DataGridkalemler.Columns("Tur").Width = 85
        DataGridkalemler.Columns("Barkod_Kodu").Width = 85
        DataGridkalemler.Columns("Stok_Kodu").Width = 85
        DataGridkalemler.Columns("Miktar").Width = 85
        DataGridkalemler.Columns("Birim").Width = 85
        Dovizleri_Getir()
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' Setting -1 after binding leaves no salesperson selected, rather than the first one that
        ' binding picks.
        CboxPlasiyer.SelectedIndex = -1


    End Sub

    ''' <summary>
    ''' Fills a table from the command and returns only the first row's column as text. Any other
    ''' rows are ignored. With no rows or a NULL value it returns varsayilan.
    ''' </summary>
    Private Function AlanDegeriAl(komut As SqlCommand, alan As String, varsayilan As String) As String
        Dim tablo As New DataTable
        Using adapter As New SqlDataAdapter(komut)
            adapter.Fill(tablo)
        End Using
        If tablo.Rows.Count > 0 AndAlso Not IsDBNull(tablo.Rows(0)(alan)) Then Return tablo.Rows(0)(alan).ToString()
        Return varsayilan
    End Function

    Sub Dovizleri_Getir()

        Dim binding As New BindingSource
        Dim dataset As New DataSet

        Dim kayitlar As String = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komut As New SqlCommand(kayitlar, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adapter As New SqlDataAdapter(komut)
        adapter.Fill(dataset, "TBLilCARI")
        binding.DataSource = dataset.Tables("TBLilCARI")
        Dim i As Integer
        DataGridView5.DataSource = binding
        DataGridView5.Refresh()
        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()

        ' The symbols are read through DataGridView5, so this works only while the grid is bound
        ' to the currency binding set just above.
        For i = 0 To binding.Count - 1

            ComboBox1.Items.Add(DataGridView5.Item("Sembol", i).Value)

        Next

        ' Index 0 is selected only when the company has at least one currency row, because
        ' selecting index 0 in an empty ComboBox throws.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

    End Sub

End Class

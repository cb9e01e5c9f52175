' Prepares the proforma invoice form when it loads, reading per-company and per-user settings
' through parameterised queries. The user's saved field list decides which item-grid columns stay
' visible, and the hidden ones are listed in KaldirilanList. AlanOku returns one value from the
' first row of a query, or a fallback when nothing is found. Unit and currency lists both pass
' through the DataGridView5 grid, so units are copied out before Dovizleri_Getir rebinds that
' grid. Option Compare Text makes this file's VB string comparisons case-insensitive.
Option Compare Text
Imports System.Data.SqlClient

Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

    Private Sub FrmVerilenProformaFatura_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim stral As String
        ' The empty fallback covers users with no row or a NULL setting; the hide loop is then
        ' skipped, so every column stays visible.
        Dim AlanCMD As New SqlCommand("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        AlanCMD.Parameters.AddWithValue("@Kullanici_kodu", FrmGiris.KullaniciKodu)
        AlanCMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        stral = AlanOku(AlanCMD, "FaturaAlanlari", "")
        Dim SplitAlan
        cols.Items.Clear()
        ' cols holds every grid column name, which is the full set that the hide loop checks.
        For i = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(DataGridKalemler.Columns(i).Name)
        Next

        ' Entries are not trimmed. With "Stok_Kodu, Miktar", the second entry is " Miktar", which
        ' matches no column and leaves Miktar hidden. An empty setting splits into one empty
        ' entry, and then no column is hidden.
        SplitAlan = Split(stral, ",")
        ' Entries that name no grid column are still added to SecilenList, but they match nothing.
        For i = 0 To UBound(SplitAlan)
            SecilenList.Items.Add(SplitAlan(i))
        Next

        ' Contains compares the item objects, so Option Compare Text does not make this check
        ' case-insensitive.
        For Each as00 In cols.Items
            If stral <> "" AndAlso Not SecilenList.Items.Contains(as00) Then
                KaldirilanList.Items.Add(as00)
                DataGridKalemler.Columns(as00.ToString).Visible = False
            End If
        Next
        ' This runs after the loop, so Birim_Fiyat is hidden even when the saved setting lists it.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        Dim KdvCMD As New SqlCommand("SELECT ST_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
        KdvCMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' If the company has no TBLKDVPRM row or the value is NULL, kdvstr becomes "Dahil".
        kdvstr = AlanOku(KdvCMD, "ST_Kdv_D_H", "Dahil")

        DtFaturaTarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now
        TextBox2.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")

        ' DataGridView5 only carries rows here, and its cells are copied into Birim.
        Dim MyDataSet22 As New DataSet
        Dim bindingSource3 As New BindingSource
        Dim SQL As String = "SELECT Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim CMD As New SqlCommand(SQL, baglanti)
        CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim dataadapter11 As New SqlDataAdapter(CMD)
        dataadapter11.Fill(MyDataSet22, "TBLSTOKBarkod")
        bindingSource3.DataSource = MyDataSet22.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = bindingSource3
        DataGridView5.Refresh()
        Birim.Items.Clear()
        For i = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5("Birim", i).Value)
        Next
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
        ' Binding usually selects the first salesperson, so -1 leaves none chosen.
        CboxPlasiyer.SelectedIndex = -1
    End Sub
    Sub Dovizleri_Getir()
        Dim MyDataSet22 As New DataSet
        Dim bindingSource3 As New BindingSource
        Dim SQL As String = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim CMD As New SqlCommand(SQL, baglanti)
        CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim dataadapter11 As New SqlDataAdapter(CMD)
        dataadapter11.Fill(MyDataSet22, "TBLilCARI")
        bindingSource3.DataSource = MyDataSet22.Tables("TBLilCARI")
        DataGridView5.DataSource = bindingSource3
        DataGridView5.Refresh()
        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()
        For i = 0 To bindingSource3.Count - 1
            ComboBox1.Items.Add(DataGridView5("Sembol", i).Value)
        Next
        ' Index 0 is selected only when the company has a TBLDOVKUR row. With none, index 0 is
        ' out of range and would throw.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        txtfaturano.Focus()
    End Sub
    ''' <summary>
    ''' Fills a table from CMD and reads the alan column of the first row only, ignoring any further
    ''' rows. The caller's default is returned when the query yields no rows or a DBNull value.
    ''' </summary>
    Private Function AlanOku(ByVal CMD As SqlCommand, ByVal alan As String, ByVal varsayilan As String) As String
        Dim tablo As New DataTable
        Using adaptor As New SqlDataAdapter(CMD)
            adaptor.Fill(tablo)
        End Using
        If tablo.Rows.Count = 0 OrElse IsDBNull(tablo.Rows(0)(alan)) Then Return varsayilan
        Return tablo.Rows(0)(alan).ToString()
    End Function

End Class

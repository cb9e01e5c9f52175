' Sets up the item-entry form when it loads. It reads the current user's saved comma-separated
' column list for the company and hides every grid column not in it. It then reads the VAT
' setting, stamps today's date and time, and fills the unit, currency and salesperson choices from
' company-filtered queries. TekDegerGetir is the shared single-value reader, and it disposes each
' command it is given.
Option Compare Text

Imports System.Data.SqlClient

Partial Public Class FormAlinanProformaFatura
    Inherits System.Windows.Forms.Form

    Private Sub FormAlinanProformaFatura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strKolonSecilen As String
        Dim cmdKolon As New SqlCommand("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        cmdKolon.Parameters.AddWithValue("@Kullanici_kodu", FrmGiris.KullaniciKodu)
        cmdKolon.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Gives "" when the user row is missing or the field is NULL, and that leaves every column
        ' visible.
        strKolonSecilen = TekDegerGetir(cmdKolon, "FaturaAlanlari", "")

        Dim i As Integer
        Dim result As Object
        cols.Items.Clear()
        ' cols holds every grid column name so the hidden set can be worked out against the saved
        ' list.
        For i = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(DataGridKalemler.Columns(i).Name)
        Next

        ' Strings.Split on an empty string returns one empty element; with no saved column list
        ' no grid column is hidden below.
        result = Split(strKolonSecilen, ",")
        ' Names are added exactly as stored, so "Stok_Kodu, Miktar" yields " Miktar" with a
        ' leading space, which never equals the column name Miktar, so Miktar would be hidden.
        For i = 0 To UBound(result)
            SecilenList.Items.Add(result(i))
        Next

        For Each item As Object In cols.Items
            If strKolonSecilen <> "" AndAlso Not SecilenList.Items.Contains(item) Then
                KaldirilanList.Items.Add(item)
                ' The lookup by name works because each item came from a column's Name.
                DataGridKalemler.Columns(item.ToString).Visible = False
            End If
        Next

        ' Birim_Fiyat is hidden whatever the saved list says.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False

        Dim cmdKdv As New SqlCommand("SELECT AL_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
        cmdKdv.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Falls back to "Dahil" when the company has no VAT parameter row.
        kdvstr = TekDegerGetir(cmdKdv, "AL_Kdv_D_H", "Dahil")

        DtFaturaTarihi.Value = Now
        DtIrsaliyetarihi.Value = Now
        TextBox2.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")

        ' Grid Birim Doldur
        Dim bsource As New BindingSource()
        Dim dset As New DataSet()
        Dim selectquery As String
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim a As Integer

        selectquery = "SELECT Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        cmd = New SqlCommand(selectquery, baglanti)
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        da = New SqlDataAdapter(cmd)
        ' Units go through the helper grid DataGridView5 first, and are then copied one by one
        ' into the Birim column's drop-down items.
        da.Fill(dset, "TBLSTOKBarkod")
        bsource.DataSource = dset.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = bsource
        DataGridView5.Refresh()

        Birim.Items.Clear()
        For a = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5.Item("Birim", a).Value)
        Next

        DataGridKalemler.Columns("Stok_Adi").Width = 300
        DataGridKalemler.Columns("Tur").Width = 85
        DataGridKalemler.Columns("Barkod_Kodu").Width = 85
        DataGridKalemler.Columns("Stok_Kodu").Width = 85
        DataGridKalemler.Columns("Miktar").Width = 85
        DataGridKalemler.Columns("Birim").Width = 85

        ' Dovizleri_Getir is called after the grid setup and before the salesperson combo is
        ' bound.
        Dovizleri_Getir()
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' Clearing the index after binding means no salesperson starts out preselected.
        CboxPlasiyer.SelectedIndex = -1

    End Sub

    Public Sub Dovizleri_Getir()
        Dim bsource As New BindingSource()
        Dim dset As New DataSet()
        Dim selectquery As String
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim i As Integer
        selectquery = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        cmd = New SqlCommand(selectquery, baglanti)
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        da = New SqlDataAdapter(cmd)
        da.Fill(dset, "TBLilCARI")
        bsource.DataSource = dset.Tables("TBLilCARI")
        DataGridView2.DataSource = bsource
        DataGridView2.Refresh()

        ComboBox1.Items.Clear()

        ComboBox1.Items.Clear()
        ' The loop bound is the number of rows in the bound table, while the values are read back
        ' from DataGridView2 by row index.
        For i = 0 To bsource.Count - 1
            ComboBox1.Items.Add(DataGridView2.Item("Sembol", i).Value)
        Next i
        ' Nothing is selected if the company has no currency rows, because index 0 does not exist
        ' in an empty list.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Returns the named field of the first row as text, or varsayilan when there is no row or the
    ''' value is NULL; the Using block disposes the caller's command, so it cannot be run again.
    ''' </summary>
    Private Function TekDegerGetir(cmd As SqlCommand, alan As String, varsayilan As String) As String
        Dim dt As New DataTable()
        Using cmd
            Using da As New SqlDataAdapter(cmd)
                da.Fill(dt)
            End Using
        End Using
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(alan)) Then
            Return dt.Rows(0)(alan).ToString()
        End If
        Return varsayilan
    End Function


End Class

' Handles choosing the current account (cari) and editing the line items of a received proforma
' invoice held in the DataGridKalemler grid. Several buttons open the shared FrmCariListe form
' after writing a caller label into its TextBox6, and focus handlers highlight the active input
' together with its caption. The grid's CellEnter, CellEndEdit and CellLeave events fill in
' defaults on the current row, convert a VAT-inclusive price, then call BirimHesapla and
' Satirtoplamlarial, and check the chosen unit against TBLSTOK. Hareketleri_Goster fills
' DataGridView12 with the stock movements of the selected line when the Hareketler tab is active.
' Every query runs on the shared baglanti connection and is scoped to the branch code in
' FrmGiris.txtsubekodu; single values are read through Sorgu_Deger_Al.
Imports System.Data.SqlClient

Partial Public Class FormAlinanProformaFatura
    Inherits Form

    ''' <summary>
    ''' Writes the caller label into FrmCariListe.TextBox6 and calls its Temizle. It then shows the
    ''' list as a child of this form's MDI parent and focuses its TextBox1. Button2 below does
    ''' exactly the same.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Proforma Fatura"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Proforma Fatura"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Each focus pair below works the same way: GotFocus paints the box light yellow and its
    ''' caption blue, and LostFocus restores white and black. If a control is renamed or its caption
    ''' changes, both handlers of the pair must be updated together.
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

    Private Sub TextBox30_GotFocus(sender As Object, e As EventArgs) Handles TextBox30.GotFocus
        TextBox30.BackColor = Color.LightYellow
        Label28.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox30_LostFocus(sender As Object, e As EventArgs) Handles TextBox30.LostFocus
        TextBox30.BackColor = Color.White
        Label28.ForeColor = Color.Black
    End Sub

    Private Sub TextBox29_GotFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.GotFocus
        txtirsaliyeno.BackColor = Color.LightYellow
        Label27.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox29_LostFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.LostFocus
        txtirsaliyeno.BackColor = Color.White
        Label27.ForeColor = Color.Black
    End Sub

    Private Sub DateTimePicker2_GotFocus(sender As Object, e As EventArgs) Handles DtIrsaliyetarihi.GotFocus
        DtIrsaliyetarihi.BackColor = Color.LightYellow
        Label29.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker2_LostFocus(sender As Object, e As EventArgs) Handles DtIrsaliyetarihi.LostFocus
        DtIrsaliyetarihi.BackColor = Color.White
        Label29.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' TextBox31's caption is GroupBox10 rather than a label. ForeColor is an ambient property in
    ''' WinForms, so child controls of the group box that do not set their own ForeColor change
    ''' colour with it.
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
    ''' Loads data only when the selected tab's caption is exactly "Hareketler" and RowCount - 1
    ''' &gt; 0, which means the grid has at least two rows. If the grid shows its new-row line, one
    ''' real item plus that line gives 2 - 1 = 1, so the load runs. Both conditions are joined with
    ''' And, so both are always evaluated.
    ''' </summary>
    Public Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then
            ' RadioButton1 lists every movement of the selected stock in this branch. RadioButton2
            ' narrows the list to movements with the account in txtcarikod. Both lists keep only
            ' rows with F='0' and show the newest first. If neither button is checked,
            ' DataGridView12 keeps whatever it showed before.
            If RadioButton1.Checked = True Then
                Dim bindinSource As New BindingSource
                Dim hareketSet As New DataSet
                Dim Sorgu As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] " _
                    & "FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And " _
                    & "Stok_Adi=@Stok_Adi And Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim command As New SqlCommand(Sorgu, baglanti)
                ' The stock code and name come from the row of the current cell, so CurrentCell
                ' must be set. The list follows whichever line the cursor is on.
                command.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                command.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim dataAdapter As New SqlDataAdapter(command)
                ' SqlDataAdapter.Fill opens baglanti itself if it is closed and closes it again
                ' afterwards. The DataSet and BindingSource are created fresh on every call, so no
                ' older result is kept.
                dataAdapter.Fill(hareketSet, "TBLSTOKhar")
                bindinSource.DataSource = hareketSet.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bindinSource
                DataGridView12.Refresh()
                ' Grid columns are generated from the SELECT list when the grid is bound, so these
                ' names must match the selected column names. A column left out of the query makes
                ' its Columns(...) lookup return Nothing.
                DataGridView12.Columns("Tarih").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170
                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView12.Columns("Giris_Miktari").HeaderText = "Giriş Miktarı"
                DataGridView12.Columns("Cikis_Miktari").HeaderText = "Cıkış Miktarı"
            End If
            If RadioButton2.Checked = True Then
                Dim bindinSource As New BindingSource
                Dim hareketSet As New DataSet
                Dim Sorgu As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK " _
                    & "WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi " _
                    & "And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim command As New SqlCommand(Sorgu, baglanti)
                command.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                command.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                command.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim dataAdapter As New SqlDataAdapter(command)
                dataAdapter.Fill(hareketSet, "TBLSTOKhar")
                bindinSource.DataSource = hareketSet.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bindinSource
                DataGridView12.Refresh()
                DataGridView12.Columns("Tarih").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170
                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
                DataGridView12.Columns("Giris_Miktari").HeaderText = "Giriş Miktarı"
                DataGridView12.Columns("Cikis_Miktari").HeaderText = "Cıkış Miktarı"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires on each click of the tab strip, so the movement list is re-queried every time a tab
    ''' header is clicked. Hareketleri_Goster itself does nothing unless the Hareketler tab is the
    ''' one selected.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' The form closes only when the user answers Yes. No answer saves anything first, and the
    ''' message warns that unsaved changes are lost.
    ''' </summary>
    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles Button10.Click
        Dim sonuc3 As Integer = MsgBox("Uyarı : " & vbCr & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alınan Proforma Faturası", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If sonuc3 = vbYes Then Me.Close()
    End Sub


    ''' <summary>
    ''' Runs a parameterized query, fills a DataTable and returns the column alan from the first
    ''' row. It returns varsayilan when there are no rows or that value is DBNull. For example, an
    ''' unknown account code yields zero rows, so a caller passing "" gets "". Callers create new
    ''' SqlParameter objects on every call and do not reuse them.
    ''' </summary>
    Private Function Sorgu_Deger_Al(sorgu As String, alan As String, varsayilan As Object, ParamArray parametreler() As SqlParameter) As Object
        Using command As New SqlCommand(sorgu, baglanti)
            command.Parameters.AddRange(parametreler)
            Dim tablo As New DataTable
            Using dataAdapter As New SqlDataAdapter(command)
                dataAdapter.Fill(tablo)
            End Using
            If tablo.Rows.Count > 0 AndAlso Not IsDBNull(tablo.Rows(0)(alan)) Then Return tablo.Rows(0)(alan)
            Return varsayilan
        End Using
    End Function

    ''' <summary>
    ''' Uses two separate lookups to read the account's Fiyat_Turu into fiyatturu and its Kilit
    ''' value. Kilit "Etkin" blocks the account and clears both account boxes. An empty result means
    ''' a missing row, NULL or an empty value; it only warns and leaves the selection in place. Any
    ''' other Kilit value passes silently.
    ''' </summary>
    Public Sub Cari_Kontrol_Yap()

        Dim carikilit As String

        ' With the default of "", an account that cannot be found leaves fiyatturu as an empty
        ' string rather than Nothing.
        fiyatturu = Convert.ToString(Sorgu_Deger_Al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", "Fiyat_Turu", "",
                                                    New SqlParameter("@Cari_Kod", txtcarikod.Text),
                                                    New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))

        carikilit = Convert.ToString(Sorgu_Deger_Al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", "Kilit", "",
                                                    New SqlParameter("@Cari_Kod", txtcarikod.Text),
                                                    New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))

        If carikilit = "Etkin" Then
            MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            txtcarikod.Text = ""
            txtcariadi.Text = ""
        ElseIf carikilit = "" Then
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub


    ''' <summary>
    ''' Unlike Button1 and Button2, this button sets a different caller label and shows the list
    ''' without calling Temizle or assigning an MDI parent.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Alınan Proforma Fatura Sevkiyat"
        FrmCariListe.Show()
    End Sub

    ''' <summary>
    ''' In VB's late-bound comparison a Nothing cell equals "", so a newly created empty row is also
    ''' given the type "Malzeme".
    ''' </summary>
    Private Sub DataGridView11_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
    End Sub

    ''' <summary>
    ''' Runs after any cell of the items grid is edited, and every step acts on the row of the
    ''' current cell. An "Indirim" (discount) row unlocks its Indirim cell and zeroes all quantity,
    ''' price, VAT, point and currency fields. Any other type locks the Indirim cell. The method
    ''' then converts the price, fills defaults, recomputes through BirimHesapla and
    ''' Satirtoplamlarial, and finally validates the unit.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit
        Dim RecordCount As Integer

        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Doviz_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Dovizli_Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
            ' Editing any discount row turns off sorting on every column. Nothing in these
            ' handlers turns sorting back on.
            For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If


        ' This default is applied before the price conversion below, so a row with no Kdv_D_H yet
        ' is converted according to the default.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        ' This branch reads Kdv before the defaults below fill empty cells, so on a fresh row it
        ' runs against whatever the cell holds at that moment.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            ' Strips VAT from the entered price Birim_Fiyat2. Example: Birim_Fiyat2 = 118 and Kdv
            ' = 18 give 118 / ((100 + 18) / 100) = 118 / 1.18 = 100. When the row is not "Dahil",
            ' the entered price is copied unchanged.
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value
        End If

        ' Under late binding, = Nothing is also true for an empty string or a numeric zero, so
        ' these defaults also rewrite such cells. FormatNumber returns text, so the price cell
        ' ends up holding a string rounded to 4 decimals and Kdv_Tutari one rounded to 2.
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If
        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If
        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)

        ' These two calls come after the defaults and formatting above, so they always see filled
        ' cells on the current row.
        BirimHesapla()
        Satirtoplamlarial()

        ' Checks the unit only once the unit, stock name and stock code are all non-empty. It
        ' counts TBLSTOK rows where Fiyat_Birimi equals the entered unit for that stock in this
        ' branch.
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
                ' COUNT always returns one row, so the default of 0 is used only if that value
                ' comes back as DBNull.
                RecordCount = Convert.ToInt32(Sorgu_Deger_Al("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi=@Stok_Adi" _
                            & " AND Stok_Kodu=@Stok_Kodu" _
                            & " AND  Fiyat_Birimi=@Fiyat_Birimi" _
                            & " AND Sirket_Kodu=@Sirket_Kodu", "Sayi", 0,
                            New SqlParameter("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value)),
                            New SqlParameter("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)),
                            New SqlParameter("@Fiyat_Birimi", Convert.ToString(DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value)),
                            New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
                ' A count of zero only shows a warning. The entered unit stays in the cell and the
                ' totals computed above are kept.
                If RecordCount < 1 Then
                    Dim RowIndex As Integer = DataGridKalemler.CurrentCell.RowIndex
                    Dim sonuc3 As Integer = MsgBox("Uyarı : " & vbCr & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tur is defaulted first, so a blank row already has Tur "Malzeme" when the checks below run.
    ''' That default is what lets the stock picker open on a fresh row.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"

        ' Entering the Vergi_Kodu cell of a row that has a stock code, stock name and type, but no
        ' tax code yet, opens FrmVergiListesi with this form's caller label.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                    FrmVergiListesi.TextBox1.Text = "Alınan Proforma Fatura"
                    FrmVergiListesi.Show()
                End If
            End If
        End If


        ' Entering the Stok_Kodu cell of a row with no stock code or name opens FrmStokListesi.
        ' Its search box TextBox2 is selected and focused. Discount rows are skipped because they
        ' carry no stock.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                    FrmStokListesi.TextBox6.Text = "Alınan Proforma Fatura"
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Re-applies the same defaults and formatting as CellEndEdit when the cursor leaves a cell,
    ''' then calls Satirtoplamlarial. It does not redo the VAT conversion or call BirimHesapla. A
    ''' price that was already formatted as text is parsed and formatted again.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Promosyon" Then
        End If

        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If

        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If
        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 2)
        ' Only this handler fills an empty Indirim cell with 0; CellEndEdit leaves that cell as it
        ' is.
        If DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        Satirtoplamlarial()
    End Sub

End Class

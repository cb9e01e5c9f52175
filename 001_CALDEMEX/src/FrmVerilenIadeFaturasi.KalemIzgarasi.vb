' Handles the line-item grid, the stock movement tab and the account checks of a purchase return
' invoice form. Buttons and grid cell events open the account, tax and stock picker forms after
' writing a marker text into a text box on the picker, so the picker can tell which screen opened
' it. Committing a grid cell edit fills empty amount cells with zero, derives the net unit price
' from Birim_Fiyat2 and the VAT mode, calls BirimHesapla and Satirtoplamlarial, then checks the
' chosen unit against TBLSTOK. Every query runs on the shared connection baglanti and filters by
' the branch code in FrmGiris.txtsubekodu. The grid handlers act on the current cell's row, not on
' the row passed in the event arguments.
Imports System.Data.SqlClient


Partial Public Class FrmVerilenIadeFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the account list as an MDI child of this form's parent, with TextBox6 set to the
    ''' marker "Alım Iade Faturası". Temizle runs before Show, and the search box TextBox1 is
    ''' cleared and focused afterwards.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alım Iade Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Clear()
        FrmCariListe.TextBox1.Focus()


    End Sub

    ''' <summary>
    ''' Same as Button1_Click, except that TextBox1 is not cleared here.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alım Iade Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()


    End Sub

    ''' <summary>
    ''' The focused box is tinted light yellow and its caption turned blue, and the LostFocus
    ''' handler restores white and black. The same pair of handlers repeats for TextBox28 with
    ''' Label26 and for TextBox31 with GroupBox10.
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

    Private Sub TextBox31_GotFocus(sender As Object, e As EventArgs) Handles TextBox31.GotFocus
        TextBox31.BackColor = Color.LightYellow
        GroupBox10.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox31_LostFocus(sender As Object, e As EventArgs) Handles TextBox31.LostFocus
        TextBox31.BackColor = Color.White
        GroupBox10.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Loads the TBLSTHARK movements of the item in the grid's current row into DataGridView12,
    ''' newest first. It runs only while the selected tab's text is "Hareketler" and the grid has at
    ''' least two rows (RowCount - 1 &gt; 0). RadioButton1 shows movements with every account, and
    ''' RadioButton2 shows only those with the account in txtcarikod. If neither is checked, nothing
    ''' is loaded and the previous contents stay.
    ''' </summary>
    Public Sub Hareketleri_Goster()

        If TabControl1.SelectedTab.Text = "Hareketler" And (DataGridKalemler.RowCount - 1) > 0 Then

            If RadioButton1.Checked = True Then

                Dim bindingsource As New BindingSource
                Dim dataset As New DataSet

                ' The number 0 is concatenated into the text, so the filter reads F='0'. Stock
                ' code, name and branch are bound as parameters.
                Dim str As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama]" _
                                    & " FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Sirket_Kodu=@Sirket_Kodu AND F='" & 0 & "'" _
                                    & " ORDER BY Tarih DESC"

                Dim komut As New SqlCommand(str, baglanti)
                komut.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                komut.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

                ' A fresh DataSet is made on each call, so each reload replaces the grid's data
                ' rather than appending to it.
                Dim da As New SqlClient.SqlDataAdapter(komut)
                da.Fill(dataset, "TBLSTOKhar")
                bindingsource.DataSource = dataset.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bindingsource
                DataGridView12.Refresh()


                ' These name lookups rely on the grid generating its columns from the SELECT list,
                ' so renaming a selected column breaks these lines. Fiyat is shown with two
                ' decimals in red.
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
            End If

            ' This branch differs from the one above only by the extra Cari_Kodu filter, which is
            ' bound to txtcarikod.
            If RadioButton2.Checked Then

                Dim bindingsource As New BindingSource
                Dim dataset As New DataSet

                Dim str As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama]" _
                                    & " FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='" & 0 & "'" _
                                    & " ORDER BY Tarih DESC"
                Dim komut As New SqlCommand(str, baglanti)
                komut.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                komut.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                komut.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

                Dim da As New SqlClient.SqlDataAdapter(komut)
                da.Fill(dataset, "TBLSTOKhar")
                bindingsource.DataSource = dataset.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bindingsource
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

            End If

        End If
    End Sub

    ''' <summary>
    ''' Every click on the tab strip reloads the movements, and Hareketleri_Goster itself does
    ''' nothing while another tab is selected.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub

    'FORMU KAPAT
    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles SfBtnKapat.Click
        ' MsgBox returns vbYes or vbNo, and the form closes without saving anything here, only on
        ' Yes.
        Dim MSG As Integer

        MSG = MsgBox("Uyarı : " & Chr(13) & "Yaptığınız Değişiklikler Kaybolacaktır. " &
                     "Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath &
                     Chr(13) & "Gecerli Modul : Fatura\Verilen Iade Faturası", MsgBoxStyle.Question + MsgBoxStyle.YesNo +
                     MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If MSG = vbYes Then Me.Close()

    End Sub

    ''' <summary>
    ''' Reads Fiyat_Turu and Kilit of the account in txtcarikod for the current branch and stores
    ''' Fiyat_Turu in the form field fiyatturu, which is set to empty when no account matches. A
    ''' Kilit of "Etkin" blocks the account: the code and name boxes are cleared and
    ''' Cari_Efatura_Kontrol is skipped. An empty Kilit only shows a warning and falls through to
    ''' Cari_Efatura_Kontrol, and any other value goes there directly.
    ''' </summary>
    Public Sub Cari_Kontrol_Yap()

        Dim deger As String
        Dim carikomut As New SqlCommand("SELECT Fiyat_Turu, Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", baglanti)
        carikomut.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
        carikomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim caritablo As DataTable = Tablo_Al(carikomut)
        ' Only the first matching row is read. Convert.ToString turns a NULL column into an empty
        ' string, so a NULL Kilit takes the same path as a missing account.
        If caritablo.Rows.Count > 0 Then
            fiyatturu = Convert.ToString(caritablo.Rows(0)("Fiyat_Turu"))
            deger = Convert.ToString(caritablo.Rows(0)("Kilit"))
        Else
            fiyatturu = ""
            deger = ""
        End If

        Select Case deger
            Case "Etkin"
                MsgBox("Uyarı : " & Chr(13) & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Exit Sub
            Case ""
                MsgBox("Uyarı : " & Chr(13) & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")
                ' Exit Select leaves only the Select block, so execution continues to
                ' Cari_Efatura_Kontrol.
                Exit Select
        End Select
        Cari_Efatura_Kontrol()
    End Sub

    ''' <summary>
    ''' Fills a new DataTable from the given command and disposes the adapter afterwards, while the
    ''' command stays with the caller. It returns an empty table when the query yields no rows.
    ''' </summary>
    Private Function Tablo_Al(komut As SqlCommand) As DataTable
        Dim tablo As New DataTable
        Using da As New SqlDataAdapter(komut)
            da.Fill(tablo)
        End Using
        Return tablo
    End Function

    ''' <summary>
    ''' Opens the account list with a different marker, "Alım Iade Faturası Sevkiyat". Unlike
    ''' Button1 and Button2, it neither sets MdiParent nor calls Temizle first.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Alım Iade Faturası Sevkiyat"
        FrmCariListe.Show()
    End Sub


    ''' <summary>
    ''' Gives a row with an empty type the default "Malzeme". Under late-bound comparison an unset
    ''' (Nothing) cell also equals "", so brand-new rows get the default too.
    ''' </summary>
    Private Sub DataGridView11_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the Vergi_Kodu cell of a row that has a stock code, name and type opens the
    ''' tax list, marked "Verilen Iade Faturası".
    ''' </summary>
    Private Sub DataGridView11_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                FrmVergiListesi.TextBox1.Text = "Verilen Iade Faturası"
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Runs after any cell of the line grid is committed and recalculates the current row. Discount
    ''' rows ("Indirim") have their amounts zeroed and their Indirim cell unlocked, while other rows
    ''' have it locked. Then empty cells get defaults, the net price is derived, BirimHesapla and
    ''' Satirtoplamlarial run, and last the unit is checked against the stock card.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit

        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Indirim" Then

            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = False
            ' Every quantity, price, tax and point cell is reset. Kdv_D_H is set to "" here and is
            ' then refilled from kdvstr by the check below, since "" compares equal to Nothing.
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)

            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Doviz_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Dovizli_Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = ""
            DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)

            ' Sorting is switched off for all columns once a discount row is edited, so header
            ' clicks no longer reorder the lines. Nothing in this handler switches it back on.
            For c = 0 To DataGridKalemler.Columns.Count - 1
                DataGridKalemler.Columns(c).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
        Else
            DataGridKalemler.Rows(DataGridKalemler.CurrentCell.RowIndex).Cells("Indirim").ReadOnly = True
        End If

        ' With VAT included, the net unit price is the gross price divided by (100 + rate) / 100.
        ' For example, Birim_Fiyat2 118 at Kdv 18 gives 118 / 1.18 = 100.0000, and an empty Kdv
        ' counts as 0, so the price stays unchanged. An empty Kdv_D_H first takes kdvstr.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
        End If
        ' Any value other than "Dahil" treats Birim_Fiyat2 as a net price and only rounds it to
        ' four places.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100), 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(CDbl(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value), 4)
        End If

        ' With late binding, = Nothing is also true for "" and for a numeric 0, so these checks
        ' replace both empty and zero values. Rewriting a zero with 0 leaves it unchanged.
        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        ' FormatNumber returns a string, so after this Birim_Fiyat holds text such as "100.0000",
        ' with grouping and decimal mark following the current culture, rather than a number.
        ' Kdv_Tutari below is stored the same way with two places.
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

        If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

        If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0, 2)
        End If

        ' These two run only after the row's empty numeric cells have been given defaults above.
        BirimHesapla()
        Satirtoplamlarial()

        ' The unit check runs only when the row has a unit, a stock code and a stock name;
        ' otherwise the handler ends here.
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

                Dim sonkayit As Integer
                ' Counts stock cards in this branch with the row's code and name whose
                ' Fiyat_Birimi equals the chosen unit. For example, a row with Birim "KG" on an
                ' item carded only with another unit counts 0.
                Dim sayikomut As New SqlCommand("SELECT COUNT (Stok_adi) As Sayi FROM TBLSTOK WHERE Stok_Adi=@Stok_Adi AND Stok_Kodu=@Stok_Kodu AND  Fiyat_Birimi=@Fiyat_Birimi AND Sirket_Kodu=@Sirket_Kodu", baglanti)
                sayikomut.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                sayikomut.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                sayikomut.Parameters.AddWithValue("@Fiyat_Birimi", Convert.ToString(DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value))
                sayikomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim sayitablo As DataTable = Tablo_Al(sayikomut)
                If sayitablo.Rows.Count > 0 AndAlso Not IsDBNull(sayitablo.Rows(0)("Sayi")) Then
                    sonkayit = Convert.ToInt32(sayitablo.Rows(0)("Sayi"))
                Else
                    sonkayit = 0
                End If

                ' A count of 0 only shows a warning. The unit is not cleared, so the row keeps the
                ' rejected value.
                If sonkayit < 1 Then
                    Dim konum As Integer = DataGridKalemler.CurrentCell.RowIndex
                    Dim MSG As Integer
                    MSG = MsgBox("Uyarı : " & Chr(13) & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")

                Else
                    Exit Sub
                End If

            Else
                Exit Sub
            End If
        Else
            Exit Sub
        End If

    End Sub


    ''' <summary>
    ''' Runs whenever a cell of the line grid is entered. Besides giving an empty type the default
    ''' "Malzeme", it opens the tax list on entering an empty Vergi_Kodu of a complete row. It opens
    ''' the stock list on entering Stok_Kodu in a row that has no stock yet.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                ' Unlike the double-click handler, this opens the tax list automatically only
                ' while Vergi_Kodu is still empty.
                If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                    FrmVergiListesi.TextBox1.Text = "Verilen Iade Faturası"
                    FrmVergiListesi.Show()
                End If

            End If
        End If

        ' Because the type was defaulted just above, a fresh row passes the Tur <> "" test, so
        ' entering its Stok_Kodu cell opens the stock list. Discount rows are excluded from this.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then

                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                    FrmStokListesi.TextBox6.Text = "Alım Iade Faturası"
                    FrmStokListesi.Show()
                    ' The stock list's search box TextBox2 is selected and focused, so typing
                    ' replaces the previous search text.
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()

                End If

            End If
        End If

    End Sub


End Class

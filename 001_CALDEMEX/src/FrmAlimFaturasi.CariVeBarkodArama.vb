' Handles the purchase-invoice screen's account lookup, stock-movement history, account lock
' check, pending-order reduction and barcode entry. A barcode goes through barkodkoduara: the
' prefix table decides how the code splits into a product reference and a quantity, and TBLSTOK is
' queried into DataGridView4. A single match either raises the quantity of a matching line in
' DataGridKalemler or inserts a new priced line, and then Satirtoplamlarial recomputes the totals.
' Every query runs on the shared baglanti connection and is limited to the branch code in
' FrmGiris.txtsubekodu. Cari_Kontrol_Yap stores the account's price type in fiyatturu, which
' barkodkoduara reads when it prices a new line.
Imports System.Data.SqlClient

Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens FrmCariListe inside the same MDI parent and writes "Alım Faturası" into its TextBox6
    ''' before Temizle and Show, then clears and focuses its TextBox1.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alım Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()

        FrmCariListe.TextBox1.Clear()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Same as Button1_Click except that TextBox1 of the list is focused but not cleared, so
    ''' earlier search text stays.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alım Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()


        FrmCariListe.TextBox1.Focus()
    End Sub


    ''' <summary>
    ''' TextBox27 with Label25, and TextBox28 with Label26 below, are highlighted in pairs: yellow
    ''' box and blue label while focused, restored to white and black on leaving.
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


    ''' <summary>
    ''' Here the highlight colours the whole GroupBox10 rather than a single label.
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
    ''' Loads only while the selected tab's text is exactly "Hareketler" and the item grid has at
    ''' least two rows; a RowCount of 1 gives 0 and nothing is loaded. The stock code and name come
    ''' from the row of DataGridKalemler's current cell, so a current cell is required. If neither
    ''' radio button is checked, nothing loads.
    ''' </summary>
    Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then

            ' Stock mode shows movements of the item for every account in the branch, newest
            ' first, limited to rows whose F value is '0'.
            If RadioButton1.Checked = True Then
                Dim bs_grid As New BindingSource
                Dim ds_grid As New DataSet
                Dim deger_stok As String = "SELECT * FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim bag_aktar_cari_maliyet As New SqlCommand(deger_stok, baglanti)
                bag_aktar_cari_maliyet.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                bag_aktar_cari_maliyet.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                bag_aktar_cari_maliyet.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim da As New SqlDataAdapter(bag_aktar_cari_maliyet)
                da.Fill(ds_grid, "TBLSTOKhar")
                bs_grid.DataSource = ds_grid.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bs_grid
                DataGridView12.Refresh()
                ' Each column named here must exist in the TBLSTHARK result, because the settings
                ' are applied by name straight after binding.
                DataGridView12.Columns("Primary_Key").Visible = False
                DataGridView12.Columns("Sirket_Kodu").Visible = False
                DataGridView12.Columns("Bakiye").Visible = False
                DataGridView12.Columns("Tarih").Width = 65
                DataGridView12.Columns("Stok_Kodu").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170
                DataGridView12.Columns("Stok_Adi").Visible = False
                DataGridView12.Columns("Stok_Adi").HeaderText = "Stok Adı"
                DataGridView12.Columns("Stok_Kodu").HeaderText = "Stok Kodu"
                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            End If

            ' Account mode runs the same query with Cari_Kodu from txtcarikod added, so only this
            ' supplier's movements of the item are shown.
            If RadioButton2.Checked = True Then
                Dim bs_grid As New BindingSource
                Dim ds_grid As New DataSet
                Dim deger_stok As String = "SELECT * FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim bag_aktar_cari_maliyet As New SqlCommand(deger_stok, baglanti)
                bag_aktar_cari_maliyet.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                bag_aktar_cari_maliyet.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                bag_aktar_cari_maliyet.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                bag_aktar_cari_maliyet.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim da As New SqlDataAdapter(bag_aktar_cari_maliyet)
                da.Fill(ds_grid, "TBLSTOKhar")
                bs_grid.DataSource = ds_grid.Tables("TBLSTOKhar")
                DataGridView12.DataSource = bs_grid
                DataGridView12.Refresh()
                DataGridView12.Columns("Primary_Key").Visible = False
                DataGridView12.Columns("Sirket_Kodu").Visible = False
                DataGridView12.Columns("Bakiye").Visible = False
                DataGridView12.Columns("Tarih").Width = 65
                DataGridView12.Columns("Stok_Kodu").Width = 75
                DataGridView12.Columns("Fis_No").Width = 75
                DataGridView12.Columns("Fiyat").Width = 65
                DataGridView12.Columns("Fiyat").DefaultCellStyle.Format = "N2"
                DataGridView12.Columns("Fiyat").DefaultCellStyle.ForeColor = Color.Red
                DataGridView12.Columns("Birim").Width = 65
                DataGridView12.Columns("Islem").Width = 100
                DataGridView12.Columns("Cari_Kodu").Width = 75
                DataGridView12.Columns("Cari_Adi").Width = 170
                DataGridView12.Columns("Stok_Adi").Visible = False
                DataGridView12.Columns("Stok_Adi").HeaderText = "Stok Adı"
                DataGridView12.Columns("Stok_Kodu").HeaderText = "Stok Kodu"
                DataGridView12.Columns("Fis_No").HeaderText = "Fiş No"
                DataGridView12.Columns("Cari_Adi").HeaderText = "Cari Adı"
                DataGridView12.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            End If

        End If

    End Sub
    ''' <summary>
    ''' Fires on any click of the tab strip; the tab check inside Hareketleri_Goster decides whether
    ''' anything is reloaded.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Runs a parameterised query and returns the first column of the first row. With no rows or a
    ''' DBNull value it returns varsayilan, so a missing row and a NULL look the same to callers. A
    ''' SqlParameter can belong to only one command, so callers build new parameters on each call.
    ''' </summary>
    Private Function TekDeger_Al(ByVal sorgu As String, ByVal varsayilan As Object, ByVal ParamArray parametreler() As SqlParameter) As Object
        Dim komut As New SqlCommand(sorgu, baglanti)
        komut.Parameters.AddRange(parametreler)
        Dim tablo As New DataTable
        Dim adaptor As New SqlDataAdapter(komut)
        adaptor.Fill(tablo)
        If tablo.Rows.Count > 0 AndAlso Not IsDBNull(tablo.Rows(0)(0)) Then Return tablo.Rows(0)(0)
        Return varsayilan
    End Function

    ''' <summary>
    ''' Reads two columns of the account in txtcarikod with separate queries. Kilit "Etkin" shows a
    ''' warning and clears the account code and name. An empty result (no row, NULL or blank) shows
    ''' a missing-lock-info warning but keeps the account. Any other value passes silently.
    ''' </summary>
    Sub Cari_Kontrol_Yap()
        ' The price type is stored even when the account is locked, because it is fetched before
        ' the lock is examined.
        fiyatturu = Convert.ToString(TekDeger_Al("SELECT Fiyat_Turu FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", "", New SqlParameter("@Cari_Kod", txtcarikod.Text), New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        Dim cari_kilit As String
        cari_kilit = Convert.ToString(TekDeger_Al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", "", New SqlParameter("@Cari_Kod", txtcarikod.Text), New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        If cari_kilit <> "" Then
            If cari_kilit = "Etkin" Then  '' Cari kilitleniyor mu kontrol ediliyor...
                MsgBox("Uyarı : " & vbCr & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                txtcarikod.Text = ""
                txtcariadi.Text = ""
            End If

        Else
            MsgBox("Uyarı : " & vbCr & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If

    End Sub

    ''' <summary>
    ''' Unlike Button1 and Button2, this neither sets MdiParent nor calls Temizle before showing the
    ''' list.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Alım Faturası Sevkiyat"
        FrmCariListe.Show()
    End Sub
    Sub Siparisleri_Faturalandır()
        Dim i As Integer
        For i = 0 To DataGridKalemler.Rows.Count - 2
            Dim da As New DataSet
            Dim grid As New BindingSource
            Dim cari_kartlari_degistir As String = "UPDATE [TBL_VDSIPARIS]   SET [Bekleyen_Miktar] = [Bekleyen_Miktar]-@Miktar WHERE Primary_Key=@Primary_Key"
            Dim cari_degistir As New SqlCommand(cari_kartlari_degistir, baglanti)
            ' CDbl throws on an empty or non-numeric Miktar, which stops the loop at that line.
            cari_degistir.Parameters.AddWithValue("@Miktar", CDbl(DataGridKalemler.Item("Miktar", i).Value))
            cari_degistir.Parameters.AddWithValue("@Primary_Key", Convert.ToString(DataGridKalemler.Item("Primary", i).Value))
            Dim adapter As New SqlDataAdapter(cari_degistir)
            cari_degistir.ExecuteNonQuery()


        Next i

    End Sub
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles SfBtnKapat.Click
        ' MsgBoxResult.Yes and DialogResult.Yes share the value 6, so the integer comparison below
        ' matches a Yes answer.
        Dim result As Integer = MsgBox("Uyarı : " & vbCr & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Alım Faturası", vbQuestion + vbYesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If result = DialogResult.Yes Then Me.Close()
    End Sub

    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting
        ' Acts only on row-header cells (column -1) of existing rows; column headers and the
        ' top-left cell keep default painting.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridView12.Rows.Count Then
            ' Row numbers are 1-based, so row index 0 shows "1".
            Dim rowIdx As String = (e.RowIndex + 1).ToString()

            ' get the size of the string
            Dim textSize As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView12.Font)

            ' X is the header width minus the text width, which right-aligns the number; Y centres
            ' it vertically in the cell.
            Dim headerBounds As New PointF(e.CellBounds.Width - textSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - (textSize.Height / 2)))

            ' Default parts are painted first so the background and selection glyph remain under
            ' the number, and Handled stops the grid from painting over it again.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            ' draw the cell content
            e.Graphics.DrawString(rowIdx, DataGridView12.Font, Brushes.Black, headerBounds)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Switches to account mode and selects tab 0; history loads only if that tab's text is
    ''' "Hareketler".
    ''' </summary>
    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' An unset (Nothing) cell also equals "" in VB's late-bound comparison, so any clicked line
    ''' without a type becomes "Malzeme".
    ''' </summary>
    Private Sub DataGridView11_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellClick
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
    End Sub

    Sub barkodkoduara(ByVal barkod As String)
        Dim okunan_miktar As Double
        Dim bolen As Integer
        Dim aciklama As String
        Dim urun_ref As String

        ' The first two characters of the barcode are looked up. A missing prefix gives bolen 0
        ' and aciklama "", which sends the code down the plain-barcode path.
        bolen = Convert.ToInt32(TekDeger_Al("Select bolen from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", 0, New SqlParameter("@Barkod_Oneki", Microsoft.VisualBasic.Left(barkod, 2)), New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        aciklama = Convert.ToString(TekDeger_Al("Select Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", "", New SqlParameter("@Barkod_Oneki", Microsoft.VisualBasic.Left(barkod, 2)), New SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        ' Weighed code: characters 3–7 are the product reference and 8–12 the quantity divided by
        ' bolen. For "2712345001500" with bolen 1000, the reference is "12345" and the quantity is
        ' 150 / 1000 = 0.15.
        If aciklama = "Gramaj" Then
            urun_ref = Mid(barkod, 3, 5)
            okunan_miktar = Mid(barkod, 8, 5) / bolen

        End If
        ' Count code: the same split, but the five digits are multiplied by bolen.
        If aciklama = "Adet" Then
            urun_ref = Mid(barkod, 3, 5)
            okunan_miktar = Mid(barkod, 8, 5) * bolen

        End If
        ' Without a known prefix, the whole barcode is the reference and the quantity is taken
        ' from TextBox63.
        If aciklama = "" Then
            urun_ref = barkod
            okunan_miktar = TextBox63.Text

        End If
        Dim bs_ayir As New BindingSource
        Dim ds_ayir As New DataSet
        Dim deger_ayir As String = " Select     Barkod, dbo.TBLSTOK.Zaman_Birimi, dbo.TBLSTOK.Risk, dbo.TBLSTOK.Stok_Adi, dbo.TBLSTOK.Stok_Kodu," & _
                       "                        dbo.TBLSTOK.Stok_Turu, dbo.TBLSTOK.Primary_Key, dbo.TBLSTOK.Sirket_Kodu,dbo.TBLSTOK.Kdv_Oran1," & _
                       "                        dbo.TBLSTOK.Fiyat_Birimi,dbo.TBLSTOK.Grup_Kodu," & _
                       "                        dbo.TBLSTOK.Azami_Miktar, dbo.TBLSTOK.Asgari_Miktar, dbo.TBLSTOK.Alis_Fiyati1," & _
                       "                        dbo.TBLSTOK.Satis_Fiyati1, dbo.TBLSTOK.Satis_Fiyati2, dbo.TBLSTOK.Satis_Fiyati3, dbo.TBLSTOK.Satis_Fiyati4, dbo.TBLSTOK.Birim_Puan, dbo.TBLSTOK.Puan_Degeri  " & _
                       " FROM         TBLSTOK   " & _
                       " WHERE     (Barkod = @Barkod) AND (dbo.TBLSTOK.Sirket_Kodu = @Sirket_Kodu) "


        Dim bag_ayir As New SqlCommand(deger_ayir, baglanti)
        ' With any other Aciklama value, urun_ref is still Nothing, so the lookup searches for ""
        ' and okunan_miktar stays 0.
        bag_ayir.Parameters.AddWithValue("@Barkod", If(urun_ref, ""))
        bag_ayir.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da_ayir As New SqlDataAdapter(bag_ayir)
        da_ayir.Fill(ds_ayir, "TBLSTOKBarkod")
        bs_ayir.DataSource = ds_ayir.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = bs_ayir
        DataGridView4.Refresh()
        ' Only exactly one match adds a line. No match does nothing, and several matches show a
        ' message; in every case the totals are still recomputed at bulundu.
        Select Case DataGridView4.RowCount

            Case 1
                For Each drw As DataGridViewRow In Me.DataGridKalemler.Rows

                    ' Trimmed comparison, so stored codes with padding still merge with the
                    ' scanned reference.
                    If Trim(drw.Cells("Barkod_Kodu").Value) = Trim(urun_ref) Then
                        drw.Cells("Miktar").Value = drw.Cells("Miktar").Value + okunan_miktar

                        ' Resets the manual quantity to 1 and selects TextBox62's text, so the
                        ' next scan replaces it. The jump skips inserting a new line but still
                        ' reaches the total recalculation.
                        TextBox63.Text = 1
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        GoTo bulundu
                    End If

                Next
                ' New lines go at the top, and CurrentCell is moved there because every following
                ' assignment addresses the row through CurrentCell.RowIndex.
                DataGridKalemler.Rows.Insert(0, 1)
                DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)
                DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = urun_ref
                DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
                DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
                DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
                DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = okunan_miktar
                ' The unit is taken from the stock card only when the new row has none yet.
                If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                    DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                End If

                ' The row's VAT mode comes from the class-level kdvstr and controls the price
                ' split below.
                DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
                Try


                    Dim kdvoran As Integer = DataGridView4.Item("Kdv_Oran1", 0).Value

                    ' The factor is 1 + VAT/100 in every culture. Sale prices always include VAT,
                    ' because the Hariç reset comes after. For example, 10 at 18% gives 11.80.
                    DataGridKalemler.Item("Sf1", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + kdvoran) * 0.01), 2), 2)
                    DataGridKalemler.Item("Sf2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + kdvoran) * 0.01), 2), 2)
                    DataGridKalemler.Item("Sf3", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + kdvoran) * 0.01), 2), 2)
                    DataGridKalemler.Item("Sf4", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + kdvoran) * 0.01), 2), 2)
                    ' From here kdvoran is the rate actually applied to purchase prices: 0 for
                    ' "Hariç", so those prices are treated as already net.
                    If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        kdvoran = 0
                    Else
                        kdvoran = DataGridView4.Item("Kdv_Oran1", 0).Value
                    End If
                    ' Birim_Fiyat2 is filled from the purchase price only for accounts whose price
                    ' type is "1-1.Fiyat"; otherwise it keeps what the new row holds.
                    If fiyatturu = "1-1.Fiyat" Then
                        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                            DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value

                        Else
                            DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + kdvoran) * 0.01)

                        End If

                    End If

                    ' Birim_Fiyat is always the net price. With purchase price 100 at 18%, an
                    ' inclusive row stores 118 in Birim_Fiyat2 and 118 / 1.18 = 100 here; a
                    ' "Hariç" row stores 100 and divides by 1.
                    DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdvoran) / 100)

                Catch ex As ArgumentOutOfRangeException
                End Try
                ' Keeps the card's price unit in the class-level fiyatbirimi after the line is
                ' built.
                fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value

                DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0

                DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim_Puan", 0).Value
                DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Puan_Degeri", 0).Value
                ' Points scale with quantity and value with points: Birim_Puan 2 and Miktar 3 give
                ' Puan 6, and with Birim_Deger 0.5, Puan_Degeri is 3.
                DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value
                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()

            Case Is > 1
                MsgBox("Birden Fazla Urun Bulundu")

        End Select
' Reached by the jump after a merged quantity and by normal flow after every other outcome, so the
' row totals are always recalculated after a scan.
bulundu:
        Satirtoplamlarial()
    End Sub

End Class

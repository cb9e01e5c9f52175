' Partial form code for a sales invoice that wires keyboard shortcuts, row-header deletions,
' lookup windows and a column-layout menu around the invoice line grid DataGridKalemler. Waybills
' listed in DataGridIrsaliyeler are turned into invoice lines by Irsaliye_Faturalandır, which
' queries TBL_SDIRSALIYE on the shared connection baglanti and then calls Satirtoplamlarial once.
' A serial/lot number typed into TSTxtNo is resolved by SeriLotNo_Ara into one invoice line plus
' one row in DataGridSeriLotListesi. Saving goes through Kaydet, whose Boolean result decides
' whether the form closes, is cleared with Temizle, or stays as it is. Every database query is
' scoped to the company code held in FrmGiris.txtsubekodu.
Imports System.Data.SqlClient
Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub DataGridKalemler_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint

    End Sub

    ''' <summary>
    ''' Form-level shortcuts: F2 saves and closes, Shift+F2 saves and clears for the next invoice,
    ''' F3 or Escape closes after confirmation, and F1 opens a lookup list chosen by whichever
    ''' control has focus.
    ''' </summary>
    Private Sub FrmSatisFaturasi_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The Shift test makes plain F2 and Shift+F2 mutually exclusive, so a single key press
        ' never runs Kaydet twice.
        If e.KeyCode = Keys.F2 AndAlso Not e.Shift Then
            ' The form closes only when Kaydet reports success, so a failed save leaves the user's
            ' entries on screen.
            Dim kaydetbasarili = Kaydet()
            If kaydetbasarili = True Then
                Close()
            End If
        End If
        If e.Shift = True AndAlso e.KeyCode = Keys.F2 Then
            Dim kaydetbasarili = Kaydet()
            If kaydetbasarili = True Then
                Temizle()
            End If
        End If
        ' Either key closes without calling Kaydet, so the unsaved invoice is dropped once the
        ' user answers Yes.
        If e.KeyCode = Keys.F3 Or e.KeyCode = Keys.Escape Then
            Dim sonuc As Integer
            ' The returned value is compared only with vbYes; No, the Help button or closing the
            ' box keeps the form open.
            sonuc = MsgBox("Uyarı : " & vbCr & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Fatura\Satıs Faturası", vbQuestion + vbYesNo + vbMsgBoxHelp, "© Örnek Yazılım")
            If sonuc = vbYes Then
                Me.Close()
            End If
        End If
        If e.KeyCode = Keys.F1 Then
            ' The F1 checks are independent Ifs, and the lookup forms are used through their VB
            ' default instances, so the same window is reused each time. Each one receives the
            ' caller label "Satıs Faturası" in a text box.
            If txtcarikod.Focused = True Or txtcariadi.Focused = True Then
                FrmCariListe.MdiParent = Me.MdiParent
                FrmCariListe.TextBox6.Text = "Satıs Faturası"
                FrmCariListe.Temizle()
                FrmCariListe.Show()
                FrmCariListe.TextBox1.SelectAll()
                FrmCariListe.TextBox1.Focus()
            End If
            If DataGridKalemler.Focused = True Then
                ' Inside the line grid, the current cell's column picks the list: Vergi_Kodu opens
                ' the tax list and ReasonCode opens the withholding list. Other columns do
                ' nothing.
                If DataGridKalemler.CurrentCell.OwningColumn.Name = "Vergi_Kodu" Then
                    FrmVergiListesi.MdiParent = Me.MdiParent
                    FrmVergiListesi.Show()
                    FrmVergiListesi.TextBox1.Text = "Satıs Faturası"
                End If
                If DataGridKalemler.CurrentCell.OwningColumn.Name = "ReasonCode" Then
                    FrmKdvTevkifatListesi.TextBox1.Text = "Satıs Faturası"
                    FrmKdvTevkifatListesi.MdiParent = Me.MdiParent
                    FrmKdvTevkifatListesi.Show()
                End If
            End If
            ' TextBox8, TextBox25 and txtomkodu all open the same exemption list with the same
            ' header and caller labels. Only the category text differs: KDV, OTV or OZEL MATRAH.
            If TextBox8.Focused = True Then
                FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
                FrmMuafiyetler.TextBox1.Text = "KDV"
                FrmMuafiyetler.TextBox3.Text = "Satıs Faturası"
                FrmMuafiyetler.MdiParent = Me.MdiParent
                FrmMuafiyetler.Show()
            End If
            If TextBox25.Focused = True Then
                FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
                FrmMuafiyetler.TextBox1.Text = "OTV"
                FrmMuafiyetler.TextBox3.Text = "Satıs Faturası"
                FrmMuafiyetler.MdiParent = Me.MdiParent
                FrmMuafiyetler.Show()
            End If
            If txtomkodu.Focused = True Then
                FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
                FrmMuafiyetler.TextBox1.Text = "OZEL MATRAH"
                FrmMuafiyetler.TextBox3.Text = "Satıs Faturası"
                FrmMuafiyetler.MdiParent = Me.MdiParent
                FrmMuafiyetler.Show()
            End If
        End If

    End Sub

    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        ' Only Enter triggers the barcode search, which receives the full box text. Other keys
        ' type normally.
        If e.KeyCode = Keys.Enter Then
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    ''' <summary>
    ''' Deletion asks first and then removes the grid's CurrentRow rather than the row index carried
    ''' in e.
    ''' </summary>
    Private Sub DataGridKalemler_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.RowHeaderMouseClick
        Dim sonuc As Integer
        sonuc = MsgBox("Seçili Satır Silinsin Mi?", vbYesNo, "")
        If sonuc = vbYes Then
            DataGridKalemler.Rows.RemoveAt(DataGridKalemler.CurrentRow.Index)
        End If
    End Sub

    Private Sub NumaraVerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NumaraVerToolStripMenuItem.Click
        ' The menu item may be shared by several controls, so it acts only when the menu was
        ' opened over txtETTN. In that case it fills the box with a freshly generated GUID.
        If ContextMenuNumara.SourceControl Is txtETTN Then
            txtETTN.Text = Guid.NewGuid.ToString()
        End If
    End Sub

    ''' <summary>
    ''' Same behaviour as Shift+F2: save, then clear only on success.
    ''' </summary>
    Private Sub SfBtnKaydetYeni_Click(sender As Object, e As EventArgs) Handles SfBtnKaydetYeni.Click
        Dim kaydetbasarili = Kaydet()
        If kaydetbasarili = True Then
            Temizle()
        End If
    End Sub

    Private Sub FrmSatisFaturasi_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Each list is refreshed only if an open form with a matching Name exists. The empty Then
        ' branch means nothing happens when no such form is open.
        If (From frm In Application.OpenForms.OfType(Of Form)()
            Where frm.Name = FrmFaturalar.Name).FirstOrDefault Is Nothing Then
        Else
            FrmFaturalar.Yenile()
        End If
        If (From frm In Application.OpenForms.OfType(Of Form)()
            Where frm.Name = FrmFaturaGidenKutusu.Name).FirstOrDefault Is Nothing Then
        Else
            FrmFaturaGidenKutusu.Yenile()

        End If
    End Sub

    Private Sub TsBtnIrsaliyeEkle_Click(sender As Object, e As EventArgs) Handles TsBtnIrsaliyeEkle.Click
        ' The customer code, the flag and the redirect label are assigned after Show. Anything
        ' that runs while the form is first being shown therefore does not see these values yet.
        FrmIrsaliyeler.MdiParent = Me.MdiParent
        FrmIrsaliyeler.Show()
        FrmIrsaliyeler.gond_carikod = txtcarikod.Text
        FrmIrsaliyeler.faturayabagliirsaliyeler = True
        FrmIrsaliyeler.Yonlendir = "Satış Faturası"


    End Sub
    Private Sub Button12_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Rebuilds all invoice lines from the waybills listed in DataGridIrsaliyeler, but only if
    ''' Yetki_Sorgula leaves Yetki True for permission code 313.
    ''' </summary>
    Sub Irsaliye_Faturalandır()
        Dim sira As Integer = 0

        Dim Yetki As Boolean
        Call Yetki_Sorgula("313", Yetki)
        If Yetki = True Then
            ' The line grid is cleared before the waybill count is checked. If no waybills remain,
            ' the invoice is left with no lines.
            DataGridKalemler.Rows.Clear()
            If DataGridIrsaliyeler.Rows.Count > 0 Then


                Dim stun1 As String = Nothing
                Dim anadeger1 As Integer

                Dim sec As String

                ' Builds a quoted, comma-separated list for SQL IN with single quotes doubled. For
                ' example, A1 and B'2 give ",'A1','B''2'", and the leading comma is stripped
                ' below. sira ends equal to the number of waybill rows.
                For i As Integer = 0 To DataGridIrsaliyeler.Rows.Count - 1
                    sira = sira + 1
                    stun1 = stun1 & ",'" & Replace(Convert.ToString(DataGridIrsaliyeler.Item("Irs_IslemNo", i).Value), "'", "''") & "'"
                Next
                If stun1 IsNot Nothing Then
                    stun1 = stun1.Remove(0, 1)

                Else
                    stun1 = "'" & Replace(Convert.ToString(DataGridIrsaliyeler.Item("Irs_IslemNo", DataGridIrsaliyeler.CurrentCell.RowIndex).Value), "'", "''") & "'"
                End If

                ' Counts discount rows (Tur='Indirim') that are not flagged (F='0') among the
                ' selected waybills for this company. The result goes into anadeger1.
                Call anadeger_al("Select count(Tur) as k from TBL_SDIRSALIYE where F='0' AND Tur='Indirim'and IslemNo IN (" + stun1 + ") AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "k", 0, anadeger1)

                ' When discount rows exist, or only one waybill is listed, the raw rows are loaded
                ' in Primary_Key order. Otherwise matching lines are merged and their Miktar
                ' values summed.
                If anadeger1 >= 1 Then
                    sec = ("SELECT * FROM TBL_SDIRSALIYE WHERE (F = '0') AND (IslemNo IN (" + stun1 + ")) AND (Sirket_Kodu = '" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "') ORDER BY Primary_Key ASC")
                Else
                    If sira = 0 Or sira = 1 Then
                        sec = ("SELECT * FROM TBL_SDIRSALIYE WHERE (F = '0') AND (IslemNo IN (" + stun1 + ")) AND (Sirket_Kodu = '" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "') ORDER BY Primary_Key ASC")
                    Else

                        ' Rows are merged only when every grouped column matches. For example, two
                        ' waybills each holding 3 of stock S at the same price, unit, tax and
                        ' discount yield one line with Miktar 6, while a different Birim_Fiyat
                        ' keeps them as two lines.
                        sec = ("SELECT     Stok_Kodu, Stok_Adi, SUM(Miktar) AS Miktar, Birim, Birim_Fiyat, Kdv, Vergi_Kodu, Vergi_Orani, ReasonCode, Tur, Barkod_Kodu , Doviz_Turu" + vbCr +
                        " , Indirim " + vbCr +
                        " FROM        dbo.TBL_SDIRSALIYE " + vbCr +
                        " WHERE (F = '0') AND (IslemNo IN (" + stun1 + ")) AND (Sirket_Kodu = '" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "') " + vbCr +
                        " GROUP  BY Stok_Kodu, Stok_Adi, Birim, Birim_Fiyat, Kdv, Vergi_Kodu, Vergi_Orani, ReasonCode, Tur, Barkod_Kodu, Doviz_Turu " + vbCr +
                        ", Indirim")
                    End If
                End If


                ' satirno is never changed, so each reader row is inserted and filled at index 0.
                ' The grid therefore ends in the reverse of the query order.
                Dim satirno As Integer
                Dim stokpuani As Integer
                Dim stokdegeri As Double

                Dim mysqlcmd As New SqlCommand(sec, baglanti)

                mysqlcmd.Connection = baglanti
                mysqlcmd.CommandText = sec
                Dim drr As SqlDataReader = mysqlcmd.ExecuteReader
                While drr.Read()

                    DataGridKalemler.Rows.Insert(satirno, 1)
                    ' Per-stock point settings are read from TBLSTOK into stokpuani and stokdegeri
                    ' for this line's stock code.
                    Call puandeger_al("SELECT * FROM TBLSTOK WHERE STOK_KODU='" + Replace(drr("Stok_Kodu").ToString(), "'", "''") + "' ", "Birim_Puan", "Puan_Degeri", 0, stokpuani, stokdegeri)
                    DataGridKalemler("Tur", satirno).Value = drr("Tur").ToString
                    DataGridKalemler("Birim_Puan", satirno).Value = stokpuani
                    DataGridKalemler("Birim_Deger", satirno).Value = stokdegeri
                    DataGridKalemler("Barkod_Kodu", satirno).Value = drr("Barkod_Kodu").ToString
                    DataGridKalemler("Stok_Kodu", satirno).Value = drr("Stok_Kodu").ToString
                    DataGridKalemler("Stok_Adi", satirno).Value = drr("Stok_Adi").ToString
                    DataGridKalemler("Miktar", satirno).Value = FormatNumber(drr("Miktar"), 4)
                    DataGridKalemler("Birim", satirno).Value = drr("Birim").ToString
                    DataGridKalemler("Birim_Fiyat2", satirno).Value = drr("Birim_Fiyat")
                    ' Prices arrive VAT-exclusive ("Hariç"). The waybill price fills both
                    ' Birim_Fiyat and Birim_Fiyat2, while the foreign-currency price and all
                    ' amounts start at 0.
                    DataGridKalemler("Kdv_D_H", satirno).Value = "Hariç"
                    DataGridKalemler("Birim_Fiyat", satirno).Value = drr("Birim_Fiyat")
                    DataGridKalemler("Dovizli_Birim_Fiyat", satirno).Value = 0
                    DataGridKalemler("Doviz_Turu", satirno).Value = drr("Doviz_Turu")
                    DataGridKalemler("Indirim", satirno).Value = drr("Indirim")
                    DataGridKalemler("Kdv", satirno).Value = drr("Kdv")
                    DataGridKalemler("Vergi_Kodu", satirno).Value = drr("Vergi_Kodu")
                    DataGridKalemler("Vergi_Orani", satirno).Value = drr("Vergi_Orani")
                    DataGridKalemler("Tutar", satirno).Value = 0
                    DataGridKalemler("Doviz_Tutari", satirno).Value = 0
                    DataGridKalemler("Kdv_Tutari", satirno).Value = 0
                    DataGridKalemler("Vergi_Tutari", satirno).Value = 0
                    DataGridKalemler("Siparis_Fis_No", satirno).Value = ""
                    DataGridKalemler("Siparis_Tarihi", satirno).Value = Now.Date
                    ' Points scale with quantity. For example, 5 unit points with Miktar 3 give
                    ' Puan 15, and a point value of 0.5 gives Puan_Degeri 1.5.
                    DataGridKalemler("Puan", satirno).Value = stokpuani * drr("Miktar")
                    DataGridKalemler("Puan_Degeri", satirno).Value = stokdegeri * drr("Miktar")
                End While
                drr.Close()
                ' Totals are computed once, after the reader is closed and every line is in place.
                Satirtoplamlarial()

                Checkirsaliyeyerinegecer.Checked = False

            End If
        Else
            ' Without permission only the warning is shown; both grids stay untouched.
            Dim sonuc As Integer
            sonuc = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + vbMsgBoxHelp, "© Örnek Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Paints an "X" delete cue in each data row header, which pairs with the row-header click that
    ''' deletes the row. RowIndex &gt; -1 skips the top-left header cell.
    ''' </summary>
    Private Sub DataGridIrsaliyeler_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridIrsaliyeler.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridIrsaliyeler.Rows.Count Then
            Dim markText As String = "X"
            Dim markSize As SizeF = e.Graphics.MeasureString(markText, DataGridIrsaliyeler.Font)
            ' X is measured from the cell width and the mark is vertically centred. For example, a
            ' header 40 wide, 20 tall at Y=100 with a mark of 10x14 gives the point (26, 103).
            Dim markLocation As New PointF(e.CellBounds.Width - (markSize.Width + 4), e.CellBounds.Y + (e.CellBounds.Height / 2 - markSize.Height / 2))
            ' The default content is painted first and Handled is then set. Without Handled, the
            ' grid would paint over the drawn mark.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(markText, DataGridIrsaliyeler.Font, Brushes.Black, markLocation)
            e.Handled = True
        End If
    End Sub

    Private Sub BtnOzelMatrah_Click(sender As Object, e As EventArgs) Handles BtnOzelMatrah.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OZEL MATRAH"
        FrmMuafiyetler.TextBox3.Text = "Satıs Faturası"
        FrmMuafiyetler.MdiParent = Me.MdiParent
        FrmMuafiyetler.Show()
    End Sub

    Private Sub DataGridIrsaliyeler_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridIrsaliyeler.RowHeaderMouseClick
        Dim sonuc As Integer
        sonuc = MsgBox("Seçili Satır Silinsin Mi?", vbYesNo, "")
        If sonuc = vbYes Then
            DataGridIrsaliyeler.Rows.RemoveAt(DataGridIrsaliyeler.CurrentRow.Index)
            ' After a waybill is removed, the invoice lines are rebuilt from the remaining
            ' waybills, including the permission check. Any manual edits to the lines are lost.
            Irsaliye_Faturalandır()

        End If
    End Sub


    Private Sub MenuItemStokKartiDuzenle_Click(sender As Object, e As EventArgs) Handles MenuItemStokKartiDuzenle.Click
        FrmHizliStokKarti.MdiParent = Me.MdiParent
        FrmHizliStokKarti.Show()
        ' The stock code is passed after Show, and Yenile then reloads the stock card with that
        ' code.
        FrmHizliStokKarti.stokkodu = DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value
        FrmHizliStokKarti.Yenile()
    End Sub

    ''' <summary>
    ''' Walks down ActiveControl through nested ContainerControls to the innermost focused control.
    ''' A non-container argument is returned as is, and a container with no active control ends the
    ''' walk with Nothing.
    ''' </summary>
    Public Function FindFocussedControl(ByVal ctr As Control) As Control
        Dim container As ContainerControl = TryCast(ctr, ContainerControl)
        While container IsNot Nothing
            ctr = container.ActiveControl
            container = TryCast(ctr, ContainerControl)
        End While
        Return ctr
    End Function

    Private Sub DataGridSeriLotListesi_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridSeriLotListesi.RowHeaderMouseClick
        Dim sonuc As Integer
        sonuc = MsgBox("Seçili Satır Silinsin Mi?", vbYesNo, "")
        If sonuc = vbYes Then
            DataGridSeriLotListesi.Rows.RemoveAt(DataGridSeriLotListesi.CurrentRow.Index)
        End If
    End Sub

    Private Sub DataGridSeriLotListesi_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridSeriLotListesi.CellPainting
        ' Same header "X" painting as the waybill grid, for the serial/lot list.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridSeriLotListesi.Rows.Count Then
            Dim markText As String = "X"
            Dim markSize As SizeF = e.Graphics.MeasureString(markText, DataGridSeriLotListesi.Font)
            Dim markLocation As New PointF(e.CellBounds.Width - (markSize.Width + 4), e.CellBounds.Y + (e.CellBounds.Height / 2 - markSize.Height / 2))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(markText, DataGridSeriLotListesi.Font, Brushes.Black, markLocation)
            e.Handled = True
        End If
    End Sub

    Private Sub BtnHarcamabirimicariliste_Click(sender As Object, e As EventArgs) Handles BtnHarcamabirimicariliste.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.Show()
        ' Here the customer list gets a different caller label, and Temizle runs after Show,
        ' whereas the F1 path clears before showing.
        FrmCariListe.TextBox6.Text = "Satıs Faturası-Harcama Birim Bilgileri"
        FrmCariListe.Temizle()
    End Sub

    Private Sub BtnIbanBilgileri_Click(sender As Object, e As EventArgs) Handles BtnIbanBilgileri.Click
        FrmSirketIbanListesi.MdiParent = Me.MdiParent
        FrmSirketIbanListesi.Show()
    End Sub

    Private Sub CBoxSenaryo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CBoxSenaryo.SelectedIndexChanged
        ' Only the "KAMU FATURASI" scenario shows the public-sector tab; any other choice removes
        ' it.
        If CBoxSenaryo.Text = "KAMU FATURASI" Then
            TabControl1.TabPages.Add(TabKamu)
            TabControl1.SelectedTab = TabKamu

            CBoxOdemeSekliKanali.DisplayMember = "Text"
            CBoxOdemeSekliKanali.ValueMember = "Value"

            ' Each combo is bound to a fixed two-column table. SelectedValue yields the code
            ' string, for example "42" for the Havale/EFT entry.
            Dim dt As New DataTable()
            dt.Columns.Add("Text", GetType(System.String))
            dt.Columns.Add("Value", GetType(System.String))
            dt.Rows.Add("1-Ödeme Tipi Muhtelif", "1")
            dt.Rows.Add("10-Nakit", "10")
            dt.Rows.Add("20-Çek", "20")
            dt.Rows.Add("23-Banka Çeki", "23")
            dt.Rows.Add("42-Havale/EFT", "42")
            dt.Rows.Add("48-Kredi Kartı/Banka Kartı", "48")
            CBoxOdemeSekliKanali.DataSource = dt
            ' Index -1 leaves the combo with no preselected payment method.
            CBoxOdemeSekliKanali.SelectedIndex = -1

            CBoxOdemeKanalKodu.DisplayMember = "Text"
            CBoxOdemeKanalKodu.ValueMember = "Value"

            Dim dt2 As New DataTable()
            dt2.Columns.Add("Text", GetType(System.String))
            dt2.Columns.Add("Value", GetType(System.String))
            dt2.Rows.Add("1-Posta", "1")
            dt2.Rows.Add("2-Hava Yolu ile Posta", "2")
            dt2.Rows.Add("3-Telgraf", "3")
            dt2.Rows.Add("4-Teleks", "4")
            dt2.Rows.Add("5-SWIFT", "5")
            dt2.Rows.Add("6-Diger İletişim Kanalları", "6")
            dt2.Rows.Add("7-Tanımlı Olmayan Ağlar", "7")
            dt2.Rows.Add("8-Fedwire", "8")
            dt2.Rows.Add("9-Bankada Elle", "9")
            dt2.Rows.Add("10-Taahhütlü Hava Yolu ile Posta", "10")
            dt2.Rows.Add("11-Taahhütlü Posta", "11")
            dt2.Rows.Add("12-Kurye", "12")
            dt2.Rows.Add("13-Özel Kurye", "13")
            dt2.Rows.Add("14-Uluslararası Para Transferi", "14")
            dt2.Rows.Add("15-Ulusal Para Transferi", "15")
            dt2.Rows.Add("ZZZ-Karşılıklı Olarak Belirlenen Yol", "ZZZ")

            CBoxOdemeKanalKodu.DataSource = dt2
            CBoxOdemeKanalKodu.SelectedIndex = -1

        Else
            TabControl1.TabPages.Remove(TabKamu)
        End If
    End Sub

    Private Sub DataGridKalemler_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellContentClick

    End Sub

    ''' <summary>
    ''' Looks up the number in TSTxtNo for the current company using SQL parameters. Only the first
    ''' matching record is used; when nothing matches, no grid changes.
    ''' </summary>
    Sub SeriLotNo_Ara()
        Dim sec As String = ("SELECT * FROM TBLSERILOT WHERE No=@No AND Sirket_Kodu=@Sirket_Kodu")
        Dim mysqlcmd As New SqlCommand(sec, baglanti)

        mysqlcmd.Connection = baglanti
        mysqlcmd.CommandText = sec
        mysqlcmd.Parameters.AddWithValue("@No", TSTxtNo.Text)
        mysqlcmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim drr As SqlDataReader = mysqlcmd.ExecuteReader
        If drr.Read() Then
            DataGridKalemler.Rows.Insert(0, 1)
            ' The new top row is made current because the following lines address it through
            ' CurrentCell.RowIndex.
            DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)
            DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = drr("Stok_Kodu").ToString
            StokKoduAra()

            DataGridSeriLotListesi.Rows.Insert(0, 1)
            DataGridSeriLotListesi.Item("SL_No", 0).Value = drr("No").ToString
            DataGridSeriLotListesi.Item("SL_Aciklama", 0).Value = drr("Aciklama").ToString
            DataGridSeriLotListesi.Item("SL_Tur", 0).Value = drr("Tur").ToString
            DataGridSeriLotListesi.Item("SL_Stok_Kodu", 0).Value = drr("Stok_Kodu").ToString
            DataGridSeriLotListesi.Item("SL_Stok_Adi", 0).Value = drr("Stok_Adi").ToString
            DataGridSeriLotListesi.Item("SL_Cari_Kodu", 0).Value = txtcarikod.Text
            DataGridSeriLotListesi.Item("SL_Cari_Adi", 0).Value = txtcariadi.Text
            DataGridSeriLotListesi.Item("SL_Birim", 0).Value = drr("Birim").ToString
            DataGridSeriLotListesi.Item("SL_Miktar", 0).Value = 1
            ' Quantity is written after StokKoduAra has run, so the line and the serial/lot row
            ' both end with quantity 1.
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = 1

        End If
        drr.Close()
    End Sub

    Private Sub DataGridKalemler_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's default move to the next row, so only the jumps
            ' below move the cursor.
            e.SuppressKeyPress = True
            Dim bulunduguSatir = DataGridKalemler.CurrentCell.RowIndex
            ' Enter on Birim_Fiyat2 jumps to Stok_Kodu of the last row. This check comes first on
            ' purpose: after Enter on Miktar moves to Birim_Fiyat2 below, the same press does not
            ' chain on to the last row.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Birim_Fiyat2").Index Then
                DataGridKalemler.CurrentCell = DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.RowCount - 1)
            End If
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Miktar").Index Then
                DataGridKalemler.CurrentCell = DataGridKalemler.Item("Birim_Fiyat2", bulunduguSatir)
            End If

        End If
    End Sub

    Private Sub DataGridKalemler_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridKalemler.MouseClick
        ' Right-click on a column header or the top-left header builds a new menu each time:
        ' "Tasarım Kaydet" plus one checkable item per column except Birim_Fiyat. Any other
        ' right-click opens ContextMenuStrip1.
        If e.Button = Windows.Forms.MouseButtons.Right And (DataGridKalemler.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.ColumnHeader OrElse DataGridKalemler.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader) Then
            Dim cm As New ContextMenu
            Dim mnuTasarimKaydet As New MenuItem
            mnuTasarimKaydet.Name = "TasarimKaydet"
            mnuTasarimKaydet.Text = "Tasarım Kaydet"
            AddHandler mnuTasarimKaydet.Click, AddressOf TasarimKaydetToolStripMenuItem_Click
            cm.MenuItems.Add(mnuTasarimKaydet)
            ' each column programatically add a menu item
            For Each dgc As DataGridViewColumn In DataGridKalemler.Columns
                If dgc.Name <> "Birim_Fiyat" Then
                    Dim mnn As New MenuItem
                    mnn.Name = dgc.Name
                    mnn.Text = dgc.HeaderText
                    ' The check mark mirrors current visibility, and the item's Name is the column
                    ' name that Item_Click looks up.
                    mnn.Checked = dgc.Visible
                    ' associate a Method to each item
                    AddHandler mnn.Click, AddressOf Item_Click
                    ' add to the context menu
                    cm.MenuItems.Add(mnn)
                End If
            Next
            ' show the popup
            cm.Show(DataGridKalemler, e.Location)
        Else
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ContextMenuStrip1.Show(DataGridKalemler, e.Location)
            End If
        End If
    End Sub

    Private Sub Item_Click(sender As Object, e As EventArgs)
        Dim mn As MenuItem = DirectCast(sender, MenuItem)
        Dim Ayarlar As String
        If mn.Name <> "TasarimKaydet" Then
            ' Flips the named column's visibility and then syncs the check mark from the column
            ' itself.
            DataGridKalemler.Columns(mn.Name).Visible = Not mn.Checked
            mn.Checked = DataGridKalemler.Columns(mn.Name).Visible
        Else
            mn.Checked = False
            For i = 0 To DataGridKalemler.Columns.Count - 1
                ' Serialises each column as name-visible-displayindex-width, joined by commas. For
                ' example: "Stok_Kodu-True-0-120,Miktar-False-3-80". The trailing comma is trimmed
                ' next.
                Ayarlar = Ayarlar & DataGridKalemler.Columns.Item(i).Name & "-" & DataGridKalemler.Columns.Item(i).Visible & "-" & DataGridKalemler.Columns.Item(i).DisplayIndex & "-" & DataGridKalemler.Columns.Item(i).Width & ","
            Next
            Ayarlar = Ayarlar.Remove(Ayarlar.Length - 1, 1)
            ' The file is deleted first, so even though WriteAllText appends, the file ends up
            ' holding only the new layout.
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Ayarlar\DtSatisKlm.dat")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtSatisKlm.dat", Ayarlar, True)
        End If
    End Sub
End Class

' Runs part of a sales screen: permission-gated buttons for price entry and returns, tab
' switching, and a panel of frequently sold product tiles loaded from the database.
' SikKullanilanlar reads flagged stock items for the current branch into DataGridView7 and turns
' each row into a picture box and a label, both tagged with the stock code. Clicking a tile adds
' that product to DataGridSatis. A matching row of the same stock code and line type (TextBox13,
' "S" sale or "I" return) gets its quantity raised by TextBox2; otherwise a new row is inserted.
' After a change the totals are recalculated with Satirtoplamlarial, and the state is sent to the
' customer display if that form is open.
Imports System.Data.SqlClient
Imports System.IO

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles BtnFiyat.Click
        Dim YetkiVarmi As Boolean
        ' Yetki_Sorgula fills YetkiVarmi for the given permission code; without it only the
        ' warning box is shown.
        Yetki_Sorgula("817", YetkiVarmi)		'yetki kodu 817	- Satış Ekranı Fiyat Butonu		
        If YetkiVarmi = True Then
            GroupBox2.Text = "Fiyat Belirleme"
            CheckFiyatDegistir.Visible = True
            ' Centers the box on the form, e.g. a form 800 wide and a box 300 wide give X = (800 -
            ' 300) / 2 = 250.
            GroupBox2.Location = New Point((Me.Width - GroupBox2.Width) / 2, (Me.Height - GroupBox2.Height) / 2)
            GroupBox2.Visible = True
            Label6.Text = "Fiyat Satıs Sonrası"
            ' The entry box starts empty and takes the keyboard, so the typed price is the only
            ' content.
            TextBox6.Clear()
            TextBox6.Focus()
        Else
            Dim result As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr +
            Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' TextBox13 holds the line mode read by the tile click handlers; mirroring it to the tool
    ''' strip shows the cashier which mode is active.
    ''' </summary>
    Private Sub TextBox13_TextChanged(sender As Object, e As EventArgs) Handles TextBox13.TextChanged
        ToolStripLabel2.Text = TextBox13.Text
    End Sub

    Private Sub Button25_Click(sender As Object, e As EventArgs) Handles BtnIadeAl.Click
        Dim YetkiVarmi As Boolean
        Yetki_Sorgula("836", YetkiVarmi)		'yetki kodu 836	- Satış_Ekranı İade Butonu		
        If YetkiVarmi = True Then
            'musteri ekranı iade alma
            TextBox13.Text = "I"

            ' The customer display is refreshed only when an FrmMusteriEkrani instance is open;
            ' otherwise nothing is sent.
            If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                MusteriEkraninaYolla()
            Else

            End If
            ' Focus returns to the barcode box with its text selected, so the next scan replaces
            ' it.
            TxtBarkod.Focus()
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
        Else
            Dim result As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr +
            Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub TextBox7_TextChanged(sender As Object, e As EventArgs) Handles TextBox7.TextChanged
        ' Shows the receipt number from TextBox7 in the tool strip.
        toolfisno.Text = TextBox7.Text
    End Sub

    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Dim YetkiVarmi As Boolean
        ' Only the pending-receipts tab asks for permission 835, and its list is reloaded on each
        ' click while it is selected.
        If TabControl1.SelectedIndex = TabBekleyenler.TabIndex Then
            Yetki_Sorgula("835", YetkiVarmi)		'yetki kodu835   - Satış_Ekranı Bekleyen satışlar
            If YetkiVarmi = True Then
                BekleyenFisleriListele()
            Else
                Dim result As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr +
                Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If

        ' The first tab rebuilds the tiles from fresh data on each click; no permission is asked
        ' here, because it is checked when a tile is clicked.
        If TabControl1.SelectedIndex = 0 Then
            SikKullanilanlar()
        End If
    End Sub

    ''--sık satılan ürünler
    Sub SikKullanilanlar()
        Dim ResimGenislik As Int32
        ' Tile size comes from the branch settings, with 100 pixels when the setting is missing or
        ' blank.
        ResimGenislik = SabitDegerAl("SUrun_Genislik", 100)
        Dim ResimYukseklik As Int32
        ResimYukseklik = SabitDegerAl("SUrun_Yukseklik", 100)

        Dim tablo As New DataTable
        ' The price includes VAT: Satis_Fiyati1 * (100 + Kdv_Oran1) / 100, e.g. 50 with rate 18
        ' gives 59. The inner join leaves out stock items that have no TBLSTMULT row, and sira
        ' sets the tile order.
        Dim sorgu As String = "SELECT     MULT.Resim, st.Stok_Adi, st.Stok_Kodu 
      ,st.Satis_Fiyati1*((convert(Int,100)+convert(real,st.Kdv_Oran1))/100) as SatisFiyati1  
 FROM       dbo.TBLSTOK st
 INNER JOIN   dbo.TBLSTMULT mult  ON mult.Stok_Kodu = st.Stok_Kodu 
 WHERE      (st.SKullanilan = 1) AND (st.Sirket_Kodu = @SirketKodu) ORDER BY st.sira asc"

        Dim diz As New SqlDataAdapter(sorgu, baglanti)
        ' The company code is read from the login form, so tiles show only the current branch's
        ' items.
        diz.SelectCommand.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        diz.Fill(tablo)
        ' The grid is the store that the loop below reads by column name.
        DataGridView7.DataSource = tablo
        DataGridView7.Refresh()


        ' Tiles are rebuilt on every click of the first tab, so old ones are removed first.
        ' Otherwise each click would add another copy. The removed tiles are disposed with their
        ' pictures and the labels' fonts, so their handles do not pile up.
        KutucuklariBirak(FLayoutSikKullanilanlar)
        FLayoutSikKullanilanlar.Controls.Clear()

        Dim i As Integer

        For i = 0 To DataGridView7.RowCount - 1
            Dim resim As Bitmap
            Try
                Dim ms As New MemoryStream()
                ' When Resim is DBNull, the conversion to Byte() throws InvalidCastException, and
                ' the catch uses the default picture.
                Dim bimg As Byte() = DataGridView7("Resim", i).Value
                Dim img As Image = Nothing
                ms = New MemoryStream(bimg)

                ' The stream is decoded and scaled to the configured size, so all tiles match
                ' whatever the source image size is.
                resim = New Bitmap(Image.FromStream(ms), ResimGenislik, ResimYukseklik)
            Catch ex As InvalidCastException
                ' The fallback picture is the file Dosya\Resim.jpg under the startup folder. Other
                ' exceptions, such as unreadable image data, are not caught here.
                resim = New Bitmap(Image.FromFile(Application.StartupPath & "\Dosya\Resim.jpg"), ResimGenislik, ResimYukseklik)
            End Try
            ' urunlabel and urunresmi are reassigned for each row, so the click handlers find the
            ' clicked tile through sender, not these fields.
            urunlabel = New Label

            urunlabel.BackColor = Color.Black
            urunlabel.ForeColor = Color.White
            urunlabel.Font = New Font("Tahoma", 8)
            urunlabel.AutoSize = False
            urunlabel.Width = ResimGenislik
            ' Caption is the name plus the VAT-inclusive price as currency with two decimals, in
            ' the current culture.
            urunlabel.Text = DataGridView7("Stok_Adi", i).Value & " " & FormatCurrency(DataGridView7("SatisFiyati1", i).Value, 2)
            ' The stock code in Tag is what the click handler uses to find or create the sale row.
            urunlabel.Tag = DataGridView7("Stok_Kodu", i).Value
            urunlabel.TextAlign = ContentAlignment.MiddleCenter

            urunresmi = New PictureBox
            urunresmi.Image = resim
            urunresmi.Tag = DataGridView7("Stok_Kodu", i).Value
            urunresmi.Height = ResimYukseklik
            urunresmi.Width = ResimGenislik
            urunresmi.SizeMode = PictureBoxSizeMode.StretchImage

            ' The picture is added before its label, so in the flow layout each image is followed
            ' by its caption.
            FLayoutSikKullanilanlar.Controls.Add(urunresmi)
            FLayoutSikKullanilanlar.Controls.Add(urunlabel)
            AddHandler urunresmi.Click, AddressOf urunresmi_Click
            AddHandler urunlabel.Click, AddressOf urunlabel_Click
        Next

    End Sub

    ''' <summary>
    ''' Returns the first row's value of the given column as Int32, or varsayilan when there is no
    ''' row, the value is null or it is blank. E.g. 120 gives 120, and blank gives the default. The
    ''' column name is joined into the SQL text, so only fixed setting names should be passed.
    ''' </summary>
    Private Function SabitDegerAl(kolon As String, varsayilan As Int32) As Int32
        Dim tablo As New DataTable
        Dim diz As New SqlDataAdapter("SELECT " & kolon & " From TBL_HSSABIT WHERE Sirket_Kodu=@SirketKodu", baglanti)
        diz.SelectCommand.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        diz.Fill(tablo)
        If tablo.Rows.Count > 0 AndAlso Not IsDBNull(tablo.Rows(0)(kolon)) AndAlso Trim(tablo.Rows(0)(kolon).ToString()) <> "" Then
            Return Convert.ToInt32(tablo.Rows(0)(kolon))
        End If
        Return varsayilan
    End Function

    ''--sık satılan ürünler resme basınca aktarmaya gidiyor
    Private Sub urunresmi_Click(sender As Object, e As EventArgs)
        Dim secilen As PictureBox
        secilen = sender
        Dim eklestimi As Integer
        Dim YetkiVarmi As Boolean
        Yetki_Sorgula("805", YetkiVarmi)		'yetki kodu 805	- Satış_Ekranı Sık Kullanılanlar
        If YetkiVarmi = True Then

            ' Every row with the same trimmed stock code, a Tip equal to the current mode and a
            ' mode of "S" or "I" is updated. The loop does not stop at the first match.
            For Each drumun As DataGridViewRow In DataGridSatis.Rows
                If Trim(drumun.Cells.Item("StokKodu").Value) = Trim(secilen.Tag) And drumun.Cells("Tip").Value = "S" And TextBox13.Text = "S" Then
                    ' TextBox2 is the quantity to add. The line total uses the price rounded to
                    ' two places away from zero, e.g. quantity 3 at 12.345 gives 3 × 12.35 =
                    ' 37.05.
                    drumun.Cells("Miktar").Value = drumun.Cells("Miktar").Value + CDbl(TextBox2.Text)
                    drumun.Cells("kdvli_tutar").Value = drumun.Cells("Miktar").Value * Math.Round(CDbl(drumun.Cells("kdvli_fiyat").Value), 2, MidpointRounding.AwayFromZero)
                    celleave()
                    ' Resetting to 1 makes the next addition a single unit unless the cashier
                    ' changes it.
                    TextBox2.Text = 1
                    Satirtoplamlarial()
                    eklestimi = 1
                    If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                        MusteriEkraninaYolla()
                    Else

                    End If
                End If
                If Trim(drumun.Cells.Item("StokKodu").Value) = Trim(secilen.Tag) And drumun.Cells("Tip").Value = "I" And TextBox13.Text = "I" Then
                    drumun.Cells("Miktar").Value = drumun.Cells("Miktar").Value + CDbl(TextBox2.Text)
                    drumun.Cells("kdvli_tutar").Value = drumun.Cells("Miktar").Value * Math.Round(CDbl(drumun.Cells("kdvli_fiyat").Value), 2, MidpointRounding.AwayFromZero)
                    celleave()
                    TextBox2.Text = 1
                    Satirtoplamlarial()
                    eklestimi = 1
                    If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                        MusteriEkraninaYolla()
                    Else

                    End If
                End If
            Next
            ' With no matching row, a new one is appended with the stock code and mode. The
            ' BirimFiyat, Kdv and Miktar cells read next come from that row after
            ' StokKoduAra(False) runs on it.
            If eklestimi = 0 Then
                DataGridSatis.Rows.Insert(DataGridSatis.Rows.Count, 1)
                DataGridSatis("StokKodu", DataGridSatis.Rows.Count - 1).Value = secilen.Tag
                DataGridSatis("Tip", DataGridSatis.Rows.Count - 1).Value = TextBox13.Text
                StokKoduAra(False)
                ' The VAT price uses the unit price rounded to four places, e.g. 10.12345 at rate
                ' 18 gives 10.1235 × 1.18 = 11.94573.
                DataGridSatis("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridSatis("BirimFiyat", DataGridSatis.Rows.Count - 1).Value), 4) * ((DataGridSatis("Kdv", DataGridSatis.Rows.Count - 1).Value + 100) / 100)

                ' The total rounds that price to two places first, e.g. quantity 2 gives 2 × 11.95
                ' = 23.90.
                DataGridSatis("kdvli_tutar", DataGridSatis.Rows.Count - 1).Value = DataGridSatis("Miktar", DataGridSatis.Rows.Count - 1).Value * Math.Round(CDbl(DataGridSatis("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value), 2, MidpointRounding.AwayFromZero)
                Satirtoplamlarial()
                If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                    MusteriEkraninaYolla()
                Else

                End If
            End If

            ' After a picture click the mode goes back to sale, so return mode lasts for one
            ' addition made this way.
            TextBox13.Text = "S"
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
        Else
            Dim result As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr +
            Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
        End If

    End Sub

    ''--sık kullanılanlar labela basınca aktarmaya gidiyor
    Private Sub urunlabel_Click(sender As Object, e As EventArgs)
        Dim secilen As Label
        secilen = sender
        Dim i As Integer
        Dim eklestimi As Integer
        Dim YetkiVarmi As Boolean
        Yetki_Sorgula("805", YetkiVarmi)		'yetki kodu 805	- Satış_Ekranı Sık Kullanılanlar
        If YetkiVarmi = True Then
            For i = 0 To DataGridSatis.Rows.Count - 1
                ' Unlike the picture handler, stock codes are compared without trimming, and any
                ' Tip equal to the current mode matches.
                If DataGridSatis("StokKodu", i).Value = secilen.Tag And DataGridSatis("Tip", i).Value = TextBox13.Text Then
                    DataGridSatis("Miktar", i).Value = CDbl(DataGridSatis("Miktar", i).Value) + CDbl(TextBox2.Text)
                    DataGridSatis("kdvli_tutar", i).Value = DataGridSatis("Miktar", i).Value * Math.Round(CDbl(DataGridSatis("kdvli_fiyat", i).Value), 2, MidpointRounding.AwayFromZero)
                    ' This handler leaves TextBox2 and TextBox13 unchanged afterwards.
                    celleave()
                    Satirtoplamlarial()
                    If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                        MusteriEkraninaYolla()
                    Else

                    End If
                    eklestimi = 1
                End If
            Next
            ''--eğer gelen stok kodu düzenleme yada ekleme sonucu bulunmuyorsa
            ''--demekki yeni ürün
            ''--yeni satışa aktarıyoruz
            If eklestimi = 0 Then
                DataGridSatis.Rows.Insert(DataGridSatis.Rows.Count, 1)
                DataGridSatis("StokKodu", DataGridSatis.Rows.Count - 1).Value = secilen.Tag
                DataGridSatis("Tip", DataGridSatis.Rows.Count - 1).Value = TextBox13.Text
                ' Scrolls the grid so the newly added last row is visible.
                DataGridSatis.FirstDisplayedScrollingRowIndex = DataGridSatis.RowCount - 1
                StokKoduAra(False)
                DataGridSatis("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridSatis("BirimFiyat", DataGridSatis.Rows.Count - 1).Value), 4) * ((DataGridSatis("Kdv", DataGridSatis.Rows.Count - 1).Value + 100) / 100)

                DataGridSatis("kdvli_tutar", DataGridSatis.Rows.Count - 1).Value = DataGridSatis("Miktar", DataGridSatis.Rows.Count - 1).Value * Math.Round(CDbl(DataGridSatis("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value), 2, MidpointRounding.AwayFromZero)
                Satirtoplamlarial()
                If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                    MusteriEkraninaYolla()
                Else

                End If
            End If
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
        Else
            Dim result As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr +
            Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
        End If

    End Sub

    ''' <summary>Disposes the tiles of a panel with their pictures and the labels' fonts, before the panel is cleared.</summary>
    Private Sub KutucuklariBirak(panel As FlowLayoutPanel)
        ' The controls are copied to an array first, because disposing a control removes it from
        ' the collection being looped over.
        For Each eski As Control In panel.Controls.Cast(Of Control)().ToArray()
            ' The image and font are taken before Dispose; the null-conditional calls below skip
            ' the control types that have neither.
            Dim resmi As Image = If(TypeOf eski Is PictureBox, DirectCast(eski, PictureBox).Image, Nothing)
            Dim yazitipi As Font = If(TypeOf eski Is Label, eski.Font, Nothing)
            eski.Dispose()
            resmi?.Dispose()
            yazitipi?.Dispose()
        Next
    End Sub

End Class

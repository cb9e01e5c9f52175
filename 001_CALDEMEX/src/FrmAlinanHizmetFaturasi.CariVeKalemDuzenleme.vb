' Handles party (cari) picking, line-item grid editing, movement history and order-quantity
' updates for the purchased service invoice form. Buttons open the shared FrmCariListe,
' FrmVergiListesi or FrmHizmetListesi forms after writing a caller tag string into one of their
' text boxes. The party checks read TBLCARI through Tek_Deger_Al to get the lock flag and the
' discount rate. Edits in DataGridKalemler fill in defaults, derive the net unit price from the
' entered price and VAT mode, format amounts, call Satirtoplamlarial and check the unit against
' TBLHZMT. All queries share the form's baglanti connection and the branch code in
' FrmGiris.txtsubekodu, and most steps act on the row of DataGridKalemler.CurrentCell.
Partial Public Class FrmAlinanHizmetFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the shared party list as a child of the same MDI parent, writes the caller tag into
    ''' its TextBox6, clears it with Temizle and focuses its TextBox1.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Hizmet Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Same steps as Button1_Click, bound to a second button.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Alınan Hizmet Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Focus highlighting: each input turns light yellow and its caption blue while focused, and
    ''' the matching LostFocus handler restores white and black; the pairs below follow the same
    ''' pattern.
    ''' </summary>
    Private Sub TextBox27_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox27.GotFocus
        TextBox27.BackColor = Color.LightYellow
        Label25.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox27_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox27.LostFocus
        TextBox27.BackColor = Color.White
        Label25.ForeColor = Color.Black
    End Sub

    Private Sub TextBox28_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox28.GotFocus
        TextBox28.BackColor = Color.LightYellow
        Label26.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox28_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox28.LostFocus
        TextBox28.BackColor = Color.White
        Label26.ForeColor = Color.Black
    End Sub

    Private Sub TextBox30_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox30.GotFocus
        TextBox30.BackColor = Color.LightYellow
        Label28.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox30_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox30.LostFocus
        TextBox30.BackColor = Color.White
        Label28.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The handler names say TextBox29 and DateTimePicker2, but the Handles clauses bind them to
    ''' txtirsaliyeno and DtIrsaliyetarihi.
    ''' </summary>
    Private Sub TextBox29_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtirsaliyeno.GotFocus
        txtirsaliyeno.BackColor = Color.LightYellow
        Label27.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox29_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtirsaliyeno.LostFocus
        txtirsaliyeno.BackColor = Color.White
        Label27.ForeColor = Color.Black
    End Sub

    Private Sub DateTimePicker2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtIrsaliyetarihi.GotFocus
        DtIrsaliyetarihi.BackColor = Color.LightYellow
        Label29.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtIrsaliyetarihi.LostFocus
        DtIrsaliyetarihi.BackColor = Color.White
        Label29.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Here the caption that is highlighted is the whole GroupBox10 rather than a label.
    ''' </summary>
    Private Sub TextBox31_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox31.GotFocus
        TextBox31.BackColor = Color.LightYellow
        GroupBox10.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox31_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox31.LostFocus
        TextBox31.BackColor = Color.White
        GroupBox10.ForeColor = Color.Black
    End Sub


    ''' <summary>
    ''' Loads the stock movement history for the grid row holding the current cell into
    ''' DataGridView12, and only when the Hareketler tab is selected. RowCount - 1 &gt; 0 needs at
    ''' least two rows, so a grid with one row shows nothing; Siparisleri_Faturalandır likewise
    ''' leaves the last row out.
    ''' </summary>
    Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then

            ' RadioButton1 lists every movement of the item for this branch with F='0', newest
            ' first; RadioButton2 below adds a filter on the party code in txtcarikod.
            If RadioButton1.Checked = True Then
                Dim Kayitlar As New BindingSource
                Dim hareketSet As New DataSet
                Dim stlkhar2 As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim Komut3 As New SqlClient.SqlCommand(stlkhar2, baglanti)
                ' The item is matched on both code and name, so a row whose name differs from the
                ' stored one finds no movements.
                Komut3.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                Komut3.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                Komut3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim Adaptor3 As New SqlClient.SqlDataAdapter(Komut3)
                ' Fill opens and closes baglanti itself when the connection is closed; the table
                ' name is only the key used to read the table back on the next line.
                Adaptor3.Fill(hareketSet, "TBLSTOKhar")
                Kayitlar.DataSource = hareketSet.Tables("TBLSTOKhar")
                DataGridView12.DataSource = Kayitlar
                DataGridView12.Refresh()

                ' Columns are looked up by the query's field names, so this block must follow the
                ' DataSource assignment and must change together with the SELECT list.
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
                Dim Kayitlar As New BindingSource
                Dim hareketSet As New DataSet
                ' Same query as above plus Cari_Kodu=@Cari_Kodu; an empty txtcarikod matches only
                ' rows whose party code is empty.
                Dim stlkhar2 As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim Komut3 As New SqlClient.SqlCommand(stlkhar2, baglanti)
                Komut3.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
                Komut3.Parameters.AddWithValue("@Stok_Adi", Convert.ToString(DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value))
                Komut3.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                Komut3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim Adaptor3 As New SqlClient.SqlDataAdapter(Komut3)
                Adaptor3.Fill(hareketSet, "TBLSTOKhar")
                Kayitlar.DataSource = hareketSet.Tables("TBLSTOKhar")
                DataGridView12.DataSource = Kayitlar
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


    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIptal.Click
        Dim uyari As Integer
        ' Asks Yes/No before closing, and No leaves the form open with its edits. The doubled plus
        ' before MsgBoxHelp is a unary plus, so the style is still the sum of the three flags.
        uyari = MsgBox("Uyarı : " & Chr(13) & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", MsgBoxStyle.Question + MsgBoxStyle.YesNo + +MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If uyari = vbYes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Runs a parameterized query and returns the field alan of its first row, or varsayilan when
    ''' there is no row or the field is NULL. For example, an unknown Cari_Kod gives zero rows, so
    ''' the caller's default comes back. Callers build new SqlParameter objects on every call, since
    ''' one SqlParameter cannot be added to two commands.
    ''' </summary>
    Private Function Tek_Deger_Al(ByVal sorgu As String, ByVal alan As String, ByVal varsayilan As Object, ByVal ParamArray parametreler() As SqlClient.SqlParameter) As Object
        Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddRange(parametreler)
        Dim tablo As New DataTable
        Dim adaptor As New SqlClient.SqlDataAdapter(komut)
        adaptor.Fill(tablo)
        If tablo.Rows.Count > 0 AndAlso Not IsDBNull(tablo.Rows(0)(alan)) Then
            Return tablo.Rows(0)(alan)
        End If
        Return varsayilan
    End Function

    Sub Cari_Kontrol_Yap()
        Dim cari_kilit As String
        ' A missing party and a NULL Kilit both collapse to "", which the Else branch reports as
        ' lock information that could not be reached.
        cari_kilit = Convert.ToString(Tek_Deger_Al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", "Kilit", "", New SqlClient.SqlParameter("@Cari_Kod", txtcarikod.Text), New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        If cari_kilit <> "" Then
            ' Only the exact value Etkin blocks the party, and the code and name boxes are then
            ' cleared; any other non-empty value passes without a message.
            If cari_kilit = "Etkin" Then
                MsgBox("Uyarı : " & Chr(13) & "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", MsgBoxStyle.Information + +MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Exit Sub
            Else
            End If

        Else
            MsgBox("Uyarı : " & Chr(13) & "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", MsgBoxStyle.Information + +MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Sub Cari_Iskonto_Getir()
        Dim cariindirimi As String
        ' Falls back to "0" when the party or its Iskonto_Orani is missing, so the row gets a zero
        ' discount rather than an error.
        cariindirimi = Convert.ToString(Tek_Deger_Al("SELECT Iskonto_Orani FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", "Iskonto_Orani", "0", New SqlClient.SqlParameter("@Cari_Kod", txtcarikod.Text), New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        Try
            DataGridKalemler.Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value = cariindirimi
        Catch ex As ArgumentOutOfRangeException
            MsgBox("Uyarı : " & Chr(13) & "CARIYE AIT ISKONTO BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", MsgBoxStyle.Information + +MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End Try
    End Sub

    ''' <summary>
    ''' Unlike Button1, this sets a different caller tag and shows the list without setting
    ''' MdiParent, calling Temizle or moving focus.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        FrmCariListe.TextBox6.Text = "Alınan Hizmet Faturası Sevkiyat"
        FrmCariListe.Show()
    End Sub

    ''' <summary>
    ''' Subtracts each invoice row's Miktar from Bekleyen_Miktar of the order line whose Primary_Key
    ''' is in the row's Primary cell. For example, 10 pending with a Miktar of 4 leaves 6. Each call
    ''' subtracts again, so it must run once per invoice.
    ''' </summary>
    Sub Siparisleri_Faturalandır()
        Dim as2 As Integer
        ' Stops at Rows.Count - 2, which leaves the last grid row out.
        For as2 = 0 To DataGridKalemler.Rows.Count - 2
            Dim Tablom As New DataSet
            Dim Kayitlar As New BindingSource
            Dim alsatsipar As String = "UPDATE [TBL_VDSIPARIS]   SET [Bekleyen_Miktar] = [Bekleyen_Miktar]-@Miktar WHERE Primary_Key=@Primary_Key"
            Dim alsatsiparKomut2 As New SqlClient.SqlCommand(alsatsipar, baglanti)
            ' CDbl throws on an empty or non-numeric Miktar and ends the loop; rows before it are
            ' already updated, since each UPDATE runs on its own.
            alsatsiparKomut2.Parameters.AddWithValue("@Miktar", CDbl(DataGridKalemler.Item("Miktar", as2).Value))
            alsatsiparKomut2.Parameters.AddWithValue("@Primary_Key", Convert.ToString(DataGridKalemler.Item("Primary", as2).Value))
            Dim alsatsiparadaptor2 As New SqlClient.SqlDataAdapter(alsatsiparKomut2)
            ' ExecuteNonQuery does not open the connection, so baglanti must already be open when
            ' this runs.
            alsatsiparKomut2.ExecuteNonQuery()
        Next
    End Sub


    Private Sub DataGridView11_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellClick
        ' The late-bound comparison treats a Nothing cell as "", so a fresh row also gets the
        ' default type Hizmet; CellEnter repeats this.
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Hizmet"
        End If
    End Sub

    ''' <summary>
    ''' After any cell edit, rebuilds the current row: net unit price, defaults for empty cells and
    ''' number formatting, then the totals call and a unit check.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit
        ' With Kdv_D_H = Dahil the entered price Birim_Fiyat2 includes VAT and is divided by (100
        ' + Kdv) / 100. For example, 118 with a Kdv of 18 gives 118 / 1.18 = 100. This unrounded
        ' result is overwritten by the rounded block below.
        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value

        End If

        If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Dahil" Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value) / 100), 4)
        Else
            ' An empty Birim_Fiyat2 is taken as 0 before rounding to 4 decimals.
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(If(Convert.ToString(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value) = "", 0, CDbl(DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value)), 4)

        End If

        If DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = "0"
        End If

        ' FormatNumber stores a culture-formatted string rather than a number, with 4 decimals in
        ' Birim_Fiyat and 2 in Kdv_Tutari below.
        If DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value, 4)
        End If

        If DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        Else
            DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Kdv_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        End If

        ' Comparing a numeric cell with "" converts "" to a number and throws
        ' InvalidCastException, which is swallowed here. If the Kdv check throws, the Tutar check
        ' is skipped as well.
        Try
            If DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            End If

            If DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = Math.Round(0D, 4)
            End If
        Catch ex As InvalidCastException

        End Try
        ' Called only after the defaults are written, so it sees filled Miktar, Kdv and Tutar
        ' cells.
        Satirtoplamlarial()

        Dim brmegad As Integer
        If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

                ' Counts TBLHZMT entries for this branch with this service code, which is held in
                ' Stok_Kodu, and this unit. A count of 0, or no result, means the unit is not
                ' valid for the service. The warning does not clear the unit.
                brmegad = CInt(Tek_Deger_Al("SELECT COUNT (Hizmet_Adi) As Sayi FROM TBLHZMT WHERE  Hizmet_Kodu=@Hizmet_Kodu AND  Birim=@Birim AND Sirket_Kodu=@Sirket_Kodu", "Sayi", 0, New SqlClient.SqlParameter("@Hizmet_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)), New SqlClient.SqlParameter("@Birim", Convert.ToString(DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value)), New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
                If brmegad < 1 Then
                    Dim kasa As Integer
                    kasa = DataGridKalemler.CurrentCell.RowIndex
                    MsgBox("Uyarı : " & Chr(13) & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Fatura\Alınan Hizmet Faturası", MsgBoxStyle.Information + +MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                Else

                End If
            Else

            End If
        Else

        End If

    End Sub


    ''' <summary>
    ''' On entering any cell, sets the default type and opens a lookup form that depends on the
    ''' row's contents and the column being entered.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Hizmet"
        End If


        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            ' On a row with code, name and type filled, entering an empty Vergi_Kodu cell opens
            ' the tax list with the caller tag.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                    FrmVergiListesi.TextBox1.Text = "Alınan Hizmet Faturası"
                    FrmVergiListesi.Show()
                End If

            End If

        End If

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            ' On a row with no code and no name, entering the Stok_Kodu column opens the service
            ' list, except on Indirim rows.
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Stok_Kodu").Index Then
                    FrmHizmetListesi.TextBox1.Text = "Alınan Hizmet Faturası"
                    FrmHizmetListesi.Show()
                End If
            End If
        End If

    End Sub

End Class

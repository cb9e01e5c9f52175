' Loads, shows and prints an invoice that charges a payment-term difference to a customer.
' Fatura_Bul_Goster reads one header row from TBL_SGFATURA and its lines from TBL_SDFATURA by
' TxtIslemNo and the branch code, fills the form, then runs the customer lock check and
' recalculates totals. Grid edit events reformat amounts and call Satirtoplamial again, so the
' total boxes follow the grid. Dizayn_Ac lists the report templates, and the preview and design
' buttons pass the chosen one to Fatura_Hazırla, which reads the data fresh from the database and
' hands it to FastReport. All queries share the connection baglanti, so every reader must be
' closed before the next command runs.
Imports System.Data.SqlClient


Partial Public Class FrmVerilenVadeFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the shared account list as a child of this form's MDI parent. TextBox6 is set to this
    ''' module's title before the list opens, and the list is cleared before it is shown, then its
    ''' search box gets focus.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Vade Farkı Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If TextBox8.Text <> "Fatura Modulu" Then
            FrmCariListe.MdiParent = Me.MdiParent
            FrmCariListe.TextBox6.Text = "Verilen Vade Farkı Faturası"
            FrmCariListe.Temizle()
            FrmCariListe.Show()
            FrmCariListe.TextBox1.Focus()
        Else
            FrmCariListe.MdiParent = Me.MdiParent
            FrmCariListe.TextBox6.Text = "Verilen Vade Farkı Faturası"
            FrmCariListe.Temizle()
            FrmCariListe.Show()
            FrmCariListe.TextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Cancel asks before closing, because closing drops unsaved edits. MsgBox returns a
    ''' MsgBoxResult, which is kept in a Byte and compared with vbYes, so any other answer leaves
    ''' the form open.
    ''' </summary>
    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles BtnIptal.Click
        Dim msj As Byte = MsgBox("Uyarı : " & vbCr &
                                 "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr &
                                 "Dizin : " & vbCr &
                                 Application.ExecutablePath & vbCr &
                                 "Gecerli Modul : Fatura\Verilen Vade Farkı Faturası", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If msj = vbYes Then
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Reads the Kilit value of the chosen account for the current branch. An empty result means no
    ''' value was found, and the user is warned. A value of "Etkin" means the account is locked: the
    ''' code and name are cleared and the method returns before the e-invoice check. In every other
    ''' case, including the not-found warning, Cari_Efatura_Kontrol still runs.
    ''' </summary>
    Sub Cari_Kontrol_Yap()


        Dim KAYIT_STR As String

        ' Quotes are doubled so that an apostrophe in either code stays inside the SQL string
        ' literal.
        strdeger_al("SELECT Kilit FROM TBLCARI WHERE Cari_Kod='" + Replace(txtcarikod.Text, "'", "''") + "' And Sirket_Kodu='" + Replace(FrmGiris.txtsubekodu.Text, "'", "''") + "'", "Kilit", "", KAYIT_STR)
        If KAYIT_STR <> "" Then


            If KAYIT_STR = "Etkin" Then
                MsgBox("Uyarı : " & vbCr &
                             "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" & vbCr &
                             "Dizin : " & vbCr &
                             Application.ExecutablePath & vbCr &
                             "Gecerli Modul : Fatura\Verilen Vade Farkı Faturası", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Exit Sub
            End If
        Else
            MsgBox("Uyarı : " & vbCr &
                             "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." & vbCr &
                             "Dizin : " & vbCr &
                             Application.ExecutablePath & vbCr &
                             "Gecerli Modul : Fatura\Verilen Vade Farkı Faturası", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Cyletix Yazılım")

        End If
        Cari_Efatura_Kontrol()
    End Sub

    ''' <summary>
    ''' The grid and customer fields are cleared first, so a number with no match leaves an empty
    ''' form and Label30 set to "0", not data from an earlier invoice.
    ''' </summary>
    Sub Fatura_Bul_Goster()
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""
        Dtfaturatarihi.Value = Now
        Dim SQLquery As String
        ' F='0' limits the search to rows with that flag. At most one header is read, because only
        ' the first row is used.
        SQLquery = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim sorgu As New SqlCommand(SQLquery, baglanti)
        sorgu.Connection = baglanti
        sorgu.CommandText = SQLquery
        sorgu.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sorgu.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim sdr12 As SqlDataReader = sorgu.ExecuteReader()
        If sdr12.Read Then
            faturaprimary = sdr12("Primary_Key").ToString()
            txtfaturano.Text = sdr12("Fatura_No").ToString()
            TextBox2.Text = sdr12("Zaman").ToString()
            TextBox8.Text = sdr12("Kdv_Muafiyet_Kodu").ToString()
            TextBox25.Text = sdr12("Otv_Muafiyet_Kodu").ToString()
            CBoxSenaryo.Text = sdr12("Senaryo").ToString()
            ComboBox6.Text = sdr12("Fatura_Tipi").ToString()
            ComboEtiket.Text = sdr12("Etiket").ToString()
            txtETTN.Text = sdr12("UUID").ToString()
            ' CDate needs a real date in these columns, so a header with Tarih, Irsaliye_Tarihi,
            ' Odeme_Tarihi or Tasima_Tarihi empty throws here.
            Dtfaturatarihi.Value = CDate(sdr12("Tarih"))
            txtcarikod.Text = sdr12("Cari_Kodu").ToString()
            txtcariadi.Text = sdr12("Cari_Adi").ToString()
            CBoxGonderimTipi.Text = sdr12("Gonderim_Tipi").ToString()
            CboxPlasiyer.Text = sdr12("Plasiyer_Adi").ToString()
            TxtIrsaliyeNo.Text = sdr12("Irsaliye_No").ToString()
            TextBox30.Text = sdr12("Irsaliye_Turu").ToString()
            DtIrsaliyeTarihi.Value = CDate(sdr12("Irsaliye_Tarihi"))
            TextBox31.Text = sdr12("Aciklama").ToString()
            txtnot1.Text = sdr12("Notlar1").ToString()
            txtnot2.Text = sdr12("Notlar2").ToString()
            txtnot3.Text = sdr12("Notlar3").ToString()
            txtnot4.Text = sdr12("Notlar4").ToString()

            ' The text form of the bit column ("True"/"False") is converted back to Boolean by VB.
            CheckBox2.Checked = sdr12("Internet_Satis").ToString()
            TextBox53.Text = sdr12("Website").ToString()
            ComboBox4.Text = sdr12("Odeme_Yontemi").ToString()
            TextBox5.Text = sdr12("Odeme_Yontemi_Aciklama").ToString()
            DtOdemeTarihi.Value = CDate(sdr12("Odeme_Tarihi"))
            DtTasimaTarihi.Value = CDate(sdr12("Tasima_Tarihi"))
            TextBox54.Text = sdr12("Tasiyici_Unvan").ToString()
            TextBox55.Text = sdr12("Tasiyici_VKN_TCKN").ToString()
            ' Iptal is read before the reader closes, because a closed reader can no longer return
            ' the value.
            Dim iptal As Object = sdr12("Iptal")
            ' The reader must close before Cari_Kontrol_Yap runs its own query on the same
            ' connection. A SqlConnection allows only one open reader unless multiple active
            ' result sets are enabled.
            sdr12.Close()
            Cari_Kontrol_Yap()
            ' A cancelled invoice can be viewed and printed, but the save button is turned off.
            If iptal = True Then
                BtnKaydet.Enabled = False
            End If

            Dim SQLquery4 As String
            ' Lines come back in Primary_Key order, and each one is inserted at the next index, so
            ' the grid keeps the order in which they were saved.
            SQLquery4 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim sorgu4 As New SqlCommand(SQLquery4, baglanti)
            sorgu4.Connection = baglanti
            sorgu4.CommandText = SQLquery4
            sorgu4.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            sorgu4.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim sdr14 As SqlDataReader = sorgu4.ExecuteReader()
            Dim counter As Integer = 0

            While sdr14.Read
                DataGridKalemler.Rows.Insert(counter, 1)
                DataGridKalemler.Item("Tur", counter).Value = sdr14.Item("Tur").ToString()
                DataGridKalemler.Item("Kdv", counter).Value = sdr14.Item("Kdv").ToString()

                DataGridKalemler.Item("Tutar", counter).Value = sdr14.Item("Tutar").ToString()
                DataGridKalemler.Item("Kdv_Tutari", counter).Value = sdr14.Item("Kdv_Tutari").ToString()
                DataGridKalemler.Item("ReasonCode", counter).Value = sdr14("ReasonCode").ToString()
                DataGridKalemler.Item("Vergi_Kodu", counter).Value = sdr14("Vergi_Kodu").ToString()
                DataGridKalemler.Item("Vergi_Orani", counter).Value = sdr14("Vergi_Orani").ToString()
                DataGridKalemler.Item("Vergi_Tutari", counter).Value = sdr14("Vergi_Tutari").ToString()
                counter = counter + 1
            End While
            sdr14.Close()
            ' Totals are rebuilt from the loaded lines. Stored Kdv_Tutari and Vergi_Tutari values
            ' are recalculated there from Tutar and the rates.
            Satirtoplamial()
        Else
            sdr12.Close()
            Label30.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' After an edit, Tutar and K_Vade_Farki in the current row are rewritten with two decimals. A
    ''' value that FormatNumber cannot handle, such as text, becomes 0.00, and then the totals are
    ''' recomputed.
    ''' </summary>
    Private Sub DataGridView11_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEndEdit

        Try

            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        Catch ex As Exception
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try

            DataGridKalemler.Item("K_Vade_Farki", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("K_Vade_Farki", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        Catch ex As Exception
            DataGridKalemler.Item("K_Vade_Farki", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Satirtoplamial()
    End Sub

    ''' <summary>
    ''' Recomputes each line's taxes and the invoice totals. The loop stops at Rows.Count - 2 to
    ''' skip the grid's empty new-entry row.
    ''' </summary>
    Sub Satirtoplamial()
        Dim EkVergiler As Double
        Dim Vergitutar As Double
        Dim vergi_tutar As Double
        Dim kDV As Double
        Dim rowCount As Integer

        Try

            For rowCount = 0 To DataGridKalemler.Rows.Count - 2
                ' Line VAT is Tutar × Kdv / 100, rounded to 4 places. For example, Tutar 1000 at
                ' Kdv 20 gives 200.
                DataGridKalemler.Item("Kdv_Tutari", rowCount).Value = Math.Round((DataGridKalemler.Item("Tutar", rowCount).Value * DataGridKalemler.Item("Kdv", rowCount).Value) / 100, 4)
                ' Tax code 9015 is treated as withholding on the VAT, not on the amount. With
                ' Kdv_Tutari 200 and Vergi_Orani 50, 100 is added to EkVergiler. The line's own
                ' Vergi_Tutari is set to 0, and the invoice type becomes TEVKIFAT.
                If DataGridKalemler.Item("Vergi_Kodu", rowCount).Value = "9015" Then
                    EkVergiler = EkVergiler + Math.Round((DataGridKalemler.Item("Kdv_Tutari", rowCount).Value * DataGridKalemler.Item("Vergi_Orani", rowCount).Value) / 100, 4) 'kdv tutar kısmını vergi orana göre hesapladık
                    ComboBox6.Text = "TEVKIFAT"
                    DataGridKalemler.Item("Vergi_Tutari", rowCount).Value = 0
                Else
                    ' Any other code charges Vergi_Orani on Tutar itself. For example, 1000 at 5
                    ' gives 50, which adds to Vergitutar.
                    DataGridKalemler.Item("Vergi_Tutari", rowCount).Value = Math.Round((DataGridKalemler.Item("Tutar", rowCount).Value * DataGridKalemler.Item("Vergi_Orani", rowCount).Value) / 100, 4)
                    Vergitutar = Vergitutar + DataGridKalemler.Item("Vergi_Tutari", rowCount).Value
                End If
                vergi_tutar = vergi_tutar + DataGridKalemler.Item("Tutar", rowCount).Value
                kDV = kDV + DataGridKalemler.Item("Kdv_Tutari", rowCount).Value

            Next


            txtutar.Text = FormatNumber(vergi_tutar, 2)
            TextBox13.Text = FormatNumber(kDV, 2)
            TxtToplamEkVergiler.Text = FormatNumber(Math.Round(Vergitutar, 2), 2)
            ' Grand total = amount + other taxes + VAT − withholding. For example, 1000 + 0 + 200
            ' − 100 = 1100. Passing -1 digits tells FormatNumber to use the regional default
            ' number of decimals.
            TextBox16.Text = FormatNumber(vergi_tutar + Vergitutar + (kDV + (0 - EkVergiler)), -1)
            ' Withholding is shown as a negative figure.
            TextBox61.Text = FormatNumber(0 - EkVergiler, 2)


        Catch ex As Exception
            ' Any failure in the loop, such as a non-numeric or empty cell, resets these four
            ' boxes to zero. TxtToplamEkVergiler keeps its earlier value.
            txtutar.Text = FormatNumber(0, 2)
            TextBox13.Text = FormatNumber(0, 2)
            TextBox16.Text = FormatNumber(0, 2)
            TextBox61.Text = FormatNumber(0, 2)
        End Try

    End Sub

    ''' <summary>
    ''' Runs the same formatting and recalculation as CellEndEdit each time focus leaves a cell, so
    ''' moving away without editing also refreshes the totals.
    ''' </summary>
    Private Sub DataGridView11_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellLeave
        Try

            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        Catch ex As Exception
            DataGridKalemler.Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try

            DataGridKalemler.Item("K_Vade_Farki", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler.Item("K_Vade_Farki", DataGridKalemler.CurrentCell.RowIndex).Value, 2)
        Catch ex As Exception
            DataGridKalemler.Item("K_Vade_Farki", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Satirtoplamial()
    End Sub

    ''' <summary>
    ''' Paints 1-based row numbers, right-aligned and vertically centered, in the row header cells.
    ''' The last row, the new-entry row, is left unnumbered. Setting Handled stops the grid from
    ''' painting over the number.
    ''' </summary>
    Private Sub DataGridView11_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKalemler.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso Not e.RowIndex >=
       DataGridKalemler.Rows.Count - 1 Then
            Dim satirNo As String = (e.RowIndex + 1).ToString
            Dim siz As SizeF = e.Graphics.MeasureString(satirNo, DataGridKalemler.Font)
            Dim pt As Drawing.PointF = New PointF(e.CellBounds.Width - siz.Width, e.CellBounds.Y +
           ((e.CellBounds.Height / 2) - siz.Height / 2))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(satirNo, DataGridKalemler.Font, Brushes.Black, pt)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Because this handler exists, the grid does not show its default data-error dialog. Errors in
    ''' every context are dropped, and the CurrentCellChange branch only returns early.
    ''' </summary>
    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If (e.Context = DataGridViewDataErrorContexts.CurrentCellChange) Then
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Loads the invoice templates saved for the current branch, binds them to DataGridView10 and
    ''' lists their names in ListView1. It then shows GroupBox13 centered on the form, so the user
    ''' can pick a template to preview or design.
    ''' </summary>
    Sub Dizayn_Ac()
        Dim ds As New DataSet

        Dim bs As New BindingSource

        Dim SQLquery As String
        SQLquery = "SELECT * FROM TBLDZYN WHERE Dizayn_Modul='Fatura' AND Sirket_Kodu=@Sirket_Kodu"
        Dim komut As New SqlCommand(SQLquery, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DataAdapter As New SqlDataAdapter(komut)

        DataAdapter.Fill(ds, "dizayn")

        bs.DataSource = ds.Tables("dizayn")
        DataGridView10.DataSource = bs
        DataGridView10.Refresh()
        ListView1.Items.Clear()

        ' Names are taken from the bound grid row by row, so the list order matches the query
        ' result order.
        For i As Integer = 0 To bs.Count - 1
            ListView1.Items.Add(CStr(DataGridView10.Item("Dizayn_Adi", i).Value), 0)
        Next


        GroupBox13.Location = New Point((Me.Width - GroupBox13.Width) / 2, (Me.Height - GroupBox13.Height) / 2)
        GroupBox13.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the report data from the database, not from the form, so unsaved edits do not appear
    ''' in the output. Five tables are loaded: customer, header, lines, a second header copy, and
    ''' VAT totals. They are registered under the names the template refers to, loaded from
    ''' raporlar\&lt;Dizayn_Adi&gt;.frx, and either previewed or opened in the FastReport designer.
    ''' </summary>
    Sub Fatura_Hazırla(Dizayn_Adi As String, fatura_No As String, Cari_Kod As String, cari_Adi As String, sirket_kodu As String, goruntu As String)

        SQLQuery = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod  AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery2 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery3 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery4 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        ' Groups the lines by VAT rate and skips zero-rate lines, giving one row per rate with
        ' summed base and VAT amounts.
        SQLQuery5 = "SELECT Kdv, SUM(Kdv_Tutari) AS Kdv_Tutari, SUM(Tutar) AS Tutar, Fatura_No FROM TBL_SDFATURA where IslemNo=@IslemNo AND KDV<>'0' AND Sirket_Kodu=@Sirket_Kodu AND F='0' GROUP BY Kdv, Fatura_No"
        Dim bs As New BindingSource
        Dim ds As New DataSet

        Dim str As String
        str = SQLQuery
        Dim command As New SqlCommand(str, baglanti)
        command.Parameters.AddWithValue("@Cari_Kod", Cari_Kod)
        command.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim dma As New SqlDataAdapter(command)
        command.ExecuteNonQuery()
        Dim dt As New DataTable
        dma.Fill(dt)

        Dim bs2 As New BindingSource
        Dim ds2 As New DataSet

        Dim str2 As String
        str2 = SQLQuery2
        Dim command2 As New SqlCommand(str2, baglanti)
        command2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        command2.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim dma2 As New SqlDataAdapter(command2)
        command2.ExecuteNonQuery()
        Dim dt2 As New DataTable
        dma2.Fill(dt2)

        Dim bs3 As New BindingSource
        Dim ds3 As New DataSet

        Dim str3 As String
        str3 = SQLQuery3
        Dim command3 As New SqlCommand(str3, baglanti)
        command3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        command3.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim dma3 As New SqlDataAdapter(command3)
        command3.ExecuteNonQuery()
        Dim dt3 As New DataTable
        dma3.Fill(dt3)

        Dim bs4 As New BindingSource
        Dim ds4 As New DataSet

        Dim str4 As String
        str4 = SQLQuery4
        Dim command4 As New SqlCommand(str4, baglanti)
        command4.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        command4.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim dma4 As New SqlDataAdapter(command4)
        command4.ExecuteNonQuery()
        Dim dt4 As New DataTable
        dma4.Fill(dt4)

        Dim bs5 As New BindingSource
        Dim ds5 As New DataSet

        Dim str5 As String
        str5 = SQLQuery5
        Dim command5 As New SqlCommand(str5, baglanti)
        command5.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        command5.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim dma5 As New SqlDataAdapter(command5)
        command5.ExecuteNonQuery()
        Dim dt5 As New DataTable
        dma5.Fill(dt5)

        report1 = New FastReport.Report
        ' A missing template file makes Load throw, and the caller's catch reports the error.
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        report1.RegisterData(dt, "Cari Bilgiler")
        report1.RegisterData(dt2, "Genel Fatura Bilgileri")
        report1.RegisterData(dt3, "Detay Fatura Bilgileri")
        report1.RegisterData(dt4, "Diger Fatura Bilgileri")
        report1.RegisterData(dt5, "Fatura Kdv Tutarları")
        ' Each registered source is enabled so the template can use it without extra setup in the
        ' designer.
        report1.GetDataSource("Cari Bilgiler").Enabled = True
        report1.GetDataSource("Genel Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Detay Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Diger Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Fatura Kdv Tutarları").Enabled = True

        ' After a preview, the invoice list form is refreshed and this form closes. The design
        ' mode leaves the form open.
        If goruntu = "show" Then
            report1.Show()
            FrmFaturalar.Yenile()
            Close()
        Else
            report1.Design()
        End If

    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click

        Try
            ' With no focused template FocusedItem is Nothing. The catch selects the list and
            ' retries once, and a second failure is shown to the user.
            Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
        Catch ex As Exception
            ListView1.Select()
            Try
                Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Hides the template picker without producing a report.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        GroupBox13.Visible = False
    End Sub

    ''' <summary>
    ''' Same selection and retry logic as the preview button, but it opens the chosen template in
    ''' the designer.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
            Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
        Catch ex As Exception
            ListView1.Select()
            Try
                Fatura_Hazırla(ListView1.FocusedItem.Text, txtfaturano.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Printing goes through Fatura_YAZDIR instead of the template picker.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Fatura_YAZDIR()
    End Sub

    ''' <summary>
    ''' Hides Panel1 without other changes.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the official-information entry form, with TextBox1 set to this module's title.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click

        FrmResmiBilgiler.TextBox1.Text = "Verilen Vade Farkı Faturası"
        FrmResmiBilgiler.Show()
    End Sub

    ''' <summary>
    ''' Removes the selected row from DataGridView13 only after confirmation. With no current cell
    ''' the removal throws, and the message is shown.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click

        Dim msj As Byte = MsgBox("Seçili olan resmi bilgi silinsin mi ?", MsgBoxStyle.YesNo, "Resmi Bilgi Silme")
        If msj = vbYes Then
            Try
                DataGridView13.Rows.RemoveAt(DataGridView13.CurrentCell.RowIndex)
            Catch ex As Exception
                MsgBox(ex.Message)

            End Try
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Opens the exemptions form for a header-level KDV exemption under this module's title.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "KDV"
        FrmMuafiyetler.TextBox3.Text = "Verilen Vade Farkı Faturası"
        FrmMuafiyetler.Show()
    End Sub

    ''' <summary>
    ''' Same as the KDV button, but with OTV as the tax type.
    ''' </summary>
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click

        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OTV"
        FrmMuafiyetler.TextBox3.Text = "Verilen Vade Farkı Faturası"
        FrmMuafiyetler.Show()

    End Sub

End Class

' Sets up the sales invoice form's electronic invoice fields, builds the printed invoice through
' FastReport, and loads a saved offer into the item grid. Cari_Efatura_Kontrol reloads the
' customer's type and tax number, passes the tax number to Mim_CheckRequest, and from the reply
' picks one of three layouts: e-invoice, e-archive or plain. Teklifi_Fatura_Olustur reads an offer
' header and its lines on the shared connection baglanti, fills DataGridKalemler, and then calls
' Satirtoplamlarial. Fatura_Hazırla runs five queries on baglanti and registers each result under
' a fixed name that the chosen .frx design has to use. The remaining handlers toggle controls or
' open helper forms, putting a caller label in one of the form's text boxes first.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataGridViewColumn
Imports Tulpep.NotificationWindow
Imports System.Text.RegularExpressions


Partial Public Class FrmSatisFaturasi
    Inherits Form


    ''' <summary>
    ''' The customer lookup runs only when Label30 holds "1". Otherwise TxtVdNo keeps whatever it
    ''' already held, and that text is what Mim_CheckRequest receives below.
    ''' </summary>
    Sub Cari_Efatura_Kontrol()
        Yetki_Sorgula("1100", efaturamodulaktif)
        Yetki_Sorgula("1200", earsivmodulaktif)
        If Label30.Text = "1" Then
            ' Clearing first means that a customer code with no TBLCARI row leaves type and tax
            ' number empty instead of keeping the previous customer's values.
            CariBilgiFormuTemizle()
            Dim dst As New DataSet
            Dim bs As New BindingSource()
            Dim sqlquery As String = "SELECT * From TBLCARI WHERE Cari_Kod=@Cari_Kod "
            Dim cmd As New SqlCommand(sqlquery, baglanti)
            cmd.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
            Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
            ' The rows are bound to DataGridView5, and only its first row is read back, so any
            ' further rows with the same Cari_Kod are ignored.
            da.Fill(dst, "efatcari")
            bs.DataSource = dst.Tables("efatcari")
            DataGridView5.DataSource = bs
            DataGridView5.Refresh()
            If DataGridView5.Rows.Count > 0 Then
                TextBox32.Text = DataGridView5.Rows(0).Cells("Cari_Tipi").Value
                TxtVdNo.Text = DataGridView5.Rows(0).Cells("Vergi_Kimlik_No").Value
            End If
        End If
        ' The e-archive layout is nested inside this block, so when the e-invoice flag is off
        ' neither layout is applied, whatever the e-archive flag holds.
        If efaturamodulaktif = True Then
            Dim response3 = Mim_CheckRequest(TxtVdNo.Text)
            ComboEtiket.Items.Clear()
            ' The first entry's account_type picks the branch: a value selects the e-invoice
            ' layout, and Nothing falls through to the e-archive or plain layout.
            If Not response3(0).account_type = Nothing Then
                ' The e-invoice layout offers three scenarios and hides the send-type box, which
                ' is shown only in the e-archive branch.
                CBoxSenaryo.Items.Clear()
                CBoxSenaryo.Items.Add("TEMEL FATURA")
                CBoxSenaryo.Items.Add("TICARI FATURA")
                CBoxSenaryo.Items.Add("KAMU FATURASI")
                Label12.Visible = True
                ComboEtiket.Visible = True
                ComboEtiket.Items.Clear()
                Groupefatura.Visible = True
                Label50.Visible = True
                CBoxSenaryo.Visible = True
                Label57.Visible = False
                CBoxGonderimTipi.Text = ""
                CBoxGonderimTipi.Visible = False
                Checkirsaliyeyerinegecer.Visible = True
                Label4.Visible = True
                TxtDuzSaati.Visible = True
                Dim cari_senaryo As String
                ' The stored scenario is read in a separate query, and an empty string stands in
                ' when the customer has no row. Trim strips surrounding spaces so the text can
                ' match one of the three items just added.
                Dim senaryoCmd As New SqlCommand("Select Senaryo From TBLCARI WHERE Cari_Kod=@Cari_Kod ", baglanti)
                senaryoCmd.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
                Dim senaryoDa As SqlDataAdapter = New SqlDataAdapter(senaryoCmd)
                Dim senaryoTablo As New DataTable
                senaryoDa.Fill(senaryoTablo)
                If senaryoTablo.Rows.Count > 0 Then
                    cari_senaryo = senaryoTablo.Rows(0)("Senaryo").ToString()
                Else
                    cari_senaryo = ""
                End If
                CBoxSenaryo.Text = Trim(cari_senaryo)
                Picturefatura.Image = My.Resources.efat
                Picturefatura.Visible = True
                ' The placeholder invoice number is the four-digit year of the invoice date
                ' followed by nine zeros, 13 characters in all.
                txtfaturano.Text = DtFaturaTarihi.Value.ToString("yyyy") & "000000000"
                ' A new GUID is made only when the field is empty, so running this check again for
                ' the same invoice keeps its existing identifier.
                If (txtETTN.TextLength = 0) Then
                    txtETTN.Text = System.Guid.NewGuid().ToString()
                End If
                DataGridKalemler.Focus()
                Dim perm As Integer
                ' Alias names are collected from every reply entry whose role is "PK" and whose
                ' document_type is "Invoice". Entries with any other role or type add nothing, so
                ' the combo can stay empty.
                For perm = 0 To response3.Count - 1
                    If response3(perm).role = "PK" And response3(perm).document_type = "Invoice" Then
                        Dim etiketboyut As Integer
                        For etiketboyut = 0 To response3(perm).aliases.Count - 1
                            ComboEtiket.Items.Add(response3(perm).aliases(etiketboyut).name.ToString)
                        Next
                    End If
                Next
                ' Label30.Text is compared to the number 0, so the text "0" matches. Index 0 is
                ' set only when the loop above found an alias.
                If Label30.Text = 0 AndAlso ComboEtiket.Items.Count > 0 Then
                    ComboEtiket.SelectedIndex = 0
                End If
            Else
                ' This branch is reached only when the reply carries no account_type and e-archive
                ' use is allowed. It fixes the scenario to "EARSIV FATURA", hides the alias picker
                ' and shows the send type.
                If earsivmodulaktif = True Then
                    Groupefatura.Visible = True
                    CBoxSenaryo.Items.Clear()
                    CBoxSenaryo.Items.Add("EARSIV FATURA")
                    Label12.Visible = False
                    ComboEtiket.Visible = False
                    Label57.Visible = True
                    txtfaturano.Enabled = True
                    Label50.Visible = True
                    CBoxSenaryo.Visible = True
                    CBoxSenaryo.Text = "EARSIV FATURA"
                    Picturefatura.Image = My.Resources.ears
                    Picturefatura.Visible = True
                    CBoxGonderimTipi.Visible = True
                    Checkirsaliyeyerinegecer.Visible = True
                    txtfaturano.Text = DtFaturaTarihi.Value.ToString("yyyy") & "000000000"
                    If (txtETTN.TextLength = 0) Then
                        txtETTN.Text = System.Guid.NewGuid().ToString()
                    End If
                    DataGridKalemler.Focus()
                Else
                    ' With neither module applying, the electronic invoice group and badge are
                    ' hidden and focus moves to the invoice number for manual entry.
                    Label50.Visible = False
                    CBoxSenaryo.Visible = False
                    Label4.Visible = True
                    TxtDuzSaati.Visible = True
                    txtfaturano.Enabled = True
                    txtfaturano.Focus()
                    Picturefatura.Visible = False
                    Groupefatura.Visible = False
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties the three fields that Cari_Efatura_Kontrol fills from the customer record, so stale
    ''' values do not survive a customer change.
    ''' </summary>
    Sub CariBilgiFormuTemizle()
        TextBox32.Clear()
        TxtVdNo.Clear()
        CBoxSenaryo.Text = ""
    End Sub

    ''' <summary>
    ''' Double-clicking the badge image only hides it. The next Cari_Efatura_Kontrol run shows it
    ''' again.
    ''' </summary>
    Private Sub PictureBox1_DoubleClick(sender As Object, e As EventArgs) Handles Picturefatura.DoubleClick
        Picturefatura.Visible = False
    End Sub

    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        ' Checking the box forces the send type to ELEKTRONIK and unlocks the extra fields.
        ' TextBox53 is pre-filled with the Website value that strdeger_al reads from TBLEARS into
        ' webadres.
        If CheckBox2.Checked = True Then
            If Not CBoxGonderimTipi.Text = "ELEKTRONIK" Then
                MsgBox("Gönderim Tipi ELEKTRONIK olmalıdır", MsgBoxStyle.OkOnly, "E-arşiv Gönderim Tipi")
                CBoxGonderimTipi.Text = "ELEKTRONIK"
            End If
            TextBox53.Enabled = True
            TextBox54.Enabled = True
            TextBox55.Enabled = True
            ComboBox4.Enabled = True
            DtOdemeTarihi.Enabled = True
            DtTasimaTarihi.Enabled = True
            Dim webadres As String
            strdeger_al("SELECT Website FROM TBLEARS", "Website", "", webadres)
            TextBox53.Text = webadres

        Else
            ' Unchecking clears only TextBox53. The other fields keep their text but are disabled.
            TextBox53.Text = ""
            TextBox53.Enabled = False
            TextBox54.Enabled = False
            TextBox55.Enabled = False
            ComboBox4.Enabled = False
            DtOdemeTarihi.Enabled = False
            DtTasimaTarihi.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' Each SqlCommand calls ExecuteNonQuery before its Fill, and SqlCommand needs baglanti to be
    ''' open for that. The branch filter comes from FrmGiris.txtsubekodu in every query, and only
    ''' rows with F='0' are included.
    ''' </summary>
    Sub Fatura_Hazırla(Dizayn_Adi As String, islem_No As String, Cari_Kod As String, cari_Adi As String, Sirket_Kodu As String, goruntu As String)
        SQLQuery = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod "
        SQLQuery2 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery3 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        ' SQLQuery4 has the same text as SQLQuery2, so "Diger Fatura Bilgileri" receives the same
        ' rows as "Genel Fatura Bilgileri".
        SQLQuery4 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        ' Lines are grouped by VAT rate and invoice number, with zero-rate lines left out. For
        ' example, two lines at rate 18 with Kdv_Tutari 18 and 36, plus one line at rate 8 with 4,
        ' yield two rows: rate 18 with 54 and rate 8 with 4.
        SQLQuery5 = "SELECT Kdv, SUM(Kdv_Tutari) AS Kdv_Tutari, SUM(Tutar) AS Tutar, Fatura_No FROM TBL_SDFATURA where IslemNo=@IslemNo AND KDV<>'0' AND Sirket_Kodu=@Sirket_Kodu AND F='0' GROUP BY Kdv, Fatura_No"
        '********************************************************************
        Dim bs As New BindingSource()
        Dim dst As New DataSet
        Dim sorgu As String = SQLQuery
        Dim cmd As New SqlCommand(sorgu, baglanti)
        cmd.Parameters.AddWithValue("@Cari_Kod", Cari_Kod)
        Dim da As SqlDataAdapter = New SqlDataAdapter(cmd)
        cmd.ExecuteNonQuery()
        Dim dtb As New DataTable
        da.Fill(dtb)
        '********************************************************************
        Dim bs2 As New BindingSource()
        Dim dst2 As New DataSet
        Dim sorgu2 As String = SQLQuery2
        Dim cmd2 As New SqlCommand(sorgu2, baglanti)
        cmd2.Parameters.AddWithValue("@IslemNo", islem_No)
        cmd2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da2 As SqlDataAdapter = New SqlDataAdapter(cmd2)
        cmd2.ExecuteNonQuery()
        Dim dtb2 As New DataTable
        da2.Fill(dtb2)
        '********************************************************************
        Dim bs3 As New BindingSource()
        Dim dst3 As New DataSet
        Dim sorgu3 As String = SQLQuery3
        Dim cmd3 As New SqlCommand(sorgu3, baglanti)
        cmd3.Parameters.AddWithValue("@IslemNo", islem_No)
        cmd3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da3 As SqlDataAdapter = New SqlDataAdapter(cmd3)
        cmd3.ExecuteNonQuery()
        Dim dtb3 As New DataTable
        da3.Fill(dtb3)
        '********************************************************************
        Dim bs4 As New BindingSource()
        Dim dst4 As New DataSet
        Dim sorgu4 As String = SQLQuery4
        Dim cmd4 As New SqlCommand(sorgu4, baglanti)
        cmd4.Parameters.AddWithValue("@IslemNo", islem_No)
        cmd4.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da4 As SqlDataAdapter = New SqlDataAdapter(cmd4)
        cmd4.ExecuteNonQuery()
        Dim dtb4 As New DataTable
        da4.Fill(dtb4)
        '********************************************************************
        Dim bs5 As New BindingSource()
        Dim dst5 As New DataSet
        Dim sorgu5 As String = SQLQuery5
        Dim cmd5 As New SqlCommand(sorgu5, baglanti)
        cmd5.Parameters.AddWithValue("@IslemNo", islem_No)
        cmd5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da5 As SqlDataAdapter = New SqlDataAdapter(cmd5)
        cmd5.ExecuteNonQuery()
        Dim dtb5 As New DataTable
        da5.Fill(dtb5)
        '********************************************************************

        '********************************************************************

        report1 = New FastReport.Report()
        ' The design file is looked up as the startup folder, then raporlar, then Dizayn_Adi plus
        ' ".frx", so a missing design name fails at Load.
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        ' The names given to RegisterData must match the data source names in the .frx design.
        ' Each source is then enabled so that the report reads it.
        report1.RegisterData(dtb, "Cari Bilgiler")
        report1.RegisterData(dtb2, "Genel Fatura Bilgileri")
        report1.RegisterData(dtb3, "Detay Fatura Bilgileri")
        report1.RegisterData(dtb4, "Diger Fatura Bilgileri")
        report1.RegisterData(dtb5, "Fatura Kdv Tutarları")
        report1.GetDataSource("Cari Bilgiler").Enabled = True
        report1.GetDataSource("Genel Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Detay Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Diger Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Fatura Kdv Tutarları").Enabled = True
        ' "show" previews the report and closes this form. Any other value opens the FastReport
        ' designer and leaves the form open.
        If goruntu = "show" Then
            report1.Show()
            Me.Close()
        Else
            report1.Design()
        End If

    End Sub

    Private Sub Button13_Click(sender As Object, e As EventArgs) Handles Button13.Click
        ' The caller label is written into TextBox6 before Temizle and Show, so the customer list
        ' is already marked when it opens.
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Satıs Faturası - Internet Satıs"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.SelectAll()
        FrmCariListe.TextBox1.Focus()
    End Sub

    Private Sub DataGridkalemler_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp

        ' Only the four arrow keys refresh Hareketleri_Goster for the newly current cell. Other
        ' keys leave the movement view as it is.
        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If

    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Dim answer As Integer
        answer = MsgBox("Seçili olan resmi bilgi silinsin mi ?", vbYesNo, "Resmi Bilgi Silme")
        If answer = vbYes Then
            ' Removal uses the current cell's row, and the Try turns any failure, such as having
            ' no current cell, into a message box instead of a crash.
            Try
                DataGridResmiBilgiler.Rows.RemoveAt(DataGridResmiBilgiler.CurrentCell.RowIndex)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        ' The caller label is set before FrmResmiBilgiler is shown.
        FrmResmiBilgiler.TextBox1.Text = "Satıs Faturası"
        FrmResmiBilgiler.Show()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' This handler and Button19_Click open the same exemption form and differ only in the tax
        ' type they put in TextBox1: "KDV" here, "OTV" there.
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "KDV"
        FrmMuafiyetler.TextBox3.Text = "Satıs Faturası"
        FrmMuafiyetler.Show()
    End Sub

    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OTV"
        FrmMuafiyetler.TextBox3.Text = "Satıs Faturası"
        FrmMuafiyetler.Show()
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged

        ' SATIS and ISTISNA only clear txtomkodu. The tab and row layout below are decided by the
        ' separate checks that follow.
        If ComboBox6.Text = "SATIS" Then
            txtomkodu.Clear()
        End If

        If ComboBox6.Text = "ISTISNA" Then
            txtomkodu.Clear()
        End If
        ' The special-base tab exists only while OZELMATRAH is selected. Any other value removes
        ' it, so TabOzelMatrah is added and removed on each change.
        If ComboBox6.Text = "OZELMATRAH" Then

            TabControl1.TabPages.Add(TabOzelMatrah)
            TabControl1.SelectedTab = TabOzelMatrah
            TextBox8.Clear()
        Else
            TabControl1.TabPages.Remove(TabOzelMatrah)
        End If

        ' TEVKIFAT inserts the withholding row at y 125/129 and moves the net-total row down 21
        ' pixels, from 125/129 to 146/150. Any other value hides the withholding row and moves the
        ' net-total row back up.
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            Label66.Location = New Point(3, 129)
            TxtToplamTevkifat.Visible = True
            TxtToplamTevkifat.Location = New Point(107, 125)
            TextBox60.Visible = True
            TextBox60.Location = New Point(245, 125)
            Label17.Location = New Point(3, 150)
            TxtNetTutar.Location = New Point(107, 146)
            TextBox3.Location = New Point(245, 146)
            TextBox8.Clear()
            txtomkodu.Clear()
        Else
            Label66.Visible = False
            TxtToplamTevkifat.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(3, 129)
            TxtNetTutar.Location = New Point(107, 125)
            TextBox3.Location = New Point(245, 125)
        End If



    End Sub

    Private Sub CariKartaAitTekliflerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitTekliflerToolStripMenuItem.Click
        ' The radio button is set before Teklifleri_Goster is called, so that it is already in
        ' place when the offer list on tab index 1 is filled.
        RadioButton4.Checked = True
        TabControl1.SelectedIndex = 1
        Teklifleri_Goster()
    End Sub

    Private Sub StokKartınaAitTumTekliflerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitTumTekliflerToolStripMenuItem.Click
        RadioButton3.Checked = True
        TabControl1.SelectedIndex = 1
        Teklifleri_Goster()
    End Sub

    ''' <summary>
    ''' An empty type becomes "Malzeme" first, so a fresh blank row passes the non-empty type tests
    ''' below.
    ''' </summary>
    Private Sub DataGridkalemler_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        '*********************************************************

        If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
            DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = "Malzeme"
        End If
        '**********************************************************************************

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            ' The tax list opens only from the Vergi_Kodu column, only for a row whose stock code,
            ' name and type are all filled, and only while its tax code is empty.
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns.Item("Vergi_Kodu").Index Then
                If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                    FrmVergiListesi.TextBox1.Text = "Satıs Faturası"
                    DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                    FrmVergiListesi.Show()
                End If
            End If
        End If

        ' The stock list opens only from the Stok_Kodu column of a row with no code and no name,
        ' and never for an "Indirim" row.
        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "Indirim" Then
                If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns.Item("Stok_Kodu").Index Then
                    FrmStokListesi.TextBox6.Text = "Satıs Faturası"
                    DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                    FrmStokListesi.Show()
                    FrmStokListesi.TextBox2.SelectAll()
                    FrmStokListesi.TextBox2.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Replaces the whole invoice with an offer. It clears the grid and customer fields, sets
    ''' today's date, and then loads the offer's header and lines for the current branch.
    ''' </summary>
    Sub Teklifi_Fatura_Olustur(teklifislemno As String)
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""
        DtFaturaTarihi.Value = Now
        Dim SQLQuery As String
        SQLQuery = "SELECT * FROM TBL_SGTEKLIF WHERE IslemNo =@IslemNo  AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim kmt As New SqlCommand(SQLQuery, baglanti)
        kmt.Connection = baglanti
        kmt.CommandText = SQLQuery
        kmt.Parameters.AddWithValue("@IslemNo", teklifislemno)
        kmt.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' The header reader dr stays open until the end, so Cari_Kontrol_Yap and the line reader
        ' run on baglanti while it is open. SqlConnection allows that only when multiple active
        ' result sets are enabled.
        Dim dr As SqlDataReader = kmt.ExecuteReader
        If dr.Read Then
            txtcarikod.Text = dr("Cari_Kodu").ToString()
            txtcariadi.Text = dr("Cari_Adi").ToString()
            CboxPlasiyer.Text = dr("Plasiyer_Adi").ToString()
            txtteklifno.Text = dr("Teklif_No").ToString()
            txtteklifislemno.Text = teklifislemno
            Cari_Kontrol_Yap()
            Dim SQLQuery2 As String
            SQLQuery2 = "SELECT * FROM TBL_SDTEKLIF WHERE IslemNo =@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim kmt2 As New SqlCommand(SQLQuery2, baglanti)
            kmt2.Connection = baglanti
            kmt2.CommandText = SQLQuery2
            kmt2.Parameters.AddWithValue("@IslemNo", teklifislemno)
            kmt2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim dr2 As SqlDataReader = kmt2.ExecuteReader
            ' i counts the rows read. Inserting at i appends each line in turn, keeping the
            ' Primary_Key order from the query.
            Dim i As Integer = 0
            While (dr2.Read())
                DataGridKalemler.Rows.Insert(i, 1)
                DataGridKalemler.Item("Primary", i).Value = dr2("Primary_Key").ToString
                DataGridKalemler.Item("Tur", i).Value = dr2("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", i).Value = dr2("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", i).Value = dr2("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", i).Value = dr2("Stok_Adi").ToString
                DataGridKalemler.Item("Miktar", i).Value = CDbl(dr2("Miktar").ToString)
                DataGridKalemler.Item("Birim", i).Value = dr2("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", i).Value = CDbl(dr2("Birim_Fiyat").ToString)
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = CDbl(dr2("Dovizli_Birim_Fiyat").ToString)
                DataGridKalemler.Item("Doviz_Turu", i).Value = dr2("Doviz_Turu").ToString
                ' An empty discount or tax rate is stored as 0, so later arithmetic on these cells
                ' gets a number.
                If dr2("Indirim").ToString() = "" Or dr2("Indirim").ToString() = Nothing Then
                    DataGridKalemler.Item("Indirim", i).Value = 0
                Else
                    DataGridKalemler.Item("Indirim", i).Value = dr2("Indirim").ToString
                End If
                DataGridKalemler.Item("Kdv", i).Value = CInt(dr2("Kdv").ToString)
                DataGridKalemler.Item("Vergi_Kodu", i).Value = dr2("Vergi_Kodu").ToString
                ' A line with Vergi_Kodu "9015" sets ComboBox6 to "TEVKIFAT". One such line is
                ' enough, and later lines never set it back.
                If dr2("Vergi_Kodu").ToString = "9015" Then
                    ComboBox6.Text = "TEVKIFAT"
                End If
                If dr2("Vergi_Orani").ToString() = "" Or dr2("Vergi_Orani").ToString() = Nothing Then
                    DataGridKalemler.Item("Vergi_Orani", i).Value = 0
                Else
                    DataGridKalemler.Item("Vergi_Orani", i).Value = dr2("Vergi_Orani").ToString
                End If
                ' Tutar is stored as text formatted to two decimals, while the other amounts are
                ' stored as Double.
                DataGridKalemler.Item("Tutar", i).Value = FormatNumber(dr2("Tutar").ToString(), 2)
                DataGridKalemler.Item("Doviz_Tutari", i).Value = CDbl(dr2("Doviz_Tutari").ToString)
                DataGridKalemler.Item("Kdv_Tutari", i).Value = CDbl(dr2("Kdv_Tutari").ToString)
                DataGridKalemler.Item("Vergi_Tutari", i).Value = CDbl(dr2("Vergi_Tutari").ToString)
                DataGridKalemler.Item("Ozel_Hareket_No", i).Value = dr2("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", i).Value = dr2("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", i).Value = dr2("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", i).Value = dr2("Siparis_Fis_No").ToString
                DataGridKalemler.Item("Siparis_Tarihi", i).Value = dr2("Siparis_Tarihi")
                DataGridKalemler.Item("Odeme_Sekli", i).Value = dr2("Odeme_Sekli").ToString
                DataGridKalemler.Item("Puan", i).Value = CDbl(dr2("Puan_Miktar").ToString)
                DataGridKalemler.Item("Puan_Degeri", i).Value = CDbl(dr2("Puan_Deger").ToString)
                ' For a VAT-inclusive line, Birim_Fiyat2 is the gross price, Birim_Fiyat × (100 +
                ' Kdv) / 100. A price of 50 at rate 20 gives 50 × 120 / 100 = 60. Otherwise the
                ' stored price is copied as it is.
                If dr2("Kdv_D_H").ToString() = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = dr2("Birim_Fiyat") * ((100 + dr2("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = dr2("Birim_Fiyat").ToString
                End If
                DataGridKalemler.Item("Kdv_D_H", i).Value = dr2("Kdv_D_H").ToString

                i = i + 1
            End While
            dr2.Close()
            ' Totals are recomputed once, after every line is in the grid.
            Satirtoplamlarial()
        Else
            ' With no matching offer header, the grid stays empty and Label30 is set to "0".
            Label30.Text = "0"

        End If
        dr.Close()

    End Sub

End Class

' Loads a saved price-difference invoice into the form, shows stock movements for the selected
' line, and prints the invoice through a FastReport design. Fatura_Bul_Goster reads the header row
' and the line rows for TxtIslemNo into the controls and DataGridKalemler, then runs the customer
' lock check through Cari_Kontrol_Yap and Cari_Alani_Al. Dizayn_Ac lists the saved designs in
' ListView1, and Button15 passes the focused design to Fatura_Hazırla, which builds the report.
' Every query runs on the shared connection baglanti and is filtered by the branch code in
' FrmGiris.txtsubekodu. Every query except the design lookup also skips rows whose F column is not
' '0'.
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Security.Cryptography
Imports System.IO.StringReader
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Drawing.Drawing2D
Imports Tulpep.NotificationWindow
Imports System.Drawing.Color
Imports System.Drawing.Text
Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the shared customer list as a child of this form's MDI parent. It writes this module's
    ''' title into the list's TextBox6, resets the list with Temizle, shows it, and puts the caret
    ''' in its TextBox1.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Fiyat Farkı Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Runs the same steps as Button1_Click, so a change to one handler should be made in the other
    ''' too.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Verilen Fiyat Farkı Faturası"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' This GotFocus/LostFocus pattern repeats for each entry box below: while the box has focus it
    ''' is light yellow and its caption is blue, and on leaving it goes back to white and black.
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

    ''' <summary>
    ''' Although the name says TextBox29, the Handles clause binds this handler to txtirsaliyeno,
    ''' with Label27 as its caption.
    ''' </summary>
    Private Sub TextBox29_GotFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.GotFocus
        txtirsaliyeno.BackColor = Color.LightYellow
        Label27.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox29_LostFocus(sender As Object, e As EventArgs) Handles txtirsaliyeno.LostFocus
        txtirsaliyeno.BackColor = Color.White
        Label27.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' This box highlights the GroupBox10 frame text instead of a label.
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
    ''' Fills DataGridView12 with the stock movements for the item in the current row of
    ''' DataGridKalemler. It runs only when the selected tab's caption is "Hareketler" and RowCount
    ''' - 1 &gt; 0. With one loaded line plus the blank entry row, RowCount is 2, so it runs. With
    ''' only the blank row, RowCount is 1, so it does nothing. RadioButton1 lists the item's
    ''' movements for every customer; RadioButton2 limits them to txtcarikod. If neither is checked,
    ''' the grid is left as it was.
    ''' </summary>
    Public Sub Hareketleri_Goster()
        If TabControl1.SelectedTab.Text = "Hareketler" And DataGridKalemler.RowCount - 1 > 0 Then
            If RadioButton1.Checked = True Then


                Dim BS As New BindingSource
                Dim DS As New DataSet
                ' Returns the movement rows with F='0' for this item and branch, newest date
                ' first.
                Dim SQLSorgu As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim CMD As New SqlCommand(SQLSorgu, baglanti)
                ' Prefixing "" turns a cell value of Nothing into an empty string, so the
                ' parameter always gets a string.
                CMD.Parameters.AddWithValue("@Stok_Kodu", "" & DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
                CMD.Parameters.AddWithValue("@Stok_Adi", "" & DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value)
                CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim DA As New SqlDataAdapter(CMD)
                DA.Fill(DS, "TBLSTOKhar")
                BS.DataSource = DS.Tables("TBLSTOKhar")
                DataGridView12.DataSource = BS
                DataGridView12.Refresh()
                ' Columns are looked up by the names in the SELECT list, so renaming a selected
                ' column means renaming it here too. Fiyat is shown with two decimals, in red.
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


            If RadioButton2.Checked = True Then

                Dim BS As New BindingSource
                Dim DS As New DataSet
                ' Same query as above with Cari_Kodu = txtcarikod added. The column layout below
                ' is repeated and must be kept in step with the first block.
                Dim SQLSorgu As String = "SELECT [Tarih],[Fis_No],[Islem],[Cari_Kodu],[Cari_Adi],[Fiyat],[Birim],[Giris_Miktari],[Cikis_Miktari],[Aciklama] FROM TBLSTHARK WHERE Stok_Kodu=@Stok_Kodu And Stok_Adi=@Stok_Adi And Cari_Kodu=@Cari_Kodu AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Tarih DESC"
                Dim CMD As New SqlCommand(SQLSorgu, baglanti)
                CMD.Parameters.AddWithValue("@Stok_Kodu", "" & DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
                CMD.Parameters.AddWithValue("@Stok_Adi", "" & DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value)
                CMD.Parameters.AddWithValue("@Cari_Kodu", txtcarikod.Text)
                CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim DA As New SqlDataAdapter(CMD)
                DA.Fill(DS, "TBLSTOKhar")
                BS.DataSource = DS.Tables("TBLSTOKhar")
                DataGridView12.DataSource = BS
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
    ''' Any click on the tab control reloads the movements. The tab-caption check inside
    ''' Hareketleri_Goster stops other tabs from querying.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click
        Hareketleri_Goster()
    End Sub

    Private Sub Button10_Click_1(sender As Object, e As EventArgs) Handles BtnIptal.Click
        ' Closes the form without saving only if the user answers Yes; No keeps the form and its
        ' edits as they are.
        Dim result As Integer = MsgBox("Uyarı : " + Chr(13) + "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" + Chr(13) + "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) + "Gecerli Modul : Fatura\Verilen Fiyat Farkı Faturası", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If result = MsgBoxResult.Yes Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads Fiyat_Turu into the shared fiyatturu field, then the customer's Kilit value. "Etkin"
    ''' shows a warning, clears the customer code and name, and returns before the e-invoice check.
    ''' An empty result (no row, NULL or blank) shows a different warning but still falls through to
    ''' Cari_Efatura_Kontrol. Any other value goes straight to that check.
    ''' </summary>
    Public Sub Cari_Kontrol_Yap()
        Dim sonuc As String
        fiyatturu = Cari_Alani_Al("Fiyat_Turu")
        sonuc = Cari_Alani_Al("Kilit")
        Select Case sonuc

            Case "Etkin"
                MsgBox("Uyarı : " + Chr(13) + "Seçmiş Oldugunuz Cari Kilitlenmiştir.İşlem Yapılamamaktadır" + Chr(13) + "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) + "Gecerli Modul : Fatura\Satış Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                txtcarikod.Text = ""
                txtcariadi.Text = ""
                Exit Sub
            Case ""
                MsgBox("Uyarı : " + Chr(13) + "CARIYE AIT KILIT BILGISINE ULASILAMADI. LUTFEN KONTROL EDINIZ." + Chr(13) + "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) + "Gecerli Modul : Fatura\Satış Faturası", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")

        End Select

        Cari_Efatura_Kontrol()
    End Sub

    ''' <summary>
    ''' Returns one column of the customer row matching txtcarikod and the branch. A missing row
    ''' makes ExecuteScalar return Nothing and a NULL column returns DBNull; both give "". The alan
    ''' argument becomes part of the statement text rather than a parameter, so callers pass fixed
    ''' column names such as Fiyat_Turu and Kilit.
    ''' </summary>
    Private Function Cari_Alani_Al(alan As String) As String
        Using CMD As New SqlCommand("SELECT " & alan & " FROM TBLCARI WHERE Cari_Kod=@Cari_Kod And Sirket_Kodu=@Sirket_Kodu", baglanti)
            CMD.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
            CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim deger As Object = CMD.ExecuteScalar()
            If deger Is Nothing OrElse IsDBNull(deger) Then
                Return ""
            End If
            Return deger.ToString
        End Using
    End Function

    ''' <summary>
    ''' Opens the customer list with a different title in TextBox6. Unlike Button1, it neither sets
    ''' MdiParent nor calls Temizle before showing it.
    ''' </summary>
    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click

        FrmCariListe.TextBox6.Text = "Verilen Fiyat Farkı Faturası Sevkiyat"
        FrmCariListe.Show()
    End Sub

    ''' <summary>
    ''' Clears the line grid, the customer fields and the invoice date, then reads the header in
    ''' TBL_SGFATURA for TxtIslemNo. When no header is found, only Label30 is set to "0" and the
    ''' form stays cleared. When one is found, the header columns are copied into the controls, the
    ''' customer is checked, Kaydet is disabled for a cancelled invoice, and the line rows are
    ''' loaded before the totals are recalculated.
    ''' </summary>
    Public Sub Fatura_Bul_Goster()
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""
        DtFaturaTarihi.Value = Now()

        Dim SQLQuery As String = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim SQLCommand As SqlCommand = New SqlCommand(SQLQuery, baglanti)

        SQLCommand.Connection = baglanti
        SQLCommand.CommandText = SQLQuery
        SQLCommand.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        SQLCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim CMRD As SqlDataReader = SQLCommand.ExecuteReader
        If CMRD.Read Then

            ' Keeps the header's key in the shared faturaprimary field for the form's other code.
            faturaprimary = CMRD("Primary_Key").ToString
            txtfaturano.Text = CMRD("Fatura_No").ToString
            TextBox2.Text = CMRD("Zaman").ToString
            TextBox8.Text = CMRD("Kdv_Muafiyet_Kodu").ToString
            TextBox25.Text = CMRD("Otv_Muafiyet_Kodu").ToString
            CBoxSenaryo.Text = CMRD("Senaryo").ToString
            ComboBox6.Text = CMRD("Fatura_Tipi").ToString
            ComboEtiket.Text = CMRD("Etiket").ToString
            txtETTN.Text = CMRD("UUID").ToString
            ' Tarih, Irsaliye_Tarihi and Odeme_Tarihi are assigned without ToString, so a NULL
            ' in any of them throws here and stops the load partway; a NULL Tasima_Tarihi is
            ' skipped.
            DtFaturaTarihi.Value = CMRD("Tarih")
            txtcarikod.Text = CMRD("Cari_Kodu").ToString
            txtcariadi.Text = CMRD("Cari_Adi").ToString
            Cboxgonderimtipi.Text = CMRD("Gonderim_Tipi").ToString
            CboxPlasiyer.Text = CMRD("Plasiyer_Adi").ToString
            TextBox27.Text = CMRD("Sevk_Cari_Kodu").ToString
            TextBox28.Text = CMRD("Sevk_Cari_Adi").ToString
            txtirsaliyeno.Text = CMRD("Irsaliye_No").ToString
            TextBox30.Text = CMRD("Irsaliye_Turu").ToString
            DtIrsaliyeTarihi.Value = CMRD("Irsaliye_Tarihi")
            TextBox31.Text = CMRD("Aciklama").ToString


            txtnot1.Text = CMRD("Notlar1").ToString
            txtnot2.Text = CMRD("Notlar2").ToString
            txtnot3.Text = CMRD("Notlar3").ToString
            txtnot4.Text = CMRD("Notlar4").ToString

            ' The bit column's text, "True" or "False", converts back to Boolean. A NULL gives "",
            ' which does not convert and throws.
            CheckBox2.Checked = CMRD("Internet_Satis").ToString
            TextBox53.Text = CMRD("Website").ToString
            ComboBox4.Text = CMRD("Odeme_Yontemi").ToString
            TextBox5.Text = CMRD("Odeme_Yontemi_Aciklama").ToString
            DtOdemeTarihi.Value = CMRD("Odeme_Tarihi")
            If Not IsDBNull(CMRD("Tasima_Tarihi")) Then DtTasimaTarihi.Value = CMRD("Tasima_Tarihi")
            TextBox54.Text = CMRD("Tasiyici_Unvan").ToString
            TextBox55.Text = CMRD("Tasiyici_VKN_TCKN").ToString
            ' Must run after txtcarikod is filled, because Cari_Alani_Al queries by that box. A
            ' locked customer clears the code and name loaded just above.
            Cari_Kontrol_Yap()


            ' Only disables saving. Nothing in this method sets BtnKaydet.Enabled back to True
            ' when a later, non-cancelled invoice is loaded.
            If CMRD("Iptal") = True Then
                BtnKaydet.Enabled = False

            End If

            ' Reads the invoice lines in Primary_Key order while the header reader CMRD is still
            ' open. The same connection also runs the scalar queries in Cari_Alani_Al, so baglanti
            ' must allow several active result sets.
            Dim SQLQuery3 As String = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim SQLCommand3 As SqlCommand = New SqlCommand(SQLQuery3, baglanti)
            SQLCommand3.Connection = baglanti
            SQLCommand3.CommandText = SQLQuery3
            SQLCommand3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            SQLCommand3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)


            Dim CMRD3 As SqlDataReader = SQLCommand3.ExecuteReader
            ' Each line is inserted at index Row, which grows by one per read. Lines therefore
            ' keep their Primary_Key order above any trailing blank row.
            Dim Row As Integer = 0
            While CMRD3.Read

                DataGridKalemler.Rows.Insert(Row, 1)

                DataGridKalemler.Item("Primary", Row).Value = CMRD3("Primary_Key").ToString
                DataGridKalemler.Item("Tur", Row).Value = CMRD3("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", Row).Value = CMRD3("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", Row).Value = CMRD3("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", Row).Value = CMRD3("Stok_Adi").ToString
                ' Numeric cells are built by converting the column text with CDbl in the current
                ' culture. A NULL column gives "" and throws here.
                DataGridKalemler.Item("Miktar", Row).Value = CDbl(CMRD3("Miktar").ToString)
                DataGridKalemler.Item("Birim", Row).Value = CMRD3("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", Row).Value = CDbl(CMRD3("Birim_Fiyat").ToString)
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", Row).Value = CDbl(CMRD3("Dovizli_Birim_Fiyat").ToString)
                DataGridKalemler.Item("Doviz_Turu", Row).Value = CMRD3("Doviz_Turu").ToString
                ' A blank or NULL discount becomes 0; any other value is stored as its text. The
                ' same rule applies to Vergi_Orani below.
                If CMRD3("Indirim").ToString = "" Or CMRD3("Indirim").ToString = Nothing Then
                    DataGridKalemler.Item("Indirim", Row).Value = 0
                Else
                    DataGridKalemler.Item("Indirim", Row).Value = CMRD3("Indirim").ToString
                End If
                DataGridKalemler.Item("Kdv", Row).Value = CInt(CMRD3("Kdv").ToString)
                DataGridKalemler.Item("Vergi_Kodu", Row).Value = CMRD3("Vergi_Kodu").ToString
                ' Any line with tax code "9015" switches the invoice type to TEVKIFAT, overriding
                ' the Fatura_Tipi loaded from the header. Once switched, later lines do not switch
                ' it back.
                If CMRD3("Vergi_Kodu").ToString = "9015" Then
                    ComboBox6.Text = "TEVKIFAT"
                End If
                If CMRD3("Vergi_Orani").ToString = "" Or CMRD3("Vergi_Orani").ToString = Nothing Then
                    DataGridKalemler.Item("Vergi_Orani", Row).Value = 0
                Else
                    DataGridKalemler.Item("Vergi_Orani", Row).Value = CMRD3("Vergi_Orani").ToString
                End If
                DataGridKalemler.Item("ReasonCode", Row).Value = CMRD3("ReasonCode").ToString

                ' Tutar is stored as a two-decimal formatted string, while the other amounts are
                ' stored as Double.
                DataGridKalemler.Item("Tutar", Row).Value = FormatNumber(CMRD3("Tutar").ToString, 2)
                DataGridKalemler.Item("Doviz_Tutari", Row).Value = CDbl(CMRD3("Doviz_Tutari").ToString)

                DataGridKalemler.Item("Kdv_Tutari", Row).Value = CDbl(CMRD3("Kdv_Tutari").ToString)
                DataGridKalemler.Item("Vergi_Tutari", Row).Value = CDbl(CMRD3("Vergi_Tutari").ToString)
                DataGridKalemler.Item("Ozel_Hareket_No", Row).Value = CMRD3("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", Row).Value = CMRD3("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", Row).Value = CMRD3("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", Row).Value = CMRD3("Siparis_Fis_No").ToString
                ' Stored without ToString, so a NULL order date puts DBNull in the cell.
                DataGridKalemler.Item("Siparis_Tarihi", Row).Value = CMRD3("Siparis_Tarihi")
                DataGridKalemler.Item("Odeme_Sekli", Row).Value = CMRD3("Odeme_Sekli").ToString
                DataGridKalemler.Item("Depo_Kodu", Row).Value = CMRD3("Depo_Kodu").ToString
                DataGridKalemler.Item("Depo_Adi", Row).Value = CMRD3("Depo_Adi").ToString
                DataGridKalemler.Item("Puan", Row).Value = CDbl(CMRD3("Puan_Miktar").ToString)
                DataGridKalemler.Item("Puan_Degeri", Row).Value = CDbl(CMRD3("Puan_Deger").ToString)
                ' For VAT-inclusive lines, Birim_Fiyat2 is the price with VAT added. For example,
                ' Birim_Fiyat 100 with Kdv 20 gives 100 * (100 + 20) / 100 = 120. Other lines
                ' store the plain unit price as text.
                If CMRD3("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", Row).Value = CMRD3("Birim_Fiyat") * ((100 + CMRD3("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", Row).Value = CMRD3("Birim_Fiyat").ToString
                End If

                DataGridKalemler.Item("Kdv_D_H", Row).Value = CMRD3("Kdv_D_H").ToString
                Row += 1
            End While
            ' The line reader is closed before Satirtoplamlarial runs, so the grid is complete
            ' when the totals are taken.
            CMRD3.Close()
            Satirtoplamlarial()
        Else
            Label30.Text = "0"
        End If
        ' The header reader stays open until here, across the customer check and the whole line
        ' load.
        CMRD.Close()
    End Sub

    ''' <summary>
    ''' Draws a 1-based number in each data row's header cell, so row index 0 shows "1". X is the
    ''' header width minus the text width, which right-aligns the number because the row header
    ''' starts at the grid's left edge. Y centres it vertically. The default parts are painted
    ''' first, and Handled stops the grid from painting the cell again.
    ''' </summary>
    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView12.CellPainting


        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView12.Rows.Count Then
            Dim rowNumber As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(rowNumber, DataGridView12.Font)
            Dim centeringPoint As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(CStr(rowNumber), DataGridView12.Font, Brushes.Black, centeringPoint)
            e.Handled = True
        End If


    End Sub

    ''' <summary>
    ''' Switches to customer-filtered movements, selects tab 0 and reloads. The load still runs only
    ''' when tab 0's caption is "Hareketler".
    ''' </summary>
    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Same as above, but with movements for every customer.
    ''' </summary>
    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    ''' <summary>
    ''' Loads every design for the 'Fatura' module and branch into the grid DataGridView10. Each
    ''' Dizayn_Adi is added to ListView1 with image index 0, and the picker GroupBox13 is shown in
    ''' the middle of the form. Button15 later prints with the list's focused item.
    ''' </summary>
    Public Sub Dizayn_Ac()

        Dim DS As New DataSet
        Dim BS As New BindingSource
        Dim SQLSorgu As String = "SELECT * FROM TBLDZYN WHERE Dizayn_Modul='Fatura' AND Sirket_Kodu=@Sirket_Kodu"
        Dim CMD As New SqlCommand(SQLSorgu, baglanti)
        CMD.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DA As New SqlDataAdapter(CMD)
        DA.Fill(DS, "dizayn")
        BS.DataSource = DS.Tables("dizayn")
        DataGridView10.DataSource = BS
        DataGridView10.Refresh()
        ListView1.Items.Clear()

        Dim i As Integer
        ' Names are read back from the grid by row index, in the order the query returned them.
        ' The loop assumes the grid rows match the binding source one to one.
        For i = 0 To BS.Count - 1
            ListView1.Items.Add(CStr(DataGridView10.Item("Dizayn_Adi", i).Value), 0)
        Next

        ' Centres the picker. For example, a form 1000 wide and a box 400 wide place it at x =
        ' (1000 - 400) / 2 = 300.
        GroupBox13.Location = New Point(CInt((Me.Width - GroupBox13.Width) / 2), CInt((Me.Height - GroupBox13.Height) / 2))
        GroupBox13.Visible = True

    End Sub

    ''' <summary>
    ''' Fills five DataTables and binds them to the design file raporlar\&lt;Dizayn_Adi&gt;.frx
    ''' under the startup path. The invoice queries take IslemNo from TxtIslemNo and the customer
    ''' query takes Cari_Kod, both filtered by the sirket_kodu argument. goruntu "show" previews the
    ''' report; any other value opens the designer.
    ''' </summary>
    Public Sub Fatura_Hazırla(Dizayn_Adi As String, fatura_No As String, Cari_Kod As String, cari_Adi As String, sirket_kodu As String, goruntu As String)

        SQLQuery = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery2 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery3 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery4 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        ' Totals the lines per VAT rate and invoice number, leaving out rate 0. For example, two
        ' lines at 20 with Tutar 100 and 50 and Kdv_Tutari 20 and 10 give one row: Kdv 20, Tutar
        ' 150, Kdv_Tutari 30.
        SQLQuery5 = "SELECT Kdv, SUM(Kdv_Tutari) AS Kdv_Tutari, SUM(Tutar) AS Tutar, Fatura_No FROM TBL_SDFATURA where IslemNo=@IslemNo AND KDV<>'0' AND Sirket_Kodu=@Sirket_Kodu AND F='0' GROUP BY Kdv, Fatura_No"



        Dim BS As New BindingSource
        Dim DS As New DataSet

        Dim SQLSorgu As String = SQLQuery
        Dim CMD As New SqlCommand(SQLSorgu, baglanti)
        CMD.Parameters.AddWithValue("@Cari_Kod", Cari_Kod)
        CMD.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim DA As New SqlDataAdapter(CMD)
        ' The rows come from DA.Fill below. This ExecuteNonQuery runs the SELECT once more and its
        ' result is discarded; each of the five queries follows this pattern.
        CMD.ExecuteNonQuery()
        Dim table As DataTable = New DataTable
        DA.Fill(table)

        Dim BS2 As New BindingSource
        Dim DS2 As New DataSet

        Dim SQLSorgu2 As String = SQLQuery2
        Dim CMD2 As New SqlCommand(SQLSorgu2, baglanti)
        CMD2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        CMD2.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim DA2 As New SqlDataAdapter(CMD2)
        CMD2.ExecuteNonQuery()
        Dim table2 As DataTable = New DataTable
        DA2.Fill(table2)

        Dim BS3 As New BindingSource
        Dim DS3 As New DataSet

        Dim SQLSorgu3 As String = SQLQuery3
        Dim CMD3 As New SqlCommand(SQLSorgu3, baglanti)
        CMD3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        CMD3.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim DA3 As New SqlDataAdapter(CMD3)
        CMD3.ExecuteNonQuery()
        Dim table3 As DataTable = New DataTable
        DA3.Fill(table3)

        Dim BS4 As New BindingSource
        Dim DS4 As New DataSet

        Dim SQLSorgu4 As String = SQLQuery4
        Dim CMD4 As New SqlCommand(SQLSorgu4, baglanti)
        CMD4.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        CMD4.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim DA4 As New SqlDataAdapter(CMD4)
        CMD4.ExecuteNonQuery()
        Dim table4 As DataTable = New DataTable
        DA4.Fill(table4)

        Dim BS5 As New BindingSource
        Dim DS5 As New DataSet

        Dim SQLSorgu5 As String = SQLQuery5
        Dim CMD5 As New SqlCommand(SQLSorgu5, baglanti)
        CMD5.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        CMD5.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim DA5 As New SqlDataAdapter(CMD5)
        CMD5.ExecuteNonQuery()
        Dim table5 As DataTable = New DataTable
        DA5.Fill(table5)

        report1 = New FastReport.Report

        ' A design name with no matching .frx file throws here, and the error reaches Button15's
        ' handler.
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")

        ' The .frx design refers to its data by these five names, so a renamed source breaks the
        ' binding. The second and fourth sources hold the same header query.
        report1.RegisterData(table, "Cari Bilgiler")
        report1.RegisterData(table2, "Genel Fatura Bilgileri")
        report1.RegisterData(table3, "Detay Fatura Bilgileri")
        report1.RegisterData(table4, "Diger Fatura Bilgileri")
        report1.RegisterData(table5, "Fatura Kdv Tutarları")

        report1.GetDataSource("Cari Bilgiler").Enabled = True
        report1.GetDataSource("Genel Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Detay Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Diger Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Fatura Kdv Tutarları").Enabled = True
        ' After a preview, the invoice list FrmFaturalar is refreshed and this form closes. In
        ' design mode, the form stays open.
        If goruntu = "show" Then
            report1.Show()
            FrmFaturalar.Yenile()
            Me.Close()
        Else
            report1.Design()
        End If

    End Sub

    ''' <summary>
    ''' Hides the design picker without printing.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        GroupBox13.Visible = False
    End Sub

    ''' <summary>
    ''' Prints using the design focused in ListView1 and the current form's invoice and customer
    ''' fields. When no item is focused, FocusedItem is Nothing and the first call throws.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try
            ' If the first call fails for any reason, the list is focused and the call is repeated
            ' once. A failure on the retry is shown to the user.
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

End Class

' Drives the Terazi side of the sales screen: it opens teraziport and starts a reader thread,
' converts the net total into a chosen currency, flags a pending receipt's rows as removed, and
' sends fixed byte sequences to lcdport. When a Terazi product's picture or label is clicked, it
' adds that product to DataGridSatis, and it builds the paged product panel. Every database read
' goes through tekDegerAl on the shared baglanti connection, filtered by the branch code. The
' grid, the "S"/"I" mode kept in TextBox13 and the customer screen are shared by the click
' handlers, which recompute line totals, call Satirtoplamlarial and then refresh FrmMusteriEkrani
' only when it is open.
Imports System.IO.Ports
Imports System.Threading
Imports System.Math
Imports InposExt.Net
Imports RestSharp
Imports System.IO.File
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.IO
Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

#Region "Terazi"
    ''' <summary>
    ''' Opens teraziport and starts readPort on its own thread; an open failure is caught here and
    ''' shown as a message, so no reader thread is started. IOException tells the user to check the
    ''' port settings, TimeoutException reports a read timeout and any other exception shows its own
    ''' message.
    ''' </summary>
    Public Sub InitPort()
        ' Turns off the framework's cross-thread check on control access, so the reader thread can
        ' touch controls without that check throwing.
        CheckForIllegalCrossThreadCalls = False

        Try
            teraziport.Open()
            ' Set after Open, so reads on this port give up after 1000 ms without data instead of
            ' blocking.
            teraziport.ReadTimeout = 1000
            rdthread = New Thread(AddressOf readPort)
            rdthread.Start()

        Catch ex As System.IO.IOException
            MsgBox("Port Bilgilerini Kontrol Ediniz")

        Catch ex As TimeoutException
            MsgBox("Seri Port Okuma Zaman Aşımı")

        Catch ex As Exception
            MsgBox(ex.Message & "- Mesaj")

        End Try

    End Sub

    ''' <summary>
    ''' Each change of currency recomputes the converted total at once.
    ''' </summary>
    Private Sub CboxDovizTuru_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboxDovizTuru.SelectedIndexChanged
        Parabirimicevir()
    End Sub
    ''' <summary>
    ''' Converts toplamnet into the currency picked in CboxDovizTuru by dividing it by that
    ''' currency's Tur_1 rate for the current branch, and writes the result with two decimals to
    ''' Label11.
    ''' </summary>
    Public Sub Parabirimicevir()
        Dim sonuc As Double
        Dim tutar As String
        tutar = toplamnet
        ' Order matters: the thousands dots are removed first, and then the decimal comma becomes
        ' a dot, so "1.234,50" becomes "1234.50"; swapping the steps would strip the new dot as
        ' well.
        tutar = tutar.Replace(".", "")
        tutar = tutar.Replace(",", ".")
        ' The division happens in SQL, so with Tur_1 = 30, "1234.50" gives 41.15; with no rate row
        ' for the symbol and branch, the default "0" gives 0.
        sonuc = CDbl(tekDegerAl("Select @Tutar/Tur_1 as DovizTutar  from TBLDOVKUR where Sembol=@Sembol And Sirket_Kodu=@SirketKodu", "0",
                                New SqlClient.SqlParameter("@Tutar", tutar),
                                New SqlClient.SqlParameter("@Sembol", CboxDovizTuru.Text),
                                New SqlClient.SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text)))
        Label11.Text = FormatNumber(sonuc, 2)


    End Sub

    ''' <summary>
    ''' Runs a single-value query on the shared baglanti connection, which must already be open, and
    ''' returns varsayilan when the query yields no row (Nothing) or a database NULL. A SqlParameter
    ''' can belong to only one command, so callers build new parameters for each call, as every
    ''' caller here does.
    ''' </summary>
    Private Function tekDegerAl(ByVal sorgu As String, ByVal varsayilan As Object, ByVal ParamArray parametreler() As SqlClient.SqlParameter) As Object
        Using komut As New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Parameters.AddRange(parametreler)
            Dim deger As Object = komut.ExecuteScalar()
            If deger Is Nothing OrElse IsDBNull(deger) Then Return varsayilan
            Return deger
        End Using
    End Function


    ''' <summary>
    ''' Marks every still-active row (F=0) of the receipt whose IslemNo is stored in the clicked
    ''' button's Tag as removed (F='1') in seven tables for the current branch, then reloads the
    ''' pending receipt list. Rows already flagged are left untouched, so a second click changes
    ''' nothing.
    ''' </summary>
    Private Sub kaldirbuton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btn As Button = DirectCast(sender, Button)
        ' Several tables also record the user and the server time of the change; TBLKASAISL
        ' matches on Islem_No instead of IslemNo.
        Dim sil As String = " UPDATE TBL_HSGFIS SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu  " &
                            " UPDATE TBL_HSDFIS SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu  " &
                            " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu   " &
                            " UPDATE TBLHSBLIST SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu   " &
                            " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " &
                            " UPDATE TBLKASAISL SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu" &
                            " UPDATE TBLNAKIT   SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu"

        Dim komut As New SqlClient.SqlCommand(sil, baglanti)
        komut.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
        komut.Parameters.AddWithValue("@IslemNo", Convert.ToString(btn.Tag))
        komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        komut.ExecuteNonQuery()
        BekleyenFisleriListele()
    End Sub
    ''' <summary>
    ''' Writes a fixed three-byte sequence to lcdport one byte at a time; when the port is closed
    ''' nothing is sent and no error is raised.
    ''' </summary>
    Private Sub ikontemizle()
        If lcdport.IsOpen = True Then
            lcdport.Write(New Byte() {27}, 0, 1)
            lcdport.Write(New Byte() {115}, 0, 1)
            lcdport.Write(New Byte() {48}, 0, 1)

        End If
    End Sub
    ''' <summary>
    ''' Sends a three-byte prefix, fifteen identical filler bytes and a closing byte to lcdport, one
    ''' write per byte, only while the port is open.
    ''' </summary>
    Private Sub rakamtemizle()
        If lcdport.IsOpen = True Then
            lcdport.Write(New Byte() {27}, 0, 1)
            lcdport.Write(New Byte() {81}, 0, 1)
            lcdport.Write(New Byte() {65}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {32}, 0, 1)
            lcdport.Write(New Byte() {13}, 0, 1)
        End If
    End Sub

    ''' <summary>
    ''' Handles a click on a product picture whose Tag is the stock code. Plu_tipi, which defaults
    ''' to 0 when no row exists, decides the quantity added: 1 takes the reading in TxtTeraziMiktar,
    ''' and anything else takes the count in TextBox2. Existing lines are merged first, and only
    ''' when none matched is a new line appended.
    ''' </summary>
    Private Sub teraziurunresmi_Click(sender As Object, e As EventArgs)

        Dim ptrplu As PictureBox = DirectCast(sender, PictureBox)

        Dim row, pluacikmi As Integer
        Dim plu_tipi As Integer
        plu_tipi = CInt(tekDegerAl("Select Plu_tipi From TBLSTOK Where Stok_Kodu=@StokKodu AND Sirket_Kodu=@SirketKodu", 0,
                                   New SqlClient.SqlParameter("@StokKodu", Convert.ToString(ptrplu.Tag)),
                                   New SqlClient.SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text)))

        For Each ROW1 As DataGridViewRow In DataGridSatis.Rows

            ' A line matches only when its trimmed stock code equals the Tag and its Tip equals
            ' the current mode. The loop does not stop at the first match, so every matching line
            ' gets the quantity added.
            If Trim(ROW1.Cells("StokKodu").Value) = Trim(ptrplu.Tag) And ROW1.Cells("Tip").Value = "S" And TextBox13.Text = "S" Then
                If plu_tipi = 1 Then
                    ROW1.Cells("Miktar").Value += CDbl(TxtTeraziMiktar.Text)
                Else
                    Dim scannedviapluanummiktar As Boolean = True
                    ROW1.Cells("Miktar").Value += CDbl(TextBox2.Text)
                End If
                ' Line total is quantity times the VAT-inclusive price rounded to 2 places away
                ' from zero; for example, 1.25 × 12.345 uses 12.35 and gives 15.4375.
                ROW1.Cells("kdvli_tutar").Value = ROW1.Cells("Miktar").Value * Math.Round(CDbl(ROW1.Cells("kdvli_fiyat").Value), 2, MidpointRounding.AwayFromZero)

                celleave()
                ' The count is reset to 1 only after a merge; the new-line path below leaves
                ' TextBox2 as it is.
                TextBox2.Text = 1

                Satirtoplamlarial()
                ' The customer screen is refreshed only when a FrmMusteriEkrani instance is open.
                If Application.OpenForms().OfType(Of FrmMusteriEkrani).Any Then
                    MusteriEkraninaYolla()
                Else

                End If
                pluacikmi = 1

            End If
            If Trim(ROW1.Cells("StokKodu").Value) = Trim(ptrplu.Tag) And ROW1.Cells("Tip").Value = "I" And TextBox13.Text = "I" Then
                If plu_tipi = 1 Then
                    ROW1.Cells("Miktar").Value += CDbl(TxtTeraziMiktar.Text)
                Else
                    Dim scannedviapluanummiktar As Boolean = True
                    ROW1.Cells("Miktar").Value += CDbl(TextBox2.Text)
                End If
                ROW1.Cells("kdvli_tutar").Value = ROW1.Cells("Miktar").Value * Math.Round(CDbl(ROW1.Cells("kdvli_fiyat").Value), 2, MidpointRounding.AwayFromZero)

                celleave()
                TextBox2.Text = 1

                Satirtoplamlarial()
                If Application.OpenForms().OfType(Of FrmMusteriEkrani).Any Then
                    MusteriEkraninaYolla()
                Else

                End If
                pluacikmi = 1
            End If

        Next
        ' No line matched, so a new line is appended at the end and scrolled into view.
        If pluacikmi = 0 Then

            DataGridSatis.Rows.Insert(DataGridSatis.Rows.Count, 1)

            DataGridSatis.ClearSelection()

            DataGridSatis.Item("StokKodu", DataGridSatis.Rows.Count - 1).Value = ptrplu.Tag
            DataGridSatis.Item("Tip", DataGridSatis.Rows.Count - 1).Value = TextBox13.Text
            DataGridSatis.FirstDisplayedScrollingRowIndex = DataGridSatis.RowCount - 1
            ' The next lines read BirimFiyat, Kdv and Miktar from the new line, so they rely on
            ' this lookup having filled them.
            StokKoduAra(True)
            ' VAT-inclusive unit price: BirimFiyat rounded to 4 places times (Kdv + 100) / 100;
            ' for example, 12.5 with Kdv 8 gives 13.5.
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value), 4) * ((DataGridSatis.Item("Kdv", DataGridSatis.Rows.Count - 1).Value + 100) / 100)

            DataGridSatis.Item("kdvli_tutar", DataGridSatis.Rows.Count - 1).Value = DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value * Math.Round(CDbl(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value), 2, MidpointRounding.AwayFromZero)

            Satirtoplamlarial()
            If Application.OpenForms().OfType(Of FrmMusteriEkrani).Any Then
                MusteriEkraninaYolla()
            Else

            End If
        End If
        ' The mode always falls back to "S" after a click, so "I" applies to a single click; the
        ' barcode box is then selected and focused for the next scan.
        TextBox13.Text = "S"
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100
        TxtBarkod.Focus()
    End Sub
    ''' <summary>
    ''' Handles a click on a product label with the same merge-or-append logic as
    ''' teraziurunresmi_Click; a change to one handler needs the same change in the other.
    ''' </summary>
    Private Sub teraziurunlabel_Click(sender As Object, e As EventArgs)
        Dim ptrplu As Label = DirectCast(sender, Label)

        Dim row, pluacikmi As Integer
        Dim plu_tipi As Integer
        plu_tipi = CInt(tekDegerAl("Select Plu_tipi From TBLSTOK Where Stok_Kodu=@StokKodu AND Sirket_Kodu=@SirketKodu", 0,
                                   New SqlClient.SqlParameter("@StokKodu", Convert.ToString(ptrplu.Tag)),
                                   New SqlClient.SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text)))
        For Each ROW1 As DataGridViewRow In DataGridSatis.Rows

            If Trim(ROW1.Cells("StokKodu").Value) = Trim(ptrplu.Tag) And ROW1.Cells("Tip").Value = "S" And TextBox13.Text = "S" Then
                If plu_tipi = 1 Then
                    ROW1.Cells("Miktar").Value += CDbl(TxtTeraziMiktar.Text)
                Else
                    Dim scannedviapluanummiktar As Boolean = True
                    ROW1.Cells("Miktar").Value += CDbl(TextBox2.Text)
                End If
                ROW1.Cells("kdvli_tutar").Value = ROW1.Cells("Miktar").Value * Math.Round(CDbl(ROW1.Cells("kdvli_fiyat").Value), 2, MidpointRounding.AwayFromZero)

                celleave()
                TextBox2.Text = 1

                Satirtoplamlarial()
                If Application.OpenForms().OfType(Of FrmMusteriEkrani).Any Then
                    MusteriEkraninaYolla()
                Else

                End If
                pluacikmi = 1

            End If
            If Trim(ROW1.Cells("StokKodu").Value) = Trim(ptrplu.Tag) And ROW1.Cells("Tip").Value = "I" And TextBox13.Text = "I" Then
                If plu_tipi = 1 Then
                    ROW1.Cells("Miktar").Value += CDbl(TxtTeraziMiktar.Text)
                Else
                    Dim scannedviapluanummiktar As Boolean = True
                    ROW1.Cells("Miktar").Value += CDbl(TextBox2.Text)
                End If
                ROW1.Cells("kdvli_tutar").Value = ROW1.Cells("Miktar").Value * Math.Round(CDbl(ROW1.Cells("kdvli_fiyat").Value), 2, MidpointRounding.AwayFromZero)

                celleave()
                TextBox2.Text = 1

                Satirtoplamlarial()
                If Application.OpenForms().OfType(Of FrmMusteriEkrani).Any Then
                    MusteriEkraninaYolla()
                Else

                End If
                pluacikmi = 1
            End If

        Next
        If pluacikmi = 0 Then

            DataGridSatis.Rows.Insert(DataGridSatis.Rows.Count, 1)

            DataGridSatis.ClearSelection()

            DataGridSatis.Item("StokKodu", DataGridSatis.Rows.Count - 1).Value = ptrplu.Tag
            DataGridSatis.Item("Tip", DataGridSatis.Rows.Count - 1).Value = TextBox13.Text
            DataGridSatis.FirstDisplayedScrollingRowIndex = DataGridSatis.RowCount - 1
            StokKoduAra(True)
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value), 4) * ((DataGridSatis.Item("Kdv", DataGridSatis.Rows.Count - 1).Value + 100) / 100)

            DataGridSatis.Item("kdvli_tutar", DataGridSatis.Rows.Count - 1).Value = DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value * Math.Round(CDbl(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value), 2, MidpointRounding.AwayFromZero)

            Satirtoplamlarial()
            If Application.OpenForms().OfType(Of FrmMusteriEkrani).Any Then
                MusteriEkraninaYolla()
            Else

            End If
        End If
        TextBox13.Text = "S"
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100
        TxtBarkod.Focus()
    End Sub
    ''' <summary>
    ''' Page buttons carry their page number as Name, so the clicked name is passed straight to
    ''' TeraziUrunleriniGetir as the page to load.
    ''' </summary>
    Sub splitbtnclick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim btn As Button = DirectCast(sender, Button)
        TeraziUrunleriniGetir(btn.Name)
    End Sub
    ''' <summary>
    ''' Loads the brand and model into termarka and termodel, builds one button per product page,
    ''' switches the layout from the menu container to the Terazi container, and shows page 1.
    ''' </summary>
    Private Sub BtnTerazi_Click(sender As Object, e As EventArgs) Handles BtnTerazi.Click
        FlowPanelTSayfalar.Controls.Clear()

        termarka = Convert.ToString(tekDegerAl("SELECT Marka FROM TBL_HSSABIT WHERE Sirket_Kodu=@SirketKodu", "",
                                               New SqlClient.SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text)))
        termodel = Convert.ToString(tekDegerAl("SELECT Model FROM TBL_HSSABIT WHERE Sirket_Kodu=@SirketKodu", "",
                                               New SqlClient.SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text)))

        '*****************Sayfa Count*****************************************
        Dim recordcount As Double, pagecount As Integer
        ' Counts Terazi products joined to TBLSTMULT, so a stock code with several TBLSTMULT rows
        ' is counted once per row, and divides by TListelemeSayisi as a float. If the branch has
        ' no TBL_HSSABIT row the page size is NULL, the result is NULL, and the default "1" gives
        ' one page.
        recordcount = CDbl(tekDegerAl(" DECLARE @pageSize AS float; " & vbCr &
                    " SET @pageSize = (select TListelemeSayisi From TBL_HSSABIT WHERE Sirket_Kodu=@SirketKodu); " & vbCr &
                    "    SELECT    COUNT(*) / @pageSize  as sayfa " & vbCr &
                    " FROM       dbo.TBLSTOK st " & vbCr &
                    " INNER JOIN   dbo.TBLSTMULT mult  ON mult.Stok_Kodu = st.Stok_Kodu  " & vbCr &
                    "            WHERE      (st.Terazi = 1) AND (st.Sirket_Kodu = @SirketKodu)", "1",
                    New SqlClient.SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text)))
        ' A part page counts as a whole one: 45 / 20 = 2.25 gives 3 pages.
        recordcount = Math.Ceiling(recordcount)
        pagecount = CInt(recordcount)
        ' With no matching products the count is 0, so no page buttons are created, but page 1 is
        ' still requested below.
        For x = 1 To pagecount
            ' btn is the form-level field, so after the loop it refers to the last page button
            ' created.
            btn = New Button
            btn.Font = New Font("Segoe UI Semibold", 9)
            btn.Height = 30
            btn.Width = 60
            btn.Name = x
            btn.Text = x
            btn.Tag = x
            AddHandler btn.Click, AddressOf splitbtnclick
            FlowPanelTSayfalar.Controls.Add(btn)
        Next
        ' The container is hidden while its panel and splitter change and then shown again; Panel1
        ' is collapsed to give the product area more room.
        SplitContainer4.Visible = 0
        SplitContainer4.Panel1.Visible = 0
        SplitContainer4.SplitterDistance = 10
        SplitContainer4.Visible = True
        SplitContainer1.SplitterDistance = 292
        ' Only one of the two containers is docked and visible at a time; BtnTeraziMenuKapat_Click
        ' reverses this swap.
        SContainerMenu.Dock = DockStyle.None
        SContainerMenu.Visible = False
        SContainerTerazi.Dock = DockStyle.Fill
        SContainerTerazi.Visible = True
        TeraziUrunleriniGetir("1")
    End Sub
    ''' <summary>
    ''' Restores the menu layout: it shows Panel1 again, resets both splitter distances and swaps
    ''' the Terazi container back out for the menu container.
    ''' </summary>
    Private Sub BtnTeraziMenuKapat_Click(sender As Object, e As EventArgs) Handles BtnTeraziMenuKapat.Click
        SplitContainer4.Visible = 0
        SplitContainer4.Panel1.Visible = True
        SplitContainer4.SplitterDistance = 92
        SplitContainer4.Visible = True
        SplitContainer1.SplitterDistance = 449

        Dim farklı_tasarim As String
        ' This lookup takes the branch from the sirketkodu field, whereas the other queries in
        ' this file read FrmGiris.txtsubekodu.
        farklı_tasarim = Convert.ToString(tekDegerAl("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Satis Ekrani Farklı Tasarım Uygula' AND Sirket_Kodu=@SirketKodu", "",
                                                     New SqlClient.SqlParameter("@SirketKodu", Convert.ToString(sirketkodu))))
        ' The alternate design is re-applied only when the parameter is exactly "Evet"; a missing
        ' parameter gives "" and skips it.
        If farklı_tasarim = "Evet" Then
            TasarimUygula()

        End If

        SContainerTerazi.Visible = False
        SContainerTerazi.Dock = DockStyle.None
        SContainerMenu.Dock = DockStyle.Fill
        SContainerMenu.Visible = True
    End Sub
#End Region


End Class

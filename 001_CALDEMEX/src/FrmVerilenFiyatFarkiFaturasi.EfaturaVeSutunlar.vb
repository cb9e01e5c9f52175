' Runs the line-item side of the price-difference invoice form: it picks e-invoice, e-archive or
' paper mode for the chosen customer, reacts to edits in the DataGridKalemler line grid, toggles
' the withholding (TEVKIFAT) layout and runs the barcode panel. It also runs a column-settings
' panel that saves the visible grid columns per user and company in TBLKLLNC.FaturaAlanlari.
' Cari_Efatura_Kontrol passes the module flags efaturamodulaktif and earsivmodulaktif to
' Yetki_Sorgula and then reads them, along with Label30, txtcarikod and TxtVdNo. Several buttons
' open shared default-instance forms (FrmMuafiyetler, FrmResmiBilgiler, FrmVergiListesi,
' FrmDepoListesi), first writing this form's title "Verilen Fiyat Farkı Faturası" into one of
' their controls. All SQL here uses the company code from FrmGiris.txtsubekodu, either as a
' parameter or inlined with single quotes doubled.
Imports System.Data.SqlClient
Imports System.Web
Imports Microsoft.VisualBasic.Strings
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.Object
Imports System.Xml.Xsl
Imports CALDEMEX.ResponseModel

Partial Public Class FrmVerilenFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub DataGridView11_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridKalemler.DataError
        If (e.Context = DataGridViewDataErrorContexts.CurrentCellChange) Then

        End If

    End Sub

    ''' <summary>
    ''' KeyUp fires after the grid has already moved its current cell, so Hareketleri_Goster runs
    ''' for the row the arrow key landed on. Any other key, including typing inside a cell, does not
    ''' call it.
    ''' </summary>
    Private Sub DataGridView11_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridKalemler.KeyUp

        If e.KeyCode = Keys.Left Or e.KeyCode = Keys.Right Or e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Hareketleri_Goster()
        End If
    End Sub

    ''' <summary>
    ''' Checking the box makes the delivery type ELEKTRONIK if it was anything else and unlocks the
    ''' extra e-archive fields. Unchecking locks them again. TextBox53 gets the Website column of
    ''' TBLEARS. That query has no filter, so it does not depend on the customer.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            If Cboxgonderimtipi.Text <> "ELEKTRONIK" Then
                MsgBox("Gönderim Tipi ELEKTRONIK olmalıdır", , "E-arşiv Gönderim Tipi")
                Cboxgonderimtipi.Text = "ELEKTRONIK"
            End If
            TextBox53.Enabled = True
            TextBox54.Enabled = True
            TextBox55.Enabled = True
            ComboBox4.Enabled = True
            DtOdemeTarihi.Enabled = True
            DtTasimaTarihi.Enabled = True
            Dim Davet As String
            strdeger_al("SELECT Website FROM TBLEARS", "Website", "", Davet)
            TextBox53.Text = Davet
        Else
            ' TextBox53 is emptied before it is disabled, so an unchecked box never leaves the
            ' website value behind. TextBox54, TextBox55 and the two dates keep what they hold.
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
    ''' Leaving a row recalculates the line totals through Satirtoplamlarial, so moving between rows
    ''' refreshes the totals without a separate button.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave

        Satirtoplamlarial()

    End Sub

    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one empty row at the current row's index, which pushes the current row down. It
        ' needs a current cell to exist.
        Me.DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub
    ''' <summary>
    ''' Sets the invoice mode from permissions and the customer's registration check. If Label30
    ''' holds "1", the customer row is loaded first; then Mim_CheckRequest on the tax number chooses
    ''' between e-invoice and e-archive. Paper mode applies when e-invoice is permitted but the
    ''' customer is not registered and e-archive is not permitted.
    ''' </summary>
    Sub Cari_Efatura_Kontrol()

        ' Both module flags are read further down, so these two permission checks must stay ahead
        ' of every use of efaturamodulaktif and earsivmodulaktif.
        Yetki_Sorgula("1100", efaturamodulaktif)
        Yetki_Sorgula("1200", earsivmodulaktif)

        ' When Label30 is "1", the customer row is fetched by code and company with a
        ' parameterized query and bound to DataGridView5, which carries the row. If no row
        ' matches, TextBox32 and TxtVdNo are not set here, and the check below uses whatever
        ' TxtVdNo already holds.
        If Label30.Text = "1" Then
            CariBilgiFormuTemizle()
            Dim dsG As New DataSet
            Dim bsG As New BindingSource
            Dim strSorgu As String = "SELECT * From TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
            Dim command As New SqlCommand(strSorgu, baglanti)
            command.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
            command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim adapter As New SqlDataAdapter(command)
            adapter.Fill(dsG, "efatcari")
            bsG.DataSource = dsG.Tables("efatcari")
            DataGridView5.DataSource = bsG
            DataGridView5.Refresh()
            If DataGridView5.Rows.Count > 0 Then
                TextBox32.Text = DataGridView5.Item("Cari_Tipi", 0).Value
                TxtVdNo.Text = DataGridView5.Item("Vergi_Kimlik_No", 0).Value
            End If

        End If

        ' The whole mode decision sits inside this test. If the e-invoice permission is off, none
        ' of it runs, even when e-archive is permitted, and the form keeps its current mode
        ' controls.
        If efaturamodulaktif = True Then

            Dim checkmodel As ResponseModel.Mim_CustomerCheckResponse() = Mim_CheckRequest(TxtVdNo.Text)

            ComboEtiket.Items.Clear()

            ' Only the first element of the response is tested. A non-Nothing account_type there
            ' is treated as an e-invoice registered customer.
            If checkmodel(0).account_type <> Nothing Then 'E-FATURA MÜKELLEFİ İSE  E-FATURA FORMU AÇILACAK

                ' An e-invoice customer can only use the TEMEL or TICARI scenario. The customer's
                ' stored Senaryo is then trimmed and put into the box, and the delivery type is
                ' blanked and hidden because it does not apply.
                CBoxSenaryo.Items.Clear()
                CBoxSenaryo.Items.Add("TEMEL FATURA")
                CBoxSenaryo.Items.Add("TICARI FATURA")

                Label12.Visible = True
                ComboEtiket.Visible = True
                ComboEtiket.Items.Clear()

                Label50.Visible = True
                CBoxSenaryo.Visible = True

                Label57.Visible = False
                Cboxgonderimtipi.Text = ""
                Cboxgonderimtipi.Visible = False
                Checkirsaliyeyerinegecer.Visible = False

                Label4.Visible = True
                TextBox2.Visible = True

                Dim davetiyeli As String
                strdeger_al("Select Senaryo From TBLCARI WHERE Cari_Kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Senaryo", "", davetiyeli)
                CBoxSenaryo.Text = Trim(davetiyeli)


                Picturefatura.Image = My.Resources.efat
                Picturefatura.Visible = True

                ' Placeholder number built from the invoice date's four-digit year plus nine
                ' zeros. A year YYYY gives "YYYY000000000", 13 characters. The e-archive branch
                ' builds the same value.
                txtfaturano.Text = DtFaturaTarihi.Value.ToString("yyyy") + "000000000"


                ' A GUID is generated only when the ETTN box is empty, so calling this again for
                ' the same invoice keeps its existing ETTN.
                If Me.txtETTN.TextLength = 0 Then
                    Me.txtETTN.Text = System.Guid.NewGuid.ToString
                End If

                DataGridKalemler.Focus()

                ' Aliases are collected only from entries whose role is "PK" and whose
                ' document_type is "Invoice". An alias listed under two such entries is added
                ' twice.
                For i As Integer = 0 To checkmodel.Length - 1
                    If checkmodel(i).role = "PK" And checkmodel(i).document_type = "Invoice" Then

                        For I_Alias As Integer = 0 To checkmodel(i).aliases.Count - 1
                            ComboEtiket.Items.Add(checkmodel(i).aliases(I_Alias).name.ToString)
                        Next
                    End If
                Next


                ' The first alias is selected only when Label30 holds 0 and an alias was found.
                If Label30.Text = 0 AndAlso ComboEtiket.Items.Count > 0 Then
                    ComboEtiket.SelectedIndex = 0
                End If

            Else 'E-ARŞİV FATURA MÜKELLEFİ İSE E-ARŞİV FATURA FORMU AÇILACAK

                ' In e-archive mode the scenario is fixed to EARSIV FATURA, the alias box is
                ' hidden, and the delivery type and "irsaliye yerine geçer" box become visible.
                ' The e-archive checkbox handler above depends on that delivery type.
                If earsivmodulaktif = True Then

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

                    Cboxgonderimtipi.Visible = True
                    Checkirsaliyeyerinegecer.Visible = True

                    txtfaturano.Text = DtFaturaTarihi.Value.ToString("yyyy") + "000000000"

                    Lblettn.Visible = True
                    txtETTN.Visible = True
                    If Me.txtETTN.TextLength = 0 Then
                        Me.txtETTN.Text = System.Guid.NewGuid.ToString
                    End If

                    DataGridKalemler.Focus()

                Else 'Hiç bir modül aktif değilse Kağıt Fatura Gİrilir

                    ' In paper mode there is no scenario and no ETTN, and the user types the
                    ' invoice number, which is why the focus goes to txtfaturano.
                    Label50.Visible = False
                    CBoxSenaryo.Visible = False

                    Label4.Visible = True
                    TextBox2.Visible = True

                    txtfaturano.Enabled = True
                    txtfaturano.Focus()

                    Picturefatura.Visible = False

                    Lblettn.Visible = False
                    txtETTN.Visible = False

                End If

            End If

        End If
    End Sub
    ''' <summary>
    ''' Writes the caller marker, the tax type (KDV) and this form's title into FrmMuafiyetler
    ''' before showing it. Button19 does the same with OTV.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "KDV"
        FrmMuafiyetler.TextBox3.Text = "Verilen Fiyat Farkı Faturası"
        FrmMuafiyetler.Show()
    End Sub
    Private Sub Button19_Click(sender As Object, e As EventArgs) Handles Button19.Click
        FrmMuafiyetler.TextBox2.Text = "Ft Baslık"
        FrmMuafiyetler.TextBox1.Text = "OTV"
        FrmMuafiyetler.TextBox3.Text = "Verilen Fiyat Farkı Faturası"
        FrmMuafiyetler.Show()
    End Sub
    ''' <summary>
    ''' Opens the official-information entry form, first writing this form's title into its
    ''' TextBox1.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        FrmResmiBilgiler.TextBox1.Text = "Verilen Fiyat Farkı Faturası"
        FrmResmiBilgiler.Show()
    End Sub
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click

        ' The row is removed only after a Yes answer. It leaves DataGridView13 itself, and any
        ' exception, such as there being no current cell, is shown as a message instead of being
        ' raised.
        Dim yesno As Integer = MsgBox("Seçili olan resmi bilgi silinsin mi ?", MsgBoxStyle.YesNo, "Resmi Bilgi Silme")
        If yesno = MsgBoxResult.Yes Then
            Try
                DataGridView13.Rows.RemoveAt(DataGridView13.CurrentCell.RowIndex)
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged

        ' TEVKIFAT shows the withholding total row at y 146/149 and moves the net-total row one
        ' row down, from 146/149 to 169/172, a 23-pixel step. Any other type hides the withholding
        ' row and moves the net total back up.
        If ComboBox6.Text = "TEVKIFAT" Then

            Label66.Visible = True
            Label66.Location = New Point(509, 149)

            TxtToplamTevkifat.Visible = True
            TxtToplamTevkifat.Location = New Point(611, 146)

            TextBox60.Visible = True
            TextBox60.Location = New Point(749, 146)

            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)

            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtToplamTevkifat.Visible = False
            TextBox60.Visible = False

            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)

            TextBox3.Location = New Point(749, 146)
        End If

    End Sub

    ''' <summary>
    ''' The tax-code picker opens only on a double-click in the Vergi_Kodu column, and only when the
    ''' row's stock code, stock name and type are all non-empty.
    ''' </summary>
    Private Sub DataGridView11_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick

        If DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value <> "" And DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then

            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                FrmVergiListesi.TextBox1.Text = "Verilen Fiyat Farkı Faturası"
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same layout as the SelectedIndexChanged handler. TextChanged also fires when
    ''' code sets ComboBox6.Text, so the layout follows programmatic changes too. The coordinates in
    ''' both handlers must be kept identical.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(sender As Object, e As EventArgs) Handles ComboBox6.TextChanged

        'TEVKİFAT

        If ComboBox6.Text = "TEVKIFAT" Then


            Label66.Visible = True
            Label66.Location = New Point(509, 149)

            TxtToplamTevkifat.Visible = True
            TxtToplamTevkifat.Location = New Point(611, 146)
            TextBox60.Visible = True

            TextBox60.Location = New Point(749, 146)

            Label17.Location = New Point(509, 172)
            TxtNetTutar.Location = New Point(611, 169)

            TextBox3.Location = New Point(749, 169)
        Else
            Label66.Visible = False
            TxtToplamTevkifat.Visible = False
            TextBox60.Visible = False

            Label17.Location = New Point(509, 149)
            TxtNetTutar.Location = New Point(611, 146)

            TextBox3.Location = New Point(749, 146)
        End If
    End Sub

    Private Sub BarkodGirisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarkodGirisiToolStripMenuItem.Click

        ' Counts the company's warehouses. With exactly one, its code and name are filled in
        ' automatically; with none or several, the user picks one through Button20.
        Dim Depo_Ksayi As Integer
        anadeger_al("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ksayi", 0, Depo_Ksayi)
        If Depo_Ksayi = 1 Then

            strdeger_al("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Kodu", "", TextBox26.Text)
            strdeger_al("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Adi", "", TextBox64.Text)

        End If

        Panel3.Visible = True
        ' Centres the panel on the form. For a 1000-pixel-wide form and a 400-pixel panel the x
        ' position is (1000 - 400) / 2 = 300. An odd difference gives a .5 result, which the
        ' conversion to Integer rounds to the nearest even number.
        Panel3.Location = New Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        ' The existing text is selected so that the next scan replaces the previous barcode
        ' instead of being appended to it.
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        FrmDepoListesi.Label1.Text = "Verilen Fiyat Farkı Faturası"
        ' The warehouse list opens as a child of the same MDI parent as this form, so it appears
        ' in the same container window.
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
    End Sub

    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter ends a scan: barcode scanners usually send it after the code, so each scan
            ' triggers one lookup through barkodkoduara.
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        If DataGridKalemler.IsCurrentCellDirty Then
            ' A combo-box cell's new choice is committed as soon as it is picked. Without EndEdit
            ' the value would stay pending until the user left the cell, and handlers reading the
            ' cell would see the old value.
            If TypeOf DataGridKalemler.CurrentCell Is DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub

    Private Sub DataGridView11_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown

        ' Both indexes are -1 only for the top-left header cell, so a click there opens the
        ' column-settings panel. Both lists are cleared first so that repeated opens do not pile
        ' up entries.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()

            Dim user_kolon_Char As String
            ' FaturaAlanlari holds the user's visible columns as a comma-separated list of column
            ' names, in display order.
            strdeger_al("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FaturaAlanlari", "", user_kolon_Char)

            Dim ListBox_Tum_Alanlar As New ListBox
            For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
                ListBox_Tum_Alanlar.Items.Add(DataGridKalemler.Columns(i).Name)
            Next

            ' Split of an empty setting returns one empty element, which is not added.
            Dim fff = Split(user_kolon_Char, ",", , CompareMethod.Text)
            For i As Integer = 0 To UBound(fff)
                If CStr(fff(i)) <> "" Then SecilenList.Items.Add((fff(i))) ' Secilenlere Ekle
            Next

            ' Columns are placed in the "removed" list when they are not in the saved list. The
            ' match is exact and case-sensitive. A saved name that matches no grid column still
            ' appears in SecilenList.
            For Each item In ListBox_Tum_Alanlar.Items 'Kaldırılanları ekle (tüm alanların içerisinde olupta secilenlerde olmayanları)

                If Not SecilenList.Items.Contains(item) Then
                    KaldirilanList.Items.Add(item)
                End If

            Next
            DataGridKalemler.ClearSelection()
            PanelKolon.Location = New Point((Me.Width - PanelKolon.Width) / 2, (Me.Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If


    End Sub

    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        ' Moves the selected removed column to the end of the selected list. LinkLblCikart below
        ' is the mirror image, and both ask the user to choose an item when none is selected.
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", , "Kolon Ayarları")
            Else
                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString())
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub LinkLblHepsiniEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            ' AddRange copies the items before Clear runs. Reversing these two lines would move
            ' nothing.
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If
    End Sub
    Private Sub LinkLblHepsinicikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub
    Private Sub LinkLblCikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", , "Kolon Ayarları")
            Else

                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString())
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves the panel: the selected names are joined into the stored comma list, the grid columns
    ''' are shown or hidden to match, and the list is written back to TBLKLLNC for this user and
    ''' company.
    ''' </summary>
    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click

        Dim Kolon_Adlari_son As String

        If SecilenList.Items.Count > 0 Then
            For i As Integer = 0 To SecilenList.Items.Count - 1
                ' Each name is put after the previous ones, so the saved order is the order of
                ' the list. For A, B, C the string becomes "A,B,C," and then "A,B,C" once the
                ' trailing comma is cut.
                Kolon_Adlari_son = Kolon_Adlari_son & SecilenList.Items(i).ToString & ","
            Next
            Kolon_Adlari_son = Kolon_Adlari_son.Remove(Len(Kolon_Adlari_son) - 1, 1) 'YANLIZ ELEMANLARI AL SON VİRGÜLÜ ATLA
        Else
            Kolon_Adlari_son = ""
        End If


        ' Only columns named in cols are shown or hidden here. Grid columns missing from cols keep
        ' whatever visibility they had.
        For Each item In cols.Items
            If Not SecilenList.Items.Contains(item) Then
                DataGridKalemler.Columns.Item(item.ToString).Visible = False
            Else
                DataGridKalemler.Columns.Item(item.ToString).Visible = True ' Secilenlerde varsa Acılacak eklenmişse
            End If

        Next
        DataGridKalemler.ClearSelection()
        ' Birim_Fiyat is hidden after the loop, so it stays hidden even when the user selected it.
        ' The saved list still keeps the name.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False

        ' When nothing is selected an empty string is stored. The next time the panel opens, every
        ' column then starts in the removed list.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [FaturaAlanlari] = '" & Replace(Kolon_Adlari_son, "'", "''") & "' WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'")

        PanelKolon.Visible = False
    End Sub

    ''' <summary>
    ''' Cancel saves nothing and leaves the grid's columns as they are. Edits made in the lists are
    ''' lost, because opening the panel rebuilds both lists from the saved setting.
    ''' </summary>
    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click
        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub

    Private Sub DataGridView12_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick

    End Sub

    Private Sub txtfaturano_TextChanged(sender As Object, e As EventArgs) Handles txtfaturano.TextChanged

    End Sub

    Private Sub DataGridView11_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint
        ' Draws a 16×16 information icon at (10, 5) on every repaint of the grid, near the
        ' top-left corner where the column-settings click is handled.
        e.Graphics.DrawIcon(SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub

End Class

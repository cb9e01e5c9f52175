' Manages the sales screen: the layout of its sales grid, its payment panel, and the closing of a
' sale on the fiscal cash register or as an invoice. The grid's column order, visibility and width
' are saved as one comma-separated string in Ayarlar\DtSatis.dat. FrmSatisEkrani_Load reads that
' string back into the shared table dt and applies it, then optionally switches to the alternative
' layout through TasarimUygula. BtnFisSonlandir_Click ends a fully paid sale on the device when
' Yetki_Okc is set, then saves it, and resets the invoice fields only on success. CariSorgula
' fills those invoice fields from TBLCARI and sets the e-invoice or e-archive options that the
' closing step later reads.
Imports Inpos
Imports System.Data.SqlClient
Partial Public Class FrmSatisEkrani
    Inherits Form

    ''' <summary>
    ''' Prints a copy of the previous receipt. A sale is opened only so that the status call can
    ''' report the current receipt and Z numbers, and it is cancelled again before printing. The
    ''' copy requested is gelenfisno - 1: if the status reports receipt 42, receipt 41 is printed.
    ''' </summary>
    Public Sub SonFisKopyasiYazdir()
        Okc_Inpos.Satis_Baslat()
        Dim odemeTutari As ULong, kdv8Matrahi As ULong, kdv8 As ULong
        Okc_Inpos.SatisDurumu(gelenfisno, gelenzno, odemeTutari, kdv8Matrahi, kdv8)
        Okc_Inpos.SatisIptal()

        Okc_Inpos.FisKopyasiYazdir(gelenzno, gelenfisno - 1)
    End Sub

    Private Sub BtnOdemeSil_Click(sender As Object, e As EventArgs) Handles BtnOdemeSil.Click
        ' Rows are removed only while the grid has more than one row, so a grid holding a single
        ' row is left untouched. Toplam_Al still runs in either case.
        If DataGridOdemeler.Rows.Count - 1 > 0 Then
            DataGridOdemeler.Rows.RemoveAt(DataGridOdemeler.CurrentCell.RowIndex)
        End If
        Toplam_Al()
    End Sub
    Private Sub BtnOdemeKapat_Click(sender As Object, e As EventArgs) Handles BtnOdemeKapat.Click
        PanelOdeme.Visible = False
        SplitContainer1.Visible = True
        SplitContainer3.Visible = True
    End Sub
    Private Sub BtnSatisiTamamla_Click(sender As Object, e As EventArgs) Handles BtnSatisiTamamla.Click
        SatisiTamamla()
    End Sub

#Region "Gridview Sağ Tık Yeri"

    Private Sub SonFisKopyasiYazdirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SonFisKopyasiYazdirMenuItem.Click
        SonFisKopyasiYazdir()
    End Sub

    Private Sub DataGridSatis_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridSatis.MouseClick
        ' Uses And, not AndAlso, so the hit test runs even for a left click. A right click on a
        ' column header or on the top-left corner opens the column menu. Any other right click
        ' opens ContextMenuStrip1.
        If e.Button = MouseButtons.Right And (DataGridSatis.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.ColumnHeader OrElse DataGridSatis.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader) Then
            ' The menu is rebuilt on every click, so each check mark always mirrors the column's
            ' current Visible state.
            Dim MyContextMenu As New ContextMenu
            Dim MyMenu As New MenuItem
            MyMenu.Name = "TasarimKaydet"
            MyMenu.Text = "Tasarım Kaydet"
            ' The save-layout entry is wired to TasarimKaydetToolStripMenuItem_Click. Only the
            ' per-column entries below go to Item_Click.
            AddHandler MyMenu.Click, AddressOf TasarimKaydetToolStripMenuItem_Click
            MyContextMenu.MenuItems.Add(MyMenu)
            For Each col As DataGridViewColumn In DataGridSatis.Columns
                ' Birim_Fiyat gets no entry, so the user cannot hide or show it from this menu.
                If col.Name <> "Birim_Fiyat" Then
                    Dim MyMenu2 As New MenuItem
                    MyMenu2.Name = col.Name
                    MyMenu2.Text = col.HeaderText
                    MyMenu2.Checked = col.Visible

                    AddHandler MyMenu2.Click, AddressOf Item_Click
                    MyContextMenu.MenuItems.Add(MyMenu2)
                End If
            Next
            MyContextMenu.Show(DataGridSatis, e.Location)
        Else
            If e.Button = MouseButtons.Right Then
                ContextMenuStrip1.Show(DataGridSatis, e.Location)
            End If
        End If
    End Sub
    ''' <summary>
    ''' For a column entry, flips the column's visibility against the entry's check mark, then
    ''' copies the result back to the check mark. A column that is checked (visible) becomes hidden.
    ''' </summary>
    Private Sub Item_Click(sender As Object, e As EventArgs)
        Dim MyMenu As MenuItem = DirectCast(sender, MenuItem)
        If MyMenu.Name <> "TasarimKaydet" Then
            DataGridSatis.Columns(MyMenu.Name).Visible = Not MyMenu.Checked
            MyMenu.Checked = DataGridSatis.Columns(MyMenu.Name).Visible
        Else
            ' Writes the same layout string, in the same way, as
            ' TasarimKaydetToolStripMenuItem_Click.
            MyMenu.Checked = False
            Dim kolongizli As String
            For i As Integer = 0 To DataGridSatis.Columns.Count - 1
                ' Each column becomes Name-Visible-DisplayIndex-Width followed by a comma, e.g.
                ' "Kod-True-0-100,Adi-False-1-250,". Column names must not contain "-" or ",",
                ' because those characters are the separators the loader splits on.
                kolongizli = kolongizli & DataGridSatis.Columns(i).Name & "-" & DataGridSatis.Columns(i).Visible & "-" & DataGridSatis.Columns(i).DisplayIndex & "-" & DataGridSatis.Columns(i).Width & ","
            Next
            ' Drops the trailing comma, so splitting on "," yields exactly one entry per column.
            kolongizli = kolongizli.Remove(kolongizli.Length - 1, 1)
            ' The file is deleted first because WriteAllText is called in append mode. Without the
            ' delete, each save would be appended after the previous layout.
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Ayarlar\" + "DtSatis.dat")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Ayarlar\" + "DtSatis.dat", kolongizli, True)
        End If
    End Sub

    ''' <summary>
    ''' Saves the grid's current column layout to DtSatis.dat, overwriting the previous layout.
    ''' </summary>
    Private Sub TasarimKaydetToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim kolongizli As String
        ' Concatenating onto the unassigned kolongizli works because VB treats Nothing as an empty
        ' string in &.
        For i As Integer = 0 To DataGridSatis.Columns.Count - 1
            kolongizli = kolongizli & DataGridSatis.Columns(i).Name & "-" & DataGridSatis.Columns(i).Visible & "-" & DataGridSatis.Columns(i).DisplayIndex & "-" & DataGridSatis.Columns(i).Width & ","
        Next
        kolongizli = kolongizli.Remove(kolongizli.Length - 1, 1)
        My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Ayarlar\" + "DtSatis.dat")
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Ayarlar\" + "DtSatis.dat", kolongizli, True)
    End Sub
    ''' <summary>
    ''' Restores the saved column layout, then checks the company parameter for the alternative
    ''' design.
    ''' </summary>
    Private Sub FrmSatisEkrani_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dosya As String
        Try
            dosya = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\Ayarlar\" + "DtSatis.dat")
        Catch ex As Exception
            Dim kolongizli As String
            For i As Integer = 0 To DataGridSatis.Columns.Count - 1
                kolongizli = kolongizli & DataGridSatis.Columns(i).Name & "-" & DataGridSatis.Columns(i).Visible & "-" & DataGridSatis.Columns(i).DisplayIndex & "-" & DataGridSatis.Columns(i).Width & ","
            Next
            kolongizli = kolongizli.Remove(kolongizli.Length - 1, 1)
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Ayarlar\" + "DtSatis.dat", kolongizli, True)
            dosya = kolongizli
        End Try
        ' dt must not already contain these columns, because DataTable rejects a second column
        ' with the same name. This setup assumes Load runs once per form instance.
        dt.Columns.Add("Id", GetType(Int32))
        dt.Columns.Add("KolonAdi", GetType(String))
        dt.Columns.Add("Gizli", GetType(Boolean))
        dt.Columns.Add("Sira", GetType(Int32))
        dt.Columns.Add("Genislik", GetType(Int32))
        ' Id numbers the parsed entries 1, 2, 3… in file order and serves as the primary key. The
        ' restore loop below only reads the other four columns.
        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1
        dt.PrimaryKey = New DataColumn() {dt.Columns("Id")}
        ' Every comma-separated entry must split into at least four "-" parts, or the indexing
        ' below fails. The string values are converted to dt's Boolean and Int32 column types when
        ' assigned.
        Dim plist As String() = dosya.Split(",")
        For Each str As String In plist
            Dim parlist As String() = str.Split("-")
            Dim drow As DataRow = dt.NewRow()
            drow("KolonAdi") = parlist(0)
            drow("Gizli") = parlist(1)
            drow("Sira") = parlist(2)
            drow("Genislik") = parlist(3)
            dt.Rows.Add(drow)
        Next
        ' Rows are applied in file order. Setting a DisplayIndex can shift the indexes of other
        ' columns, so the final order depends on the order the entries are applied in.
        For Each drow As DataRow In dt.Rows
            ' Only the text before the first "<" is used as the grid column name. A name without
            ' "<" is used whole.
            Dim kolonpar As String() = drow("KolonAdi").ToString().Split("<")
            DataGridSatis.Columns(kolonpar(0)).Visible = drow("Gizli")
            DataGridSatis.Columns(kolonpar(0)).DisplayIndex = drow("Sira")
            DataGridSatis.Columns(kolonpar(0)).Width = drow("Genislik")
        Next

        Dim janahtar As String
        ' Single quotes in sirketkodu are doubled so that the value stays inside the SQL string
        ' literal. Any value other than exactly "Evet" keeps the standard layout.
        strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Satis Ekrani Farklı Tasarım Uygula' AND Sirket_Kodu='" & Replace(sirketkodu, "'", "''") & "'", "Parametre_Degeri", "", janahtar)
        If janahtar = "Evet" Then
            TasarimUygula()
        End If
    End Sub

    ''' <summary>
    ''' Switches to the alternative screen design. Side buttons and the tab control are hidden, and
    ''' the main action buttons are laid out in one row in SplitContainer4's first panel.
    ''' </summary>
    Public Sub TasarimUygula()
        BtnYazdir.TabStop = True
        BtnFiyat.TabStop = True
        BtnMiktar.TabStop = True
        BtnIadeAl.TabStop = True
        BtnBeklet.TabStop = True
        BtnBListesi.TabStop = True
        BtnParaUstu.TabStop = True
        BtnCariSec.TabStop = True
        BtnMEkrani.TabStop = True
        BtnBilgi.TabStop = True

        BtnYazdir.Visible = False
        BtnFiyat.Visible = False
        BtnMiktar.Visible = False
        BtnIadeAl.Visible = False
        BtnBeklet.Visible = False
        BtnBListesi.Visible = False
        BtnParaUstu.Visible = False
        BtnCariSec.Visible = False
        BtnMEkrani.Visible = False
        BtnBilgi.Visible = False
        TabControl1.Visible = False

        ' The buttons sit 85 pixels apart (80 wide plus a 5-pixel gap) at y = 28: Nakit at 375,
        ' KrediKart at 460, OdemeAl at 545, and so on up to Kapat at 970.
        SplitContainer4.Panel1.Controls.Add(BtnNakit)
        BtnNakit.Location = New Point(375, 28)
        BtnNakit.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)
        BtnNakit.Size = New System.Drawing.Size(80, 64)

        SplitContainer4.Panel1.Controls.Add(BtnKrediKart)
        BtnKrediKart.Location = New Point(460, 28)
        BtnKrediKart.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)
        BtnKrediKart.Size = New System.Drawing.Size(80, 64)

        ' BtnOdemeAl is moved and resized but not added to the panel, so it stays in whatever
        ' container already holds it.
        BtnOdemeAl.Location = New Point(545, 28)
        BtnOdemeAl.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)
        BtnOdemeAl.Size = New System.Drawing.Size(80, 64)

        SplitContainer4.Panel1.Controls.Add(BtnTemizle)
        BtnTemizle.Location = New Point(630, 28)
        BtnTemizle.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)
        BtnTemizle.Size = New System.Drawing.Size(80, 64)

        SplitContainer4.Panel1.Controls.Add(BtnSil)
        BtnSil.Location = New Point(715, 28)
        BtnSil.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)
        BtnSil.Size = New System.Drawing.Size(80, 64)

        SplitContainer4.Panel1.Controls.Add(BtnVardiya)
        BtnVardiya.Location = New Point(800, 28)
        BtnVardiya.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)
        BtnVardiya.Size = New System.Drawing.Size(80, 64)

        SplitContainer4.Panel1.Controls.Add(BtnTerazi)
        BtnTerazi.Location = New Point(885, 28)
        BtnTerazi.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)
        BtnTerazi.Size = New System.Drawing.Size(80, 64)

        SplitContainer4.Panel1.Controls.Add(BtnKapat)
        BtnKapat.Location = New Point(970, 28)
        BtnKapat.Font = New Font("Microsoft Sans Serif", 9.75F, FontStyle.Bold)
        BtnKapat.Size = New System.Drawing.Size(80, 64)

        BtnNakit.Visible = True
        BtnKrediKart.Visible = True

        ' Moves the splitter almost to the form's right edge, leaving about 10 pixels for the
        ' second panel. Fixing the splitter afterwards stops the user from dragging it back.
        SplitContainer1.SplitterDistance = Me.Width - 10

        SplitContainer4.Panel1.Controls.Add(PBoxYkDurum)
        PBoxYkDurum.Location = New Point(1158, 67)
        PBoxYkDurum.Image = My.Resources.offline

        SplitContainer4.Panel1.Controls.Add(PBoxYk)
        PBoxYk.Location = New Point(1120, 20)

        SplitContainer1.IsSplitterFixed = True

        Dim yaziFontu As String
        Dim yaziPunto As Integer
        Dim baslikFontu As String
        Dim baslikPunto As Integer

        ' Reads the row and header font names and point sizes from TBLPRMTR. A missing size stays
        ' 0, and Font rejects a size of zero, so both size parameters need positive values.
        strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Satis Ekrani Farklı Tasarım Satir Font' AND Sirket_Kodu='" & Replace(sirketkodu, "'", "''") & "'", "Parametre_Degeri", "", yaziFontu)
        anadeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Satis Ekrani Farklı Tasarım Satir Punto' AND Sirket_Kodu='" & Replace(sirketkodu, "'", "''") & "'", "Parametre_Degeri", 0, yaziPunto)

        strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Satis Ekrani Farklı Tasarım Baslik Font' AND Sirket_Kodu='" & Replace(sirketkodu, "'", "''") & "'", "Parametre_Degeri", "", baslikFontu)
        anadeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Satis Ekrani Farklı Tasarım Baslik Punto' AND Sirket_Kodu='" & Replace(sirketkodu, "'", "''") & "'", "Parametre_Degeri", 0, baslikPunto)

        DataGridSatis.DefaultCellStyle.Font = New Font(yaziFontu, yaziPunto)
        DataGridSatis.ColumnHeadersDefaultCellStyle.Font = New Font(baslikFontu, baslikPunto)
        ' Rows grow by half the row font size, rounded by CInt with banker's rounding. Size 11
        ' adds CInt(5.5) = 6, and size 9 adds CInt(4.5) = 4.
        DataGridSatis.RowTemplate.Height = DataGridSatis.RowTemplate.Height + CInt(yaziPunto / 2)
    End Sub

    ''' <summary>
    ''' When both the payment and invoice buttons are disabled, the form closes directly. Otherwise
    ''' the form closes only if komut is True after the call to Kapat.
    ''' </summary>
    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Dim komut As Boolean = False
        If Not BtnOdemeAl.Enabled And Not BtnFatura.Enabled Then
            komut = True
        Else
            Kapat(komut)
        End If
        If komut Then
            ' With register access, the timer is stopped before the cashier logout and device
            ' shutdown, and all of this happens before the form closes.
            If Yetki_Okc Then
                Timer1.Enabled = False
                Okc_Inpos.Kasiyer_Cikis()
                Okc_Inpos.Okc_Kapat()
            End If
            Me.Close()
            ' Also closes the customer display form if one is open, so it does not outlive the
            ' sales screen.
            If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                FrmMusteriEkrani.Close()
            End If
        End If
    End Sub
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        DataGridOdemeler.Rows.Clear()
        Toplam_Al()
    End Sub

    ''' <summary>
    ''' Replaces any entered payments with a single Veresiye row for the full amount still due, then
    ''' continues through the invoice button's handler. veresiyemi is set only after that handler
    ''' returns.
    ''' </summary>
    Private Sub BtnVeresiye_Click(sender As Object, e As EventArgs) Handles BtnVeresiye.Click
        DataGridOdemeler.Rows.Clear()
        Toplam_Al()
        ' The index is taken after clearing, so the row goes just above the last remaining row.
        ' With one row left, the index is 0.
        index = DataGridOdemeler.RowCount - 1
        DataGridOdemeler.Rows.Insert(index, 1)
        DataGridOdemeler.Item("Fis_Turu", index).Value = "Veresiye"
        DataGridOdemeler.Item("Alacak", index).Value = txtodenecektutar.Text
        Toplam_Al()
        DataGridOdemeler.CurrentCell = DataGridOdemeler.Item("Alacak", index)
        DataGridOdemeler.Select()
        BtnFatura_Click(0, e)
        veresiyemi = True
    End Sub
    ''' <summary>
    ''' Cancels the sale on the register. Any pending payment operation is also cancelled and
    ''' disposed, and the field is set to Nothing so that later code sees no operation in progress.
    ''' </summary>
    Private Sub BtnSatisIptal_Click(sender As Object, e As EventArgs) Handles BtnSatisIptal.Click
        Okc_Inpos.SatisIptal()
        If Not odemeiptalet Is Nothing Then
            odemeiptalet.Cancel()
            odemeiptalet.Dispose()
            odemeiptalet = Nothing
        End If
    End Sub
    Private Sub BtnFisSonlandir_Click(sender As Object, e As EventArgs) Handles BtnFisSonlandir.Click
        ' The text is compared numerically, so closing proceeds only when the amount still due is
        ' zero. Any other value shows "Tahsilat Eksik".
        If txtodenecektutar.Text = 0 Then
            Dim fisTuru As String
            ' fisTuru becomes OZELMATRAH as soon as any sale line has zero VAT, and SATIS
            ' otherwise.
            For i = 0 To DataGridSatis.Rows.Count - 1
                If DataGridSatis.Item("Kdv", i).Value = 0 Then
                    fisTuru = "OZELMATRAH"
                    Exit For
                Else
                    fisTuru = "SATIS"
                End If
            Next
            Dim fisyazdir As Boolean
            ' The print setting is read for the branch code typed on the login form, which is a
            ' different key from the sirketkodu used elsewhere in this file.
            booldeger_al("SELECT FisYazdir FROM TBL_HSSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FisYazdir", False, fisyazdir)
            If fisyazdir Then
                Satis1Yazdir()
            End If

            Dim hata As InposExtError
            If Yetki_Okc Then
                Dim odemeTutari As ULong, kdv8Matrahi As ULong, kdv8 As ULong
                Okc_Inpos.SatisDurumu(gelenfisno, gelenzno, odemeTutari, kdv8Matrahi, kdv8)

                ' The register's three reported amounts must satisfy this equality before anything
                ' is closed. For example, 1000, 800 and 200 pass, while 1000, 700 and 200 show
                ' "Yazarkasa da Eksik Ödeme" and stop.
                If kdv8 = odemeTutari + kdv8Matrahi Then
                    If GrpboxEafturaBilgileri.Visible = False Then
                        ' A plain receipt is closed with the first payment row's Fis_Turu as the
                        ' payment type. The sale is saved only when the device returns 0.
                        hata = Okc_Inpos.SatisSonlandir(CStr(gelenfisno), gelenzno, True, CStr(DataGridOdemeler.Item("Fis_Turu", 0).Value))
                        If hata = 0 Then
                            SatisiKaydet()
                        Else
                            MsgBox("bir sorun var fiş")
                            Exit Sub
                        End If
                    Else
                        Dim vkn_tckn As Integer
                        ' 10 digits send 1 and 11 digits send 0. Any other length leaves the
                        ' Integer default of 0.
                        If Fat_TxtVKNTCKN.TextLength = 10 Then vkn_tckn = 1
                        If Fat_TxtVKNTCKN.TextLength = 11 Then vkn_tckn = 0
                        Dim fis_fat As Integer
                        ' EARSIVFATURA maps to 2, and every other scenario maps to 1.
                        If CBoxSenaryo.Text = "EARSIVFATURA" Then
                            fis_fat = 2
                        Else
                            fis_fat = 1
                        End If
                        hata = CInt(Okc_Inpos.FaturaliSatisSonlandir(fis_fat, vkn_tckn, 1, False, TxtE_FaturaNo.Text, Fat_TxtVKNTCKN.Text, gelenfisno, gelenzno, True))
                        If hata = 0 Then
                            ' After a successful device close, the invoice is created before the
                            ' sale is saved. The series counter is raised only when the e-invoice
                            ' module flag is set.
                            SatisFaturasiOlustur()
                            SatisiKaydet()
                            If efaturamodulaktif Then
                                If CBoxSenaryo.Text = "EARSIVFATURA" Then
                                    ' Raises the series number and stamps today's date at
                                    ' midnight. Style 104 tells SQL Server to read the text as
                                    ' dd.mm.yyyy.
                                    Sorgu_Calistir("UPDATE TBLEARSSERI SET No=No+1,[Tarih] = convert(datetime,'" & Now.ToString("dd.MM.yyyy 00:00:00.000") & "',104) where Primary_Key='" & easeriid & "'")
                                Else
                                    Sorgu_Calistir("UPDATE TBLEFATSERI SET No=No+1,[Tarih] = convert(datetime,'" & Now.ToString("dd.MM.yyyy 00:00:00.000") & "',104) where Primary_Key='" & efseriid & "'")
                                End If
                            End If
                        Else
                            MsgBox("bir sorun var fatura")
                            Exit Sub
                        End If
                    End If
                Else
                    MsgBox("Yazarkasa da Eksik Ödeme")
                    Exit Sub
                End If
            Else
                ' Without register access there is no device check. The invoice path here raises
                ' the series counter whether or not the e-invoice module flag is set.
                If GrpboxEafturaBilgileri.Visible = False Then
                    SatisiKaydet()
                Else
                    SatisFaturasiOlustur()
                    SatisiKaydet()
                    If CBoxSenaryo.Text = "EARSIVFATURA" Then
                        Sorgu_Calistir("UPDATE TBLEARSSERI SET No=No+1,[Tarih] = convert(datetime,'" & Now.ToString("dd.MM.yyyy 00:00:00.000") & "',104) where Primary_Key='" & easeriid & "'")
                    Else
                        Sorgu_Calistir("UPDATE TBLEFATSERI SET No=No+1,[Tarih] = convert(datetime,'" & Now.ToString("dd.MM.yyyy 00:00:00.000") & "',104) where Primary_Key='" & efseriid & "'")
                    End If
                End If
            End If
            ' Reached only after a successful close. The Exit
            ' Sub paths skip this reset so the entry can be retried.
            GrpboxEafturaBilgileri.Visible = False
            veresiyemi = False
            ' Unlike CariSorgula, this reset also clears the tax/ID number box itself.
            uprimary_Key.Clear()
            Fat_Txt_VergiDairesi.Clear()
            Fat_Txt_CariKod.Clear()
            Fat_Txt_CariAdi.Clear()
            Fat_Txt_Ad.Clear()
            Fat_Txt_Soyad.Clear()
            Fat_Txt_Adres.Clear()
            Fat_Txt_Il.Clear()
            Fat_Txt_Ilce.Clear()
            Fat_Txt_PostaKodu.Clear()
            Fat_TxtVKNTCKN.Clear()
        Else
            MsgBox("Tahsilat Eksik")
        End If
    End Sub
    Public Sub CariSorgula()

        ' Only lengths 10 (tax number) and 11 (ID number) select a query. Any other length is
        ' rejected here.
        If Fat_TxtVKNTCKN.Text.Length = 10 OrElse Fat_TxtVKNTCKN.Text.Length = 11 Then
            ' Clears the previous customer's fields first, so a failed lookup never leaves old
            ' data mixed with the new number.
            uprimary_Key.Clear()
            Fat_Txt_VergiDairesi.Clear()
            Fat_Txt_CariKod.Clear()
            Fat_Txt_CariAdi.Clear()
            Fat_Txt_Ad.Clear()
            Fat_Txt_Soyad.Clear()
            Fat_Txt_Adres.Clear()
            Fat_Txt_Il.Clear()
            Fat_Txt_Ilce.Clear()
            Fat_Txt_PostaKodu.Clear()

            ' The two module flags set here decide, further down, which invoice scenarios are
            ' offered.
            Yetki_Sorgula("1100", efaturamodulaktif)
            Yetki_Sorgula("1200", earsivmodulaktif)
            ' Starts as a new customer and becomes False only when a matching TBLCARI row is
            ' found.
            yenikayit = True
            Dim Sorgu As String

            If Fat_TxtVKNTCKN.TextLength = 10 Then
                Sorgu = "SELECT * FROM TBLCARI WHERE Vergi_Kimlik_No=@VknTckn AND Sirket_Kodu=@SirketKodu"
            End If
            If Fat_TxtVKNTCKN.TextLength = 11 Then
                Sorgu = "SELECT * FROM TBLCARI WHERE TC_Kimlik_No=@VknTckn AND Sirket_Kodu=@SirketKodu"
            End If

            Dim komut As New SqlCommand(Sorgu, baglanti)
            komut.Connection = baglanti
            komut.CommandText = Sorgu
            komut.Parameters.AddWithValue("@VknTckn", Fat_TxtVKNTCKN.Text)
            ' A Nothing company code is sent as an empty string, because AddWithValue cannot send
            ' Nothing as a value.
            komut.Parameters.AddWithValue("@SirketKodu", If(sirketkodu, String.Empty))
            Dim dataread As SqlDataReader = komut.ExecuteReader
            ' Only the first matching row is used. The reader is closed in both branches before
            ' any other work, because an open reader blocks further commands on the same
            ' connection.
            If dataread.Read Then
                yenikayit = False
                uprimary_Key.Text = dataread("Primary_Key").ToString
                Fat_Txt_VergiDairesi.Text = dataread("Vergi_Dairesi").ToString
                Fat_Txt_CariKod.Text = dataread("Cari_Kod").ToString
                Fat_Txt_CariAdi.Text = dataread("Cari_Adi").ToString
                Fat_Txt_Ad.Text = dataread("Ad").ToString
                Fat_Txt_Soyad.Text = dataread("Soyad").ToString
                Fat_Txt_Adres.Text = dataread("Adres").ToString
                Fat_Txt_Il.Text = dataread("Il").ToString
                Fat_Txt_Ilce.Text = dataread("Ilce").ToString
                Fat_Txt_PostaKodu.Text = dataread("Posta_Kodu").ToString
                dataread.Close()
            Else
                dataread.Close()
                MsgBox("Cari Bulunamadı")
                ' With no match, a new customer code is built by plain concatenation and then
                ' stored back so the number is used up. For example, "A", "01", "-" and "0005"
                ' give "A01-0005".
                Numara_Getir("CARI KOD", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Fat_Txt_CariKod.Text = seri & kod1 & ayrac & kod2
                Numara_Kaydet(seri, kod1, ayrac, kod2, "CARI KOD", FrmGiris.txtsubekodu.Text)
            End If

            If efaturamodulaktif Then
                ' sonuck must contain at least one element, since its first entry decides the
                ' branch.
                Dim sonuck As ResponseModel.Mim_CustomerCheckResponse() = Mim_CheckRequest(Fat_TxtVKNTCKN.Text)
                CboxEtiket.Items.Clear()
                ' In VB, comparing a string with Nothing treats the empty string as equal, so an
                ' empty account_type also counts as not registered.
                If sonuck(0).account_type <> Nothing Then
                    CBoxSenaryo.Items.Clear()
                    CBoxSenaryo.Items.Add("TEMELFATURA")
                    CBoxSenaryo.Items.Add("TICARIFATURA")
                    CBoxSenaryo.Items.Add("KAMUFATURASI")
                    LblEtiket.Visible = True
                    CboxEtiket.Visible = True
                    CboxEtiket.Items.Clear()
                    Label50.Visible = True
                    CBoxSenaryo.Visible = True
                    Label57.Visible = False
                    CBoxGonderimTipi.Text = ""
                    CBoxGonderimTipi.Visible = False
                    Checkirsaliyeyerinegecer.Visible = True
                    Label4.Visible = True
                    Picturefatura.Image = My.Resources.efat
                    Picturefatura.Visible = True
                    ' A GUID is generated only when the ETTN box is empty, so querying the same
                    ' customer again keeps the existing ETTN.
                    If txtETTN.TextLength = 0 Then
                        txtETTN.Text = Guid.NewGuid().ToString()
                    End If
                    For i As Integer = 0 To sonuck.Count - 1
                        ' Only aliases with role PK and document type Invoice are listed.
                        If sonuck(i).role = "PK" And sonuck(i).document_type = "Invoice" Then
                            For j As Integer = 0 To sonuck(i).aliases.Count - 1
                                CboxEtiket.Items.Add(sonuck(i).aliases(j).name.ToString)
                            Next
                        End If
                    Next
                    ' The first listed alias is preselected. With none listed, the selection is
                    ' left empty.
                    If CboxEtiket.Items.Count > 0 Then CboxEtiket.SelectedIndex = 0
                Else
                    ' Customers not registered for e-invoice are offered only EARSIVFATURA, and
                    ' only when the e-archive module flag is set. Otherwise every e-document
                    ' control is hidden.
                    If earsivmodulaktif Then
                        CBoxSenaryo.Items.Clear()
                        CBoxSenaryo.Items.Add("EARSIVFATURA")
                        CboxEtiket.Visible = False
                        LblEtiket.Visible = False
                        Label57.Visible = True
                        Label50.Visible = True
                        CBoxSenaryo.Visible = True
                        CBoxSenaryo.Text = "EARSIVFATURA"
                        Picturefatura.Image = My.Resources.ears
                        Picturefatura.Visible = True
                        CBoxGonderimTipi.Visible = True
                        Checkirsaliyeyerinegecer.Visible = True
                        If txtETTN.TextLength = 0 Then
                            txtETTN.Text = Guid.NewGuid().ToString()
                        End If
                    Else
                        Label50.Visible = False
                        CBoxSenaryo.Visible = False
                        Label35.Visible = False
                        txtETTN.Visible = False
                        LblEtiket.Visible = False
                        CboxEtiket.Visible = False
                        Label57.Visible = False
                        CBoxGonderimTipi.Visible = False
                        Checkirsaliyeyerinegecer.Visible = False
                        Picturefatura.Visible = False
                    End If
                End If
            Else
                ' With the e-invoice module flag off, the e-document controls are hidden even if
                ' the e-archive module flag is set.
                Label50.Visible = False
                CBoxSenaryo.Visible = False
                Label35.Visible = False
                txtETTN.Visible = False
                LblEtiket.Visible = False
                CboxEtiket.Visible = False
                Label57.Visible = False
                CBoxGonderimTipi.Visible = False
                Checkirsaliyeyerinegecer.Visible = False
                Picturefatura.Visible = False
            End If
        Else
            MsgBox("Eksik Bilgi Girdiniz.Lütfen Düzeltiniz")
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Hides the customer details box and brings the main split view back.
    ''' </summary>
    Private Sub Btncarikapat_Click(sender As Object, e As EventArgs) Handles Btncarikapat.Click
        GrpBoxMusteriBilgileri.Visible = False
        SplitContainer5.Visible = True
    End Sub

    ''' <summary>
    ''' Shows the customer list first, then sets its TextBox6 marker text and calls Temizle on it,
    ''' in that order.
    ''' </summary>
    Private Sub BtnCariListe_Click(sender As Object, e As EventArgs) Handles BtnCariListe.Click
        FrmCariListe.Show()
        FrmCariListe.TextBox6.Text = "Satıs Ekranı-Cari Secimi"
        FrmCariListe.Temizle()
    End Sub
    Private Sub Fat_Btn_Sorgula_Click(sender As Object, e As EventArgs) Handles Fat_Btn_Sorgula.Click
        CariSorgula()
    End Sub
End Class

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The first two characters of the barcode act as a prefix. The prefix row for the current
    ''' company code supplies Bolen, a divisor or multiplier, and Aciklama, the kind of barcode.
    ''' </summary>
    Public Sub barkodkoduara_satis1(barkod As String)
        Dim bilgi As Double
        Dim Birim_Bolen As Integer
        Dim urunbr As String = ""
        Dim sonurun As String = ""
        anadeger_al("Select bolen from tblbrkdayr where Barkod_Oneki='" & Replace(Microsoft.VisualBasic.Left(barkod, 2), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Bolen", 0, Birim_Bolen)
        strdeger_al("Select Aciklama from tblbrkdayr where Barkod_Oneki='" & Replace(Microsoft.VisualBasic.Left(barkod, 2), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Aciklama", "", urunbr)
        ' Weighed barcode: characters 3–7 are the product code and characters 8–12 are the raw
        ' amount, divided by Bolen. Example with a divisor of 1000: 2712345001500 gives code 12345
        ' and quantity 00150 / 1000 = 0.15.
        If urunbr = "Gramaj" Then
            sonurun = Mid(barkod, 3, 5)
            bilgi = Mid(barkod, 8, 5) / Birim_Bolen
        End If
        ' Counted barcode: the layout is the same, but the amount is multiplied by Bolen, so an
        ' amount of 00003 with Bolen 6 gives 18.
        If urunbr = "Adet" Then
            sonurun = Mid(barkod, 3, 5)
            bilgi = Mid(barkod, 8, 5) * Birim_Bolen
        End If
        ' When no prefix row is found, Aciklama keeps its empty default. The whole barcode is then
        ' the product code and the quantity is read from TextBox2.
        If urunbr = "" Then
            sonurun = barkod
            bilgi = CDbl((TextBox2.Text))
        End If
        ' Runs fn_BarkodAra with the company and the decoded code and binds the result to
        ' DataGridView6. Its row count picks the branch below, and its first row supplies every
        ' product field copied into a new line.
        Dim ds_tbl_stokbarkod As New BindingSource
        Dim data_tbl_stokbarkod As New DataSet
        Dim sorgu_tbl_stokbarkod As String = "SELECT * FROM [dbo].[fn_BarkodAra] (@Sirket_Kodu, @Barkod)"
        Dim Baglanti_tbl_stokbarkod As New SqlClient.SqlCommand(sorgu_tbl_stokbarkod, baglanti)
        Baglanti_tbl_stokbarkod.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Baglanti_tbl_stokbarkod.Parameters.AddWithValue("@Barkod", If(sonurun, ""))
        Dim baglantial_tbl_stokbarkod As New SqlClient.SqlDataAdapter(Baglanti_tbl_stokbarkod)
        baglantial_tbl_stokbarkod.Fill(data_tbl_stokbarkod, "TBLSTOKBarkod")
        ds_tbl_stokbarkod.DataSource = data_tbl_stokbarkod.Tables("TBLSTOKBarkod")
        DataGridView6.DataSource = ds_tbl_stokbarkod
        DataGridView6.Refresh()

        Dim agac As Double
        ' agac holds the unit price of the active price list, rounded to 4 decimals. Existing
        ' lines are compared against it, so the same product scanned under a different price list
        ' gets a line of its own.
        If DataGridView6.Rows.Count > 0 Then
            If ToolStripLabel5.Text = "F1" Then
                agac = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati1", 0).Value), 4, MidpointRounding.AwayFromZero)
            End If
            If ToolStripLabel5.Text = "F2" Then
                agac = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati2", 0).Value), 4, MidpointRounding.AwayFromZero)
            End If
            If ToolStripLabel5.Text = "F3" Then
                agac = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati3", 0).Value), 4, MidpointRounding.AwayFromZero)
            End If
            If ToolStripLabel5.Text = "F4" Then
                agac = Math.Round(CDbl(DataGridView6.Item("Satis_Fiyati4", 0).Value), 4, MidpointRounding.AwayFromZero)
            End If
        End If

        Dim SSayi As Integer = DataGridView6.RowCount


        'Controller
        Select Case SSayi
            ' Exactly one product matched: either merge into an existing line or append a new one.
            Case 1


                'Urun Sayisi 1 ise yapilacaklar

                Dim dep As String
                ' A match ends with Exit Select, which skips the append block and goes straight to
                ' the totals, so only the first matching line grows.
                For Each Urun_Ara As DataGridViewRow In DataGridSatis.Rows


                    If Trim(Urun_Ara.Cells("BarkodKodu").Value) = Trim(sonurun) And Urun_Ara.Cells("Tip").Value = "S" And TextBox13.Text = "S" And Trim(Urun_Ara.Cells("BirimFiyat").Value) = agac Then
                        Urun_Ara.Cells("Miktar").Value = Urun_Ara.Cells("Miktar").Value + bilgi
                        Urun_Ara.Cells("kdvli_tutar").Value = Urun_Ara.Cells("Miktar").Value * Math.Round(CDbl(Urun_Ara.Cells("kdvli_fiyat").Value), 2, MidpointRounding.AwayFromZero)
                        celleave()
                        TextBox2.Text = 1
                        TxtBarkod.SelectionStart = 0
                        TxtBarkod.SelectionLength = 100
                        TxtBarkod.Focus()
                        Exit Select
                    End If
                    If Trim(Urun_Ara.Cells("BarkodKodu").Value) = Trim(sonurun) And Urun_Ara.Cells("Tip").Value = "I" And TextBox13.Text = "I" And Trim(Urun_Ara.Cells("BirimFiyat").Value) = 0 - agac Then
                        Urun_Ara.Cells("Miktar").Value = Urun_Ara.Cells("Miktar").Value + bilgi
                        Urun_Ara.Cells("kdvli_tutar").Value = Urun_Ara.Cells("Miktar").Value * Math.Round(CDbl(Urun_Ara.Cells("kdvli_fiyat").Value), 2, MidpointRounding.AwayFromZero)
                        celleave()
                        TextBox2.Text = 1
                        TxtBarkod.SelectionStart = 0
                        TxtBarkod.SelectionLength = 100
                        TxtBarkod.Focus()
                        Exit Select

                    End If
                Next
                ' No line matched, so a row is appended at the end. Every assignment that follows
                ' addresses it as Rows.Count - 1.
                DataGridSatis.Rows.Insert(DataGridSatis.Rows.Count, 1)
                DataGridSatis.ClearSelection()
                DataGridSatis.Item("BarkodKodu", DataGridSatis.Rows.Count - 1).Value = sonurun
                DataGridSatis.Item("StokKodu", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Stok_Kodu", 0).Value
                DataGridSatis.Item("StokAdi", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Stok_Adi", 0).Value
                DataGridSatis.Item("Kdv", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Kdv_Oran1", 0).Value
                DataGridSatis.Item("DovizliBirimFiyat", DataGridSatis.Rows.Count - 1).Value = FormatNumber(0, 2)
                DataGridSatis.Item("DovizTuru", DataGridSatis.Rows.Count - 1).Value = "TRY"
                DataGridSatis.Item("OtvTipi", DataGridSatis.Rows.Count - 1).Value = ""
                DataGridSatis.Item("Otv", DataGridSatis.Rows.Count - 1).Value = 0
                DataGridSatis.Item("DovizTutari", DataGridSatis.Rows.Count - 1).Value = 0
                DataGridSatis.Item("Tur", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Stok_Turu", 0).Value

                Dim DepoNET As Object

                ' Reads the company's first depot as "code-name", with " - " passed as the
                ' default. The loop runs once: the part before the first dash goes to txtdepokodu
                ' and the next part goes to txtdepoadi. If there is no dash, the second index is
                ' out of range; that exception is swallowed after the code has already been
                ' written.
                strdeger_al("SELECT TOP 1 [Depo_Kodu]+'-'+[Depo_Adi] AS Depo FROM  [TBL_HSSABIT] WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo", " - ", dep)
                DepoNET = Split(dep, "-", -1, CompareMethod.Text)
                For depoyaz As Integer = 0 To UBound(DepoNET)
                    Try
                        txtdepokodu.Text = DepoNET(depoyaz)
                        txtdepoadi.Text = DepoNET(depoyaz + 1)
                    Catch ex As IndexOutOfRangeException
                    End Try
                    Exit For
                Next
                Dim dmik As Double
                ' Stock on hand is the sum of Giris_Miktari minus the sum of Cikis_Miktari over
                ' this product's TBLSTHARK rows with F = '0'. "-1" is the default value handed to
                ' dbldeger_al.
                dbldeger_al("SELECT Sum(Giris_Miktari)-Sum(Cikis_Miktari) as Miktar FROM TBLSTHARK WHERE Stok_Kodu='" & Replace(DataGridView6.Item("Stok_Kodu", 0).Value & "", "'", "''") & "' And Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "' AND F='0'", "Miktar", "-1", dmik)
                DataGridSatis.Item("Stok_Miktari", DataGridSatis.Rows.Count - 1).Value = dmik

                If TextBox13.Text = "S" Then
                    DataGridSatis.Item("Tip", DataGridSatis.Rows.Count - 1).Value = "S"
                    DataGridSatis.Item("FiyatTipi", DataGridSatis.Rows.Count - 1).Value = ToolStripLabel5.Text

                    If ToolStripLabel5.Text = "F1" Then
                        DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(DataGridView6.Item("Satis_Fiyati1", 0).Value, 4, MidpointRounding.AwayFromZero)
                    End If
                    If ToolStripLabel5.Text = "F2" Then
                        DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(DataGridView6.Item("Satis_Fiyati2", 0).Value, 4, MidpointRounding.AwayFromZero)
                    End If
                    If ToolStripLabel5.Text = "F3" Then
                        DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(DataGridView6.Item("Satis_Fiyati3", 0).Value, 4, MidpointRounding.AwayFromZero)
                    End If
                    If ToolStripLabel5.Text = "F4" Then
                        DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(DataGridView6.Item("Satis_Fiyati4", 0).Value, 4, MidpointRounding.AwayFromZero)
                    End If
                End If
                If TextBox13.Text = "I" Then
                    DataGridSatis.Item("Tip", DataGridSatis.Rows.Count - 1).Value = "I"
                    DataGridSatis.Item("FiyatTipi", DataGridSatis.Rows.Count - 1).Value = ToolStripLabel5.Text
                    If ToolStripLabel5.Text = "F1" Then
                        DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(0 - DataGridView6.Item("Satis_Fiyati1", 0).Value, 4, MidpointRounding.AwayFromZero)
                    End If
                    If ToolStripLabel5.Text = "F2" Then
                        DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(0 - DataGridView6.Item("Satis_Fiyati2", 0).Value, 4, MidpointRounding.AwayFromZero)
                    End If
                    If ToolStripLabel5.Text = "F3" Then
                        DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(0 - DataGridView6.Item("Satis_Fiyati3", 0).Value, 4, MidpointRounding.AwayFromZero)
                    End If
                    If ToolStripLabel5.Text = "F4" Then
                        DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(0 - DataGridView6.Item("Satis_Fiyati4", 0).Value, 4, MidpointRounding.AwayFromZero)
                    End If
                    DataGridSatis.Rows(DataGridSatis.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LimeGreen
                End If
                DataGridSatis.Item("Tur", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Stok_Turu", 0).Value

                DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value = bilgi
                ' Birim is filled from the product's Fiyat_Birimi only while the cell is still
                ' empty. The form-level fiyatbirimi is updated either way.
                If DataGridSatis.Item("Birim", DataGridSatis.Rows.Count - 1).Value = "" Then
                    DataGridSatis.Item("Birim", DataGridSatis.Rows.Count - 1).Value = DataGridView6.Item("Fiyat_Birimi", 0).Value
                End If
                DataGridSatis.Item("Indirim", DataGridSatis.Rows.Count - 1).Value = 0
                fiyatbirimi = DataGridView6.Item("Fiyat_Birimi", 0).Value

                ' Scrolls the grid so the new last line is visible.
                DataGridSatis.FirstDisplayedScrollingRowIndex = DataGridSatis.RowCount - 1

                ' Price with tax is BirimFiyat × (Kdv + 100) / 100. For example, 10 with Kdv 18
                ' gives 11.8, and a quantity of 2 then gives kdvli_tutar 23.6. The new-line total
                ' rounds kdvli_fiyat to 4 decimals.
                DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value), 4, MidpointRounding.AwayFromZero) * ((DataGridSatis.Item("Kdv", DataGridSatis.Rows.Count - 1).Value + 100) / 100)
                DataGridSatis.Item("kdvli_tutar", DataGridSatis.Rows.Count - 1).Value = DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value * Math.Round(CDbl(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value), 4, MidpointRounding.AwayFromZero)
                OtvHesapla()

                TextBox2.Text = 1
                TextBox13.Text = "S"
                TxtBarkod.SelectionStart = 0
                TxtBarkod.SelectionLength = 100
                TxtBarkod.Focus()

            ' Several products share this code. Nothing is added; only the totals below run.
            Case Is > 1
                MsgBox("Birden Fazla Urun Bulundu")

            ' No product found: the machine beeps, and if permission 837 is granted the user is
            ' asked whether to create the product.
            Case 0
                Console.Beep(1000, 1000)
                Dim yetki_vn As Boolean
                Yetki_Sorgula("837", yetki_vn)
                If yetki_vn = True Then
                    Dim result As Integer = MsgBox("Ürün Bulunamadı. Eklemek Istermisiniz ? ", vbYesNo, "Cyletix Yazılım")
                    If result = vbYes Then
                        ' Fills CBoxBirimHK with the company's units from TBLSTBIRIM before the
                        ' creation panel is shown.
                        Dim strsorgu As String = "SELECT Birim FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
                        Dim cmm As New SqlClient.SqlCommand(strsorgu, baglanti)
                        cmm.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                        Dim da As New SqlClient.SqlDataAdapter(cmm)
                        Dim dt As New DataTable
                        da.Fill(dt)

                        CBoxBirimHK.Items.Clear()
                        For i As Integer = 0 To dt.Rows.Count - 1
                            CBoxBirimHK.Items.Add(dt.Rows(i)("Birim").ToString)
                        Next

                        ' Centres Panel3 on the form. It is pre-filled with the raw text from
                        ' TxtBarkod rather than the decoded code, KDV 8 and unit Adet, with price
                        ' and both check boxes cleared.
                        Panel3.Location = New Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
                        Panel3.Visible = True
                        txtbarkodhk.Text = TxtBarkod.Text
                        txtstokadihk.Clear()

                        txtkdvoranhk.Text = 8
                        CBoxBirimHK.Text = "Adet"
                        txtsatisfiyatiHK.Text = ""
                        CheckBox1.Checked = False
                        CheckBox2.Checked = False
                        txtstokadihk.Focus()
                        txtstokadihk.SelectionStart = 0
                        txtstokadihk.SelectionLength = 100
                        ' Exit Sub leaves the panel open and skips the totals and the customer
                        ' screen update. Answering No falls through to both.
                        Exit Sub

                    End If
                Else
                    ' Without the permission, the message names the executable path and the module
                    ' that grants it, and focus returns to the barcode box.
                    Dim resul7 As Integer = MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
                    TxtBarkod.SelectionStart = 0
                    TxtBarkod.SelectionLength = 100
                    TxtBarkod.Focus()
                End If
        End Select
        ' Every path except the Exit Sub above reaches the totals recalculation, including the
        ' several-matches and no-permission cases.
        Satirtoplamlarial()

        ' The customer screen is rebuilt only while a FrmMusteriEkrani is among the open forms, so
        ' the default instance is not touched otherwise.
        If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then

            MusteriEkraninaYolla()

        Else

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the customer screen completely on each call. Columns are cloned from the source
    ''' grids only while the target grid has none; later calls only clear the rows. Then a copy of
    ''' every source row is added.
    ''' </summary>
    Public Sub MusteriEkraninaYolla()

        If FrmMusteriEkrani.MusteriEkraniGrid.Columns.Count = 0 Then
            For Each clm As DataGridViewColumn In DataGridSatis.Columns
                FrmMusteriEkrani.MusteriEkraniGrid.Columns.Add(TryCast(clm.Clone, DataGridViewColumn))
            Next

        Else
            FrmMusteriEkrani.MusteriEkraniGrid.Rows.Clear()

        End If

        Dim itemdrm As New DataGridViewRow
        For i As Integer = 0 To DataGridSatis.Rows.Count - 1
            ' Clone supplies a row with the source row's structure, and values are then copied
            ' explicitly cell by cell by position. This lines up because the target columns were
            ' cloned from the same grid in the same order. Mirrored sale rows are 44 pixels high.
            itemdrm = DataGridSatis.Rows(i).Clone
            itemdrm.Height = 44
            Dim sy As Integer = 0
            For Each hcl As DataGridViewCell In DataGridSatis.Rows(i).Cells
                itemdrm.Cells(sy).Value = hcl.Value
                sy = sy + 1
            Next
            FrmMusteriEkrani.MusteriEkraniGrid.Rows.Add(itemdrm)
        Next

        ' The same mirroring is done from DataGridKurlar into KurTutarlariGrid, with column
        ' cloning on the first call and row clearing afterwards.
        If FrmMusteriEkrani.KurTutarlariGrid.Columns.Count = 0 Then
            For Each clm As DataGridViewColumn In DataGridKurlar.Columns
                FrmMusteriEkrani.KurTutarlariGrid.Columns.Add(TryCast(clm.Clone, DataGridViewColumn))
            Next

        Else
            FrmMusteriEkrani.KurTutarlariGrid.Rows.Clear()

        End If

        ' These rows are copied the same positional way but keep their cloned height.
        Dim itemdeneme As New DataGridViewRow
        For i As Integer = 0 To DataGridKurlar.Rows.Count - 1
            itemdeneme = DataGridKurlar.Rows(i).Clone
            Dim sy As Integer = 0
            For Each hcl As DataGridViewCell In DataGridKurlar.Rows(i).Cells
                itemdeneme.Cells(sy).Value = hcl.Value
                sy = sy + 1
            Next
            FrmMusteriEkrani.KurTutarlariGrid.Rows.Add(itemdeneme)
        Next

        ' Removes any selection on the mirrored grid and copies Label11's text to the customer
        ' form's Label11.
        FrmMusteriEkrani.KurTutarlariGrid.ClearSelection()
        FrmMusteriEkrani.Label11.Text = Label11.Text

    End Sub

End Class

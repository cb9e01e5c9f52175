Imports CALDEMEX.Module1

Public Class FrmKasaIslemleri
    ''' <summary>
    ''' Holds an optional date-range clause that Yenile pastes in front of the fixed WHERE
    ''' conditions. It starts as Nothing, which VB's &amp; operator treats as an empty string, so
    ''' the first load lists every date. PictureBox2 sets it and PictureBox1 clears it; any value
    ''' must end with " AND " so it joins cleanly onto F='0'.
    ''' </summary>
    Dim tarihsorgusu As String
    ''' <summary>
    ''' Reloads the selected cash box's live rows (F='0') for the current company code into the
    ''' grid, restyles the columns, fills a running balance, and scrolls to the last row. Every add,
    ''' delete or filter change on this form ends by calling it again.
    ''' </summary>
    Sub Yenile()
        Dim ds As New DataSet
        Dim bs As New BindingSource


        ' The ORDER BY fixes the order the running balance follows further down: oldest date
        ' first, and within one date the larger debit first. Changing this order changes every
        ' computed balance after the first row.
        Dim cmdstring As String = "SELECT * FROM TBLKASAISL WHERE " & tarihsorgusu & " F='0' AND Kasa_Kodu=@KasaKodu AND Sirket_Kodu=@SirketKodu ORDER BY Tarih ASC, Borc DESC"
        Dim cmd As New SqlClient.SqlCommand(cmdstring, baglanti)
        ' Convert.ToString turns a missing selection (Nothing) into an empty string, so the query
        ' still runs and simply returns no rows.
        cmd.Parameters.AddWithValue("@KasaKodu", Convert.ToString(CBoxKasa.SelectedValue))
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adaptor As New SqlClient.SqlDataAdapter(cmd)

        ' A new DataSet and adapter are built on every call, so each refresh starts from a fresh
        ' copy of the table and no rows carry over.
        adaptor.Fill(ds, "tblkasaisl")

        bs.DataSource = ds.Tables("tblkasaisl")

        ' Detaching the source before attaching the new BindingSource makes the grid rebuild its
        ' columns from the new table rather than reuse the old ones.
        DataGridKasaIslemler.DataSource = Nothing

        DataGridKasaIslemler.Refresh()

        DataGridKasaIslemler.DataSource = bs

        ' Columns are looked up by name in the SELECT * result, so TBLKASAISL must keep every
        ' column named here. If one is missing, Columns(...) returns Nothing and the property
        ' access throws.
        DataGridKasaIslemler.Columns("F").Visible = False
        DataGridKasaIslemler.Columns("Primary_Key").Visible = False
        DataGridKasaIslemler.Columns("Sirket_Kodu").Visible = False
        DataGridKasaIslemler.Columns("Kasa_Kodu").Visible = False
        DataGridKasaIslemler.Columns("Kasa_Adi").Visible = False


        DataGridKasaIslemler.Columns("Aciklama").Width = 200
        DataGridKasaIslemler.Columns("Islem_Turu").Width = 150
        DataGridKasaIslemler.Columns("Islem_Aciklamasi").Width = 200
        ' "N2" shows two decimals with group separators in the current culture; for example 1234.5
        ' is shown as 1,234.50 in an English culture.
        DataGridKasaIslemler.Columns("Borc").DefaultCellStyle.Format = "N2"
        DataGridKasaIslemler.Columns("Alacak").DefaultCellStyle.Format = "N2"
        DataGridKasaIslemler.Columns("Tutar").DefaultCellStyle.Format = "N2"

        DataGridKasaIslemler.Columns("Aciklama").HeaderText = "Açıklama"
        DataGridKasaIslemler.Columns("Islem_Turu").HeaderText = "İşlem Türü"
        DataGridKasaIslemler.Columns("Islem_Aciklamasi").HeaderText = "İşlem Açıklaması"
        DataGridKasaIslemler.Columns("K_Farki_D_Turu").HeaderText = "K Farki D Turu"
        DataGridKasaIslemler.Columns("Islem_No").HeaderText = "İşlem No"
        DataGridKasaIslemler.Columns("Belge_No").HeaderText = "Belge No"
        DataGridKasaIslemler.Columns("Kullanici").Width = 100
        DataGridKasaIslemler.Columns("Kullanici").HeaderText = "Kullanıcı"
        DataGridKasaIslemler.Columns("KayitTarihi").Width = 150
        DataGridKasaIslemler.Columns("KayitTarihi").HeaderText = "Kayıt Tarihi"
        ' KayitTarihi is shown with day, month, year, hour and minute only. Seconds are dropped
        ' from the display but kept in the data.
        DataGridKasaIslemler.Columns("KayitTarihi").DefaultCellStyle.Format = "dd.MM.yyyy HH:mm"


        DataGridKasaIslemler.Refresh()
        ' The running balance is written cell by cell into the grid, which changes only the bound
        ' in-memory table; Yenile never saves these values back. Columns 7, 8 and 9 are taken by
        ' position, so a change in TBLKASAISL's column order shifts which values are added.
        If bs.Count > 0 Then
            Dim i As Integer
            ' Row 0 seeds the chain as column 7 minus column 8, and it is not checked for DEVIR.
            ' Example: row 0 has 100 and 0, so column 9 becomes 100; row 1 has 0 and 30, so it
            ' becomes 100 + 0 - 30 = 70.
            Dim genelbakiye As Double = DataGridKasaIslemler.Item(7, 0).Value - DataGridKasaIslemler.Item(8, 0).Value
            DataGridKasaIslemler.Item(9, 0).Value = genelbakiye
            For i = 1 To DataGridKasaIslemler.RowCount - 1
                ' A row whose Islem_Turu is exactly "DEVIR" does not extend the chain. Instead its
                ' Tutar is set from its own amounts, and the next row builds on whatever column 9
                ' holds in that DEVIR row.
                If DataGridKasaIslemler.Item("Islem_Turu", i).Value <> "DEVIR" Then
                    DataGridKasaIslemler.Item(9, i).Value = DataGridKasaIslemler.Item(9, i - 1).Value + DataGridKasaIslemler.Item(7, i).Value - DataGridKasaIslemler.Item(8, i).Value
                    genelbakiye = 0
                Else
                    ' When both amounts are positive, the Alacak test runs second and wins, so
                    ' Tutar ends up as the negated Alacak. With both at zero, Tutar keeps its
                    ' loaded value.
                    If DataGridKasaIslemler.Item("Borc", i).Value > 0 Then
                        DataGridKasaIslemler.Item("Tutar", i).Value = DataGridKasaIslemler.Item("Borc", i).Value
                    End If
                    If DataGridKasaIslemler.Item("Alacak", i).Value > 0 Then
                        DataGridKasaIslemler.Item("Tutar", i).Value = -DataGridKasaIslemler.Item("Alacak", i).Value
                    End If
                End If
            Next
            Dim deger As Double = 0
        End If
        Try
            ' On an empty grid the index is -1 and the assignment throws; the empty Catch lets
            ' that case pass with no scroll and no message.
            DataGridKasaIslemler.FirstDisplayedScrollingRowIndex = DataGridKasaIslemler.RowCount() - 1
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FrmKasaIslemleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        Yenile()
    End Sub

    ''' <summary>
    ''' Every permission-guarded handler follows the same pattern. Yetki_Sorgula is given a code and
    ''' the durum flag, and durum is read right after; only True opens the target form, otherwise a
    ''' warning box is shown.
    ''' </summary>
    Private Sub CariHesapTahsilarıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariHesapTahsilarıToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("508", durum)
        If durum = True Then
            FrmHizliIslemFisi.MdiParent = Me.MdiParent
            FrmHizliIslemFisi.Show()
            ' If row 0 is only the grid's placeholder new-row, Rows.Add inserts a real row at
            ' index 0 and its Fis_Turu cell becomes current. That way the next line writes into an
            ' actual row, not the placeholder.
            If FrmHizliIslemFisi.DataGridListe.Rows(0).IsNewRow Then FrmHizliIslemFisi.DataGridListe.CurrentCell = FrmHizliIslemFisi.DataGridListe.Item("Fis_Turu", FrmHizliIslemFisi.DataGridListe.Rows.Add())
            ' The fixed slip type is written into row 0, and the cash box is passed by display
            ' text, so the target combo must list the same Kasa_Adi text for the match to work.
            FrmHizliIslemFisi.DataGridListe.Item("Fis_Turu", 0).Value = "NAKIT TAHSILAT"
            FrmHizliIslemFisi.CBoxKasa.Text = CBoxKasa.Text
            FrmHizliIslemFisi.TxtIslemNo.Text = IslemNoGetir()
        Else
            ' The MsgBox return value is stored in sonuc but never used afterwards.
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub CariHesapOdemesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariHesapOdemesiToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("509", durum)
        If durum = True Then
            FrmHizliIslemFisi.MdiParent = Me.MdiParent
            FrmHizliIslemFisi.Show()
            If FrmHizliIslemFisi.DataGridListe.Rows(0).IsNewRow Then FrmHizliIslemFisi.DataGridListe.CurrentCell = FrmHizliIslemFisi.DataGridListe.Item("Fis_Turu", FrmHizliIslemFisi.DataGridListe.Rows.Add())
            FrmHizliIslemFisi.DataGridListe.Item("Fis_Turu", 0).Value = "NAKIT ODEME"
            FrmHizliIslemFisi.CBoxKasa.Text = CBoxKasa.Text
            FrmHizliIslemFisi.TxtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub MalAlımFaturasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MalAlımFaturasıToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("510", durum)
        If durum = True Then
            FrmAlimFaturasi.MdiParent = Me.MdiParent
            FrmAlimFaturasi.Show()
            ' Invoice forms receive the cash box by SelectedValue (the Kasa_Kodu), unlike the
            ' quick-slip form, which receives it by display text.
            FrmAlimFaturasi.CBoxKasa.SelectedValue = CBoxKasa.SelectedValue
            FrmAlimFaturasi.TxtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub SatısIadeFaturasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatısIadeFaturasıToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("511", durum)
        If durum = True Then
            FrmAlinanIadeFaturasi.MdiParent = Me.MdiParent
            FrmAlinanIadeFaturasi.Show()
            FrmAlinanIadeFaturasi.CBoxKasa.SelectedValue = CBoxKasa.SelectedValue
            FrmAlinanIadeFaturasi.TxtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub AlımIadeFaturasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlımIadeFaturasıToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("512", durum)
        If durum = True Then
            FrmVerilenIadeFaturasi.MdiParent = Me.MdiParent
            FrmVerilenIadeFaturasi.Show()
            FrmVerilenIadeFaturasi.CBoxKasa.SelectedValue = CBoxKasa.SelectedValue
            FrmVerilenIadeFaturasi.TxtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub SatısFaturasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatısFaturasıToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("513", durum)
        If durum = True Then
            FrmSatisFaturasi.MdiParent = Me.MdiParent
            FrmSatisFaturasi.Show()
            FrmSatisFaturasi.CBoxKasa.SelectedValue = CBoxKasa.SelectedValue
            FrmSatisFaturasi.TxtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' FormuHazirla runs before Show and is given the menu item's own Text. The layout applies only
    ''' if that text exactly equals one of the strings FormuHazirla tests, such as "Acılıs (Borc)".
    ''' </summary>
    Private Sub AcılısBorcToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AcılısBorcToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("518", durum)
        If durum = True Then
            FormuHazirla(AcılısBorcToolStripMenuItem.Text)
            FrmKasaFisi.MdiParent = Me.MdiParent
            FrmKasaFisi.Show()
            FrmKasaFisi.txtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the other cash-slip entries; the menu text chooses the transfer layout, which
    ''' shows GroupBox3 on FrmKasaFisi.
    ''' </summary>
    Private Sub VirmanBorcToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirmanBorcToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("520", durum)
        If durum = True Then
            FormuHazirla(VirmanBorcToolStripMenuItem.Text)
            FrmKasaFisi.MdiParent = Me.MdiParent
            FrmKasaFisi.Show()
            FrmKasaFisi.txtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub VirmanAlacakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VirmanAlacakToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("521", durum)
        If durum = True Then
            FormuHazirla(VirmanAlacakToolStripMenuItem.Text)
            FrmKasaFisi.MdiParent = Me.MdiParent
            FrmKasaFisi.Show()
            FrmKasaFisi.txtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub AcılısAlacakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AcılısAlacakToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("519", durum)
        If durum = True Then
            FormuHazirla(AcılısAlacakToolStripMenuItem.Text)
            FrmKasaFisi.MdiParent = Me.MdiParent
            FrmKasaFisi.Show()
            FrmKasaFisi.txtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' The exchange-difference layout is chosen through the menu text; it moves GroupBox2 as well
    ''' as the other controls.
    ''' </summary>
    Private Sub KurFarkıBorcToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KurFarkıBorcToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("523", durum)
        If durum = True Then
            FormuHazirla(KurFarkıBorcToolStripMenuItem.Text)
            FrmKasaFisi.MdiParent = Me.MdiParent
            FrmKasaFisi.Show()
            FrmKasaFisi.txtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub KurFarkıAlacakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KurFarkıAlacakToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("524", durum)
        If durum = True Then
            FormuHazirla(KurFarkıAlacakToolStripMenuItem.Text)
            FrmKasaFisi.MdiParent = Me.MdiParent
            FrmKasaFisi.Show()
            FrmKasaFisi.txtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other quick-slip entries, this one does not preset the cash box or a Fis_Turu
    ''' value. Only a new transaction number is filled.
    ''' </summary>
    Private Sub GiderPusulasıToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GiderPusulasıToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("522", durum)
        If durum = True Then
            FrmHizliIslemFisi.MdiParent = Me.MdiParent
            FrmHizliIslemFisi.Show()
            FrmHizliIslemFisi.TxtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Selection is mapped by fixed position: parent index, then child index. Every check below
    ''' runs on each selection, so the tree must have at least 4 parent nodes with at least 2, 4, 9
    ''' and 2 children; a missing node makes Nodes.Item throw.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' Each test is an independent If and only one node can be selected at a time, so at most
        ' one handler runs. The handler then performs its own permission check.
        If TreeView1.Nodes.Item(0).Nodes.Item(0).IsSelected = True Then
            CariHesapTahsilarıToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(0).Nodes.Item(1).IsSelected = True Then
            CariHesapOdemesiToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(1).Nodes.Item(0).IsSelected = True Then
            MalAlımFaturasıToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(1).Nodes.Item(1).IsSelected = True Then
            SatısIadeFaturasıToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(1).Nodes.Item(2).IsSelected = True Then
            AlımIadeFaturasıToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(1).Nodes.Item(3).IsSelected = True Then
            SatısFaturasıToolStripMenuItem_Click(sender, e)
        End If
        ' Parent node 2 maps its children 0 to 8 to income, expense, opening debit and credit,
        ' transfer debit and credit, expense slip, and exchange-difference debit and credit, in
        ' that order.
        If TreeView1.Nodes.Item(2).Nodes.Item(0).IsSelected = True Then
            GelirEkleToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(2).Nodes.Item(1).IsSelected = True Then
            GiderEkleToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(2).Nodes.Item(2).IsSelected = True Then
            AcılısBorcToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(2).Nodes.Item(3).IsSelected = True Then
            AcılısAlacakToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(2).Nodes.Item(4).IsSelected = True Then
            VirmanBorcToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(2).Nodes.Item(5).IsSelected = True Then
            VirmanAlacakToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(2).Nodes.Item(6).IsSelected = True Then
            GiderPusulasıToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(2).Nodes.Item(7).IsSelected = True Then
            KurFarkıBorcToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(2).Nodes.Item(8).IsSelected = True Then
            KurFarkıAlacakToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(3).Nodes.Item(0).IsSelected = True Then
            TediyeMakbuzuToolStripMenuItem_Click(sender, e)
        End If
        If TreeView1.Nodes.Item(3).Nodes.Item(1).IsSelected = True Then
            TahsilatMakbuzuMenuItem_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The receipt entries limit the quick slip's Fis_Turu choices to exactly two types. They do
    ''' this by clearing the column's item list and refilling it before any value is chosen.
    ''' </summary>
    Private Sub TediyeMakbuzuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TediyeMakbuzuToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("528", durum)
        If durum = True Then
            FrmHizliIslemFisi.MdiParent = Me.MdiParent
            FrmHizliIslemFisi.Show()
            ' Clearing the Items list affects the column's drop-down for all rows of
            ' FrmHizliIslemFisi's grid. Existing cell values are not rechecked by this code.
            FrmHizliIslemFisi.Fis_Turu.Items.Clear()
            FrmHizliIslemFisi.Fis_Turu.Items.Add("NAKIT TAHSILAT")
            FrmHizliIslemFisi.Fis_Turu.Items.Add("NAKIT ODEME")
            FrmHizliIslemFisi.CBoxKasa.Text = CBoxKasa.Text
            FrmHizliIslemFisi.TxtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Draws the 1-based row number in the row header, because the bound grid shows no numbering of
    ''' its own.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridKasaIslemler.CellPainting
        ' Column index -1 is the row-header column. Row index -1 (the column-header row) and
        ' out-of-range indexes fall through to default painting.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridKasaIslemler.Rows.Count Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString
            Dim ölçüm As SizeF = e.Graphics.MeasureString(rowIdx, DataGridKasaIslemler.Font)
            ' The number is right-aligned and vertically centred. Example: for a header cell 40
            ' wide and 22 high at Y=100, with text 12 by 14, the point is (28, 100 + 11 - 7) =
            ' (28, 104).
            Dim noktasi As New PointF(e.CellBounds.Width - ölçüm.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - ölçüm.Height / 2))
            ' All default parts are painted first so the background and borders stay. Setting
            ' Handled then stops the grid from painting the cell again over the drawn number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridKasaIslemler.Font, Brushes.Black, noktasi)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing the clause returns Yenile to listing all dates for the selected cash box.
    ''' </summary>
    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        tarihsorgusu = ""
        Yenile()
    End Sub

    ''' <summary>
    ''' Opens the record behind the selected row in the form that owns its type. The choice is made
    ''' by matching the exact Islem_Turu text, and the Islem_No from the same row is passed on.
    ''' </summary>
    Private Sub IncelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncelToolStripMenuItem.Click
        Dim Durum As Boolean
        Dim islem As Object
        ' Without a current cell there is no row to read, so nothing opens.
        If DataGridKasaIslemler.CurrentCell Is Nothing Then Exit Sub
        islem = DataGridKasaIslemler.Item("Islem_Turu", DataGridKasaIslemler.CurrentCell.RowIndex).Value
        ' These mixed-case type names are the cash-slip types. They are the same strings
        ' FormuHazirla recognizes, so the matching layout is applied before the slip is loaded.
        Durum = (islem = "Gelir" OrElse islem = "Gider" OrElse islem = "Acılıs (Borc)" OrElse islem = "Acılıs (Alacak)" OrElse
                 islem = "Virman (Alacak)" OrElse islem = "Virman (Borc)" OrElse islem = "Kur Farkı (Borc)" OrElse islem = "Kur Farkı (Alacak)")
        If Durum = True Then
            FrmKasaFisi.MdiParent = Me.MdiParent
            ' FormuHazirla runs before Show so the slip opens already sized for its type. FisBul
            ' is then given the row's Islem_No.
            FormuHazirla(DataGridKasaIslemler.Item("Islem_Turu", DataGridKasaIslemler.CurrentCell.RowIndex).Value)
            FrmKasaFisi.Show()
            FrmKasaFisi.FisBul(DataGridKasaIslemler.Item("Islem_No", DataGridKasaIslemler.CurrentCell.RowIndex).Value)
        Else
            ' Upper-case quick-slip types, including both bank transfers, reopen through
            ' Fisleri_Getir on FrmHizliIslemFisi.
            Durum = (islem = "GIDER PUSULASI" OrElse islem = "NAKIT TAHSILAT" OrElse islem = "NAKIT ODEME" OrElse islem = "BANKAYA YATIRILAN" OrElse islem = "BANKADAN CEKILEN")
            If Durum = True Then
                FrmHizliIslemFisi.MdiParent = Me.MdiParent
                FrmHizliIslemFisi.Show()
                FrmHizliIslemFisi.Fisleri_Getir(DataGridKasaIslemler.Item("Islem_No", DataGridKasaIslemler.CurrentCell.RowIndex).Value)
            Else
                ' Quick-sale receipts open in a new FrmSatisEkrani instance, not a shared default
                ' instance, so each viewed receipt gets its own window.
                Durum = islem = "HIZLI SATIS FISI"
                If Durum = True Then
                    Dim parametreTamMi As Boolean = False
                    ' TeraziPortBilgileriGetir sets parametreTamMi. When it stays False, the user
                    ' is warned and no sale screen is created.
                    TeraziPortBilgileriGetir(parametreTamMi)
                    If parametreTamMi = False Then
                        MsgBox("Lütfen Hızlı Satış Parametrelerini Düzenleyiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
                        Exit Sub
                    End If

                    Dim Nf_FrmSatisEkrani As New FrmSatisEkrani
                    Nf_FrmSatisEkrani.MdiParent = Me.MdiParent
                    Nf_FrmSatisEkrani.Show()
                    Nf_FrmSatisEkrani.Fis_Bilgileri_Getir(DataGridKasaIslemler.Item("Islem_No", DataGridKasaIslemler.CurrentCell.RowIndex).Value)
                    ' After the receipt is loaded, the action buttons, barcode box and tab control
                    ' are disabled, so the opened receipt can only be viewed.
                    Nf_FrmSatisEkrani.BtnOdemeAl.Enabled = False
                    Nf_FrmSatisEkrani.BtnFatura.Enabled = False
                    Nf_FrmSatisEkrani.BtnNakit.Enabled = False
                    Nf_FrmSatisEkrani.BtnKrediKart.Enabled = False
                    Nf_FrmSatisEkrani.BtnIndirim.Enabled = False
                    Nf_FrmSatisEkrani.BtnIndirimTemizle.Enabled = False
                    Nf_FrmSatisEkrani.BtnVardiya.Enabled = False
                    Nf_FrmSatisEkrani.TxtBarkod.Enabled = False
                    Nf_FrmSatisEkrani.TabControl1.Enabled = False
                    Nf_FrmSatisEkrani.BtnTemizle.Enabled = False
                    Nf_FrmSatisEkrani.BtnSil.Enabled = False
                    Nf_FrmSatisEkrani.BtnYazdir.Enabled = False
                    Nf_FrmSatisEkrani.BtnFatura.Enabled = False
                    Nf_FrmSatisEkrani.BtnFiyat.Enabled = False
                    Nf_FrmSatisEkrani.BtnMiktar.Enabled = False
                    Nf_FrmSatisEkrani.BtnParaUstu.Enabled = False
                    Nf_FrmSatisEkrani.BtnIadeAl.Enabled = False
                    Nf_FrmSatisEkrani.BtnBeklet.Enabled = False
                    Nf_FrmSatisEkrani.BtnBListesi.Enabled = False
                    Nf_FrmSatisEkrani.BtnCariSec.Enabled = False
                    Nf_FrmSatisEkrani.BtnMEkrani.Enabled = False
                Else
                    ' Each invoice type gets its own form. Fatura_Bul_Goster takes no argument, so
                    ' the record number reaches it only through TxtIslemNo, set just before the
                    ' call.
                    Durum = islem = "SATIS FATURASI"
                    If Durum = True Then
                        FrmSatisFaturasi.MdiParent = Me.MdiParent
                        FrmSatisFaturasi.Show()
                        FrmSatisFaturasi.TxtIslemNo.Text = DataGridKasaIslemler.Item("Islem_No", DataGridKasaIslemler.CurrentCell.RowIndex).Value
                        FrmSatisFaturasi.Fatura_Bul_Goster()
                    Else
                        Durum = islem = "V.IADE FATURASI"
                        If Durum = True Then
                            FrmVerilenIadeFaturasi.MdiParent = Me.MdiParent
                            FrmVerilenIadeFaturasi.Show()
                            FrmVerilenIadeFaturasi.TxtIslemNo.Text = DataGridKasaIslemler.Item("Islem_No", DataGridKasaIslemler.CurrentCell.RowIndex).Value
                            FrmVerilenIadeFaturasi.Fatura_Bul_Goster()
                        Else
                            Durum = islem = "A.IADE FATURASI"
                            If Durum = True Then
                                FrmAlinanIadeFaturasi.MdiParent = Me.MdiParent
                                FrmAlinanIadeFaturasi.Show()
                                FrmAlinanIadeFaturasi.TxtIslemNo.Text = DataGridKasaIslemler.Item("Islem_No", DataGridKasaIslemler.CurrentCell.RowIndex).Value
                                FrmAlinanIadeFaturasi.Fatura_Bul_Goster()
                            Else
                                Durum = islem = "ALIM FATURASI"
                                If Durum = True Then
                                    FrmAlimFaturasi.MdiParent = Me.MdiParent
                                    FrmAlimFaturasi.Show()
                                    FrmAlimFaturasi.TxtIslemNo.Text = DataGridKasaIslemler.Item("Islem_No", DataGridKasaIslemler.CurrentCell.RowIndex).Value
                                    FrmAlimFaturasi.Fatura_Bul_Goster()
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shapes the shared FrmKasaFisi for one slip type and copies the selected cash box code and
    ''' name into it. fisadi must exactly match one of the eight tested strings; any other value
    ''' leaves the form as it was.
    ''' </summary>
    Sub FormuHazirla(fisadi As String)
        If fisadi = "Gelir" Then
            ' The income, expense and opening layouts are identical: a 494 by 320 form with
            ' GroupBox3 hidden. Only the window title differs, taken from the matching menu item.
            FrmKasaFisi.GroupBox1.Location = New System.Drawing.Point(4, 109)
            FrmKasaFisi.BtnKaydet.Location = New System.Drawing.Point(260, 244)
            FrmKasaFisi.BtnIptal.Location = New System.Drawing.Point(373, 244)
            FrmKasaFisi.Width = 494
            FrmKasaFisi.Height = 320
            FrmKasaFisi.GroupBox2.Height = 67
            FrmKasaFisi.GroupBox2.Width = 456
            FrmKasaFisi.GroupBox3.Visible = False
            FrmKasaFisi.txtkaynakkasakodu.Text = CBoxKasa.SelectedValue
            FrmKasaFisi.txtkaynakkasaadi.Text = CBoxKasa.Text
            FrmKasaFisi.Text = GelirEkleToolStripMenuItem.Text

        End If
        If fisadi = "Gider" Then
            FrmKasaFisi.GroupBox1.Location = New System.Drawing.Point(4, 109)
            FrmKasaFisi.BtnKaydet.Location = New System.Drawing.Point(260, 244)
            FrmKasaFisi.BtnIptal.Location = New System.Drawing.Point(373, 244)
            FrmKasaFisi.Width = 494
            FrmKasaFisi.Height = 320
            FrmKasaFisi.GroupBox2.Height = 67
            FrmKasaFisi.GroupBox2.Width = 456
            FrmKasaFisi.GroupBox3.Visible = False
            FrmKasaFisi.txtkaynakkasakodu.Text = CBoxKasa.SelectedValue
            FrmKasaFisi.txtkaynakkasaadi.Text = CBoxKasa.Text
            FrmKasaFisi.Text = GiderEkleToolStripMenuItem.Text
        End If
        If fisadi = "Acılıs (Borc)" Then
            FrmKasaFisi.GroupBox1.Location = New System.Drawing.Point(4, 109)
            FrmKasaFisi.BtnKaydet.Location = New System.Drawing.Point(260, 244)
            FrmKasaFisi.BtnIptal.Location = New System.Drawing.Point(373, 244)
            FrmKasaFisi.Width = 494
            FrmKasaFisi.Height = 320
            FrmKasaFisi.GroupBox2.Height = 67
            FrmKasaFisi.GroupBox2.Width = 456
            FrmKasaFisi.GroupBox3.Visible = False
            FrmKasaFisi.txtkaynakkasakodu.Text = CBoxKasa.SelectedValue
            FrmKasaFisi.txtkaynakkasaadi.Text = CBoxKasa.Text
            FrmKasaFisi.Text = AcılısBorcToolStripMenuItem.Text
        End If
        If fisadi = "Acılıs (Alacak)" Then
            FrmKasaFisi.GroupBox1.Location = New System.Drawing.Point(4, 109)
            FrmKasaFisi.BtnKaydet.Location = New System.Drawing.Point(260, 244)
            FrmKasaFisi.BtnIptal.Location = New System.Drawing.Point(373, 244)
            FrmKasaFisi.Width = 494
            FrmKasaFisi.Height = 320
            FrmKasaFisi.GroupBox2.Height = 67
            FrmKasaFisi.GroupBox2.Width = 456
            FrmKasaFisi.GroupBox3.Visible = False
            FrmKasaFisi.txtkaynakkasakodu.Text = CBoxKasa.SelectedValue
            FrmKasaFisi.txtkaynakkasaadi.Text = CBoxKasa.Text
            FrmKasaFisi.Text = AcılısAlacakToolStripMenuItem.Text
        End If
        ' The transfer layouts show GroupBox3 and push GroupBox1 and the buttons down by 106
        ' pixels (109 to 215, 244 to 350). The form grows from 320 to 429 to make room.
        If fisadi = "Virman (Borc)" Then
            FrmKasaFisi.GroupBox1.Location = New System.Drawing.Point(4, 215)
            FrmKasaFisi.BtnKaydet.Location = New System.Drawing.Point(260, 350)
            FrmKasaFisi.BtnIptal.Location = New System.Drawing.Point(373, 350)
            FrmKasaFisi.Width = 494
            FrmKasaFisi.Height = 429
            FrmKasaFisi.GroupBox2.Height = 67
            FrmKasaFisi.GroupBox2.Width = 456
            FrmKasaFisi.GroupBox3.Visible = True
            FrmKasaFisi.txtkaynakkasakodu.Text = CBoxKasa.SelectedValue
            FrmKasaFisi.txtkaynakkasaadi.Text = CBoxKasa.Text
            FrmKasaFisi.Text = VirmanBorcToolStripMenuItem.Text
        End If
        If fisadi = "Virman (Alacak)" Then
            FrmKasaFisi.GroupBox1.Location = New System.Drawing.Point(4, 215)
            FrmKasaFisi.BtnKaydet.Location = New System.Drawing.Point(260, 350)
            FrmKasaFisi.BtnIptal.Location = New System.Drawing.Point(373, 350)
            FrmKasaFisi.Width = 494
            FrmKasaFisi.Height = 429
            FrmKasaFisi.GroupBox2.Height = 67
            FrmKasaFisi.GroupBox2.Width = 456
            FrmKasaFisi.GroupBox3.Visible = True
            FrmKasaFisi.txtkaynakkasakodu.Text = CBoxKasa.SelectedValue
            FrmKasaFisi.txtkaynakkasaadi.Text = CBoxKasa.Text
            FrmKasaFisi.Text = VirmanAlacakToolStripMenuItem.Text
        End If
        ' The exchange-difference layouts are the only ones that move GroupBox2, to (2, 25), and
        ' make it 96 high instead of 67. The other layouts leave GroupBox2's location as it
        ' already is.
        If fisadi = "Kur Farkı (Borc)" Then
            FrmKasaFisi.GroupBox3.Visible = False
            FrmKasaFisi.GroupBox1.Location = New System.Drawing.Point(2, 125)
            FrmKasaFisi.GroupBox2.Location = New System.Drawing.Point(2, 25)
            FrmKasaFisi.BtnKaydet.Location = New System.Drawing.Point(260, 254)
            FrmKasaFisi.BtnIptal.Location = New System.Drawing.Point(373, 254)
            FrmKasaFisi.Width = 494
            FrmKasaFisi.Height = 334
            FrmKasaFisi.GroupBox2.Height = 96
            FrmKasaFisi.GroupBox2.Width = 456
            FrmKasaFisi.txtkaynakkasakodu.Text = CBoxKasa.SelectedValue
            FrmKasaFisi.txtkaynakkasaadi.Text = CBoxKasa.Text
            FrmKasaFisi.Text = KurFarkıBorcToolStripMenuItem.Text
        End If
        If fisadi = "Kur Farkı (Alacak)" Then
            FrmKasaFisi.GroupBox3.Visible = False
            FrmKasaFisi.GroupBox1.Location = New System.Drawing.Point(2, 125)
            FrmKasaFisi.GroupBox2.Location = New System.Drawing.Point(2, 25)
            FrmKasaFisi.BtnKaydet.Location = New System.Drawing.Point(260, 254)
            FrmKasaFisi.BtnIptal.Location = New System.Drawing.Point(373, 254)
            FrmKasaFisi.Width = 494
            FrmKasaFisi.Height = 334
            FrmKasaFisi.GroupBox2.Height = 96
            FrmKasaFisi.GroupBox2.Width = 456
            FrmKasaFisi.txtkaynakkasakodu.Text = CBoxKasa.SelectedValue
            FrmKasaFisi.txtkaynakkasaadi.Text = CBoxKasa.Text
            FrmKasaFisi.Text = KurFarkıAlacakToolStripMenuItem.Text
        End If
    End Sub
    ''' <summary>
    ''' The income and expense entries use the same flow as the other cash slips. The menu text
    ''' passed to FormuHazirla must read "Gelir" or "Gider" for a layout to apply.
    ''' </summary>
    Private Sub GelirEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GelirEkleToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("529", durum)
        If durum = True Then
            FormuHazirla(GelirEkleToolStripMenuItem.Text)
            FrmKasaFisi.MdiParent = Me.MdiParent
            FrmKasaFisi.Show()
            FrmKasaFisi.txtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub GiderEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GiderEkleToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("530", durum)
        If durum = True Then
            FormuHazirla(GiderEkleToolStripMenuItem.Text)
            FrmKasaFisi.MdiParent = Me.MdiParent
            FrmKasaFisi.Show()
            FrmKasaFisi.txtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Builds a whole-day range from the two date pickers and reloads the grid.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click
        ' SQL Server's convert style 104 reads dd.mm.yyyy. The start is pinned to 00:00:00.000 and
        ' the end to 23:59:59.000, so both end days are included whatever times the pickers hold.
        ' The trailing " AND " joins onto Yenile's F='0' condition.
        tarihsorgusu = " Tarih BETWEEN convert(datetime,'" & DtTarih1.Value.ToString("dd.MM.yyyy 00:00:00.000") & "',104) AND convert(datetime,'" & DtTarih2.Value.ToString("dd.MM.yyyy 23:59:59.000") & "',104) AND "
        Yenile()
    End Sub

    ''' <summary>
    ''' Deletion is permission-checked, confirmed by the user, and then done by marking rows, not
    ''' removing them.
    ''' </summary>
    Private Sub SilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SilToolStripMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("531", durum)
        If durum = False Then
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End If
        Dim sonuc As Integer
        sonuc = MsgBox("Uyarı : " & vbCr & "Seçili Kayıt Tüm Baglantıları ile Silinecektir. Devam Edilsin Mi ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Kasa\Kasa İşlemleri", vbYesNo + vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
        If sonuc = vbYes Then
            ' The current-cell check comes after the confirmation, so with no selection the user
            ' confirms and then nothing happens.
            If DataGridKasaIslemler.CurrentCell Is Nothing Then Exit Sub
            Dim secilenfis As String = DataGridKasaIslemler.Item("Islem_No", DataGridKasaIslemler.CurrentCell.RowIndex).Value
            ' One batch marks the transaction number as deleted (F='1') in the cash, cash-movement
            ' and account-movement tables. XACT_ABORT ON makes a runtime error roll back the whole
            ' transaction, so the three tables change together or not at all. TBLNAKIT names its
            ' column IslemNo, while TBLKASAISL uses Islem_No.
            Dim deletekomutu As String = "SET XACT_ABORT ON BEGIN TRAN" & vbCr &
        "UPDATE TBLKASAISL SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " &
        "UPDATE TBLNAKIT SET F='1'  WHERE IslemNo=@IslemNo AND F=0 AND  Sirket_Kodu=@SirketKodu " &
        "UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " & vbCr &
        "COMMIT TRAN"
            Dim delkomutu As New SqlClient.SqlCommand(deletekomutu, baglanti)
            delkomutu.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
            ' A Nothing value would leave the parameter without a usable value, so If()
            ' substitutes an empty string.
            delkomutu.Parameters.AddWithValue("@IslemNo", If(secilenfis, ""))
            delkomutu.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            delkomutu.ExecuteNonQuery()
            ' Yenile filters on F='0', so the marked rows disappear from the grid after this
            ' reload.
            Yenile()
        End If
    End Sub

    ''' <summary>
    ''' The bank entries call no Yetki_Sorgula. They preset the slip type in row 0 and then call
    ''' FisTuruKontrol, after the type is written.
    ''' </summary>
    Private Sub BankayaYatirilanToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankayaYatirilanToolStripMenuItem.Click
        FrmHizliIslemFisi.MdiParent = Me.MdiParent
        FrmHizliIslemFisi.Show()
        FrmHizliIslemFisi.TxtIslemNo.Text = IslemNoGetir()
        FrmHizliIslemFisi.CBoxKasa.Text = CBoxKasa.Text
        ' The same placeholder-row handling as the receipt entries makes sure row 0 is a real row
        ' before its Fis_Turu cell is set.
        If FrmHizliIslemFisi.DataGridListe.Rows(0).IsNewRow Then FrmHizliIslemFisi.DataGridListe.CurrentCell = FrmHizliIslemFisi.DataGridListe.Item("Fis_Turu", FrmHizliIslemFisi.DataGridListe.Rows.Add())
        FrmHizliIslemFisi.DataGridListe.Item("Fis_Turu", 0).Value = "BANKAYA YATIRILAN"
        FrmHizliIslemFisi.FisTuruKontrol()
    End Sub

    Private Sub BankadanCekilenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BankadanCekilenToolStripMenuItem.Click
        FrmHizliIslemFisi.MdiParent = Me.MdiParent
        FrmHizliIslemFisi.Show()
        FrmHizliIslemFisi.TxtIslemNo.Text = IslemNoGetir()
        FrmHizliIslemFisi.CBoxKasa.Text = CBoxKasa.Text
        If FrmHizliIslemFisi.DataGridListe.Rows(0).IsNewRow Then FrmHizliIslemFisi.DataGridListe.CurrentCell = FrmHizliIslemFisi.DataGridListe.Item("Fis_Turu", FrmHizliIslemFisi.DataGridListe.Rows.Add())
        FrmHizliIslemFisi.DataGridListe.Item("Fis_Turu", 0).Value = "BANKADAN CEKILEN"
        FrmHizliIslemFisi.FisTuruKontrol()
    End Sub

    ''' <summary>
    ''' The collection receipt matches the payment receipt: both restrict Fis_Turu to the same two
    ''' cash types and preset the cash box and a new transaction number.
    ''' </summary>
    Private Sub TahsilatMakbuzuMenuItem_Click(sender As Object, e As EventArgs) Handles TahsilatMakbuzuMenuItem.Click
        Dim durum As Boolean
        Yetki_Sorgula("527", durum)
        If durum = True Then

            FrmHizliIslemFisi.MdiParent = Me.MdiParent
            FrmHizliIslemFisi.Show()
            FrmHizliIslemFisi.Fis_Turu.Items.Clear()
            FrmHizliIslemFisi.Fis_Turu.Items.Add("NAKIT TAHSILAT")
            FrmHizliIslemFisi.Fis_Turu.Items.Add("NAKIT ODEME")
            FrmHizliIslemFisi.CBoxKasa.Text = CBoxKasa.Text
            FrmHizliIslemFisi.TxtIslemNo.Text = IslemNoGetir()
        Else
            Dim sonuc As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub
End Class

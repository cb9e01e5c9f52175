' Menu handlers for the stock and current-account screens. Each handler passes a fixed permission
' code to Yetki_Sorgula, then either opens a child form inside this MDI window or shows a refusal
' box. Form items set MdiParent, call Show and, in most cases, retile the children vertically. The
' three report items instead write a label into the shared rapor field and call Dizayn_Ac.
' Dizayn_Ac loads the saved designs with that name for the code in FrmGiris.txtsubekodu into
' DataGridView1 and ListView1, then shows GroupBox13 centred as a picker. Each report handler
' assigns rapor before that call.
Partial Public Class MDIAna
    Inherits System.Windows.Forms.Form

    Private Sub BirimKartıToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BirimKartıToolStripMenuItem.Click
        ' A Boolean starts as False, so the form opens only if Yetki_Sorgula sets this flag to
        ' True. A query that leaves it untouched counts as a refusal.
        Dim yetki As Boolean
        Yetki_Sorgula("101", yetki)
        If yetki = True Then
            ' Setting MdiParent before Show makes the form open inside this window instead of as a
            ' separate top-level window. The bare form name refers to its default instance, so a
            ' repeated click shows the same form object again.
            FrmBirimKarti.MdiParent = Me
            FrmBirimKarti.Show()
            ' LayoutMdi rearranges every open child, so each newly opened screen also re-tiles the
            ' ones already on display.
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            ' The refusal text lists the running executable's path and the module where rights are
            ' granted. The style adds a Help button to the critical icon. The Exit Sub after it
            ' changes nothing, since the branch already ends here.
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub GrupKartıToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrupKartıToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("106", yetki)
        If yetki = True Then
            FrmGrupKarti.MdiParent = Me
            FrmGrupKarti.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim yetki As Boolean
        ' Follows the same permission check, parent assignment and tiling as the handlers above,
        ' differing only in its code and target form.
        Yetki_Sorgula("111", yetki)
        If yetki = True Then
            FrmDepoKarti.MdiParent = Me
            FrmDepoKarti.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Dim yetki As Boolean
        Yetki_Sorgula("151", yetki)
        If yetki = True Then
            FrmHizliStokKarti.MdiParent = Me
            FrmHizliStokKarti.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub StokHareketGirisCıkısToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StokHareketGirisCıkısToolStripMenuItem.Click
        Dim yetki As Boolean
        ' The permission code is passed as a string, not a number.
        Yetki_Sorgula("124", yetki)
        If yetki = True Then
            FrmStokHareketleri.MdiParent = Me
            FrmStokHareketleri.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub GrupBazlıStokListesiToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrupBazlıStokListesiToolStripMenuItem1.Click
        Dim yetki As Boolean
        Yetki_Sorgula("150", yetki)
        If yetki = True Then
            FrmGrupStokListesi.MdiParent = Me
            FrmGrupStokListesi.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub TeraziÜrünleriToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TeraziÜrünleriToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("834", yetki)
        If yetki = True Then
            FrmTeraziUrunleri.MdiParent = Me
            FrmTeraziUrunleri.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub StokMiktarRaporuToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StokMiktarRaporuToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("142", yetki)
        If yetki = True Then
            FrmStokMiktarRaporu.MdiParent = Me
            ' Unlike the other form handlers, this one does not call LayoutMdi. The report form
            ' keeps its default MDI placement and the open children stay where they are.
            FrmStokMiktarRaporu.Show()
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub KritikSeviyeStokRaporuToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles KritikSeviyeStokRaporuToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("143", yetki)
        If yetki = True Then
            ' rapor is written before the picker opens, so it already holds this report's label
            ' while the designs are listed. The argument is the exact Dizayn_Adi value searched in
            ' TBLDZYN.
            rapor = "kritikseviye" : Dizayn_Ac("KritikSvyStok")
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub TETTSKTGeçenÜrünlerRaporuToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TETTSKTGeçenÜrünlerRaporuToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("144", yetki)
        If yetki = True Then
            ' Same pattern as above, with a different report label and design name.
            rapor = "TETT-SKT Raporu" : Dizayn_Ac("TETTRpr")
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub TeraziRaporuToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TeraziRaporuToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("149", yetki)
        If yetki = True Then
            ' The design name here differs in spelling from the label stored in rapor, so the two
            ' values are not interchangeable.
            rapor = "teraziürünleri" : Dizayn_Ac("TeraziUrnlr")
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Fills the design picker for one design name and makes it visible. A new DataSet and
    ''' BindingSource are built on each call, so earlier results are replaced rather than merged.
    ''' </summary>
    Sub Dizayn_Ac(ByVal dizayadi As String)
        Dim ds As New DataSet
        Dim bs As New BindingSource
        ' Rows must match both the design name and the company code, so the same design name saved
        ' under another code is not listed.
        Dim sorgu5 As String = "SELECT * FROM TBLDZYN WHERE Dizayn_Adi=@dizayn AND Sirket_Kodu=@sirket"
        Dim cmd5 As New SqlClient.SqlCommand(sorgu5, baglanti)
        ' If(x, "") turns Nothing into an empty string, so each parameter always carries a string
        ' value.
        cmd5.Parameters.AddWithValue("@dizayn", If(dizayadi, ""))
        cmd5.Parameters.AddWithValue("@sirket", If(FrmGiris.txtsubekodu.Text, ""))
        Dim da4 As New SqlClient.SqlDataAdapter(cmd5)
        ' Fill opens the connection itself if it is closed and restores that state afterwards.
        da4.Fill(ds, "dizayn")
        bs.DataSource = ds.Tables("dizayn")
        ' Binding through the BindingSource lets the grid and the count below reflect the same
        ' table.
        DataGridView1.DataSource = bs
        Call DataGridView1.Refresh()
        ListView1.Items.Clear()
        Dim s As Integer
        ' The upper bound comes from the BindingSource count. With zero matching rows the loop
        ' does not run: the list stays empty, but the box is still shown. Names are read back
        ' through grid cells by column name, so grid row s must correspond to binding row s. Each
        ' item uses image index 0.
        For s = 0 To bs.Count - 1
            ListView1.Items.Add(CStr(DataGridView1.Item("Dizayn_Adi", s).Value), 0)
        Next
        ' The offsets centre the box on the form. For a 1024 by 768 form and a 300 by 200 box,
        ' this gives (362, 284). Each result is a Double converted to Integer, which rounds halves
        ' to even, so an odd gap of 725 gives 362.5 and becomes 362.
        GroupBox13.Location = New System.Drawing.Point((Me.Width - GroupBox13.Width) / 2, (Me.Height - GroupBox13.Height) / 2)
        GroupBox13.Visible = True
    End Sub


    Private Sub CariKartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CariKartToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("201", yetki)
        If yetki = True Then
            ' Opens the account card form using the same check-and-tile pattern as the stock
            ' handlers.
            FrmCariKart.MdiParent = Me
            FrmCariKart.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub CariHesaplarToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CariHesaplarToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("206", yetki)
        If yetki = True Then
            FrmCariHesaplar.MdiParent = Me
            FrmCariHesaplar.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub CariHesapKayıtlarıToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CariHesapKayıtlarıToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("207", yetki)
        If yetki = True Then
            ' Opens the account movements screen under its own permission code, separate from the
            ' account list above.
            FrmCariHesapHareketleri.MdiParent = Me
            FrmCariHesapHareketleri.Show()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Dim yetki As Boolean
        Yetki_Sorgula("235", yetki)
        If yetki = True Then
            FrmHizliIslemFisi.MdiParent = Me
            FrmHizliIslemFisi.Show()
            ' The number is written after Show, so on first opening the form's Load has already
            ' run before TxtIslemNo receives the value from IslemNoGetir.
            FrmHizliIslemFisi.TxtIslemNo.Text = IslemNoGetir()
            Me.LayoutMdi(MdiLayout.TileVertical)
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", CType(vbCritical + vbMsgBoxHelp, MsgBoxStyle), "© Cyletix Yazılım") : Exit Sub
        End If
    End Sub
End Class

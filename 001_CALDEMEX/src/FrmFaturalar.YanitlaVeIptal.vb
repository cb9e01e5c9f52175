' Handles the invoice list's context menu actions: opening the selected invoice in its own editing
' form, showing the reply panel for incoming e-invoices, and cancelling e-archive sales invoices.
' ContextMenuStrip2_Opening decides which items appear for the grid the menu was opened on. Each
' click handler first checks a permission code through Yetki_Sorgula, then acts on the current row
' of DataGridSatisFaturalari, DataGridAlimFaturalari or DataGridGelenFaturalar. The grid is chosen
' from the active tab of TabControl1, so the handlers rely on the active tab and that grid's
' current cell agreeing. Cancellation calls EarsivIptalEt first and updates the database only
' after it reports success with an empty string.
Imports System.ComponentModel
Imports System.Xml.XPath
Imports Ionic.Zip

Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form

#Region "Değişkenler - Class - DataTable - DataSet - DataView -"

#End Region

    ''' <summary>
    ''' Opens the sales-side form that matches the current row's Fatura_Turu code (02, 09, 10, 06,
    ''' 07 or 14), and only when the row's F column is "0"; any other code or F value opens nothing.
    ''' Each branch makes the form an MDI child of this form's parent and shows it. It then writes
    ''' the row's IslemNo into the form's TxtIslemNo, calls the form's Fatura_Bul_Goster and focuses
    ''' its invoice number box. The codes are distinct, so at most one branch runs; VB's And
    ''' evaluates both comparisons in every test.
    ''' </summary>
    Public Sub Incele()
        If DataGridSatisFaturalari("Fatura_Turu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "02" And DataGridSatisFaturalari("F", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "0" Then
            ' Example: a row with Fatura_Turu "02" and F "0" reaches this branch and opens
            ' FrmSatisFaturasi, while the same code with F "1" matches no branch at all.
            FrmSatisFaturasi.MdiParent = Me.MdiParent : FrmSatisFaturasi.Show()
            FrmSatisFaturasi.TxtIslemNo.Text = DataGridSatisFaturalari("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
            FrmSatisFaturasi.Fatura_Bul_Goster()
            FrmSatisFaturasi.txtfaturano.Focus()
        End If

        If DataGridSatisFaturalari("Fatura_Turu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "09" And DataGridSatisFaturalari("F", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "0" Then
            FrmVerilenHizmetFaturasi.MdiParent = Me.MdiParent : FrmVerilenHizmetFaturasi.Show()
            FrmVerilenHizmetFaturasi.TxtIslemNo.Text = DataGridSatisFaturalari("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
            FrmVerilenHizmetFaturasi.Fatura_Bul_Goster()
            FrmVerilenHizmetFaturasi.txtfaturano.Focus()
        End If

        If DataGridSatisFaturalari("Fatura_Turu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "10" And DataGridSatisFaturalari("F", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "0" Then
            FrmVerilenProformaFatura.MdiParent = Me.MdiParent : FrmVerilenProformaFatura.Show()
            FrmVerilenProformaFatura.TxtIslemNo.Text = DataGridSatisFaturalari("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
            FrmVerilenProformaFatura.Fatura_Bul_Goster()
            FrmVerilenProformaFatura.txtfaturano.Focus()
        End If

        If DataGridSatisFaturalari("Fatura_Turu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "06" And DataGridSatisFaturalari("F", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "0" Then
            FrmVerilenIadeFaturasi.MdiParent = Me.MdiParent : FrmVerilenIadeFaturasi.Show()
            FrmVerilenIadeFaturasi.TxtIslemNo.Text = DataGridSatisFaturalari("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
            FrmVerilenIadeFaturasi.Fatura_Bul_Goster()
            FrmVerilenIadeFaturasi.txtfaturano.Focus()
        End If

        If DataGridSatisFaturalari("Fatura_Turu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "07" And DataGridSatisFaturalari("F", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "0" Then
            FrmVerilenVadeFarkiFaturasi.MdiParent = Me.MdiParent : FrmVerilenVadeFarkiFaturasi.Show()
            FrmVerilenVadeFarkiFaturasi.TxtIslemNo.Text = DataGridSatisFaturalari("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
            FrmVerilenVadeFarkiFaturasi.Fatura_Bul_Goster()
            FrmVerilenVadeFarkiFaturasi.txtfaturano.Focus()
        End If
        If DataGridSatisFaturalari("Fatura_Turu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "14" And DataGridSatisFaturalari("F", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "0" Then
            FrmVerilenFiyatFarkiFaturasi.MdiParent = Me.MdiParent : FrmVerilenFiyatFarkiFaturasi.Show()
            FrmVerilenFiyatFarkiFaturasi.TxtIslemNo.Text = DataGridSatisFaturalari("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
            FrmVerilenFiyatFarkiFaturasi.Fatura_Bul_Goster()
            FrmVerilenFiyatFarkiFaturasi.txtfaturano.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Handler for the inspect menu item, gated by permission code 316. Tab index 1 routes the
    ''' sales grid through Incele, tab index 0 handles the purchase grid inline with the same
    ''' open-and-load pattern, and any other tab does nothing.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Incelemenuitem.Click
        Dim Yetkim As Boolean
        Yetki_Sorgula("316", Yetkim)
        If Yetkim = True Then
            ' On the sales tab the row's Tip decides the path. EF, EA, IHR and YBF rows need a Yes
            ' on the warning about editing registered invoices, SF or an empty Tip goes straight
            ' to Incele, and any other Tip opens nothing.
            If TabControl1.SelectedIndex = 1 Then
                'incele ve faturaya ulaş
                If DataGridSatisFaturalari("Tip", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "EF" Or DataGridSatisFaturalari("Tip", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "EA" Or DataGridSatisFaturalari("Tip", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "IHR" Or DataGridSatisFaturalari("Tip", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "YBF" Then
                    Dim DialogUYARI As Integer
                    DialogUYARI = MsgBox("Kayıtlı Olan Faturalarda Duzeltme Islemi Onerilmez.Yine de Devam Edilsin Mi ?", vbQuestion + vbYesNo, "Nordvale Yazılım")
                    If DialogUYARI = vbYes Then Incele()
                ElseIf DataGridSatisFaturalari("Tip", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "SF" Or DataGridSatisFaturalari("Tip", DataGridSatisFaturalari.CurrentCell.RowIndex).Value = "" Then
                    Incele()
                End If
            End If
            If TabControl1.SelectedIndex = 0 Then

                ' Purchase codes 01, 04, 05, 03, 13 and 08 each open their own form, again only
                ' for rows whose F is "0". The forms differ in whether the focused box is named
                ' txtfaturano or TxtFaturaNo.
                If DataGridAlimFaturalari("Fatura_Turu", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "01" And DataGridAlimFaturalari("F", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "0" Then
                    FrmAlimFaturasi.MdiParent = Me.MdiParent : FrmAlimFaturasi.Show()
                    FrmAlimFaturasi.TxtIslemNo.Text = DataGridAlimFaturalari("IslemNo", DataGridAlimFaturalari.CurrentCell.RowIndex).Value
                    FrmAlimFaturasi.Fatura_Bul_Goster()
                    FrmAlimFaturasi.txtfaturano.Focus()
                End If

                If DataGridAlimFaturalari("Fatura_Turu", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "04" And DataGridAlimFaturalari("F", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "0" Then
                    FrmAlinanHizmetFaturasi.MdiParent = Me.MdiParent : FrmAlinanHizmetFaturasi.Show()
                    FrmAlinanHizmetFaturasi.TxtIslemNo.Text = DataGridAlimFaturalari("IslemNo", DataGridAlimFaturalari.CurrentCell.RowIndex).Value
                    FrmAlinanHizmetFaturasi.Fatura_Bul_Goster()
                    FrmAlinanHizmetFaturasi.TxtFaturaNo.Focus()
                End If

                If DataGridAlimFaturalari("Fatura_Turu", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "05" And DataGridAlimFaturalari("F", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "0" Then
                    FormAlinanProformaFatura.MdiParent = Me.MdiParent : FormAlinanProformaFatura.Show()
                    FormAlinanProformaFatura.TxtIslemNo.Text = DataGridAlimFaturalari("IslemNo", DataGridAlimFaturalari.CurrentCell.RowIndex).Value
                    FormAlinanProformaFatura.Fatura_Bul_Goster()
                    FormAlinanProformaFatura.txtfaturano.Focus()
                End If

                If DataGridAlimFaturalari("Fatura_Turu", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "03" And DataGridAlimFaturalari("F", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "0" Then
                    FrmAlinanIadeFaturasi.MdiParent = Me.MdiParent : FrmAlinanIadeFaturasi.Show()
                    FrmAlinanIadeFaturasi.TxtIslemNo.Text = DataGridAlimFaturalari("IslemNo", DataGridAlimFaturalari.CurrentCell.RowIndex).Value
                    FrmAlinanIadeFaturasi.Fatura_Bul_Goster()
                    FrmAlinanIadeFaturasi.txtfaturano.Focus()
                End If

                If DataGridAlimFaturalari("Fatura_Turu", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "13" And DataGridAlimFaturalari("F", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "0" Then
                    FrmAlinanFiyatFarkiFaturasi.MdiParent = Me.MdiParent : FrmAlinanFiyatFarkiFaturasi.Show()
                    FrmAlinanFiyatFarkiFaturasi.TxtIslemNo.Text = DataGridAlimFaturalari("IslemNo", DataGridAlimFaturalari.CurrentCell.RowIndex).Value
                    FrmAlinanFiyatFarkiFaturasi.Fatura_Bul_Goster()
                    FrmAlinanFiyatFarkiFaturasi.TxtFaturaNo.Focus()
                End If

                If DataGridAlimFaturalari("Fatura_Turu", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "08" And DataGridAlimFaturalari("F", DataGridAlimFaturalari.CurrentCell.RowIndex).Value = "0" Then
                    FrmAlinanVadeFarkiFaturasi.MdiParent = Me.MdiParent : FrmAlinanVadeFarkiFaturasi.Show()
                    FrmAlinanVadeFarkiFaturasi.TxtIslemNo.Text = DataGridAlimFaturalari("IslemNo", DataGridAlimFaturalari.CurrentCell.RowIndex).Value
                    FrmAlinanVadeFarkiFaturasi.Fatura_Bul_Goster()
                    FrmAlinanVadeFarkiFaturasi.TxtFaturaNo.Focus()
                End If
            End If
        Else
            ' Denial message listing the executable path and the authorisation module; Yanitla
            ' shows the same text.
            Dim uyariYetki As Integer = MsgBox("Uyarı  " & Chr(13) &
            "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
            "Dizin : " & Chr(13) &
            Application.ExecutablePath & Chr(13) &
            "Gecerli Modul : Yönetim\ Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Nordvale Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' ContextMenuStrip2 is shared by three grids, so on every opening each item's Visible flag is
    ''' set again for the grid in SourceControl rather than kept from the previous opening. The
    ''' e-invoice items also depend on efaturamodulaktif. If the menu opens over any other control,
    ''' no visibility is changed.
    ''' </summary>
    Private Sub ContextMenuStrip2_Opening(sender As Object, e As CancelEventArgs) Handles ContextMenuStrip2.Opening

        If ContextMenuStrip2.SourceControl Is DataGridSatisFaturalari Then
            EkleToolStripMenuItem1.Visible = True : separa1.Visible = True
            Incelemenuitem.Visible = True : separa2.Visible = True
            YanıtlaToolStripMenuItem.Visible = False : separa3.Visible = False
            SilMenuItem.Visible = True : separa9.Visible = True
            ' On sales invoices, cancel, e-mail and view appear only with the e-invoice module;
            ' reply is never offered here.
            If efaturamodulaktif = True Then
                IptalEtToolStripMenuItem.Visible = True : separa4.Visible = True
                EPostaGönderToolStripMenuItem.Visible = True : separa6.Visible = True
                FaturaGoruntuleToolStripMenuItem.Visible = True : separa7.Visible = True
            Else
                IptalEtToolStripMenuItem.Visible = False : separa4.Visible = False
                EPostaGönderToolStripMenuItem.Visible = False : separa6.Visible = False
                FaturaGoruntuleToolStripMenuItem.Visible = False : separa7.Visible = False
            End If


            MenuItemIceAktar.Visible = False : separa8.Visible = False
            YazdirToolStripMenuItem.Visible = True
        End If

        If ContextMenuStrip2.SourceControl Is DataGridAlimFaturalari Then
            EkleToolStripMenuItem1.Visible = True : separa1.Visible = True
            Incelemenuitem.Visible = True : separa2.Visible = True
            SilMenuItem.Visible = True : separa9.Visible = True
            ' Purchase invoices never offer cancel or e-mail; reply and view follow the module
            ' flag, and printing is hidden.
            IptalEtToolStripMenuItem.Visible = False : separa4.Visible = False
            If efaturamodulaktif = True Then
                YanıtlaToolStripMenuItem.Visible = True : separa3.Visible = True
                EPostaGönderToolStripMenuItem.Visible = False : separa6.Visible = False
                FaturaGoruntuleToolStripMenuItem.Visible = True : separa7.Visible = True
            Else
                YanıtlaToolStripMenuItem.Visible = False : separa3.Visible = False
                EPostaGönderToolStripMenuItem.Visible = False : separa6.Visible = False
                FaturaGoruntuleToolStripMenuItem.Visible = False : separa7.Visible = False
            End If
            MenuItemIceAktar.Visible = False : separa8.Visible = False
            YazdirToolStripMenuItem.Visible = False
        End If

        ' Incoming invoices cannot be added, inspected, deleted or cancelled from this menu; reply
        ' mirrors efaturamodulaktif directly.
        If ContextMenuStrip2.SourceControl Is DataGridGelenFaturalar Then
            EkleToolStripMenuItem1.Visible = False : separa1.Visible = False
            Incelemenuitem.Visible = False : separa2.Visible = False
            YanıtlaToolStripMenuItem.Visible = efaturamodulaktif : separa3.Visible = efaturamodulaktif
            SilMenuItem.Visible = False : separa9.Visible = False
            IptalEtToolStripMenuItem.Visible = False : separa4.Visible = False
            If efaturamodulaktif = True Then
                EPostaGönderToolStripMenuItem.Visible = False : separa6.Visible = False
                FaturaGoruntuleToolStripMenuItem.Visible = True : separa7.Visible = True

                ' Import visibility is rechecked against permission 2500 on each opening, and the
                ' result is stored in iceaktarma. A permission change therefore takes effect the
                ' next time the menu opens.
                Yetki_Sorgula("2500", iceaktarma)
                If iceaktarma = True Then
                    MenuItemIceAktar.Visible = True
                Else
                    MenuItemIceAktar.Visible = False : separa8.Visible = False
                End If

            End If
            YazdirToolStripMenuItem.Visible = False
        End If

    End Sub

    Private Sub YanıtlaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YanıtlaToolStripMenuItem.Click
        Yanitla()
    End Sub

    ''' <summary>
    ''' Opens the reply panel for the selected incoming invoice, gated by permission 323. The tab
    ''' check compares the TabIndex values of the selected tab and TabGelenKutusu, so on any other
    ''' tab nothing happens even with permission.
    ''' </summary>
    Sub Yanitla()
        Dim Yetkim As Boolean
        Yetki_Sorgula("323", Yetkim)
        If Yetkim = True Then
            If TabControl1.SelectedTab.TabIndex = TabGelenKutusu.TabIndex Then
                ' Centres the panel in the form. With a form Width of 1000 and a panel width of
                ' 400, X = CInt(600 / 2) = 300; Y is computed the same way from the heights.
                Panel_FtCevap.Location = New Drawing.Point(CInt((Me.Width - Panel_FtCevap.Width) / 2), CInt((Me.Height - Panel_FtCevap.Height) / 2))
                Panel_FtCevap.Visible = True
                ' Label7 is cleared, and Labels 8 to 10 receive the sender, invoice number and
                ' uuid of the current row, which are the values the panel holds for the reply.
                Label7.Text = "" : Label8.Text = DataGridGelenFaturalar("Gonderen", DataGridGelenFaturalar.CurrentCell.RowIndex).Value
                Label9.Text = DataGridGelenFaturalar("Fat_No", DataGridGelenFaturalar.CurrentCell.RowIndex).Value
                Label10.Text = DataGridGelenFaturalar("uuid", DataGridGelenFaturalar.CurrentCell.RowIndex).Value
            End If
        Else
            Dim uyariYetki As Integer = MsgBox("Uyarı  " & Chr(13) &
            "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) &
            "Dizin : " & Chr(13) &
            Application.ExecutablePath & Chr(13) &
            "Gecerli Modul : Yönetim\ Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Nordvale Yazılım")
        End If
    End Sub

    Private Sub IptalEtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IptalEtToolStripMenuItem.Click
        IptalEt()
    End Sub

    ''' <summary>
    ''' Cancels the selected e-archive sales invoice, gated by permission 324; without that
    ''' permission the method returns without any message. Only rows on tab index 1 with Tip "EA"
    ''' are handled, and they need a Yes on the confirmation; other Tip values pass through the
    ''' Select Case untouched.
    ''' </summary>
    Sub IptalEt()
        Dim Yetkim As Boolean
        Dim Cikis As String
        Yetki_Sorgula("324", Yetkim)
        If Yetkim = True Then
            If TabControl1.SelectedIndex = 1 Then
                Select Case DataGridSatisFaturalari("Tip", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                    Case "EA"
                        Dim DialogUYARI As Integer
                        DialogUYARI = MsgBox("Secili olan e-arşiv fatura silinecektir.Devam Edilsin Mi?", vbQuestion + vbYesNo, "E-arşiv Silme Onayı")
                        If DialogUYARI = vbYes Then

                            Dim OzelKisimDuzenle As SqlClient.SqlCommand

                            ' Kept as a string for the @IslemNo parameter shared by all four
                            ' UPDATEs below.
                            Dim IslemNo As String = DataGridSatisFaturalari("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value

                            ' EarsivIptalEt receives the row's UUID and returns an empty string on
                            ' success. Any other text is treated as the error and shown in the
                            ' failure message, with no database change.
                            Cikis = EarsivIptalEt(DataGridSatisFaturalari("UUID", DataGridSatisFaturalari.CurrentCell.RowIndex).Value)
                            If Cikis = "" Then

                                Dim YeniStrSQL As String
                                ' One batch of four UPDATEs. The invoice header gets Iptal = 1
                                ' matched by IslemNo alone, while the account, stock and cash
                                ' movement rows for that IslemNo and the logged-in branch code get
                                ' F = 1 with the current user and server time. The F = 0 filter
                                ' means rows already flagged keep their earlier Kullanici and
                                ' KayitTarihi; TBLKASAISL matches on Islem_No instead of IslemNo.
                                YeniStrSQL = " UPDATE TBL_SGFATURA    SET Iptal = @Iptal  WHERE IslemNo=@IslemNo " & vbCr &
                                             " UPDATE TBLCARIHAR      SET F=@F,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
                                             " UPDATE TBLSTHARK       SET F=@F ,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr &
                                             " UPDATE TBLKASAISL      SET F=@F,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@Sirket_Kodu"
                                OzelKisimDuzenle = New SqlClient.SqlCommand(YeniStrSQL, baglanti)
                                OzelKisimDuzenle.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = IslemNo
                                ' The branch code and user name come from the login form's text
                                ' boxes as they read at the time of the call.
                                OzelKisimDuzenle.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                                ' F is sent as TinyInt 1 and Iptal as Bit 1, the values the
                                ' movement rows move to from the F = 0 the WHERE clauses require.
                                OzelKisimDuzenle.Parameters.Add("@F", SqlDbType.TinyInt).Value = 1
                                OzelKisimDuzenle.Parameters.Add("@Iptal", SqlDbType.Bit).Value = 1
                                OzelKisimDuzenle.Parameters.Add("@Kullanici", SqlDbType.VarChar, 50).Value = FrmGiris.TxtKullaniciAdi.Text
                                ' Runs on the shared baglanti connection; an exception here stops
                                ' the method before DurumGuncelle, the success message and Yenile.
                                OzelKisimDuzenle.ExecuteNonQuery()

                                ' DurumGuncelle and the success message read UUID, Primary_Key and
                                ' Senaryo from the current row before Yenile runs, so they use the
                                ' values of the invoice just cancelled.
                                DurumGuncelle(DataGridSatisFaturalari("UUID", DataGridSatisFaturalari.CurrentCell.RowIndex).Value,
                                          DataGridSatisFaturalari("Primary_Key", DataGridSatisFaturalari.CurrentCell.RowIndex).Value,
                                          DataGridSatisFaturalari("Senaryo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value)

                                MsgBox(DataGridSatisFaturalari("UUID", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "Nolu Fatura Başarıyla Iptal Edildi.", MsgBoxStyle.OkOnly, "E-arşiv Fatura İptal Bilgisi")

                                Yenile()
                            Else
                                MsgBox(DataGridSatisFaturalari("UUID", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & "Nolu Fatura Iptal Edilemedi. " & Chr(13) & Chr(13) & Cikis, MsgBoxStyle.OkOnly, "E-arşiv Fatura Iptal Bilgisi")
                            End If
                        End If
                End Select
                ' Runs whenever the sales tab is active and permission was granted, whatever the
                ' Tip or the user's answer, so the grid is reloaded even when nothing was
                ' cancelled.
                Yenile()
            End If

        End If
    End Sub
End Class

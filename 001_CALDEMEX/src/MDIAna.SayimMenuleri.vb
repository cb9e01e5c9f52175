''' <summary>
''' Menu items for the forms that nothing opened: stock counting, salespeople, cash accounts,
''' SMS, parcel-service orders and currency definitions.
''' </summary>
Partial Public Class MDIAna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form opens only if Yetki_Sorgula sets yetki, which starts as False, to True for code
    ''' "130". Otherwise a critical box with a Help button shows the executable path and sends the
    ''' user to the authorisation module. The handlers for codes 134, 135 and 136 below differ only
    ''' in the code and the form they open.
    ''' </summary>
    Private Sub SayimGirisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SayimGirisiToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("130", yetki)
        If yetki = True Then
            ' FrmSayimGirisi is the VB default instance, so a second click shows the form that is
            ' already open. MdiParent is set before Show so the form opens inside this window. No
            ' handler here calls LayoutMdi, so the other open children keep their places.
            FrmSayimGirisi.MdiParent = Me
            FrmSayimGirisi.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other count items, this handler runs no permission check.
    ''' </summary>
    Private Sub SayimFisListesiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SayimFisListesiToolStripMenuItem.Click
        ' A slip chosen from the list is shown in the count entry form.
        FrmSayimGirisi.MdiParent = Me
        ' The entry form is shown first and the list second, so the list ends up in front of it.
        FrmSayimGirisi.Show()
        ' Using the default instance creates the form, so TextBox6 already holds this text when
        ' Show raises the list form's Load.
        FrmSayimFisListesi.TextBox6.Text = "Stok Sayım Islemi"
        FrmSayimFisListesi.MdiParent = Me
        FrmSayimFisListesi.Show()
    End Sub

    ''' <summary>
    ''' A user who has code "130" but not "134" can enter counts but cannot open this form.
    ''' </summary>
    Private Sub SayimHareketIslemeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SayimHareketIslemeToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("134", yetki)
        If yetki = True Then
            FrmSayimHareketIsleme.MdiParent = Me
            FrmSayimHareketIsleme.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Permission code "135" guards only this form. The other count forms use their own codes.
    ''' </summary>
    Private Sub SayimIptalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SayimIptalToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("135", yetki)
        If yetki = True Then
            FrmSayimIptal.MdiParent = Me
            FrmSayimIptal.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Permission code "136" guards only this form. The other count forms use their own codes.
    ''' </summary>
    Private Sub SayimSifirlamaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SayimSifirlamaToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("136", yetki)
        If yetki = True Then
            FrmSayimSifirlama.MdiParent = Me
            FrmSayimSifirlama.Show()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' This handler and all the ones after it open their forms with no permission check.
    ''' </summary>
    Private Sub StokSatisRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokSatisRaporuToolStripMenuItem.Click
        FrmSatisRaporu.MdiParent = Me
        FrmSatisRaporu.Show()
    End Sub

    Private Sub SmsGonderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SmsGonderToolStripMenuItem.Click
        SMSGondermeFormu.MdiParent = Me
        ' Carileri_Getir runs after Show, so the accounts load into the form that is already
        ' visible. Each click calls it again, even when the form was already open.
        SMSGondermeFormu.Show()
        ' "*" lists every account of the branch with its mobile number.
        SMSGondermeFormu.Carileri_Getir("*")
    End Sub

    ''' <summary>
    ''' The report form opens as a child of this window, and a second click reuses the open
    ''' instance.
    ''' </summary>
    Private Sub SmsRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SmsRaporuToolStripMenuItem.Click
        SmsRaporu.MdiParent = Me
        SmsRaporu.Show()
    End Sub

    Private Sub PlasiyerKartiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlasiyerKartiToolStripMenuItem.Click
        FrmPlasiyerKarti.MdiParent = Me
        FrmPlasiyerKarti.Show()
    End Sub

    Private Sub PlasiyerRaporuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlasiyerRaporuToolStripMenuItem.Click
        FrmPlasiyerRaporu.MdiParent = Me
        FrmPlasiyerRaporu.Show()
    End Sub

    Private Sub HesapKartlariToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HesapKartlariToolStripMenuItem.Click
        FrmHesapKartları.MdiParent = Me
        FrmHesapKartları.Show()
    End Sub

    Private Sub PaketServisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PaketServisToolStripMenuItem.Click
        PaketServis_SiparisListesi.MdiParent = Me
        PaketServis_SiparisListesi.Show()
    End Sub

    Private Sub DovizTanimlamaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DovizTanimlamaToolStripMenuItem.Click
        FrmDovizTanimlama.MdiParent = Me
        FrmDovizTanimlama.Show()
    End Sub
End Class

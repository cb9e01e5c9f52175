' Opens the delivery-note entry form that matches the type chosen in ComboBox1, as a child of this
' form's MDI parent, once permission is granted. The new form then gets a transaction number and
' the type code.
Partial Public Class FrmIrsaliyeler
    Inherits System.Windows.Forms.Form

    Sub Ekle()

        ' Sec starts as False, so no form opens unless Yetki_Sorgula leaves it True for code
        ' "311".
        Dim Sec As Boolean : Yetki_Sorgula("311", Sec)
        ' Each block below compares ComboBox1.Text with one exact label, so text that matches none
        ' opens nothing.
        If Sec = True Then
            'SATIS İRSALİYESİ
            If ComboBox1.Text = "[16] SATIS IRSALIYESI" Then
                FrmSatisIrsaliyesi.MdiParent = Me.MdiParent
                FrmSatisIrsaliyesi.Show()
                ' Show runs before these assignments, so the opened form receives its transaction
                ' number and type code after it is displayed.
                FrmSatisIrsaliyesi.TxtIslemNo.Text = IslemNoGetir()
                ' TextBox26 gets the number in the chosen label's brackets, e.g. "16" for the
                ' sales note.
                FrmSatisIrsaliyesi.TextBox26.Text = "16"
            End If

            If ComboBox1.Text = "[17] ALIM IRSALIYESI" Then
                FrmAlimIrsaliyesi.MdiParent = Me.MdiParent
                FrmAlimIrsaliyesi.Show()
                FrmAlimIrsaliyesi.TxtIslemNo.Text = IslemNoGetir()
                FrmAlimIrsaliyesi.TextBox26.Text = "17"
            End If

            'ALINAN İADE İRSALİYESİ
            If ComboBox1.Text = "[22] ALINAN IADE IRSALIYESI" Then
                FrmAlinanIadeIrsaliyesi.MdiParent = Me.MdiParent
                FrmAlinanIadeIrsaliyesi.Show()
                FrmAlinanIadeIrsaliyesi.TxtIslemNo.Text = IslemNoGetir()
                FrmAlinanIadeIrsaliyesi.TextBox26.Text = "22"
            End If

            'VERİLEN İADE İRSALİYESİ
            If ComboBox1.Text = "[23] VERILEN IADE IRSALIYESI" Then
                FrmVerilenIadeIrsaliyesi.MdiParent = Me.MdiParent
                FrmVerilenIadeIrsaliyesi.Show()
                FrmVerilenIadeIrsaliyesi.TxtIslemNo.Text = IslemNoGetir()
                FrmVerilenIadeIrsaliyesi.TextBox26.Text = "23"
            End If
        Else
            ' The refusal names the executable path and the module where permissions are granted.
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbOKOnly + vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

End Class

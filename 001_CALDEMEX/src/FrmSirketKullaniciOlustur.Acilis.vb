' Prefills this form's boxes on load from FrmVtKur's file name and the current year; its close
' button ends the whole application.
Partial Public Class FrmSirketKullaniciOlustur
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' End stops the entire process at once, not just this form.
    ''' </summary>
    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        End
    End Sub

    Private Sub FrmSirketKullaniciOlustur_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reads FrmVtKur's default instance, so txtfilename must already be filled there.
        cboxdataadres.Text = FrmVtKur.txtfilename.Text
        txtcalismayili.Text = CStr(Now.Year)
    End Sub

End Class

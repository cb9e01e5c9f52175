' Queries SMS reports from the web service by an ID or for one chosen day, showing the reply in
' cevap. Load looks up K_No, K_Adi and Sifre in TBLSMSAYR for the branch code on FrmGiris, and
' both buttons pass those three values to the service.
Imports CALDEMEX.OztekWebServis

Public Class SmsRaporu
    Private smsservis As New OztekWebServis.OztekSmsWebService
    Dim KNo, KAdi, Sifre As String

    Private Sub bid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bid.Click
        cevap.Text = smsservis.RaporSorgula(KNo, KAdi, Sifre, tid.Text, "")
    End Sub

    Private Sub btarih_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btarih.Click
        ' The date is sent as a four-digit year, then month and day with leading zeros, joined by
        ' hyphens.
        cevap.Text = smsservis.GunlukRaporSorgula(KNo, KAdi, Sifre, ttarih.Value.ToString("yyyy-MM-dd"))
    End Sub

    Private Sub SmsRaporu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Doubling each apostrophe keeps a branch code that contains one inside the SQL string
        ' literal.
        strdeger_al("SELECT K_No FROM TBLSMSAYR WHERE Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "K_No", "", KNo)
        strdeger_al("SELECT K_Adi FROM TBLSMSAYR WHERE Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "K_Adi", "", KAdi)
        strdeger_al("SELECT Sifre FROM TBLSMSAYR WHERE Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Sifre", "", Sifre)
    End Sub
End Class

' Checks whether an invoice number is already recorded for the chosen account and branch, and
' highlights input fields while they have focus. faturanokontrol looks up the typed number and
' sets the red warning colour and the uyarildimi flag together. The focus handlers switch each
' field to light yellow and its label to blue, then back to white and black.
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports Tulpep.NotificationWindow
Partial Public Class FrmAlinanIadeFaturasi
    Inherits System.Windows.Forms.Form

    Public Sub faturanokontrol()
        Dim eskifaturano As String
        ' If the invoice number or either account field is empty, nothing is checked, and
        ' uyarildimi and the colours keep their previous values.
        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' Single quotes are doubled so typed apostrophes stay inside the SQL literals, e.g.
            ' O'Neil becomes O''Neil. The branch code comes from the login form.
            strdeger_al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_AGFATURA where RTRIM(Fatura_No)='" & Replace(txtfaturano.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(My.Forms.FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Fatura_No", "-1", eskifaturano)
            ' Both sides are right-trimmed, so "A123 " matches a stored "A123", but leading spaces
            ' still make them differ.
            If RTrim(txtfaturano.Text) = eskifaturano Then
                MsgBox(txtfaturano.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                txtfaturano.BackColor = Color.Red
                txtfaturano.ForeColor = Color.Black
                ' The flag stays set until a later check finds the number free.
                uyarildimi = True
            Else
                uyarildimi = False
                txtfaturano.BackColor = Color.White
                txtfaturano.ForeColor = Color.Black
            End If

        End If
    End Sub

    ''' <summary>
    ''' Highlights the date picker and its label while it has focus.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtFaturaTarihi.GotFocus
        DtFaturaTarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtFaturaTarihi.LostFocus
        DtFaturaTarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub
    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDuzSaati.GotFocus
        TxtDuzSaati.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDuzSaati.LostFocus
        TxtDuzSaati.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Puts the account code field and its label back to their normal colours.
    ''' </summary>
    Private Sub TextBox6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub
    Private Sub TextBox7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub
    Private Sub TextBox4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub
End Class

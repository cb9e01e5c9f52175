' Checks whether the typed invoice number is already saved for the chosen account and branch,
' marking the field red and setting uyarildimi to True when it is, or White and False when not.
' The remaining handlers give each input a light yellow background with a blue label while
' focused, and reset both to white and black when focus leaves.
Partial Public Class FrmVerilenIadeFaturasi
    Inherits System.Windows.Forms.Form

    Public Sub faturanokontrol()
        Dim bu_odenek As String
        ' All three boxes must be non-empty; otherwise nothing changes and uyarildimi keeps its
        ' previous value.
        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' Quotes are doubled so a number like O'1 stays one literal, and RTRIM on both sides
            ' ignores trailing spaces.
            strdeger_al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_SGFATURA where RTRIM(Fatura_No)='" & Replace(txtfaturano.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Fatura_No", "-1", bu_odenek)
            ' A typed "A12 " matches a stored "A12" because both sides are right-trimmed.
            If RTrim(txtfaturano.Text) = bu_odenek Then
                MsgBox(txtfaturano.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", vbCritical)
                txtfaturano.BackColor = Color.Red
                txtfaturano.ForeColor = Color.Black
                uyarildimi = True
            Else
                uyarildimi = False
                txtfaturano.BackColor = Color.White
                txtfaturano.ForeColor = Color.Black
            End If
        End If
    End Sub

    Private Sub DateTimePicker1_GotFocus(sender As Object, e As EventArgs) Handles DtFaturaTarihi.GotFocus
        DtFaturaTarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub
    Private Sub DateTimePicker1_LostFocus(sender As Object, e As EventArgs) Handles DtFaturaTarihi.LostFocus
        DtFaturaTarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub
    Private Sub TxtDuzSaati_GotFocus(sender As Object, e As EventArgs) Handles TxtDuzSaati.GotFocus
        TxtDuzSaati.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub
    Private Sub TxtDuzSaati_LostFocus(sender As Object, e As EventArgs) Handles TxtDuzSaati.LostFocus
        TxtDuzSaati.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Only the leave side is handled for the account boxes, restoring white and black.
    ''' </summary>
    Private Sub TextBox6_LostFocus(sender As Object, e As EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub
    Private Sub TextBox7_LostFocus(sender As Object, e As EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub

    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox4_LostFocus(sender As Object, e As EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub
End Class

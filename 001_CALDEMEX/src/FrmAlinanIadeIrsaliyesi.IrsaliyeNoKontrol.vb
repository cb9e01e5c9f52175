' Checks whether the typed number is already stored in TBL_AGIRSALIYE for the same account code
' and company code, then records the result in the uyarildimi flag and in the number box's colour.
' The remaining handlers turn a control light yellow and its label blue while it has focus, and
' restore white and black when focus leaves.
Partial Public Class FrmAlinanIadeIrsaliyesi
    Inherits System.Windows.Forms.Form


    Sub irsaliyenokontrol()
        Dim bulunanNo As String
        ' If any of the three boxes is empty, nothing is queried, and the flag and colours keep
        ' their earlier values.
        If Len(txtirsaliyeno.Text) > 0 And Len(TxtCarikod.Text) > 0 And Len(Txtcariadi.Text) > 0 Then
            ' Single quotes are doubled in each value so they stay inside the SQL string literals.
            ' The company code is read from FrmGiris, not from this form.
            strdeger_al("Select RTRIM(Irsaliye_No) AS Irsaliye_No From TBL_AGIRSALIYE where RTRIM(Irsaliye_No)='" & Replace(txtirsaliyeno.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(TxtCarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Irsaliye_No", "-1", bulunanNo)
            ' The stored number and the typed text are both right-trimmed, so "A12 " matches
            ' "A12".
            If RTrim(txtirsaliyeno.Text) = bulunanNo Then
                MsgBox(txtirsaliyeno.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                txtirsaliyeno.BackColor = Color.Red
                txtirsaliyeno.ForeColor = Color.Black
                ' The flag stays True until a later check finds no match.
                uyarildimi = True
            Else
                uyarildimi = False
                txtirsaliyeno.BackColor = Color.White
                txtirsaliyeno.ForeColor = Color.Black
            End If
        End If
    End Sub


    ''' <summary>
    ''' The handler names don't match their controls; the Handles clause decides which control each
    ''' one serves.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(sender As Object, e As EventArgs) Handles DtDTarih.GotFocus
        DtDTarih.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(sender As Object, e As EventArgs) Handles DtDTarih.LostFocus
        DtDTarih.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub
    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Leaving the account code box resets it and its label to the normal colours.
    ''' </summary>
    Private Sub TextBox6_LostFocus(sender As Object, e As EventArgs) Handles TxtCarikod.LostFocus
        TxtCarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub

    Private Sub TextBox7_LostFocus(sender As Object, e As EventArgs) Handles Txtcariadi.LostFocus
        Txtcariadi.BackColor = Color.White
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

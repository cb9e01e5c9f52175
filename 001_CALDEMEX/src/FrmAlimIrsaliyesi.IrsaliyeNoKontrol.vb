' Checks whether the typed waybill number already exists in TBL_AGIRSALIYE for the entered
' supplier code and the company code from FrmGiris, and gives several inputs a focus highlight. On
' a match, irsaliyenokontrol shows a critical message, turns the number box red and sets the
' shared uyarildimi flag to True. Otherwise it clears the flag and restores the box. The remaining
' handlers colour a control light yellow and its label blue on focus, then reset both to white and
' black when focus leaves.
Partial Public Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form

    Sub irsaliyenokontrol()
        Dim kontrolirsaliyeno As String
        ' The check runs only when waybill number, supplier code and supplier name are all filled
        ' in.
        If Len(txtirsaliyeno.Text) > 0 And Len(TxtCarikod.Text) > 0 And Len(Txtcariadi.Text) > 0 Then
            ' Single quotes are doubled in each typed value so an apostrophe cannot close the SQL
            ' literal. Only rows with F='0' are counted, and Cari_Kodu is compared without
            ' trimming.
            strdeger_al("Select RTRIM(Irsaliye_No) AS Irsaliye_No From TBL_AGIRSALIYE where RTRIM(Irsaliye_No)='" & Replace(txtirsaliyeno.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(TxtCarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Irsaliye_No", "-1", kontrolirsaliyeno)
            ' The stored number is trimmed in SQL and the typed one is trimmed here, so trailing
            ' spaces in the box do not prevent a match.
            If RTrim(txtirsaliyeno.Text) = kontrolirsaliyeno Then
                MsgBox(txtirsaliyeno.Text & " NO DAHA ONCE SECILI CARIYE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                txtirsaliyeno.BackColor = Color.Red
                txtirsaliyeno.ForeColor = Color.Black
                uyarildimi = True
            Else
                ' If any of the three boxes is empty, this branch is never reached. In that case
                ' uyarildimi and the box colours keep whatever values the previous call left.
                uyarildimi = False
                txtirsaliyeno.BackColor = Color.White
                txtirsaliyeno.ForeColor = Color.Black
            End If
        End If
    End Sub


    Private Sub DateTimePicker1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDTarih.GotFocus
        DtDTarih.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles DtDTarih.LostFocus
        DtDTarih.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub

    Private Sub TextBox2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' TxtCarikod and Txtcariadi get only LostFocus resets here, so their focus highlight is not
    ''' set in this file.
    ''' </summary>
    Private Sub TextBox6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCarikod.LostFocus
        TxtCarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub

    Private Sub TextBox7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtcariadi.LostFocus
        Txtcariadi.BackColor = Color.White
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

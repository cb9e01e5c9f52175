''' <summary>
''' Saves one account card to TBLKSHESAP, inserting a new row or, when duzelt is set, updating the
''' row whose HesapKodu matches the text box. Whether the parent combo box is visible decides the
''' kind of card: a visible combo makes it a sub-account linked to the chosen parent, otherwise it
''' is a main account that points to itself. After saving, the list form is refreshed and this form
''' closes.
''' </summary>
Public Class FrmHesapKartiEkle

    ''' <summary>
    ''' Defaults to False, so Button1 inserts unless the caller sets it before showing the form.
    ''' </summary>
    Public duzelt As Boolean = False
    Private Sub FrmHesapKartiEkle_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CboxAnaHesap.DisplayMember = "HesapAdi"
        CboxAnaHesap.ValueMember = "HesapKodu"

        CboxAnaHesap.DataSource = AnaHesapKartlari()


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not duzelt Then
            ' Example: code 102 under parent 100 stores AnaHesap '0' and AnaHesapKodu '100'; main
            ' account 100 stores '1' and '100'.
            If (CboxAnaHesap.Visible) Then
                ' Single quotes are doubled so text with an apostrophe stays inside the SQL
                ' literal; the name is trimmed but the code is not.
                Sorgu_Calistir("INSERT INTO [TBLKSHESAP]  ([HesapKodu],[HesapAdi],[AnaHesap],[AnaHesapKodu],[SirketKodu])     " +
             "VALUES ('" + TxtHesapKodu.Text.Replace("'", "''") + "','" + Trim(TxtHesapAdi.Text).Replace("'", "''") + "','0','" & Convert.ToString(CboxAnaHesap.SelectedValue).Replace("'", "''") & "','" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "') ")
            Else
                Sorgu_Calistir("INSERT INTO [TBLKSHESAP]  ([HesapKodu],[HesapAdi],[AnaHesap],[AnaHesapKodu],[SirketKodu])     " +
                               "VALUES ('" + TxtHesapKodu.Text.Replace("'", "''") + "','" + Trim(TxtHesapAdi.Text).Replace("'", "''") + "','1','" + TxtHesapKodu.Text.Replace("'", "''") + "','" + FrmGiris.txtsubekodu.Text.Replace("'", "''") + "') ")
            End If

        Else
            If (CboxAnaHesap.Visible) Then

                ' Updates leave HesapKodu and SirketKodu as stored; the code only selects the row.
                Sorgu_Calistir(" UPDATE  [TBLKSHESAP] " & vbCr & _
                                           "   SET [HesapAdi] = '" + Trim(TxtHesapAdi.Text).Replace("'", "''") + "' " & vbCr & _
                                           "      ,[AnaHesap] = '0' " & vbCr & _
                                           "      ,[AnaHesapKodu] = '" + CboxAnaHesap.SelectedValue.ToString.Replace("'", "''") + "' " & vbCr & _
                                           "  WHERE [HesapKodu] = '" + TxtHesapKodu.Text.Replace("'", "''") + "' ")
            Else
                Sorgu_Calistir(" UPDATE  [TBLKSHESAP] " & vbCr & _
                                         "   SET [HesapAdi] = '" + Trim(TxtHesapAdi.Text).Replace("'", "''") + "' " & vbCr & _
                                         "      ,[AnaHesap] = '1' " & vbCr & _
                                         "      ,[AnaHesapKodu] = '" + TxtHesapKodu.Text.Replace("'", "''") + "' " & vbCr & _
                                         "  WHERE [HesapKodu] = '" + TxtHesapKodu.Text.Replace("'", "''") + "' ")


            End If
        End If
        FrmHesapKartları.Yenile()
        Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Close()
    End Sub
End Class

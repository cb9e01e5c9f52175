Imports System.Data.SqlClient

Partial Public Class FrmCariKart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the company's accounts into bin and DataGridCariListe (the list Bilgileri_Getir,
    ''' Hizala and the navigation read).
    ''' </summary>
    Public Sub Yenile()
        Dim komut As New SqlCommand("SELECT * FROM TBLCARI WHERE Sirket_Kodu=@Sirket_Kodu ORDER BY Cari_Kod", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(komut)
        ' Fill adds rows to whatever the table already holds, so clearing first stops earlier
        ' loads from lingering; without it a just-deleted account would stay in the list.
        ds.Clear()
        da.Fill(ds, "TBLCARI")
        ' The grid is bound through bin rather than to the table, so the grid and any code reading
        ' bin share one list.
        bin.DataSource = ds.Tables("TBLCARI")
        DataGridCariListe.DataSource = bin
        DataGridCariListe.Refresh()
    End Sub

    ''' <summary>
    ''' Deletes the account with this key after the user confirms, then reloads the list.
    ''' </summary>
    Public Sub Sil(ByVal Primary_Key As Integer)
        ' Only a Yes answer goes on to delete; No or closing the box leaves the account untouched.
        uyari = MsgBox("Uyarı : " & vbCr & "Secili Cari Kart Silinecektir Devam Edilsin Mi?" & vbCr & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & vbCr & "Gecerli Modul : Cari\Cari Kart", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If uyari = vbYes Then
            ' Matching Sirket_Kodu as well means a key that belongs to another branch deletes
            ' nothing.
            Dim komut As New SqlCommand("DELETE FROM TBLCARI WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            komut.Parameters.AddWithValue("@Primary_Key", Primary_Key)
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' baglanti is not opened here, so it must already be open when Sil is called.
            komut.ExecuteNonQuery()
            ' The list is reloaded before Bilgileri_Getir so the fields are refilled from rows
            ' that no longer hold the deleted account.
            Yenile()
            Bilgileri_Getir()
        End If
    End Sub

    ''' <summary>
    ''' TxtVKN is left out of this shared handler because its own focus handler also recolors
    ''' Label12.
    ''' </summary>
    Private Sub Alan_GotFocus(sender As Object, e As EventArgs) Handles CBoxIl.GotFocus, ComboBox2.GotFocus, ComboBox3.GotFocus, DateTimePicker1.GotFocus, TextBox12.GotFocus, TextBox19.GotFocus, TextBox20.GotFocus, TextBox21.GotFocus, TextBox8.GotFocus, TextBox9.GotFocus, TxtAdres.GotFocus, TxtCariAdi.GotFocus, TxtCariKodu.GotFocus, TxtVergiDaresi.GotFocus, TxtTelefon1.GotFocus
        CType(sender, Control).BackColor = Color.LightYellow
    End Sub

    Private Sub Alan_LostFocus(sender As Object, e As EventArgs) Handles CBoxIl.LostFocus, ComboBox2.LostFocus, ComboBox3.LostFocus, DateTimePicker1.LostFocus, TextBox12.LostFocus, TextBox19.LostFocus, TextBox20.LostFocus, TextBox21.LostFocus, TxtAdres.LostFocus, TxtCariAdi.LostFocus, TxtCariKodu.LostFocus, TxtVergiDaresi.LostFocus, TextBox8.LostFocus, TextBox9.LostFocus, TxtTelefon1.LostFocus
        CType(sender, Control).BackColor = Color.White
    End Sub

    Private Sub TxtVKN_GotFocus(sender As Object, e As EventArgs) Handles TxtVKN.GotFocus
        Label12.ForeColor = Color.Blue
        TxtVKN.BackColor = Color.LightYellow
    End Sub

    ''' <summary>
    ''' The chosen account type shows in blue and is written into TextBox25, which Kaydet saves.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged, RadioButton4.CheckedChanged
        Dim secim As RadioButton = CType(sender, RadioButton)
        ' CheckedChanged fires for both buttons in a switch: moving from RadioButton1 to
        ' RadioButton2 turns 1 black, then turns 2 blue and writes its text.
        If secim.Checked Then
            secim.ForeColor = Color.Blue
            TextBox25.Text = secim.Text
        Else
            secim.ForeColor = Color.Black
        End If
    End Sub

End Class

' Maintains service cards in the TBLHZMT table for the branch code typed on FrmGiris. A grid lists
' the rows, and clicking a row copies its fields into the edit boxes. New prepares an empty card
' with a generated code, Save inserts it, Edit updates the row whose key was last copied, and
' Delete removes the selected row. Each action asks a Yes/No question first and then calls Yenile
' to reload the grid. ExecuteNonQuery needs the connection baglanti to be open already, while Fill
' opens and closes it by itself when it is closed.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class FrmHizmetKarti
    ''' <summary>
    ''' Primary_Key of the row last copied into the edit boxes by BilgileriGetir; BtnDuzelt_Click
    ''' updates the row with this key.
    ''' </summary>
    Dim sabitprimary As Integer
    ''' <summary>
    ''' Holds the MsgBox result; each action goes ahead only when it equals vbYes.
    ''' </summary>
    Dim uyari As Integer
    ''' <summary>
    ''' Parts of a generated service code, passed to Numara_Getir in BtnYeni_Click and then joined
    ''' into TxtHizmetKodu.
    ''' </summary>
    Dim seri, kod1, ayrac, kod2 As String

    ''' <summary>
    ''' Each of the four edit boxes colours its label blue and its own background light yellow while
    ''' focused, and resets both when it loses focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TxtHizmetKodu.GotFocus
        Label1.ForeColor = Color.Blue
        TxtHizmetKodu.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TxtHizmetKodu.LostFocus
        Label1.ForeColor = Color.Black
        TxtHizmetKodu.BackColor = Color.White
    End Sub
    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TxtHizmetAdi.GotFocus
        Label2.ForeColor = Color.Blue
        TxtHizmetAdi.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TxtHizmetAdi.LostFocus
        Label2.ForeColor = Color.Black
        TxtHizmetAdi.BackColor = Color.White
    End Sub
    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs) Handles TxtAciklama.GotFocus
        Label3.ForeColor = Color.Blue
        TxtAciklama.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox3_LostFocus(sender As Object, e As EventArgs) Handles TxtAciklama.LostFocus
        Label3.ForeColor = Color.Black
        TxtAciklama.BackColor = Color.White
    End Sub
    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TxtKdv.GotFocus
        Label4.ForeColor = Color.Blue
        TxtKdv.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox4_LostFocus(sender As Object, e As EventArgs) Handles TxtKdv.LostFocus
        Label4.ForeColor = Color.Black
        TxtKdv.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Grid binding shared by Yenile and BilgileriGetir; its Count tells BilgileriGetir whether any
    ''' rows are loaded.
    ''' </summary>
    Dim bin As New BindingSource
    ''' <summary>
    ''' Fills the unit combo from BirimGetir and shows its Birim column; the grid stays empty until
    ''' Yenile runs.
    ''' </summary>
    Private Sub FrmHizmetKarti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim dt As DataTable = BirimGetir()
        CBoxBirim.DataSource = dt
        CBoxBirim.DisplayMember = "Birim"
        CBoxBirim.ValueMember = ""
    End Sub
    Public Sub BilgileriGetir()
        ' With no rows loaded there is no current row to read, so nothing is copied.
        If bin.Count > 0 Then
            ' The key and the visible fields all come from the current row; the key is kept for
            ' the next update.
            sabitprimary = DataGridHizmetler.Item("Primary_Key", DataGridHizmetler.CurrentCell.RowIndex).Value
            TxtHizmetKodu.Text = DataGridHizmetler.Item("Hizmet_Kodu", DataGridHizmetler.CurrentRow.Index).Value
            TxtHizmetAdi.Text = DataGridHizmetler.Item("Hizmet_Adi", DataGridHizmetler.CurrentRow.Index).Value
            TxtAciklama.Text = DataGridHizmetler.Item("Aciklama", DataGridHizmetler.CurrentRow.Index).Value
            CBoxBirim.Text = DataGridHizmetler.Item("Birim", DataGridHizmetler.CurrentRow.Index).Value
            TxtKdv.Text = DataGridHizmetler.Item("Kdv_Orani", DataGridHizmetler.CurrentRow.Index).Value


        End If
    End Sub
    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        uyari = MsgBox("Uyarı : " & vbCr & "Bilgiler Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & vbCr & "Dizin : " & vbCr & System.Windows.Forms.Application.ExecutablePath & vbCr & vbCr & "Gecerli Modul : Fatura\Hizmet Kartı", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        ' On Yes the new card is inserted with F set to '0', the flag Yenile filters on, so the
        ' card appears in the reloaded list.
        If uyari = vbYes Then
            Dim ds As New DataSet
            Dim bin As New BindingSource
            Dim sorgu = "INSERT INTO [TBLHZMT] ([Hizmet_Kodu],[Hizmet_Adi] ,[Aciklama],[Kdv_Orani],[Birim],[Sirket_Kodu],[F]) " & _
         " VALUES (@Hizmet_Kodu ,@Hizmet_Adi,@Aciklama,@Kdv_Orani,@Birim,@Sirket_Kodu,'0')"

            Dim komut = New SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@Hizmet_Kodu", TxtHizmetKodu.Text)
            komut.Parameters.AddWithValue("@Hizmet_Adi", TxtHizmetAdi.Text)
            komut.Parameters.AddWithValue("@Aciklama", TxtAciklama.Text)
            komut.Parameters.AddWithValue("@Kdv_Orani", TxtKdv.Text)
            komut.Parameters.AddWithValue("@Birim", CBoxBirim.Text)
            ' The branch code ties the row to the logged-in branch; Yenile and Sil filter by the
            ' same value.
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim da As New SqlDataAdapter(komut)
            Dim s As Integer
            s = komut.ExecuteNonQuery()
            Yenile("")
        Else
            ' Puts the selected row back into the cleared fields before editing is enabled again.
            BilgileriGetir()
        End If
        ' Whatever the answer, the buttons return to the browse state that BtnYeni_Click switched
        ' off.
        BtnDuzelt.Enabled = True
        BtnSil.Enabled = True
        BtnKaydet.Enabled = False
        BtnYeni.Enabled = True
    End Sub

    ''' <summary>
    ''' Switches to entry mode: it clears the boxes, leaves only Save enabled and fills the code box
    ''' with a generated code.
    ''' </summary>
    Private Sub BtnYeni_Click(sender As Object, e As EventArgs) Handles BtnYeni.Click
        TxtHizmetKodu.Clear()
        TxtHizmetAdi.Clear()
        TxtAciklama.Clear()
        CBoxBirim.Text = ""
        TxtKdv.Clear()
        BtnDuzelt.Enabled = False
        BtnSil.Enabled = False
        BtnKaydet.Enabled = True
        BtnYeni.Enabled = False
        Numara_Getir("HIZMET KODU", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        ' CLng needs kod1 and kod2 to hold numeric text, otherwise it throws. The code is built as
        ' series, first number, separator, second number, so HZ, 12, - and 3 give HZ12-3.
        Numara_Kaydet(seri, CLng(kod1), ayrac, CLng(kod2), "HIZMET KODU", FrmGiris.txtsubekodu.Text)
        TxtHizmetKodu.Text = seri & kod1 & ayrac & kod2
    End Sub
    ''' <summary>
    ''' Reloads the grid for the current branch. An empty Hizmet_Kodu lists every row with F='0'; a
    ''' non-empty one lists only rows with that code.
    ''' </summary>
    Sub Yenile(Hizmet_Kodu As String)
        Dim ds As New DataSet
        Dim bir As String
        If Hizmet_Kodu = "" Then
            bir = "SELECT * FROM TBLHZMT WHERE F='0' AND Sirket_Kodu=@Sirket_Kodu"
        Else
            bir = "SELECT * FROM TBLHZMT WHERE Hizmet_Kodu=@Hizmet_Kodu AND  F='0' AND Sirket_Kodu=@Sirket_Kodu"
        End If


        Dim komut = New SqlCommand(bir, baglanti)
        ' The @Hizmet_Kodu parameter is added in both cases, and the first query simply does not
        ' reference it.
        komut.Parameters.AddWithValue("@Hizmet_Kodu", Hizmet_Kodu)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(komut)

        ' Fill puts the rows in a table named primk, which becomes the binding source's data.
        da.Fill(ds, "primk")
        bin.MoveFirst()
        bin.DataSource = ds.Tables("primk")
        DataGridHizmetler.DataSource = bin
        DataGridHizmetler.Columns("Hizmet_Adi").Width = 200
        DataGridHizmetler.Columns("Hizmet_Adi").HeaderText = "Hizmet Adı"
        DataGridHizmetler.Columns("Hizmet_Kodu").HeaderText = "Hizmet Kodu"
        ' The key, flag, branch and VAT columns stay in the data so BilgileriGetir can read them,
        ' but they are hidden from the user.
        DataGridHizmetler.Columns("Primary_Key").Visible = False
        DataGridHizmetler.Columns("F").Visible = False
        DataGridHizmetler.Columns("Sirket_Kodu").Visible = False
        DataGridHizmetler.Columns("Kdv_Orani").Visible = False
        DataGridHizmetler.Refresh()
        ' After a reload the first row becomes current and is copied into the boxes, so
        ' sabitprimary then refers to that row until another one is clicked.
        If DataGridHizmetler.RowCount > 0 Then
            DataGridHizmetler.CurrentCell = DataGridHizmetler.Rows(0).Cells(1)
            DataGridHizmetler.Select()
            BilgileriGetir()
        End If
    End Sub

    Private Sub BtnSil_Click(sender As Object, e As EventArgs) Handles BtnSil.Click
        ' Without a current cell there is no row key to read, so nothing is deleted.
        If DataGridHizmetler.CurrentCell Is Nothing Then Exit Sub

        Sil(DataGridHizmetler.Item("Primary_Key", DataGridHizmetler.CurrentCell.RowIndex).Value)

    End Sub

    ''' <summary>
    ''' After confirmation, deletes the row matching both the key and the branch, then reloads the
    ''' full list; answering No leaves everything as it is.
    ''' </summary>
    Sub Sil(primary_Key As Integer)

        uyari = MsgBox("Uyarı : " & vbCr & "Secili Kayıt Silinecektir Devam Edilsin Mi?" & vbCr & vbCr & "Dizin : " & vbCr & System.Windows.Forms.Application.ExecutablePath & vbCr & vbCr & "Gecerli Modul : Fatura\Hizmet Kartı", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If uyari = vbYes Then

            Dim s1 As String = "DELETE FROM TBLHZMT WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu"
            Dim k1 As New SqlCommand(s1, baglanti)
            k1.Parameters.AddWithValue("@Primary_Key", CStr(primary_Key))
            k1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

            Dim sayi As Integer

            sayi = k1.ExecuteNonQuery()
            Yenile("")
        Else

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Updates the row whose key is in sabitprimary with the current box values. The code box is
    ''' written too, so an edited code replaces the stored one.
    ''' </summary>
    Private Sub BtnDuzelt_Click(sender As Object, e As EventArgs) Handles BtnDuzelt.Click
        uyari = MsgBox("Uyarı : " & vbCr & "Bilgiler Düzeltilecektir. Devam Edilsin Mi?" & vbCr & vbCr & "Dizin : " & vbCr & System.Windows.Forms.Application.ExecutablePath & vbCr & vbCr & "Gecerli Modul : Fatura\Hizmet Kartı", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If uyari = vbYes Then
            Dim ds As New DataSet
            Dim bin As New BindingSource
            Dim sorgu = " UPDATE [TBLHZMT]    SET [Hizmet_Kodu] = @Hizmet_Kodu " & _
            "      ,[Hizmet_Adi] = @Hizmet_Adi " & _
            "      ,[Aciklama] = @Aciklama " & _
            "      ,[Kdv_Orani] = @Kdv_Orani " & _
            "      ,[Birim] = @Birim  WHERE Primary_Key=@Primary_Key "
            Dim komut = New SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@Hizmet_Kodu", TxtHizmetKodu.Text)
            komut.Parameters.AddWithValue("@Hizmet_Adi", TxtHizmetAdi.Text)
            komut.Parameters.AddWithValue("@Aciklama", TxtAciklama.Text)
            komut.Parameters.AddWithValue("@Kdv_Orani", TxtKdv.Text)
            komut.Parameters.AddWithValue("@Birim", CBoxBirim.Text)
            komut.Parameters.AddWithValue("@Primary_Key", CStr(sabitprimary))
            Dim da As New SqlDataAdapter(komut)
            Dim s As Integer
            s = komut.ExecuteNonQuery()
            Yenile("")
        End If
    End Sub

    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Clicking any cell copies that row into the boxes and makes it the target of the next edit.
    ''' </summary>
    Private Sub DataGridHizmetler_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridHizmetler.CellClick
        BilgileriGetir()
    End Sub

End Class

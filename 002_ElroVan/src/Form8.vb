Imports System.Data.SqlClient
''' <summary>
''' Keeps the TBLEFAT table in step with a grid and five text boxes. The user name, password,
''' Gonderici_Etiket, Irsaliye_Gonderici_Etiket and Dev values are each passed through
''' sifre.EncryptString128Bit before an insert or update, and through DecryptString128Bit when a
''' grid row is clicked. Goster reloads the whole table into DataGridView1 on load and after every
''' insert, delete and update. Delete and update act on the grid's current row through its hidden
''' Primary_Key column, and all commands share the connection baglanti.
''' </summary>
Public Class Form8

    ''' <summary>
    ''' One instance serves every encrypt and decrypt call in the form, and the same second argument
    ''' "-" is passed both when writing and when reading back.
    ''' </summary>
    Dim sifre As New Class1

    ''' <summary>
    ''' Clears only the input boxes. The grid and its current row stay as they are, so a later
    ''' update still targets that row.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        txtkullaniciadi.Text = ""
        txtsifre.Text = ""
        txtetiket.Clear()
        TxtDev.Clear()
        txtirsaliyegonderici.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim cevap As Integer
        ' DefaultButton2 makes No the default, so pressing Enter cancels the insert.
        cevap = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Nova Bilişim")

        Dim KayitliEtiket As String

        Dim KayitliIrsaliyeGondericiEtiket As String

        If cevap = vbYes Then
            Dim KayitliKullaniciAdi As String

            ' Each field is encrypted on its own before storage, so the table and the grid hold
            ' only the encrypted strings. DataGridView1_Click reverses this.
            KayitliKullaniciAdi = sifre.EncryptString128Bit(txtkullaniciadi.Text, "-")


            Dim KayitliSifre As String
            KayitliSifre = sifre.EncryptString128Bit(txtsifre.Text, "-")

            KayitliEtiket = sifre.EncryptString128Bit(txtetiket.Text, "-")

            KayitliIrsaliyeGondericiEtiket = sifre.EncryptString128Bit(txtirsaliyegonderici.Text, "-")
            Dim KayitliDev As String
            KayitliDev = sifre.EncryptString128Bit(TxtDev.Text, "-")

            Dim cmd As SqlCommand
            Dim query As String
            Dim adp As SqlDataAdapter

            ' Parameters keep the encrypted text out of the SQL itself. Primary_Key is not
            ' supplied, so the database fills it in.
            query = "INSERT INTO [TBLEFAT] ([Kullanici_Adi],[Sifre],[Gonderici_Etiket],[Dev],[Irsaliye_Gonderici_Etiket]) VALUES (@Kullanici_Adi,@Sifre,@Gonderici_Etiket,@Dev,@Irsaliye_Gonderici_Etiket)"
            cmd = New SqlCommand(query, baglanti)
            cmd.Parameters.AddWithValue("@Kullanici_Adi", KayitliKullaniciAdi)
            cmd.Parameters.AddWithValue("@Sifre", KayitliSifre)
            cmd.Parameters.AddWithValue("@Gonderici_Etiket", KayitliEtiket)
            cmd.Parameters.AddWithValue("@Dev", KayitliDev)
            cmd.Parameters.AddWithValue("@Irsaliye_Gonderici_Etiket", KayitliIrsaliyeGondericiEtiket)
            adp = New SqlDataAdapter(cmd)
            ' ExecuteNonQuery needs baglanti to be open already, because unlike Fill it does not
            ' open the connection itself.
            cmd.ExecuteNonQuery()
            ' Reloads the grid so the new row and its assigned Primary_Key appear and can then be
            ' selected for update or delete.
            Goster()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        Dim cevap As Integer
        cevap = MsgBox("Secili Kayıt Silinecektir.Devam Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Nova Bilişim")

        If cevap = vbYes Then
            ' Checked only after the user confirms, so with no current row the handler returns
            ' without deleting anything.
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            Dim cmd As SqlCommand
            Dim query As String
            Dim adp As SqlDataAdapter

            query = "DELETE FROM [TBLEFAT]  WHERE Primary_Key=@Primary_Key"
            cmd = New SqlCommand(query, baglanti)
            ' The key comes from the hidden column of the current row, so only the rows with that
            ' Primary_Key value are deleted.
            cmd.Parameters.AddWithValue("@Primary_Key", DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Primary_Key").Value)
            adp = New SqlDataAdapter(cmd)
            cmd.ExecuteNonQuery()
            Goster()
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim cevap As Integer
        cevap = MsgBox("Secili Kayıt Duzeltilecektir.Devam Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Nova Bilişim")

        If cevap = vbYes Then
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            Dim KayitliKullaniciAdi As String
            KayitliKullaniciAdi = sifre.EncryptString128Bit(txtkullaniciadi.Text, "-")
            Dim KayitliSifre As String
            KayitliSifre = sifre.EncryptString128Bit(txtsifre.Text, "-")
            Dim KayitliEtiket As String
            KayitliEtiket = sifre.EncryptString128Bit(txtetiket.Text, "-")

            Dim KayitliIrsaliyeGondericiEtiket As String
            KayitliIrsaliyeGondericiEtiket = sifre.EncryptString128Bit(txtirsaliyegonderici.Text, "-")
            Dim KayitliDev As String
            KayitliDev = sifre.EncryptString128Bit(TxtDev.Text, "-")

            Dim cmd As SqlCommand
            Dim query As String
            Dim adp As SqlDataAdapter


            ' All five columns are overwritten from the text boxes, so the boxes should first be
            ' filled by clicking the row. An empty box stores the encryption of an empty string.
            query = "UPDATE [TBLEFAT] SET [Kullanici_Adi] = @Kullanici_Adi,[Sifre] = @Sifre,[Gonderici_Etiket]=@Gonderici_Etiket,[Dev]=@Dev,[Irsaliye_Gonderici_Etiket]=@Irsaliye_Gonderici_Etiket WHERE Primary_Key=@Primary_Key"
            cmd = New SqlCommand(query, baglanti)
            cmd.Parameters.AddWithValue("@Kullanici_Adi", KayitliKullaniciAdi)
            cmd.Parameters.AddWithValue("@Sifre", KayitliSifre)
            cmd.Parameters.AddWithValue("@Gonderici_Etiket", KayitliEtiket)
            cmd.Parameters.AddWithValue("@Dev", KayitliDev)
            cmd.Parameters.AddWithValue("@Irsaliye_Gonderici_Etiket", KayitliIrsaliyeGondericiEtiket)
            cmd.Parameters.AddWithValue("@Primary_Key", DataGridView1.Rows(DataGridView1.CurrentRow.Index).Cells("Primary_Key").Value)
            adp = New SqlDataAdapter(cmd)
            cmd.ExecuteNonQuery()
            Goster()
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Close()
    End Sub

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Goster()
    End Sub

    ''' <summary>
    ''' Builds a fresh DataSet and BindingSource on each call, replacing the grid's data as a whole.
    ''' The columns configured below exist only because SELECT * returns them.
    ''' </summary>
    Sub Goster()
        Dim veri_kaynagi As New BindingSource
        Dim sorgu As String
        Dim cmd As SqlCommand
        Dim da As SqlDataAdapter
        Dim ds As New DataSet
        sorgu = "SELECT * FROM TBLEFAT"
        cmd = New SqlCommand(sorgu, baglanti)
        da = New SqlDataAdapter(cmd)
        ' Fill opens and closes baglanti itself when it is closed. The table name here is only the
        ' DataSet key, and it must match the name read on the next line.
        da.Fill(ds, "TBLKDVMUAFYT")
        veri_kaynagi.DataSource = ds.Tables("TBLKDVMUAFYT")
        DataGridView1.DataSource = veri_kaynagi
        DataGridView1.Columns("Kullanici_Adi").HeaderText = "Kullanıcı Adı"
        DataGridView1.Columns("Gonderici_Etiket").HeaderText = "Gönderici Etiket"
        DataGridView1.Columns("Irsaliye_Gonderici_Etiket").HeaderText = "Irsaliye Gonderici Etiket"

        ' The column is hidden but still bound, so Button3 and Button4 can read it from the
        ' current row.
        DataGridView1.Columns("Primary_Key").Visible = False

        DataGridView1.Refresh()

    End Sub
    Private Sub DataGridView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        If DataGridView1.RowCount > 0 Then
            Dim i As Integer
            i = DataGridView1.CurrentRow.Index
            ' The grid cells hold the stored encrypted text, which is decrypted back into the
            ' boxes for editing. CStr turns each cell value into a string first, so this expects
            ' non-null cells.
            txtkullaniciadi.Text = sifre.DecryptString128Bit(CStr(Me.DataGridView1("Kullanici_Adi", i).Value), "-")
            txtsifre.Text = sifre.DecryptString128Bit(CStr(Me.DataGridView1("Sifre", i).Value), "-")
            txtetiket.Text = sifre.DecryptString128Bit(CStr(Me.DataGridView1("Gonderici_Etiket", i).Value), "-")
            txtirsaliyegonderici.Text = sifre.DecryptString128Bit(CStr(Me.DataGridView1("Irsaliye_Gonderici_Etiket", i).Value), "-")
            TxtDev.Text = sifre.DecryptString128Bit(CStr(Me.DataGridView1("Dev", i).Value), "-")

        End If
    End Sub


    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub
End Class

' Manages the mail-sender settings rows (host, sender address, password, port, SSL flag) kept in
' TBLMLHSTAYR for the company code shown in Form70.txtsubekodu. Goster loads that company's rows
' into DataGridView1. Clicking a grid row copies its values into the editor controls. BtnKaydet
' inserts the editor values as a new row, BtnDuzelt writes them over the selected row, and BtnSil
' deletes the selected row. Each of these three asks for confirmation first and calls Goster
' afterwards, so the grid always shows the database state after a change.
Imports System.Data
Imports System.Data.SqlClient
Public Class EpostaAyarlari
    ''' <summary>
    ''' Each value is wrapped in single quotes, and in the user ID and password every single quote
    ''' is doubled, so a password such as ab'c is written as 'ab''c' and stays inside its quoted
    ''' value.
    ''' </summary>
    Dim conn As New SqlConnection("Data Source='" + Form70.datasource + "';Initial Catalog='" + Form70.initialcatalog + "';Persist Security Info=True;User ID='" + Replace(Form70.userid, "'", "''") + "';Password='" + Replace(Form70.password, "'", "''") + "'")

    ''' <summary>
    ''' Clears only the editor controls; the grid selection is unchanged, so Kaydet then inserts
    ''' these values as a new row, while Duzelt would still overwrite the selected row.
    ''' </summary>
    Private Sub BtnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYeni.Click
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
        TextBox4.Clear()
        CheckBox1.Checked = False
    End Sub

    Private Sub EpostaAyarlari_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The connection is opened here for the life of the form and is closed only in FormClosed.
        conn.Open()
        Call Goster()
    End Sub

    Private Sub EpostaAyarlari_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        conn.Close()
    End Sub
    ''' <summary>
    ''' Builds a new DataSet and BindingSource on every call and rebinds the grid, so no grid data
    ''' is kept between calls.
    ''' </summary>
    Sub Goster()
        Dim bindsource As New BindingSource
        Dim strQuery As String = "SELECT * FROM TBLMLHSTAYR WHERE Sirket_Kodu=@SirketKodu"
        Dim cmd = New SqlCommand(strQuery, baglanti)
        cmd.Parameters.AddWithValue("@SirketKodu", Form70.txtsubekodu.Text)
        Dim da = New SqlDataAdapter(cmd)
        Dim ds As New DataSet()
        da.Fill(ds, "TBLMLHSTAYR")
        bindsource.DataSource = ds.Tables("TBLMLHSTAYR")
        DataGridView1.DataSource = bindsource
        ' Hidden columns stay in the grid, so the click, delete and update handlers can still read
        ' Primary_Key and Gonderici_Sifre by column name.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        DataGridView1.Columns("Gonderici_Sifre").Visible = False
        DataGridView1.Refresh()
    End Sub

    Private Sub BtnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click
        ' Delete needs a selected row to take its key from; with none the handler returns without
        ' asking.
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim Silmeonay As Integer
        ' DefaultButton2 makes No the default button, so pressing Enter cancels the delete.
        Silmeonay = MsgBox("Secili Kayıt Silinecektir.Devam Edilsin Mi?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Kuzey Bilişim")

        If Silmeonay = MsgBoxResult.Yes Then
            Dim bindsource As New BindingSource
            Dim strQuery As String = "DELETE FROM [TBLMLHSTAYR]  WHERE Primary_Key=@PrimaryKey"
            Dim cmd = New SqlCommand(strQuery, baglanti)
            ' The key is read from the hidden Primary_Key column of the current row, so exactly
            ' the selected record is targeted.
            cmd.Parameters.AddWithValue("@PrimaryKey", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            Dim da = New SqlDataAdapter(cmd)
            Dim ds As New DataSet()

            cmd.ExecuteNonQuery()

            Call Goster()
        End If

    End Sub

    Private Sub BtnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        Dim Kaydetonay As Integer
        Kaydetonay = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Kuzey Bilişim")

        If Kaydetonay = MsgBoxResult.Yes Then
            Dim bindsource As New BindingSource
            ' Sirket_Kodu comes from Form70, so the new row appears in the next Goster call for
            ' the same company.
            Dim strQuery As String = "INSERT INTO [TBLMLHSTAYR] ([Gonderici_Host],[Gonderici_Posta_Adresi],[Gonderici_Sifre],[Host_Port],[Ssl],[Sirket_Kodu]) VALUES (@Host,@PostaAdresi,@Sifre,@Port,@Ssl,@SirketKodu)"
            Dim cmd = New SqlCommand(strQuery, baglanti)
            cmd.Parameters.AddWithValue("@Host", TextBox1.Text)
            cmd.Parameters.AddWithValue("@PostaAdresi", TextBox2.Text)
            cmd.Parameters.AddWithValue("@Sifre", TextBox3.Text)
            cmd.Parameters.AddWithValue("@Port", TextBox4.Text)
            ' The checkbox is stored as text, and CStr turns True into "True" and False into
            ' "False".
            cmd.Parameters.AddWithValue("@Ssl", CStr(CheckBox1.Checked))
            cmd.Parameters.AddWithValue("@SirketKodu", Form70.txtsubekodu.Text)
            Dim da = New SqlDataAdapter(cmd)
            Dim ds As New DataSet()
            cmd.ExecuteNonQuery()

            Call Goster()
        End If
    End Sub

    Private Sub BtnDuzelt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDuzelt.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim Duzeltonay As Integer
        Duzeltonay = MsgBox("Secili Kayıt Duzeltilecektir.Devam Edilsin Mi?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Kuzey Bilişim")

        If Duzeltonay = MsgBoxResult.Yes Then
            Dim bindsource As New BindingSource
            ' Sirket_Kodu is not in the SET list, so an edited row keeps its company.
            Dim strQuery As String = "UPDATE  [TBLMLHSTAYR]  SET [Gonderici_Host] = @Host,[Gonderici_Posta_Adresi] = @PostaAdresi,[Gonderici_Sifre] = @Sifre,[Host_Port]=@Port,[Ssl]=@Ssl WHERE Primary_Key=@PrimaryKey"
            Dim cmd = New SqlCommand(strQuery, baglanti)
            cmd.Parameters.AddWithValue("@Host", TextBox1.Text)
            cmd.Parameters.AddWithValue("@PostaAdresi", TextBox2.Text)
            cmd.Parameters.AddWithValue("@Sifre", TextBox3.Text)
            cmd.Parameters.AddWithValue("@Port", TextBox4.Text)
            cmd.Parameters.AddWithValue("@Ssl", CStr(CheckBox1.Checked))
            ' Only the row whose key matches the selected grid row is updated.
            cmd.Parameters.AddWithValue("@PrimaryKey", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            Dim da = New SqlDataAdapter(cmd)
            Dim ds As New DataSet()

            cmd.ExecuteNonQuery()

            Call Goster()
        End If
    End Sub

    Private Sub BtnKapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' With an empty grid there is no current row to read, so nothing is copied.
        If DataGridView1.RowCount > 0 Then


            Dim stn = DataGridView1.CurrentRow.Index
            TextBox1.Text = DataGridView1.Item("Gonderici_Host", stn).Value
            TextBox2.Text = DataGridView1.Item("Gonderici_Posta_Adresi", stn).Value
            TextBox3.Text = DataGridView1.Item("Gonderici_Sifre", stn).Value
            TextBox4.Text = DataGridView1.Item("Host_Port", stn).Value
            ' The Ssl cell holds the "True" or "False" text written on save, and the implicit
            ' conversion turns it back into the checkbox state.
            CheckBox1.Checked = DataGridView1.Item("Ssl", stn).Value
        End If
    End Sub
End Class

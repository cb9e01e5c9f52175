''' <summary>
''' Keeps the rows of table TBLESMMSERI, each a series text and a date, in a grid with two input
''' controls. Goster reloads the whole table into the grid when the form loads and after each
''' insert, update or delete. Clicking a row copies its Seri and Tarih into the inputs. Save and
''' edit read those inputs, and edit and delete find the row by its hidden Primary_Key cell. Every
''' command runs on the shared connection baglanti, which must already be open for ExecuteNonQuery.
''' </summary>
Public Class FrmSmmSeri
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYeni.Click
        TxtSeri.Text = ""
        ' Now includes the time of day, but saves keep only the date part.
        DtTarih.Value = Now
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        If MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Örnek Bilişim") = vbYes Then

            Dim bindingsource As New BindingSource
            Dim komut As SqlClient.SqlCommand
            Dim adapter As SqlClient.SqlDataAdapter
            Dim dset As New DataSet()

            Dim sorgu As String
            sorgu = "INSERT INTO [TBLESMMSERI] ([Seri],[Tarih]) VALUES (@Seri,@Tarih)"
            komut = New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@Seri", TxtSeri.Text)
            ' The date is sent as a yyyy-MM-dd string, so the time is dropped and the server
            ' converts the text to the column type.
            komut.Parameters.AddWithValue("@Tarih", Format(DtTarih.Value, "yyyy-MM-dd"))
            adapter = New SqlClient.SqlDataAdapter(komut)
            komut.ExecuteNonQuery()
            Goster()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click
        If MsgBox("Secili Kayıt Silinecektir.Devam Edilsin Mi?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Örnek Bilişim") = vbYes Then
            ' The row check comes after the confirmation, so with no current row the user is asked
            ' and then nothing happens.
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub

            Dim bindingsource As New BindingSource
            Dim komut As SqlClient.SqlCommand
            Dim adapter As SqlClient.SqlDataAdapter
            Dim dset As New DataSet()

            Dim sorgu As String
            sorgu = "DELETE FROM [TBLESMMSERI]  WHERE Primary_Key=@Primary_Key"
            komut = New SqlClient.SqlCommand(sorgu, baglanti)
            ' Primary_Key is read from the grid even though Goster hides that column, because
            ' hidden cells still hold their values.
            komut.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            adapter = New SqlClient.SqlDataAdapter(komut)
            komut.ExecuteNonQuery()
            Goster()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDuzelt.Click
        If MsgBox("Secili Kayıt Duzeltilecektir.Devam Edilsin Mi?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "Örnek Bilişim") = vbYes Then
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            Dim bindingsource As New BindingSource
            Dim komut As SqlClient.SqlCommand
            Dim adapter As SqlClient.SqlDataAdapter
            Dim dset As New DataSet()

            Dim sorgu As String
            sorgu = "UPDATE [TBLESMMSERI] SET [Seri] = @Seri,[Tarih] = @Tarih WHERE Primary_Key=@Primary_Key"
            komut = New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@Seri", TxtSeri.Text)
            komut.Parameters.AddWithValue("@Tarih", Format(DtTarih.Value, "yyyy-MM-dd"))
            ' The update targets the current row by key but uses the inputs as they stand, not the
            ' values shown in that row.
            komut.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            adapter = New SqlClient.SqlDataAdapter(komut)
            komut.ExecuteNonQuery()
            Goster()
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        If DataGridView1.RowCount > 0 Then
            Dim n As Integer = DataGridView1.CurrentRow.Index
            ' Copying the row into the inputs lets the edit button start from the stored values.
            TxtSeri.Text = DataGridView1.Item("Seri", n).Value
            DtTarih.Value = DataGridView1.Item("Tarih", n).Value
        End If
    End Sub

    Sub Goster()
        Dim bindingsource As New BindingSource
        Dim komut As SqlClient.SqlCommand
        Dim adapter As SqlClient.SqlDataAdapter
        Dim dset As New DataSet()
        Dim sorgu As String
        sorgu = "SELECT * FROM TBLESMMSERI"
        komut = New SqlClient.SqlCommand(sorgu, baglanti)
        adapter = New SqlClient.SqlDataAdapter(komut)
        ' Fill opens baglanti itself when it is closed and closes it again afterwards.
        adapter.Fill(dset, "TBLESMMSERI")
        bindingsource.DataSource = dset.Tables("TBLESMMSERI")
        DataGridView1.DataSource = bindingsource
        ' SELECT * must return a Primary_Key column, and hiding it keeps the column available to
        ' the delete and edit handlers.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Refresh()
    End Sub

    Private Sub FrmSmmSeri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Goster()
    End Sub
End Class

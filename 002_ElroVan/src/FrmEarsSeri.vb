' A Windows form for maintaining the rows of table TBLEARSSERI. It lists every row in a grid,
' copies the clicked row into the five input controls, and inserts, updates or deletes rows after
' a Yes/No confirmation. Each write runs a parameterized command on baglanti and then calls
' Goster, so the grid is reloaded from the table after every change. Update and delete find their
' target through the hidden Primary_Key column of the grid's current row, so Goster must fill the
' grid first, which the Load handler does.
Imports System.Data.sqlClient

Public Class FrmEarsSeri
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Prepares the inputs for a new entry; the picker is reset to the current time rather than
        ' emptied, because a DateTimePicker always holds a value.
        txtseri.Clear()
        DateTimePicker1.Value = Now
        txtyil.Clear()
        txtno.Clear()
        txtkarakter.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim Cevap As Integer
        ' DefaultButton2 makes No the default answer, so pressing Enter cancels the save.
        Cevap = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Örnek Program")
        If Cevap = vbYes Then 'Kullanıcı kaydedilsin derse
            Dim bindingSource1 As New BindingSource()
            Dim cmd As SqlCommand
            Dim adp As sqlDataAdapter
            Dim ds As New DataSet
            Dim Kayit As String
            Kayit = "INSERT INTO [TBLEARSSERI] ([Seri],[Tarih],[Yil],[No],[Karakter]) VALUES (@Seri,@Tarih,@Yil,@No,@Karakter)"
            cmd = New SqlCommand(Kayit, baglanti)
            cmd.Parameters.AddWithValue("@Seri", txtseri.Text)
            ' The date is sent as yyyy-MM-dd text, so only the year, month and day reach the
            ' server and the picker's time of day is dropped.
            cmd.Parameters.AddWithValue("@Tarih", Format(DateTimePicker1.Value, "yyyy-MM-dd"))
            ' Yil and No are passed as the raw text box strings, so any conversion to a column
            ' type happens on the server.
            cmd.Parameters.AddWithValue("@Yil", txtyil.Text)
            cmd.Parameters.AddWithValue("@No", txtno.Text)
            cmd.Parameters.AddWithValue("@Karakter", txtkarakter.Text)
            adp = New SqlDataAdapter(cmd)
            cmd.ExecuteNonQuery()
            ' Reloading the grid makes the new row, and its Primary_Key, visible for later updates
            ' and deletes.
            Goster()
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim Cevap As Integer
        Cevap = MsgBox("Secili Kayıt Silinecektir.Devam Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Örnek Program")
        If Cevap = vbYes Then
            ' This check runs only after the user confirms, so with no current row the question is
            ' still asked and then nothing happens.
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            Dim bindingSource1 As New BindingSource()
            Dim cmd As SqlCommand
            Dim adp As sqlDataAdapter
            Dim ds As New DataSet
            Dim SilKayit As String
            SilKayit = "DELETE FROM [TBLEARSSERI]  WHERE Primary_Key=@Primary_Key"
            cmd = New SqlCommand(SilKayit, baglanti)
            ' The key comes from the hidden Primary_Key cell of the current row, not from the
            ' input controls.
            cmd.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            adp = New SqlDataAdapter(cmd)
            cmd.ExecuteNonQuery()
            Goster()
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim Cevap As Integer
        Cevap = MsgBox("Secili Kayıt Duzeltilecektir.Devam Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Örnek Program")
        If Cevap = vbYes Then
            If DataGridView1.CurrentRow Is Nothing Then Exit Sub
            Dim bindingSource1 As New BindingSource()
            Dim cmd As SqlCommand
            Dim adp As sqlDataAdapter
            Dim ds As New DataSet
            Dim SilKayit As String
            ' The vbCr pieces are only line breaks inside the SQL text, which the server treats as
            ' whitespace.
            SilKayit = "UPDATE [TBLEARSSERI]  SET " & _
            "[Seri] = @Seri," & _
            "[Tarih] = @Tarih " & vbCr & _
            ",[Yil] = @Yil " & vbCr & _
            ",[No] = @No " & vbCr & _
            ",[Karakter] = @Karakter " & vbCr & _
            " WHERE Primary_Key=@Primary_Key"

            cmd = New SqlCommand(SilKayit, baglanti)
            cmd.Parameters.AddWithValue("@Seri", txtseri.Text)
            cmd.Parameters.AddWithValue("@Tarih", Format(DateTimePicker1.Value, "yyyy-MM-dd"))
            cmd.Parameters.AddWithValue("@Yil", txtyil.Text)
            cmd.Parameters.AddWithValue("@No", txtno.Text)
            cmd.Parameters.AddWithValue("@Karakter", txtkarakter.Text)
            ' The WHERE clause limits the update to the current row; the new values are whatever
            ' the inputs hold, which DataGridView1_Click filled from that row unless the user
            ' edited them.
            cmd.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            adp = New SqlDataAdapter(cmd)
            cmd.ExecuteNonQuery()
            Goster()
        End If
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        'Formu Kapat
        Me.Close()
    End Sub
    ''' <summary>
    ''' Each call reads the whole table into a new DataSet and binds it through a new BindingSource;
    ''' Primary_Key is hidden after binding because the grid creates its columns when DataSource is
    ''' assigned.
    ''' </summary>
    Sub Goster()
        Dim bindingSource1 As New BindingSource()
        Dim cmd As SqlCommand
        Dim adp As sqlDataAdapter
        Dim ds As New DataSet
        Dim SqlSorgu As String

        SqlSorgu = "SELECT * FROM TBLEARSSERI"
        cmd = New SqlCommand(SqlSorgu, baglanti)
        adp = New SqlDataAdapter(cmd)
        adp.Fill(ds, "TBLEARSSERI")
        bindingSource1.DataSource = ds.Tables("TBLEARSSERI")

        DataGridView1.DataSource = bindingSource1
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Refresh()
    End Sub
    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' The guard skips an empty grid; cell values are assigned straight to Text and the picker,
        ' relying on implicit conversion from Object.
        If DataGridView1.RowCount > 0 Then
            Dim index As Integer = DataGridView1.CurrentRow.Index
            txtseri.Text = DataGridView1.Item("Seri", index).Value
            DateTimePicker1.Value = DataGridView1.Item("Tarih", index).Value
            txtyil.Text = DataGridView1.Item("Yil", index).Value
            txtno.Text = DataGridView1.Item("No", index).Value
            txtkarakter.Text = DataGridView1.Item("Karakter", index).Value
        End If
    End Sub
    Private Sub FrmEarsSeri_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Filling the grid at load gives update and delete a current row to work on.
        Goster()
    End Sub
End Class

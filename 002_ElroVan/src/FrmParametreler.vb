''' <summary>
''' Maintains the TBLPRMTR table of name/value parameters through a grid and two text boxes, using
''' the shared baglanti connection. Goster reloads the whole table into DatagridParametreler and
''' hides the key and company columns. It runs when the form loads and again after each insert,
''' delete or update, so the grid always matches the database. Clicking a grid row copies its name
''' and value into txtad and txtdeger. The update and delete buttons then act on the grid's current
''' row through its hidden Primary_Key. Each write first asks for confirmation, and No is the
''' default button, so pressing Enter cancels.
''' </summary>
Public Class FrmParametreler

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Only the text boxes are cleared; the grid's current row stays selected, so a later
        ' update still targets it.
        txtad.Clear()
        txtdeger.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim KayitSor As Integer
        KayitSor = MsgBox("Kayıt Edilsin Mi?", vbQuestion + vbYesNo + vbDefaultButton2, "Demo Bilişim")
        If KayitSor = vbYes Then
            Dim Kaynak As New BindingSource
            Dim komut As SqlClient.SqlCommand
            Dim adaptor As SqlClient.SqlDataAdapter
            Dim DS As New DataSet
            Dim sorgu As String
            sorgu = "INSERT INTO [TBLPRMTR] ([Parametre_Adi],[Parametre_Degeri],[Sirket_Kodu]) VALUES " _
                         & " (@ad,@deger,@sirket)"

            komut = New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@ad", txtad.Text)
            komut.Parameters.AddWithValue("@deger", txtdeger.Text)
            ' The company code comes from the text box on Form70, so that form must exist with a
            ' value when a record is saved.
            komut.Parameters.AddWithValue("@sirket", Form70.txtsubekodu.Text)
            adaptor = New SqlClient.SqlDataAdapter(komut)
            ' ExecuteNonQuery needs baglanti to be open already, unlike Fill in Goster, which
            ' opens and closes a closed connection by itself.
            komut.ExecuteNonQuery()
            Call Goster()
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim KayitSil As Integer
        KayitSil = MsgBox("Secili Kayıt Silinecektir.Devam Edilsin Mi?", vbQuestion + vbYesNo + vbDefaultButton2, "Demo Bilişim")
        If KayitSil = vbYes Then
            Dim Kaynak As New BindingSource
            Dim komut As SqlClient.SqlCommand
            Dim adaptor As SqlClient.SqlDataAdapter
            Dim DS As New DataSet
            Dim sorgu As String
            sorgu = "DELETE FROM [TBLPRMTR] " _
                    & " WHERE Primary_Key=@anahtar"

            komut = New SqlClient.SqlCommand(sorgu, baglanti)
            ' With no current row, nothing has been sent to the database yet, so leaving here
            ' deletes nothing.
            If DatagridParametreler.CurrentRow Is Nothing Then Exit Sub
            ' A hidden column can still be read through Item, so the key is taken from the
            ' invisible Primary_Key cell of the selected row.
            komut.Parameters.AddWithValue("@anahtar", DatagridParametreler.Item("Primary_Key", DatagridParametreler.CurrentRow.Index).Value)
            adaptor = New SqlClient.SqlDataAdapter(komut)
            komut.ExecuteNonQuery()
            Call Goster()
        End If


    End Sub

    Sub Goster()
        Dim Kaynak As New BindingSource
        Dim komut As SqlClient.SqlCommand
        Dim adaptor As SqlClient.SqlDataAdapter
        Dim DS As New DataSet
        Dim sorgu As String

        ' This loads every row, whatever its Sirket_Kodu, even though inserts tag each row with
        ' the current company code.
        sorgu = "SELECT * FROM TBLPRMTR"
        komut = New SqlClient.SqlCommand(sorgu, baglanti)
        adaptor = New SqlClient.SqlDataAdapter(komut)
        adaptor.Fill(DS, "TBLPRMTR")
        Kaynak.DataSource = DS.Tables("TBLPRMTR")
        DatagridParametreler.DataSource = Kaynak
        ' Columns is looked up by name, so a table without these exact column names makes
        ' Columns(...) return Nothing and the property set fails.
        DatagridParametreler.Columns("Primary_Key").Visible = False
        DatagridParametreler.Columns("Sirket_Kodu").Visible = False
        DatagridParametreler.Columns("Parametre_Adi").Width = 350
        DatagridParametreler.Columns("Parametre_Degeri").Width = 250
        DatagridParametreler.Columns("Parametre_Adi").HeaderText = "Parametre Adı"
        DatagridParametreler.Columns("Parametre_Degeri").HeaderText = "Parametre Degeri"
        DatagridParametreler.Refresh()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim KayitDuzelt As Integer
        KayitDuzelt = MsgBox("Secili Kayıt Duzeltilecektir.Devam Edilsin Mi?", vbQuestion + vbYesNo + vbDefaultButton2, "Demo Bilişim")
        If KayitDuzelt = vbYes Then
            Dim Kaynak As New BindingSource
            Dim komut As SqlClient.SqlCommand
            Dim adaptor As SqlClient.SqlDataAdapter
            Dim DS As New DataSet
            Dim sorgu As String
            sorgu = "UPDATE [TBLPRMTR] " _
                    & " SET [Parametre_Adi] = @ad ,[Parametre_Degeri] = @deger" _
                    & " WHERE Primary_Key=@anahtar"

            komut = New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@ad", txtad.Text)
            komut.Parameters.AddWithValue("@deger", txtdeger.Text)
            If DatagridParametreler.CurrentRow Is Nothing Then Exit Sub
            ' Only the name and value are changed; Sirket_Kodu and the key stay as they were.
            komut.Parameters.AddWithValue("@anahtar", DatagridParametreler.Item("Primary_Key", DatagridParametreler.CurrentRow.Index).Value)
            adaptor = New SqlClient.SqlDataAdapter(komut)
            komut.ExecuteNonQuery()
            Call Goster()
        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Me.Close()
    End Sub

    Private Sub DatagridParametreler_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DatagridParametreler.CellContentClick

    End Sub

    Private Sub DatagridParametreler_Click(sender As Object, e As System.EventArgs) Handles DatagridParametreler.Click
        ' When the grid is empty, the text boxes keep whatever they held before.
        If DatagridParametreler.RowCount > 0 Then
            Dim rowindex As Integer = DatagridParametreler.CurrentRow.Index
            txtad.Text = DatagridParametreler.Item("Parametre_Adi", rowindex).Value
            txtdeger.Text = DatagridParametreler.Item("Parametre_Degeri", rowindex).Value
        End If
    End Sub

    Private Sub FrmParametreler_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Fills the grid on first display, so that row clicks and the update and delete buttons
        ' have rows to work on.
        Call Goster()
    End Sub
End Class

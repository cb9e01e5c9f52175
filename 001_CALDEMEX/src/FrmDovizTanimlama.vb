''' <summary>
''' Maintains the currency list in table TBLDOV (Sembol and Para_Adi) for the company code typed
''' into FrmGiris.txtsubekodu. Kaydet inserts a row, Guncelle updates the row keyed by primary_sayi,
''' and Sil deletes the row under the grid's current cell. After each change the company's rows are
''' reloaded into bin, which stays the grid's data source, and the text boxes are refilled.
''' primary_sayi is shared state: Load, navigation and each reload copy a grid row's key into it,
''' and Guncelle relies on that. F5 in the text boxes or grid saves, Delete in the grid removes a
''' row, and ToolStripButton1 updates.
''' </summary>
Public Class FrmDovizTanimlama

    ''' <summary>
    ''' Every reload goes through this one binding source, so the navigator buttons and the grid's
    ''' current row stay in step.
    ''' </summary>
    Dim bin As New BindingSource
    ''' <summary>
    ''' Holds the key of the row last copied into the text boxes. It stays 0 until a non-empty load,
    ''' navigation or reload sets it.
    ''' </summary>
    Dim primary_sayi As Integer
    Dim uyari As Integer

    ''' <summary>
    ''' Every call inserts a new row from the text boxes, whether or not they show a row that is
    ''' already saved. It then reloads the rows and shows the first one.
    ''' </summary>
    Public Sub Kaydet()
        Dim cikarti As New BindingSource
        Dim cikartitablo As New DataSet
        Dim kontrol As New DataSet
        Dim bulunan As New BindingSource

        Dim insertkomutusk As String
        insertkomutusk = "INSERT INTO [dbo].[TBLDOV]    ( [Sembol],[Para_Adi],[Sirket_Kodu]) VALUES (@Sembol,@Para_Adi,@Sirket_Kodu)"
        Dim komutsk As New SqlClient.SqlCommand(insertkomutusk, baglanti)
        komutsk.Parameters.AddWithValue("@Sembol", TextBox1.Text)
        komutsk.Parameters.AddWithValue("@Para_Adi", TextBox2.Text)
        komutsk.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim AdaptorKayityapsk As New SqlClient.SqlDataAdapter(komutsk)
        ' ExecuteNonQuery needs baglanti to be open already. Fill opens and closes a closed
        ' connection on its own, but ExecuteNonQuery does not.
        komutsk.ExecuteNonQuery()

        Dim bulundusk As New DataSet
        Dim selECTkomutusk As String = "SELECT * FROM TBLDOV WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komutselect As New SqlClient.SqlCommand(selECTkomutusk, baglanti)
        komutselect.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptorsk As New SqlClient.SqlDataAdapter(komutselect)
        ' The reload uses the same company code, so the grid only ever holds that company's rows.
        Adaptorsk.Fill(bulundusk, "prb")

        bin.DataSource = bulundusk.Tables("prb")
        DataGridView1.DataSource = bin
        ' Rebinding leaves the grid's current cell on the first row, so bilgileri_Getir reads row
        ' 0 here.
        bin.MoveFirst()
        bilgileri_Getir()
    End Sub
    Public Sub Guncelle()

        Dim cikartitablo As New DataSet
        Dim cikarti As New BindingSource

        Dim guncellekomutu As String
        ' The company code in the WHERE clause means a primary_sayi from another company's row
        ' matches nothing. Zero affected rows raises no error.
        guncellekomutu = "UPDATE [TBLDOV]  SET [Sembol] = @Sembol,[Para_Adi] = @Para_Adi WHERE primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu"


        Dim komutSk As New SqlClient.SqlCommand(guncellekomutu, baglanti)
        komutSk.Parameters.AddWithValue("@Sembol", TextBox1.Text)
        komutSk.Parameters.AddWithValue("@Para_Adi", TextBox2.Text)
        komutSk.Parameters.AddWithValue("@Primary_Key", primary_sayi)
        komutSk.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim AdaptorSk1 As New SqlClient.SqlDataAdapter(komutSk)
        komutSk.ExecuteNonQuery()

        Dim bulundusk As New DataSet

        Dim selECTkomutusk As String = "SELECT * FROM TBLDOV WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komutselect As New SqlClient.SqlCommand(selECTkomutusk, baglanti)
        komutselect.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptorsk As New SqlClient.SqlDataAdapter(komutselect)
        Adaptorsk.Fill(bulundusk, "prf")

        bin.DataSource = bulundusk.Tables("prf")
        DataGridView1.DataSource = bin
        ' After the reload, the text boxes and primary_sayi show the first row, not the row just
        ' edited.
        If bin.Count <> 0 Then
            TextBox1.Text = DataGridView1.Item("Sembol", 0).Value
            TextBox2.Text = DataGridView1.Item("Para_Adi", 0).Value
            primary_sayi = DataGridView1.Item("Primary_Key", 0).Value
        End If
        ' The column layout is reapplied after every bind. These names must match TBLDOV's
        ' columns, or Columns(...) returns Nothing and the next member access throws.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Para_Adi").Width = 200
        DataGridView1.Columns("Para_Adi").HeaderText = "Para Adı"
        DataGridView1.Columns("Sirket_Kodu").Visible = False

    End Sub

    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        Kaydet()
    End Sub

    ''' <summary>
    ''' Copies the row under the grid's current cell into the text boxes and primary_sayi. The Count
    ''' check stops it from reading CurrentCell on an empty grid, where there is no current cell.
    ''' </summary>
    Public Sub bilgileri_Getir()

        If bin.Count <> 0 Then
            TextBox1.Text = DataGridView1.Item("Sembol", DataGridView1.CurrentCell.RowIndex).Value
            TextBox2.Text = DataGridView1.Item("Para_Adi", DataGridView1.CurrentCell.RowIndex).Value
            primary_sayi = DataGridView1.Item("Primary_Key", DataGridView1.CurrentCell.RowIndex).Value
        End If
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        DataGridView1.Columns("Para_Adi").Width = 200
        DataGridView1.Columns("Para_Adi").HeaderText = "Para Adı"

    End Sub


    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Sil()
    End Sub

    Private Sub FrmDovizTanimlama_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    ''' <summary>
    ''' Does the first fill on open. With at least one row, Guncelle can then run against row 0
    ''' without any navigation first.
    ''' </summary>
    Private Sub FrmDovizTanimlama_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim bulundusk As New DataSet

        Dim selECTkomutusk As String = "SELECT * FROM TBLDOV WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komutselect As New SqlClient.SqlCommand(selECTkomutusk, baglanti)
        komutselect.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptorsk As New SqlClient.SqlDataAdapter(komutselect)
        Adaptorsk.Fill(bulundusk, "prA")

        bin.DataSource = bulundusk.Tables("prA")
        DataGridView1.DataSource = bin

        If bin.Count <> 0 Then
            TextBox1.Text = DataGridView1.Item("Sembol", 0).Value
            TextBox2.Text = DataGridView1.Item("Para_Adi", 0).Value
            primary_sayi = DataGridView1.Item("Primary_Key", 0).Value
        End If
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        DataGridView1.Columns("Para_Adi").Width = 200
        DataGridView1.Columns("Para_Adi").HeaderText = "Para Adı"
    End Sub

    ''' <summary>
    ''' Takes the key from the grid's current row, not from primary_sayi, so it deletes the
    ''' highlighted row even if the text boxes show another one. The DELETE filters on the key
    ''' alone.
    ''' </summary>
    Public Sub Sil()
        Dim bulundusk As New DataSet

        Dim silkomutu As String
        silkomutu = "DELETE FROM [TBLDOV] WHERE Primary_Key=@Primary_Key"

        Dim komutSk As New SqlClient.SqlCommand(silkomutu, baglanti)
        komutSk.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item("Primary_Key", DataGridView1.CurrentCell.RowIndex).Value)
        Dim AdaptorSk1 As New SqlClient.SqlDataAdapter(komutSk)
        komutSk.ExecuteNonQuery()


        Dim guncelleselectkomutu As String = "SELECT * FROM TBLDOV WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim komutselect As New SqlClient.SqlCommand(guncelleselectkomutu, baglanti)
        komutselect.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Adaptorsk As New SqlClient.SqlDataAdapter(komutselect)
        Adaptorsk.Fill(bulundusk, "prA")

        ' Clearing the grid's source before rebinding makes it build its columns again from the
        ' new table.
        DataGridView1.DataSource = Nothing
        bin.DataSource = bulundusk.Tables("prA")
        DataGridView1.DataSource = bin
        If bin.Count <> 0 Then
            TextBox1.Text = DataGridView1.Item("Sembol", 0).Value
            TextBox2.Text = DataGridView1.Item("Para_Adi", 0).Value
            primary_sayi = DataGridView1.Item("Primary_Key", 0).Value
        End If
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        DataGridView1.Columns("Para_Adi").Width = 200
        DataGridView1.Columns("Para_Adi").HeaderText = "Para Adı"


        If bin.Count <> 0 Then
            TextBox1.Text = DataGridView1.Item("Sembol", 0).Value
            TextBox2.Text = DataGridView1.Item("Para_Adi", 0).Value
            primary_sayi = DataGridView1.Item("Primary_Key", 0).Value
        End If
    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        ' Each navigator button moves bin first and then rereads the current row. Moving before
        ' the first row or past the last leaves the position where it is, so the same row is read
        ' again.
        bin.MoveFirst()
        bilgileri_Getir()
    End Sub


    Private Sub BindingNavigatorMovePreviousItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        bin.MovePrevious()
        bilgileri_Getir()
    End Sub

    Private Sub BindingNavigatorMoveNextItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveNextItem.Click
        bin.MoveNext()
        bilgileri_Getir()
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.Click
        bin.MoveLast()
        bilgileri_Getir()
    End Sub

    ''' <summary>
    ''' F5 in either text box saves the text as a new row; it never updates.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
        End If

    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Guncelle()
    End Sub

    ''' <summary>
    ''' F5 inserts a new row and Delete removes the row under the current cell. Both checks run, but
    ''' only one key can match.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
        End If
        If e.KeyCode = Keys.Delete Then
            Sil()
        End If
    End Sub


    ''' <summary>
    ''' Draws 1-based row numbers in the row headers of DataGridView2.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView2.CellPainting


        ' A ColumnIndex of -1 selects the row-header cell, and RowIndex > -1 leaves out the
        ' column-header row.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridView2.Rows.Count Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()

            Dim stringRect As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView2.Font)
            ' The number is right-aligned in the header and centred vertically. For example, with
            ' a header 41 wide and 20 tall at Y=30, and text 9 by 13, it draws at (32, 33.5).
            Dim location As New PointF(e.CellBounds.Width - CSng(stringRect.Width), CSng(e.CellBounds.Y + ((e.CellBounds.Height / 2) - (stringRect.Height / 2))))

            ' The default parts are painted first and the number is drawn over them. Setting
            ' Handled keeps the grid's own painting from drawing over the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            e.Graphics.DrawString(rowIdx, Me.DataGridView2.Font, Brushes.Black, location)

            e.Handled = True
        End If
    End Sub

End Class

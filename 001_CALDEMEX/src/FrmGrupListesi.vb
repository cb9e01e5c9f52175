' Lists the stock groups of the company whose code is in FrmGiris.txtsubekodu. It shows them in
' DataGridView1 through the shared BindingSource bin, and lets the user narrow, navigate, delete
' or pick a group. Yenile loads every group on form load and after a delete, while the three
' search methods refill bin from a LIKE query on one column as their text box changes. Every load
' ends with Hizala, which needs the grid's columns to exist. Sil removes a group only when no
' TBLSTOK row uses its code, and Gonder hands the selected code to FrmStokListesi when Label1
' reads "Stok Listesi".
Imports System.Data.SqlClient
Public Class FrmGrupListesi
    ''' <summary>
    ''' Reused by Yenile, which clears it before each fill so reloads don't pile up rows; the search
    ''' methods fill their own DataSet instead.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Single source behind both DataGridView1 and BindingNavigator1, so moving it moves the grid's
    ''' current row; every load method reassigns its DataSource.
    ''' </summary>
    Dim bin As New BindingSource
    ''' <summary>
    ''' Holds the TBLSTOK rows found by Sil; only its Count is read, to decide whether the group is
    ''' still in use.
    ''' </summary>
    Dim SILbin As New BindingSource
    Dim dskaydet As New DataSet
    Dim binkaydet As New BindingSource
    ''' <summary>
    ''' Last MsgBox result from Sil; compared with vbYes before deleting.
    ''' </summary>
    Dim mesaj2 As Integer
    ''' <summary>
    ''' Reloads all groups of the current company. The table name given to Fill is only the DataSet
    ''' key and must match the name read back on the next line.
    ''' </summary>
    Sub Yenile()
        Dim sorgu As String
        Dim komut2 As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter

        sorgu = "SELECT * FROM TBLSTGRUP WHERE Sirket_Kodu=@Sirket_Kodu"
        komut2 = New SqlClient.SqlCommand(sorgu, baglanti)
        komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        da = New SqlClient.SqlDataAdapter(komut2)
        ds.Clear()
        da.Fill(ds, "TBLSTBIRIM")
        bin.DataSource = ds.Tables("TBLSTBIRIM")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        Hizala()
    End Sub
    Private Sub FrmGrupListesi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Yenile()
    End Sub
    ''' <summary>
    ''' Relabels and sizes the bound columns and hides the key and company columns. Each name must
    ''' exist in the bound table, because a missing one makes Columns(name) return Nothing and the
    ''' property set throw. It is rerun after every rebind because a new DataSource rebuilds the
    ''' generated columns with their raw names.
    ''' </summary>
    Sub Hizala()
        DataGridView1.Columns("Grup_Kodu").HeaderText = "Grup Kodu"
        DataGridView1.Columns("Grup_Adi").HeaderText = "Grup Adı"
        DataGridView1.Columns("Aciklama").HeaderText = "Açıklama"
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Grup_Kodu").Width = 100
        DataGridView1.Columns("Grup_Adi").Width = 300
        DataGridView1.Columns("Aciklama").Width = 400
        DataGridView1.Columns.Item("Sirket_Kodu").Visible = False

    End Sub
    ''' <summary>
    ''' Deletes the current group after two checks: the code in grid column 1 must not appear in any
    ''' TBLSTOK row of the company, and the user must confirm. Column 0 supplies the Primary_Key
    ''' used by the DELETE.
    ''' </summary>
    Sub Sil()
        Dim ds As New DataSet
        Dim sorgu As String = "SELECT * FROM TBLSTOK WHERE Sirket_Kodu=@Sirket_Kodu AND Grup_Kodu=@Grup_Kodu"
        Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' With no current cell (e.g. after a search with no hits) nothing is found here, and the delete
        ' below ends with its notice.
        komut.Parameters.AddWithValue("@Grup_Kodu", If(DataGridView1.CurrentCell Is Nothing, DBNull.Value, Convert.ToString(DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value)))
        Dim da As New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "TBLSTstok")
        SILbin.DataSource = ds.Tables("TBLSTstok")
        ' Any stock row using the group blocks the delete; only a notice is shown and nothing is
        ' removed.
        If SILbin.Count > 0 Then
            mesaj2 = MsgBox("Silmek Istediginiz Kayit Silinememektedir." & Chr(13) & "Dizin : " & Chr(13) &
                            Application.ExecutablePath & Chr(13) &
                            "Gecerli Modul : Stok\Grup Listesi", vbInformation +
                            vbMsgBoxHelp, "© Cyletix Yazılım")
        Else
            mesaj2 = MsgBox("Bu Kaydi Silmek Istediginizden Emin Misiniz ?" & Chr(13) & "Dizin : " & Chr(13) &
                            Application.ExecutablePath & Chr(13) &
                            "Gecerli Modul : Stok\Grup Listesi", vbOKCancel + vbQuestion + vbAbortRetryIgnore + vbMsgBoxHelp, "© Cyletix Yazılım")
            ' The delete runs only when the dialog returns vbYes; any other answer falls through
            ' to MoveFirst.
            If mesaj2 = vbYes Then
                Dim sorgu2 As String
                Dim anahtar As String
                ' Reading CurrentCell when no row is current throws NullReferenceException, which
                ' is caught here to show a notice and leave before any SQL runs.
                Try
                    anahtar = Convert.ToString(DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value)
                    ' Both key and company code must match, so a row of another company with the
                    ' same key is not touched.
                    sorgu2 = "DELETE FROM [TBLSTGRUP] WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu"
                Catch ex As NullReferenceException
                    mesaj2 = MsgBox("Uyarı : " & Chr(13) & "Kayıtlı Olmayan Bir Veriyi Silemezsiniz" & Chr(13) & "Dizin : " & Chr(13) &
                            Application.ExecutablePath & Chr(13) &
                            "Gecerli Modul : Stok\Birim Tanımlama Kartı", vbInformation + vbMsgBoxHelp, "© Cyletix Yazılım")
                    Return
                End Try
                Dim komut2 As New SqlClient.SqlCommand(sorgu2, baglanti)
                komut2.Parameters.AddWithValue("@Primary_Key", anahtar)
                komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Dim da2 As New SqlClient.SqlDataAdapter(komut2)
                Dim ds2 As New DataSet
                ' Runs on the shared connection baglanti, which must already be open for
                ' ExecuteNonQuery, unlike Fill which opens it itself.
                komut2.ExecuteNonQuery()
                ' Reloading afterwards drops the deleted row from the grid.
                Yenile()
            End If
            ' Returns the grid to the first row after the confirmation, whether or not a row was
            ' deleted.
            bin.MoveFirst()
        End If
    End Sub
    ''' <summary>
    ''' Sends the code only when Label1 holds "Stok Listesi" and a row is current (a search with no
    ''' hits leaves none). Clearing it afterwards stops later double-clicks or Enter presses from
    ''' sending again.
    ''' </summary>
    Sub Gonder()
        If Label1.Text = "Stok Listesi" AndAlso DataGridView1.CurrentCell IsNot Nothing Then
            FrmStokListesi.TextBox8.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            Label1.Text = ""
            ' Hide keeps the form instance and its loaded rows, so showing it again does not fire
            ' Load or reload the list.
            Me.Hide()
        End If
    End Sub

    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Sil()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Opens the group card as a child of the same MDI parent and empties its three text boxes,
        ' ready for a new entry.
        FrmGrupKarti.MdiParent = Me.MdiParent
        FrmGrupKarti.Show()
        FrmGrupKarti.TextBox1.Clear()
        FrmGrupKarti.TextBox2.Clear()
        FrmGrupKarti.TextBox3.Clear()
    End Sub

    ''' <summary>
    ''' Navigation helpers wrapping bin. BindingSource stops at the ends, so MoveNext on the last
    ''' row or MovePrevious on the first leaves the position unchanged.
    ''' </summary>
    Sub Ilk_Kayit()
        bin.MoveFirst()
    End Sub
    Sub Son_Kayit()
        bin.MoveLast()
    End Sub
    Sub Sonraki_Kayit()
        bin.MoveNext()
    End Sub
    Sub Onceki_Kayit()
        bin.MovePrevious()
    End Sub
    Private Sub BindingNavigatorMoveFirstItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        Ilk_Kayit()
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        Onceki_Kayit()
    End Sub

    Private Sub BindingNavigatorMoveNextItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveNextItem.Click
        Sonraki_Kayit()
    End Sub

    Private Sub BindingNavigatorMoveLastItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.Click
        Son_Kayit()
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in each row header cell. Painting the default parts first and
    ''' then setting Handled keeps the grid from drawing over the number.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' ColumnIndex -1 is the row header column; RowIndex -1 is the column header row, which is
        ' left to the grid.
        If e.ColumnIndex = -1 And e.RowIndex > -1 And e.RowIndex < DataGridView1.Rows.Count Then
            Dim satirNumarasi As String
            satirNumarasi = (e.RowIndex + 1).ToString
            Dim alan As SizeF
            alan = e.Graphics.MeasureString(satirNumarasi, DataGridView1.Font)
            Dim noktaSol As PointF
            ' The number is right-aligned and vertically centred. For example, a 22-pixel-high
            ' cell at Y=44 with text 14 pixels high is drawn at Y = 44 + (11 - 7) = 48.
            noktaSol = New PointF(e.CellBounds.Width - alan.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - alan.Height / 2))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(satirNumarasi, DataGridView1.Font, Brushes.Black, noktaSol)
            e.Handled = True
        End If
    End Sub
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Gonder()
    End Sub

    ''' <summary>
    ''' Enter in the grid picks the current group, just as a double-click does.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
    End Sub
    ''' <summary>
    ''' Filters the company's groups by a substring of Grup_Kodu taken from TextBox2. The pattern is
    ''' passed as a parameter, so quotes in the text are not read as SQL, but % and _ typed by the
    ''' user still act as LIKE wildcards. An empty box yields '%%', which matches every non-null
    ''' code.
    ''' </summary>
    Sub Grup_KoduAra()
        Dim sorgu As String
        Dim komut As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        ' A fresh DataSet per search leaves the field ds untouched; bin simply switches to the new
        ' table.
        Dim ds As New DataSet
        sorgu = "SELECT * FROM TBLSTGRUP WHERE Sirket_Kodu=@Sirket_Kodu AND Grup_Kodu LIKE '%' + @Ara + '%'"
        komut = New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Ara", TextBox2.Text)
        da = New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "TBLSTOKGrup_Kodu")
        bin.DataSource = ds.Tables("TBLSTOKGrup_Kodu")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        Hizala()
    End Sub
    ''' <summary>
    ''' Same as Grup_KoduAra, but on Grup_Adi with the text of TextBox3.
    ''' </summary>
    Sub Grup_AdiAra()
        Dim sorgu As String
        Dim komut As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        sorgu = "SELECT * FROM TBLSTGRUP WHERE Sirket_Kodu=@Sirket_Kodu AND Grup_Adi LIKE '%' + @Ara + '%'"
        komut = New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Ara", TextBox3.Text)
        da = New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "TBLSTOKGrup_Adi")
        bin.DataSource = ds.Tables("TBLSTOKGrup_Adi")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        Hizala()
    End Sub
    ''' <summary>
    ''' Same pattern on Aciklama with the text of TextBox4.
    ''' </summary>
    Sub Aciklama_Ara()
        Dim sorgu As String
        Dim komut As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        sorgu = "SELECT * FROM TBLSTGRUP WHERE Sirket_Kodu=@Sirket_Kodu AND Aciklama LIKE '%' + @Ara + '%'"
        komut = New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Ara", TextBox4.Text)
        da = New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "TBLSTOKAciklama")
        bin.DataSource = ds.Tables("TBLSTOKAciklama")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        Hizala()
    End Sub
    ''' <summary>
    ''' Search boxes turn light yellow while focused and white again on leaving.
    ''' </summary>
    Private Sub TextBox2_GotFocus(sender As System.Object, e As System.EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' F10 wraps the text in % unless it already ends with one, so "AB" becomes "%AB%", then
    ''' searches. The query adds its own % on both sides, so the matches are the same. Enter picks
    ''' the current grid row through Gonder.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = vbKeyF10 Then
            If Strings.Right(TextBox2.Text, 1) = "%" Then
                Grup_KoduAra()
            Else : TextBox2.Text = "%" + TextBox2.Text + "%"
                Grup_KoduAra()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
    End Sub

    Private Sub TextBox2_LostFocus(sender As System.Object, e As System.EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Searching on every change runs one query per keystroke.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox2.TextChanged
        Grup_KoduAra()
    End Sub
    Private Sub TextBox3_GotFocus(sender As System.Object, e As System.EventArgs) Handles TextBox3.GotFocus
        TextBox3.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' Same F10 and Enter handling as TextBox2, for the Grup_Adi search.
    ''' </summary>
    Private Sub TextBox3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = vbKeyF10 Then
            If Strings.Right(TextBox3.Text, 1) = "%" Then
                Grup_AdiAra()
            Else : TextBox3.Text = "%" + TextBox3.Text + "%"
                Grup_AdiAra()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
    End Sub

    Private Sub TextBox3_LostFocus(sender As System.Object, e As System.EventArgs) Handles TextBox3.LostFocus
        TextBox3.BackColor = Color.White
    End Sub

    Private Sub TextBox3_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox3.TextChanged
        Grup_AdiAra()
    End Sub
    Private Sub TextBox4_GotFocus(sender As System.Object, e As System.EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
    End Sub
    ''' <summary>
    ''' Same F10 and Enter handling, for the Aciklama search.
    ''' </summary>
    Private Sub TextBox4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = vbKeyF10 Then
            If Strings.Right(TextBox4.Text, 1) = "%" Then
                Aciklama_Ara()
            Else : TextBox4.Text = "%" + TextBox4.Text + "%"
                Aciklama_Ara()
            End If
        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()
        End If
    End Sub

    Private Sub TextBox4_LostFocus(sender As System.Object, e As System.EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Each change reruns the Aciklama search.
    ''' </summary>
    Private Sub TextBox4_TextChanged(sender As System.Object, e As System.EventArgs) Handles TextBox4.TextChanged
        Aciklama_Ara()
    End Sub
End Class

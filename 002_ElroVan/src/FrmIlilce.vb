''' <summary>
''' Maintains the TBLIL table of provinces, province codes, districts and district codes through a
''' grid-backed edit form. Each button handler first asks Yetki_Sorgula about its own code, and only
''' if izin comes back True does it run Kaydet, Guncelle or Sil. Each of those runs one
''' parameterized command on baglanti, then re-reads the whole table ordered by Il and rebinds it to
''' DataGridView1 through the shared BindingSource bin. Clicking the grid copies the current row
''' into the edit fields and into updateprimary_Key, which Guncelle later uses in its WHERE clause.
''' Illeri_Aktar fills the province combo box by way of the auxiliary grid DataGridView2.
''' </summary>
Public Class FrmIlilce
    ''' <summary>
    ''' Key of the row last copied into the edit fields; Guncelle updates exactly this row, so it
    ''' must be set by Load or Bilgileri_Getir before an edit is saved.
    ''' </summary>
    Dim updateprimary_Key As Integer
    Dim bin As New BindingSource
    Dim bin2 As New BindingSource
    Dim bin3 As New BindingSource
    ''' <summary>
    ''' i is the loop counter of Illeri_Aktar; mesaj holds the answer to Sil's confirmation box.
    ''' </summary>
    Dim i, mesaj As Integer

    Sub Bilgileri_Getir()
        ' With no rows there is nothing to copy, and the fields keep their previous contents.
        If DataGridView1.RowCount > 0 Then
            updateprimary_Key = DataGridView1.Item("Primary_Key", DataGridView1.CurrentCell.RowIndex).Value
            cboxil.Text = DataGridView1.Item("Il", DataGridView1.CurrentCell.RowIndex).Value
            TxtILKodu.Text = DataGridView1.Item("Il_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            TxtIlceKodu.Text = DataGridView1.Item("Ilce_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            TxtIlce.Text = DataGridView1.Item("Ilce", DataGridView1.CurrentCell.RowIndex).Value
        End If
    End Sub

    Sub Hizala()
        ' These column names must exist on the bound table, so this only works after the grid has
        ' been bound to TBLIL.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Il").Width = 150
        DataGridView1.Columns("Il_Kodu").HeaderText = "Il Kodu"
        DataGridView1.Columns("Ilce_Kodu").HeaderText = "Ilçe Kodu"
        DataGridView1.Columns("Ilce").Width = 150
    End Sub

    Private Sub FrmIlilce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmd As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim sorgu As String = "SELECT * FROM TBLIL ORDER BY Il"
        cmd = New SqlClient.SqlCommand(sorgu, baglanti)
        da = New SqlClient.SqlDataAdapter(cmd)
        ' Fill opens and closes baglanti itself if it is closed.
        da.Fill(ds, "TBLIL")
        bin.DataSource = ds.Tables("TBLIL")
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        Call Hizala()
        Call Illeri_Aktar()
        ' Positional indexes 0, 1 and 3 depend on the column order that SELECT * returns from
        ' TBLIL.
        If DataGridView1.Rows.Count > 0 Then
            updateprimary_Key = DataGridView1.Item(0, 0).Value
            cboxil.Text = DataGridView1.Item(1, 0).Value
            TxtILKodu.Text = DataGridView1.Item(3, 0).Value
            TxtIlce.Text = DataGridView1.Item("Ilce", 0).Value
        End If
    End Sub

    Private Sub BtnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYeni.Click
        Dim izin As Boolean
        ' izin starts False and stays False unless Yetki_Sorgula sets it, so the denial message is
        ' the default path.
        Call Yetki_Sorgula("218", izin)
        If izin = True Then
            TxtILKodu.Clear()
            TxtIlceKodu.Clear()
            TxtIlce.Clear()
            cboxil.Text = ""
            BtnSil.Enabled = False
            BtnKaydet.Enabled = True
            ' Entering new-record mode leaves only Kaydet enabled, which stops a half-filled entry
            ' from being used for an update or delete; BtnKaydet_Click turns the other buttons
            ' back on.
            BtnYeni.Enabled = False
            BtnDuzelt.Enabled = False
            ' The combo box is cleared before it is refilled because Illeri_Aktar only appends
            ' items, and calling it twice would duplicate every province.
            cboxil.Items.Clear()
            Call Illeri_Aktar()
            cboxil.Focus()
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + Chr(13) + "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Örnek Yazılım")
        End If
    End Sub

    Private Sub BtnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        Dim izin As Boolean
        Call Yetki_Sorgula("219", izin)
        If izin = True Then
            ' Buttons are re-enabled only after Kaydet returns, so a failed insert that throws
            ' leaves the form in new-record mode.
            Kaydet()
            BtnDuzelt.Enabled = True
            BtnSil.Enabled = True
            BtnKaydet.Enabled = False
            BtnYeni.Enabled = True
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + Chr(13) + "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Örnek Yazılım")
        End If
    End Sub

    Private Sub BtnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click
        Dim izin As Boolean
        Call Yetki_Sorgula("220", izin)
        If izin = True Then
            Sil()
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + Chr(13) + "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Örnek Yazılım")
        End If
    End Sub

    Private Sub BtnDuzelt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDuzelt.Click
        Dim izin As Boolean
        Call Yetki_Sorgula("221", izin)
        If izin = True Then
            Guncelle()
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + Chr(13) + "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Örnek Yazılım")
        End If
    End Sub

    Sub Kaydet()
        Dim cmd0 As SqlClient.SqlCommand
        Dim da0 As SqlClient.SqlDataAdapter
        Dim ds0 As New DataSet
        ' Every value is passed as a parameter taken from the text of its control, so all four
        ' columns receive strings.
        Dim sorgu0 As String = "INSERT INTO [TBLIL] (" & _
                           "[Il] ," & _
                           "[Ilce] ," & _
                           "[Il_Kodu]," & _
                           "[Ilce_Kodu]" & _
                           ") VALUES (" & _
                           "@Il" & _
                           " ,@Ilce" & _
                           ",@Il_Kodu" & _
                           ",@Ilce_Kodu" & _
                           ")"
        cmd0 = New SqlClient.SqlCommand(sorgu0, baglanti)
        cmd0.Parameters.AddWithValue("@Il", cboxil.Text)
        cmd0.Parameters.AddWithValue("@Ilce", TxtIlce.Text)
        cmd0.Parameters.AddWithValue("@Il_Kodu", TxtILKodu.Text)
        cmd0.Parameters.AddWithValue("@Ilce_Kodu", TxtIlceKodu.Text)
        da0 = New SqlClient.SqlDataAdapter(cmd0)
        ' ExecuteNonQuery, unlike Fill, does not open the connection, so baglanti must already be
        ' open here.
        cmd0.ExecuteNonQuery()
        ' DataGridView1 tablosunu doldur
        Dim ds1 As New DataSet
        Dim sorgu1 As String = "SELECT * FROM TBLIL ORDER BY Il"
        Dim cmd1 As New SqlClient.SqlCommand(sorgu1, baglanti)
        Dim da1 As New SqlClient.SqlDataAdapter(cmd1)
        da1.Fill(ds1, "TBLIL7")
        bin.DataSource = ds1.Tables("TBLIL7")
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        ' Only the district box is cleared and focused, so the province and code fields carry over
        ' to the next entry.
        TxtIlce.Clear()
        TxtIlce.Focus()
        DataGridView1.Columns("Primary_Key").Visible = False
    End Sub

    Sub Guncelle()
        Dim cmd0 As SqlClient.SqlCommand
        Dim da0 As SqlClient.SqlDataAdapter
        Dim ds0 As New DataSet
        Dim sorgu0 As String = "UPDATE [TBLIL] SET [Il] = @Il" & _
                               ",[Ilce] =@Ilce" & _
                               " ,[Il_Kodu] = @Il_Kodu" & _
                               ",[Ilce_Kodu] = @Ilce_Kodu" & _
                               " WHERE Primary_Key=@Primary_Key"
        cmd0 = New SqlClient.SqlCommand(sorgu0, baglanti)
        cmd0.Parameters.AddWithValue("@Il", cboxil.Text)
        cmd0.Parameters.AddWithValue("@Ilce", TxtIlce.Text)
        cmd0.Parameters.AddWithValue("@Il_Kodu", TxtILKodu.Text)
        cmd0.Parameters.AddWithValue("@Ilce_Kodu", TxtIlceKodu.Text)
        ' If no row was loaded since the form opened, this key is 0 and the WHERE clause matches
        ' whatever row has that key.
        cmd0.Parameters.AddWithValue("@Primary_Key", updateprimary_Key)
        da0 = New SqlClient.SqlDataAdapter(cmd0)
        cmd0.ExecuteNonQuery()
        ' DataGridView1 tablosunu doldur
        Dim ds1 As New DataSet
        Dim sorgu1 As String = "SELECT * FROM TBLIL ORDER BY Il"
        Dim cmd1 As New SqlClient.SqlCommand(sorgu1, baglanti)
        Dim da1 As New SqlClient.SqlDataAdapter(cmd1)
        da1.Fill(ds1, "TBLIL9")
        bin.DataSource = ds1.Tables("TBLIL9")
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        ' After the reload the current row moves to the first row, so Bilgileri_Getir then loads
        ' that row's values and key, not necessarily the row that was just edited.
        bin.MoveFirst()
        DataGridView1.Columns("Primary_Key").Visible = False
        Bilgileri_Getir()
    End Sub

    Sub Sil()
        mesaj = MsgBox("Uyarı : " & Chr(13) & "Secili Kaydı Silmek Istediginizden Emin Misiniz?" & Chr(13) & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & Chr(13) & "Gecerli Modul : Cari\Il - Ilce Parametreleri", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Örnek Yazılım")
        If mesaj = vbYes Then
            ' The check comes after the question, so the user may confirm a delete that then
            ' silently does nothing.
            If DataGridView1.CurrentCell Is Nothing Then Exit Sub
            Dim cmd0 As SqlClient.SqlCommand
            Dim da0 As SqlClient.SqlDataAdapter
            Dim ds0 As New DataSet
            Dim sorgu0 As String = "DELETE FROM [TBLIL] WHERE Primary_Key=@Primary_Key"
            cmd0 = New SqlClient.SqlCommand(sorgu0, baglanti)
            ' The key is read from column 0 of the grid's current row, not from updateprimary_Key,
            ' so it deletes the highlighted row even if the fields show another.
            cmd0.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value)
            da0 = New SqlClient.SqlDataAdapter(cmd0)
            cmd0.ExecuteNonQuery()
            ' DataGridView1 tablosunu doldur
            Dim ds1 As New DataSet
            Dim sorgu1 As String = "SELECT * FROM TBLIL ORDER BY Il"
            Dim cmd1 As New SqlClient.SqlCommand(sorgu1, baglanti)
            Dim da1 As New SqlClient.SqlDataAdapter(cmd1)
            da1.Fill(ds1, "TBLIL8")
            ' The grid is detached first so that it rebinds to the new table from scratch.
            DataGridView1.DataSource = Nothing
            bin.DataSource = ds1.Tables("TBLIL8")
            DataGridView1.DataSource = bin
            DataGridView1.Refresh()
            DataGridView1.Columns("Primary_Key").Visible = False
        Else
            Exit Sub
        End If
    End Sub

    Sub Illeri_Aktar()
        Dim cmd As SqlClient.SqlCommand
        Dim da As SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        ' DISTINCT applies to the Il and Il_Kodu pair despite the parentheses, so a province
        ' stored with two different codes appears twice in the combo box.
        Dim sorgu As String = "SELECT DISTINCT(Il),Il_Kodu FROM TBLIL"
        cmd = New SqlClient.SqlCommand(sorgu, baglanti)
        da = New SqlClient.SqlDataAdapter(cmd)
        da.Fill(ds, "TBLDIL")
        bin2.DataSource = ds.Tables("TBLDIL")
        DataGridView2.DataSource = bin2
        DataGridView2.Refresh()
        ' Only column 0, the province name, goes into the combo box; the code stays in
        ' DataGridView2.
        For i = 0 To DataGridView2.RowCount - 1
            cboxil.Items.Add(DataGridView2.Item(0, i).Value)
        Next
    End Sub

    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Satır başlığı alanmı kontrolü
        If e.ColumnIndex = -1 AndAlso _
            e.RowIndex > -1 AndAlso _
            e.RowIndex < DataGridView1.Rows.Count Then
            ' Satır index numarası -> satır sayfalamadan dolayı sıra ile gitmeyebilir
            Dim deger As String = (e.RowIndex + 1).ToString()
            ' Satır index numarasını yerleştireceğimiz koordinatlar için hesaplama yapıyoruz.
            Dim boy As SizeF = _
                  e.Graphics.MeasureString(deger, DataGridView1.Font)
            ' Piksel olarak merkeze almak için hesaplama yapıyoruz
            Dim point As New PointF( _
                   e.CellBounds.Width - _
                   boy.Width, _
                   CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - boy.Height / 2)))
            ' Hücreyi çiziyoruz
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            ' Satır index numarasını istediğimiz formatta satıra yazıyoruz
            e.Graphics.DrawString(deger, DataGridView1.Font, _
                Brushes.Black, point)
            ' Marking the event handled stops the grid from painting the header again over the
            ' drawn number.
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        ' Bilgileri getir:
        Call Bilgileri_Getir()
    End Sub

    Private Sub BtnKapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub
End Class

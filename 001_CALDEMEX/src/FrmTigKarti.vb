''' <summary>
''' Maintains the TIG list of the company whose code is in FrmGiris.txtsubekodu. Yenile loads that
''' company's TBL_TIG rows into the grid through the bin binding source, and the two text boxes
''' mirror the selected row. New entries get a code from Numara_Getir and are written by Kaydet.
''' Edits go through Guncelle, which also carries a renamed code over to TBLCARI, and Sil deletes
''' the selected row. Each write path first asks Yetki_Sorgula with its own code (223 new, 224 save,
''' 225 delete, 226 edit) and then calls Yenile. When TextBox3 reads "Cari Kart", a double-click
''' hands the chosen code back to FrmCariKart and closes the form.
''' </summary>
Public Class FrmTigKarti
    ''' <summary>
    ''' Kept across reloads: Yenile only swaps its DataSource, and the grid click handler checks its
    ''' Count to see whether any row exists.
    ''' </summary>
    Dim bin As New BindingSource
    Dim ds As New DataSet
    ''' <summary>
    ''' Rebuilds the list on each call by filling a fresh DataSet with the current company's rows
    ''' and binding it through bin, then calls Bilgileri_Getir so the text boxes follow the newly
    ''' selected row.
    ''' </summary>
    Sub Yenile()
        Dim ds_1 As DataSet = New DataSet
        Dim CMD_2 As SqlClient.SqlCommand
        Dim DA_2 As SqlClient.SqlDataAdapter
        Dim sqlquery_2 As String
        sqlquery_2 = "SELECT * FROM TBL_TIG WHERE Sirket_Kodu=@sirket"
        CMD_2 = New SqlClient.SqlCommand(sqlquery_2, baglanti)
        ' The company filter comes from the login form's text box, and Kaydet and Guncelle use the
        ' same value, so the rows they write stay within the list shown here.
        CMD_2.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        DA_2 = New SqlClient.SqlDataAdapter(CMD_2)
        ' Fill opens baglanti itself when it is closed and restores that state afterwards, but the
        ' write methods call ExecuteNonQuery directly, which needs baglanti already open.
        DA_2.Fill(ds_1, "TIG")
        bin.DataSource = ds_1.Tables("TIG")
        DataGridTig.DataSource = bin
        ' Hidden rather than removed, so Sil and the edit paths can still read Primary_Key from
        ' the current grid row.
        DataGridTig.Columns("Primary_Key").Visible = False
        DataGridTig.Columns("Sirket_Kodu").Visible = False
        DataGridTig.Columns("TIG_Adi").Width = 300
        DataGridTig.Columns("TIG_Kodu").HeaderText = "TIG Kodu"
        DataGridTig.Columns("TIG_Adi").HeaderText = "TIG Adı"
        DataGridTig.Refresh()
        Bilgileri_Getir()
    End Sub

    Private Sub FrmTigKarti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Yenile()
    End Sub

    ''' <summary>
    ''' Inserts the text box values as a new row for the current company, leaving Primary_Key out of
    ''' the column list so the table supplies it. The grid shows the row only after the caller runs
    ''' Yenile.
    ''' </summary>
    Public Sub Kaydet()

        Dim CMD_2 As SqlClient.SqlCommand
        Dim DA_2 As SqlClient.SqlDataAdapter
        Dim sqlquery_2 As String

        sqlquery_2 = "INSERT INTO [TBL_TIG] ([TIG_Kodu],[TIG_Adi],[Sirket_Kodu]) VALUES (@kod,@adi,@sirket)"
        CMD_2 = New SqlClient.SqlCommand(sqlquery_2, baglanti)
        CMD_2.Parameters.AddWithValue("@kod", TxtTigKodu.Text)
        CMD_2.Parameters.AddWithValue("@adi", TxtTigAdi.Text)
        CMD_2.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        DA_2 = New SqlClient.SqlDataAdapter(CMD_2)
        CMD_2.ExecuteNonQuery()

    End Sub
    Public Sub Bilgileri_Getir()
        ' The text boxes are filled only when the grid holds at least one row. No new-row
        ' placeholder is counted, because AllowUserToAddRows is False.
        If DataGridTig.Rows.Count > 0 AndAlso DataGridTig.CurrentCell IsNot Nothing Then
            ' Values are looked up by column name in the current cell's row, so any column of that
            ' row may hold the focus.
            TxtTigKodu.Text = DataGridTig.Item("TIG_Kodu", DataGridTig.CurrentCell.RowIndex).Value
            TxtTigAdi.Text = DataGridTig.Item("TIG_Adi", DataGridTig.CurrentCell.RowIndex).Value
        End If
    End Sub
    ''' <summary>
    ''' Deletes the TBL_TIG row whose hidden Primary_Key is in the grid's current row. With no
    ''' current cell it returns before building any command, and the caller refreshes the grid
    ''' afterwards.
    ''' </summary>
    Sub Sil()
        Dim CMD_2 As SqlClient.SqlCommand
        Dim DA_2 As SqlClient.SqlDataAdapter
        Dim ds_2 As DataSet
        Dim bin_2 As BindingSource
        Dim sqlquery_2 As String

        If DataGridTig.CurrentCell Is Nothing Then Exit Sub
        sqlquery_2 = "DELETE FROM TBL_TIG WHERE Primary_Key=@pk"
        CMD_2 = New SqlClient.SqlCommand(sqlquery_2, baglanti)
        CMD_2.Parameters.AddWithValue("@pk", DataGridTig.Item("Primary_Key", DataGridTig.CurrentCell.RowIndex).Value)
        DA_2 = New SqlClient.SqlDataAdapter(CMD_2)
        ds_2 = New DataSet
        bin_2 = New BindingSource
        CMD_2.ExecuteNonQuery()

    End Sub
    Public Sub Guncelle(ByVal Primary_Key As Integer)

        Dim CMD_2 As SqlClient.SqlCommand
        Dim DA_2 As SqlClient.SqlDataAdapter
        Dim ds_2 As DataSet
        Dim bin_2 As BindingSource
        Dim sqlquery_2 As String
        sqlquery_2 = "UPDATE [TBL_TIG] SET [TIG_Kodu] = @kod,[TIG_Adi] = @adi WHERE Primary_Key=@pk   UPDATE [TBLCARI] SET [TIG_Kodu] = @kod WHERE [TIG_Kodu]=@eskikod AND Sirket_Kodu=@sirket"
        CMD_2 = New SqlClient.SqlCommand(sqlquery_2, baglanti)
        CMD_2.Parameters.AddWithValue("@kod", TxtTigKodu.Text)
        CMD_2.Parameters.AddWithValue("@adi", TxtTigAdi.Text)
        CMD_2.Parameters.AddWithValue("@pk", Primary_Key)
        ' The old code is read from the grid rather than the text box. The text boxes are not
        ' bound, so the grid still holds the stored code after the user edits TxtTigKodu.
        CMD_2.Parameters.AddWithValue("@eskikod", DataGridTig.Item("TIG_Kodu", DataGridTig.CurrentCell.RowIndex).Value)
        CMD_2.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        DA_2 = New SqlClient.SqlDataAdapter(CMD_2)
        ds_2 = New DataSet
        bin_2 = New BindingSource
        CMD_2.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Acts only when TextBox3 reads exactly "Cari Kart". Then the selected row's code goes into
    ''' FrmCariKart.TextBox40 and the form closes; otherwise a double-click does nothing.
    ''' </summary>
    Sub Gonder()
        If TextBox3.Text = "Cari Kart" Then
            FrmCariKart.TextBox40.Text = DataGridTig.Item("TIG_Kodu", DataGridTig.CurrentCell.RowIndex).Value
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Under permission 223, clears the text boxes and fills TxtTigKodu with a generated code built
    ''' from the four parts Numara_Getir returns. The row itself is written only later, by Kaydet.
    ''' </summary>
    Public Sub YeniKayit()
        Dim izin As Boolean

        Yetki_Sorgula("223", izin)

        If izin = True Then

            TxtTigKodu.Clear()
            TxtTigAdi.Clear()

            '//////////////////////////////////////////////////////////////////TİG KODU////////////////////////////////////////////////////

            Numara_Getir("TIG KODU", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            ' Plain concatenation in a fixed order; for example, the parts "A", "01", "-" and "5"
            ' give "A01-5".
            TxtTigKodu.Text = seri + kod1 + ayrac + kod2
            ' Numara_Kaydet gets the same four parts and the same key straight away, before any
            ' insert, so it runs even if the user never presses Kaydet.
            Numara_Kaydet(seri, kod1, ayrac, kod2, "TIG KODU", FrmGiris.txtsubekodu.Text)

        Else
            MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub
    ''' <summary>
    ''' Filled by Numara_Getir and passed on to Numara_Kaydet inside YeniKayit; between calls they
    ''' hold the parts of the last generated code.
    ''' </summary>
    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String
    ''' <summary>
    ''' F4 in the code box runs the same permission-226 edit as BtnDuzelt: confirm, call Guncelle
    ''' with the current row's Primary_Key, then call Yenile. The same block is repeated for
    ''' TxtTigAdi, the grid and SplitContainer1, so a change to the edit flow has to be made in all
    ''' four places.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTigKodu.KeyDown
        Dim izin As Boolean

        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("226", izin)

            If izin = True Then

                Dim cevap As Integer = MsgBox("Uyarı : " + vbCr + "SECILI KAYIT DUZELTILECEKTIR. DEVAM EDILSIN MI ?" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                ' Any answer but Yes leaves the record unchanged.
                If cevap = vbYes Then
                    ' Guncelle must run before Yenile, because it reads the old code from the grid
                    ' row that Yenile replaces.
                    Guncelle(DataGridTig.Item("Primary_Key", DataGridTig.CurrentCell.RowIndex).Value)
                    Me.Yenile()
                End If

            Else

                MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

            End If

        End If
    End Sub
    ''' <summary>
    ''' Same F4 edit path as the TxtTigKodu handler, for when the name box has focus.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtTigAdi.KeyDown
        Dim izin As Boolean

        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("226", izin)

            If izin = True Then

                Dim cevap As Integer = MsgBox("Uyarı : " + vbCr + "SECILI KAYIT DUZELTILECEKTIR. DEVAM EDILSIN MI ?" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                If cevap = vbYes Then
                    Guncelle(DataGridTig.Item("Primary_Key", DataGridTig.CurrentCell.RowIndex).Value)
                    Me.Yenile()
                End If

            Else

                MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

            End If

        End If

    End Sub

    Private Sub DataGridView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridTig.DoubleClick
        BeginInvoke(New MethodInvoker(AddressOf Gonder)) ' after the click: Mono's grid goes on using itself after this event, and the pick disposes the form
    End Sub

    ''' <summary>
    ''' Same F4 edit path, for when the grid itself has focus.
    ''' </summary>
    Private Sub DataGridView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridTig.KeyDown
        Dim izin As Boolean

        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("226", izin)

            If izin = True Then

                Dim cevap As Integer = MsgBox("Uyarı : " + vbCr + "SECILI KAYIT DUZELTILECEKTIR. DEVAM EDILSIN MI ?" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                If cevap = vbYes Then
                    Guncelle(DataGridTig.Item("Primary_Key", DataGridTig.CurrentCell.RowIndex).Value)
                    Me.Yenile()
                End If

            Else

                MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

            End If

        End If

    End Sub
    ''' <summary>
    ''' Same F4 edit path, for key presses that reach the split container.
    ''' </summary>
    Private Sub SplitContainer1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SplitContainer1.KeyDown
        Dim izin As Boolean

        If e.KeyCode = Keys.F4 Then
            Yetki_Sorgula("226", izin)

            If izin = True Then

                Dim cevap As Integer = MsgBox("Uyarı : " + vbCr + "SECILI KAYIT DUZELTILECEKTIR. DEVAM EDILSIN MI ?" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                If cevap = vbYes Then
                    Guncelle(DataGridTig.Item("Primary_Key", DataGridTig.CurrentCell.RowIndex).Value)
                    Me.Yenile()
                End If

            Else

                MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

            End If

        End If

    End Sub

    ''' <summary>
    ''' YeniKayit checks permission 223 itself and shows any refusal. The second check here only
    ''' sets the buttons, leaving Kaydet as the one enabled action until the record is saved.
    ''' </summary>
    Private Sub BtnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYeni.Click
        YeniKayit()
        Dim izin As Boolean
        Yetki_Sorgula("223", izin)
        If izin = True Then
            BtnSil.Enabled = False
            BtnKaydet.Enabled = True
            BtnYeni.Enabled = False
            BtnDuzelt.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Saves under permission 224, restores the browsing button states, and reloads the grid so the
    ''' new row appears.
    ''' </summary>
    Private Sub BtnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        Dim izin As Boolean

        Yetki_Sorgula("224", izin)

        If izin = True Then
            Kaydet()
            BtnDuzelt.Enabled = True
            BtnSil.Enabled = True
            BtnKaydet.Enabled = False
            BtnYeni.Enabled = True
            Yenile()

        Else
            MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Deletes only after permission 225 and a Yes answer, and Yenile follows so the removed row
    ''' leaves the grid.
    ''' </summary>
    Private Sub BtnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click
        Dim izin As Boolean

        Yetki_Sorgula("225", izin)

        If izin = True Then
            Dim cevap As Integer = MsgBox("Uyarı : " + vbCr + "SECILI KAYIT SILINECEKTIR. DEVAM EDILSIN MI ?" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

            If cevap = vbYes Then
                Sil()
                Yenile()
            End If
        Else

            MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

        End If
    End Sub

    ''' <summary>
    ''' Guncelle runs on the current row only after both permission 226 and a Yes answer.
    ''' </summary>
    Private Sub BtnDuzelt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDuzelt.Click
        Dim izin As Boolean

        Yetki_Sorgula("226", izin)

        If izin = True Then

            Dim cevap As Integer = MsgBox("Uyarı : " + vbCr + "SECILI KAYIT DUZELTILECEKTIR. DEVAM EDILSIN MI ?" + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

            If cevap = vbYes Then
                Guncelle(DataGridTig.Item("Primary_Key", DataGridTig.CurrentCell.RowIndex).Value)
                Yenile()
            End If

        Else

            MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + System.Windows.Forms.Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

        End If
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number into the row header. The cell is painted normally first, the
    ''' number is drawn on top, and Handled stops the grid painting over it. Column -1 is the header
    ''' column, and the row checks skip the column header row and any index past the row list.
    ''' </summary>
    Private Sub DataGridTig_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridTig.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridTig.Rows.Count Then
            Dim strRowNumber As String = (e.RowIndex + 1).ToString()
            Dim sizeRowNumber As SizeF = e.Graphics.MeasureString(strRowNumber, Me.DataGridTig.Font)
            ' Right-aligns the number and centers it vertically. Example: bounds Y=100 and height
            ' 22 with a text height of 14 give y = 100 + 11 - 7 = 104, and a cell width of 40 with
            ' a text width of 12 gives x = 28.
            Dim pointRowNumber As System.Drawing.PointF = New PointF((CSng(e.CellBounds.Width) - sizeRowNumber.Width), (CSng((e.CellBounds.Y + ((e.CellBounds.Height / 2) _
                            - (sizeRowNumber.Height / 2))))))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, Me.DataGridTig.Font, Brushes.Black, pointRowNumber)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Copies the clicked row into the text boxes, and the bin.Count guard keeps an empty list from
    ''' being read.
    ''' </summary>
    Private Sub DataGridTig_Click(sender As Object, e As System.EventArgs) Handles DataGridTig.Click
        If bin.Count > 0 Then
            TxtTigKodu.Text = DataGridTig.Item("TIG_Kodu", DataGridTig.CurrentCell.RowIndex).Value
            TxtTigAdi.Text = DataGridTig.Item("TIG_Adi", DataGridTig.CurrentCell.RowIndex).Value
        End If
    End Sub

    Private Sub BtnKapat_Click(sender As System.Object, e As System.EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub
End Class

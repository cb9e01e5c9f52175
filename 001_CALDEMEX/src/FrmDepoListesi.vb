' Shows the depot records of the company chosen at login in a grid, lets the user filter them by
' code, name or description, and hands the picked row back to whichever screen opened it. On load
' the full company list is bound through bindepo, while each search binds a fresh result set of
' its own. Gonder is the only hand-back path: Enter in the grid or a search box, a double-click
' and closing the form all reach it, and the caller's text in Label1 decides which form receives
' the values. A delete button first checks stock-depot rows for the selected code and only then
' removes the depot.
Imports CALDEMEX.Module1
Imports System.Data.SqlClient

Public Class FrmDepoListesi
    ''' <summary>
    ''' Binding source for the full list loaded by baglan and reloaded after a delete; the four
    ''' navigation buttons move only this source, so after a search has rebound the grid they no
    ''' longer move the grid's selection.
    ''' </summary>
    Dim bindepo As New BindingSource
    ''' <summary>
    ''' Receives the result of the delete command; a DELETE returns no rows, so its table is empty.
    ''' </summary>
    Dim binkaydet As New BindingSource
    ''' <summary>
    ''' Holds the stock-depot rows found for the selected depot code; its Count decides whether
    ''' deletion is refused.
    ''' </summary>
    Dim silbin As New BindingSource
    ''' <summary>
    ''' Form-level dataset that baglan fills into the "depolistesi" table; it lives as long as the
    ''' form instance.
    ''' </summary>
    Dim dsdepo As New DataSet
    ''' <summary>
    ''' Keeps the result of the last message box; only the delete confirmation compares it, against
    ''' vbYes.
    ''' </summary>
    Dim mesaj2 As Integer

    ''' <summary>
    ''' Filters by depot code as the user types. Each call makes a new dataset and binding source
    ''' and replaces the grid's data source, so the previous result is dropped rather than merged.
    ''' </summary>
    Public Sub Depo_Kodu_Ara()
        Dim dstestti, dskbaglandi As New DataSet
        Dim binkullanici As New BindingSource
        Dim aranan_kelime As String
        ' The typed text goes inside '%' on both sides, so "A1" matches any code containing A1.
        ' Empty text becomes '%%', which matches every row of the company whose code is not NULL.
        aranan_kelime = "SELECT * FROM TBLDPSABIT WHERE Depo_Kodu LIKE '%' + @aranan + '%' AND Sirket_Kodu=@sirket"
        Dim sorgu_kayit As New SqlCommand(aranan_kelime, baglanti)
        sorgu_kayit.Parameters.AddWithValue("@aranan", TextBox2.Text)
        ' Restricts rows to the company code typed on the login form, read from that form's
        ' default instance each time.
        sorgu_kayit.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim sorgu_baglan As New SqlDataAdapter(sorgu_kayit)
        sorgu_baglan.Fill(dstestti, "Kod_Ara")
        binkullanici.DataSource = dstestti.Tables("Kod_Ara")
        DataGridView1.DataSource = binkullanici
        DataGridView1.Refresh()

    End Sub
    ''' <summary>
    ''' Same as Depo_Kodu_Ara, but matches the text of TextBox3 against Depo_Adi.
    ''' </summary>
    Public Sub Depo_Adi_Ara()
        Dim dstestti, dskbaglandi As New DataSet
        Dim binkullanici As New BindingSource
        Dim aranan_kelime As String
        aranan_kelime = "SELECT * FROM TBLDPSABIT WHERE Depo_Adi LIKE '%' + @aranan + '%' AND Sirket_Kodu=@sirket"
        Dim sorgu_kayit As New SqlCommand(aranan_kelime, baglanti)
        sorgu_kayit.Parameters.AddWithValue("@aranan", TextBox3.Text)
        sorgu_kayit.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim sorgu_baglan As New SqlDataAdapter(sorgu_kayit)
        sorgu_baglan.Fill(dstestti, "Ad_Ara")
        binkullanici.DataSource = dstestti.Tables("Ad_Ara")
        DataGridView1.DataSource = binkullanici
        DataGridView1.Refresh()

    End Sub
    ''' <summary>
    ''' Same pattern again, matching TextBox4 against Aciklama; it reuses the table name "Ad_Ara",
    ''' which is harmless because each call uses a new dataset.
    ''' </summary>
    Public Sub Aciklama_Ara()
        Dim dstestti, dskbaglandi As New DataSet
        Dim binkullanici As New BindingSource
        Dim aranan_kelime As String
        aranan_kelime = "SELECT * FROM TBLDPSABIT WHERE Aciklama LIKE '%' + @aranan + '%' AND Sirket_Kodu=@sirket"
        Dim sorgu_kayit As New SqlCommand(aranan_kelime, baglanti)
        sorgu_kayit.Parameters.AddWithValue("@aranan", TextBox4.Text)
        sorgu_kayit.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim sorgu_baglan As New SqlDataAdapter(sorgu_kayit)
        sorgu_baglan.Fill(dstestti, "Ad_Ara")
        binkullanici.DataSource = dstestti.Tables("Ad_Ara")
        DataGridView1.DataSource = binkullanici
        DataGridView1.Refresh()

    End Sub


    ''' <summary>
    ''' Copies the current row into the screen named by Label1 and hides this form. The checks run
    ''' in sequence and none exits, so clearing Label1 in a branch keeps later branches from
    ''' matching. Only the Stok Listesi branches clear Label1, so for other callers a later call,
    ''' for example from FormClosing after Hide, sends the current row to the same caller again.
    ''' </summary>
    Public Sub Gonder()
        ' Label1.Text names the calling screen, and only an exact match on one of these strings
        ' sends data back. With no current cell (e.g. after a search with no hits) there is no row
        ' to send, so only the "Stok Listesi" callers, which take no values, are served.
        If DataGridView1.CurrentCell Is Nothing AndAlso Not Label1.Text.StartsWith("Stok Listesi") Then Exit Sub
        If Label1.Text = "Satıs Ekranı Parametreler" Then
            ' These two callers read cells by column name; the later branches read columns 1 and 2
            ' by position, so those depend on the column order that SELECT * returns from
            ' TBLDPSABIT.
            Satis_Ekrani_Parametreler.TxtDepoKodu.Text = DataGridView1("Depo_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            Satis_Ekrani_Parametreler.TxtDepoAdi.Text = DataGridView1("Depo_Adi", DataGridView1.CurrentCell.RowIndex).Value
            Hide()
        End If

        ' Stok Listesi callers receive no values; this only clears the marker and hides the form,
        ' leaving the caller to read the grid itself if it needs to.
        If Label1.Text = "Stok Listesi" Then
            Label1.Text = ""
            Hide()
        End If

        If Label1.Text = "Stok Listesi 2" Then
            Label1.Text = ""
            Hide()
        End If


        If Label1.Text = "Hızlı Satıs Ekranı" Then
            FrmSatisEkrani.txtdepokodu.Text = DataGridView1("Depo_Kodu", DataGridView1.CurrentCell.RowIndex).Value
            FrmSatisEkrani.txtdepoadi.Text = DataGridView1("Depo_Adi", DataGridView1.CurrentCell.RowIndex).Value

            Hide()
        End If


        If Label1.Text = "Stok Sayım Islemi" Then

            FrmSayimGirisi.TextBox1.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmSayimGirisi.TextBox2.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value
            ' Runs after both boxes are set, so it works with the depot just chosen.
            FrmSayimGirisi.Fiili_Stok_goster()
            Hide()
        End If


        If Label1.Text = "Sayım Islemi" Then

            FrmSayimGirisi.TextBox26.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmSayimGirisi.TextBox64.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value


            Hide()
        End If

        If Label1.Text = "Alınan Fiyat Farkı Faturası" Then

            FrmAlinanFiyatFarkiFaturasi.TextBox26.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanFiyatFarkiFaturasi.TextBox64.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value


            Hide()
        End If
        If Label1.Text = "Verilen Fiyat Farkı Faturası" Then

            FrmVerilenFiyatFarkiFaturasi.TextBox26.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenFiyatFarkiFaturasi.TextBox64.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value


            Hide()
        End If
        If Label1.Text = "Verilen Proforma Fatura" Then

            FrmVerilenProformaFatura.TextBox26.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenProformaFatura.TextBox64.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value


            Hide()
        End If

        If Label1.Text = "Satıs Irsaliyesi" Then

            FrmSatisIrsaliyesi.TextBox26.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmSatisIrsaliyesi.TextBox64.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value


            Hide()
        End If


        If Label1.Text = "Verilen Iade Irsaliyesi" Then

            FrmVerilenIadeIrsaliyesi.TextBox26.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmVerilenIadeIrsaliyesi.TextBox64.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value


            Hide()
        End If

        If Label1.Text = "Alım Irsaliyesi" Then

            FrmAlimIrsaliyesi.TextBox26.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmAlimIrsaliyesi.TextBox64.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value

            Hide()
        End If

        If Label1.Text = "Alınan Iade Irsaliyesi" Then

            FrmAlinanIadeIrsaliyesi.TextBox26.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value
            FrmAlinanIadeIrsaliyesi.TextBox64.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex).Value


            Hide()
        End If

    End Sub

    ''' <summary>
    ''' Loads every depot of the current company into dsdepo and binds the grid through bindepo. It
    ''' must run before Hizala, which needs the columns it creates.
    ''' </summary>
    Public Sub baglan()
        Dim aranan_kelime = "SELECT * FROM TBLDPSABIT WHERE Sirket_Kodu=@sirket"
        Dim sorgu_kayit As New SqlCommand(aranan_kelime, baglanti)
        sorgu_kayit.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        Dim sorgu_baglan As New SqlDataAdapter(sorgu_kayit)
        sorgu_baglan.Fill(dsdepo, "depolistesi")
        bindepo.DataSource = dsdepo.Tables("depolistesi")
        DataGridView1.DataSource = bindepo
        DataGridView1.Refresh()
    End Sub
    ''' <summary>
    ''' Fixes column layout by position: column 0, which the delete reads as the primary key, and
    ''' column 4 are hidden, and columns 1–3 get widths. At least five columns must exist, or
    ''' indexing fails.
    ''' </summary>
    Public Sub Hizala()
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(1).Width = 100
        DataGridView1.Columns(2).Width = 150
        DataGridView1.Columns(3).Width = 200
        DataGridView1.Columns(4).Visible = False
    End Sub

    ''' <summary>
    ''' Closing the form also hands back the current row, so a caller gets a value even when the
    ''' user just closes the list.
    ''' </summary>
    Private Sub FrmDepoListesi_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Gonder()
    End Sub
    Private Sub FrmDepoListesi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        baglan()
        Hizala()
    End Sub

    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Gonder()

        End If
    End Sub

    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
    End Sub

    ''' <summary>
    ''' F10 wraps the text in '%' unless it already ends with one. Assigning Text fires TextChanged,
    ''' which runs the search too, so the search runs twice; the extra '%' signs add no change
    ''' because '%%A1%%' matches the same rows as '%A1%'.
    ''' </summary>
    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox2.KeyDown
        If e.KeyCode = Keys.F10 Then
            If Microsoft.VisualBasic.Right(TextBox2.Text, 1) = "%" Then
                Depo_Kodu_Ara()
            Else
                TextBox2.Text = "%" + TextBox2.Text + "%"
                Depo_Kodu_Ara()
            End If

        End If
        ' Enter in a search box hands back the grid's current row, not the text typed in the box.
        If e.KeyCode = Keys.Enter Then
            Gonder()

        End If
    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
    End Sub

    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs) Handles TextBox3.GotFocus
        TextBox3.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.F10 Then
            If Microsoft.VisualBasic.Right(TextBox3.Text, 1) = "%" Then
                Depo_Adi_Ara()
            Else
                TextBox3.Text = "%" + TextBox3.Text + "%"
                Depo_Adi_Ara()
            End If

        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()

        End If
    End Sub

    Private Sub TextBox3_LostFocus(sender As Object, e As EventArgs) Handles TextBox3.LostFocus
        TextBox3.BackColor = Color.White
    End Sub

    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.F10 Then
            If Microsoft.VisualBasic.Right(TextBox4.Text, 1) = "%" Then
                Aciklama_Ara()
            Else
                TextBox4.Text = "%" + TextBox4.Text + "%"
                Aciklama_Ara()
            End If

        End If
        If e.KeyCode = Keys.Enter Then
            Gonder()

        End If

    End Sub

    Private Sub TextBox4_LostFocus(sender As Object, e As EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Each keystroke queries the database again for the code filter.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Depo_Kodu_Ara()
    End Sub

    Private Sub TextBox3_TextChanged(sender As Object, e As EventArgs) Handles TextBox3.TextChanged
        Depo_Adi_Ara()
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        Aciklama_Ara()
    End Sub


    ''' <summary>
    ''' These four handlers page through bindepo, that is, the full list from baglan or from the
    ''' last reload after a delete.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        bindepo.MoveFirst()
    End Sub

    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        bindepo.MovePrevious()
    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        bindepo.MoveNext()
    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        bindepo.MoveLast()
    End Sub

    ''' <summary>
    ''' Opens the depot card as a child of this form's MDI parent. On a first show its Load runs
    ''' inside Show, so Formu_Sifirla runs after that load has finished.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        FrmDepoKarti.MdiParent = Me.MdiParent
        FrmDepoKarti.Show()
        FrmDepoKarti.Formu_Sifirla()


    End Sub

    ''' <summary>
    ''' Deletes the selected depot only if no stock-depot rows refer to its code. The check uses
    ''' column 1 as the code, and the delete uses column 0 as the key, both taken from the same
    ''' current row.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click

        Dim ds As New DataSet
        Dim aranan_kelime As String
        Dim sorgu_kayit As SqlCommand
        Dim sorgu_baglan As SqlDataAdapter
        aranan_kelime = "SELECT * FROM TBLSTDEPO WHERE Sirket_Kodu=@sirket AND Depo_Kodu=@depokodu"
        sorgu_kayit = New SqlCommand(aranan_kelime, baglanti)
        sorgu_kayit.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
        ' With no current cell (e.g. after a search with no hits) nothing is found here, and the delete
        ' below ends with its notice.
        sorgu_kayit.Parameters.AddWithValue("@depokodu", If(DataGridView1.CurrentCell Is Nothing, DBNull.Value, DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex).Value))
        sorgu_baglan = New SqlDataAdapter(sorgu_kayit)
        sorgu_baglan.Fill(ds, "TBLSTstokdepo")
        silbin.DataSource = ds.Tables("TBLSTstokdepo")

        ' Any rows found mean the depot is in use, and the user only gets a notice.
        If silbin.Count > 0 Then

            mesaj2 = MsgBox("Silmek Istediginiz Kayit Silinememektedir." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Stok\Depo Listesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            ' Kullanıldığı İçin Silinemez
        Else
            mesaj2 = MsgBox("Bu Kaydi Silmek Istediginizden Emin Misiniz ?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Stok\Grup Listesi", MsgBoxStyle.YesNoCancel + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            ' The question offers Yes, No and Cancel; only Yes deletes, and the other two leave
            ' everything unchanged.
            If mesaj2 = vbYes Then


                Dim sorgu_sil As String
                Dim silinecek_anahtar As Object
                Try
                    ' With no current cell this line raises NullReferenceException, which the
                    ' Catch turns into a notice and an exit before any command is built.
                    silinecek_anahtar = DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value
                    sorgu_sil = "DELETE FROM [TBLDPSABIT] WHERE Primary_Key=@anahtar AND Sirket_Kodu=@sirket"
                Catch ex As NullReferenceException
                    mesaj2 = MsgBox("Uyarı : " & Chr(13) & "Kayıtlı Olmayan Bir Veriyi Silemezsiniz" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Stok\Birim Tanımlama Kartı", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                    Exit Sub
                End Try

                Dim sorgu_kayitsil As New SqlCommand(sorgu_sil, baglanti)
                sorgu_kayitsil.Parameters.AddWithValue("@anahtar", silinecek_anahtar)
                sorgu_kayitsil.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
                Dim sorgu_baglansil As New SqlDataAdapter(sorgu_kayitsil)
                Dim datsilstok As New DataSet
                ' Fill runs the DELETE as the adapter's select command. Both key and company must
                ' match, so rows of another company with the same key are not touched.
                sorgu_baglansil.Fill(datsilstok, "DEPO")
                binkaydet.DataSource = datsilstok.Tables("DEPO")

                Dim dstestti As New DataSet
                Dim aranan_kelimetest As String


                ' Reloads the full company list after the delete, so any search filter shown
                ' before is replaced by the unfiltered list while the search boxes keep their
                ' text.
                aranan_kelimetest = "SELECT * FROM TBLDPSABIT WHERE Sirket_Kodu=@sirket"
                Dim sorgu_kayittest As New SqlCommand(aranan_kelimetest, baglanti)
                sorgu_kayittest.Parameters.AddWithValue("@sirket", FrmGiris.txtsubekodu.Text)
                Dim sorgu_baglantest As New SqlDataAdapter(sorgu_kayittest)
                sorgu_baglantest.Fill(dstestti, "depolistesi")
                ' The position moves to the first row of the old list, then the source is swapped
                ' for the new table.
                bindepo.MoveFirst()
                bindepo.DataSource = dstestti.Tables("depolistesi")
                DataGridView1.DataSource = bindepo
                DataGridView1.Refresh()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Draws 1-based row numbers in the row header. The index range check skips the column-header
    ''' row (-1) and any index outside the grid's rows.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView1.Rows.Count Then
            ' Satır numarasını al
            Dim rowNumber As String = (e.RowIndex + 1).ToString()

            ' Satır numarasını çizmek için alanı hesapla
            Dim size As SizeF = e.Graphics.MeasureString(rowNumber, DataGridView1.Font)
            ' Right-aligns the number at the header width minus the text width and centres it
            ' vertically. For example, a 22-pixel row with 14-pixel text is drawn 22/2 − 14/2 = 4
            ' pixels below the row's top.
            Dim location As PointF = New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2))

            ' Hücre resmini ve satır numarasını çiz
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            ' The default header paint comes first, so the number is drawn on top of it; setting
            ' Handled then stops the grid painting over the number.
            e.Graphics.DrawString(rowNumber, DataGridView1.Font, Brushes.Black, location)

            ' Çizimlerin üzerine tekrar çizilmesini engelle
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' A double-click anywhere on the grid hands back the current row, the same as Enter.
    ''' </summary>
    Private Sub DataGridView1_DoubleClick(sender As Object, e As EventArgs) Handles DataGridView1.DoubleClick
        Gonder()
    End Sub

    Private Sub DataGridView1_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub
End Class

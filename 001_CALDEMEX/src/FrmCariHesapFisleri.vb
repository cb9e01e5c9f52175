Imports System.Data.SqlClient

''' <summary>
''' Lists the active cash and current-account slips of the logged-in branch and acts on the selected
''' row. Menu items add a new slip of the type chosen in ComboBox1, open a slip, cancel a credit
''' card slip, delete a slip with its linked records, or open the account statement.
''' </summary>
Public Class FrmCariHesapFisleri
    ''' <summary>
    ''' Yenile binds the grid through bin, pointing it each time at a freshly filled table, so
    ''' DataGridView1 shows the result of the last query.
    ''' </summary>
    Dim bin As New BindingSource
    Dim biny As New BindingSource
    ''' <summary>
    ''' These are handed to Numara_Getir just before being joined in this order (seri, kod1, ayrac,
    ''' kod2) into TxtFisNo. Because they are fields, they keep the last call's values between
    ''' calls.
    ''' </summary>
    Dim seri, kod1, ayrac, kod2 As String
    ''' <summary>
    ''' Prepares the shared FrmCariHesapFisi instance for the slip type in ComboBox1. Depending on
    ''' the type it fetches a slip number, toggles grid columns and the card-only controls, and
    ''' resizes the form. It then shows the form as a child of this form's MdiParent and fills
    ''' txtIslemNo from IslemNoGetir. The types are tested by separate exact, case-sensitive If
    ''' blocks, so text that matches none of them only changes the caption.
    ''' </summary>
    Public Sub Ekle()
        ' The caption is set before any type test. For the two vade farki types, FrmCariHesapFisi
        ' is renamed even though a different form is opened for them.
        FrmCariHesapFisi.Text = ComboBox1.Text
        If ComboBox1.Text = "VERILEN SERBEST MESLEK MAKBUZU" Or ComboBox1.Text = "ALINAN SERBEST MESLEK MAKBUZU" Then
            ' The slip number is requested under the key "CARI FIS NO" for the branch code. If the
            ' parts came back as "A", "001", "-" and "5", TxtFisNo would read "A001-5".
            Numara_Getir("CARI FIS NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            FrmCariHesapFisi.TxtFisNo.Text = seri & kod1 & ayrac & kod2
            ' The grid sits at y = 71 instead of the y = 128 used for credit card slips, which
            ' closes the gap left by the hidden card fields. ClientSize height 471 (528 - 57)
            ' shrinks the form by the same 57 pixels.
            FrmCariHesapFisi.DataGridView3.Location = New System.Drawing.Point(12, 128 - 57)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Orani").Visible = False
            ' NullValue only sets what an empty cell displays. The rate column shows a plain 0,
            ' while amount columns show FormatNumber(0, 2), a two-decimal zero in the current
            ' culture's format.
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Orani").DefaultCellStyle.NullValue = 0
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Tutari").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Tutari").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kur_Farki_Doviz_Turu").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kur_Farki_Doviz_Turu").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Batch_No").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Batch_No").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Onay_No").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Onay_No").DefaultCellStyle.NullValue = ""
            ' Only the serbest meslek makbuzu types show a single Tutar column, placed at display
            ' index 3, with Borc and Alacak hidden.
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").Visible = True
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").DisplayIndex = 3
            FrmCariHesapFisi.DataGridView3.Columns.Item("Borc").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Alacak").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            ' These labels, text boxes and Button3 belong only to the credit card layout. Every
            ' branch except the credit card one hides them.
            FrmCariHesapFisi.Label3.Visible = False
            FrmCariHesapFisi.TextBox1.Visible = False
            FrmCariHesapFisi.Label6.Visible = False
            FrmCariHesapFisi.TextBox5.Visible = False
            FrmCariHesapFisi.Button3.Visible = False
            FrmCariHesapFisi.Label2.Visible = False
            FrmCariHesapFisi.TextBox2.Visible = False
            FrmCariHesapFisi.ClientSize = New Size(FrmCariHesapFisi.ClientSize.Width, 528 - 57)
            ' Every path makes the slip form a sibling of this list by giving it the same
            ' MdiParent. It shows the form and only then writes the IslemNoGetir result into
            ' txtIslemNo.
            If FrmVerilenVadeFarkiFaturasi.TextBox8.Text <> "Fatura Modulu" Or FrmAlinanVadeFarkiFaturasi.TextBox8.Text <> "Fatura Modulu" Then
                FrmCariHesapFisi.MdiParent = Me.MdiParent
                FrmCariHesapFisi.Show()
                FrmCariHesapFisi.txtIslemNo.Text = IslemNoGetir()
            Else
                FrmCariHesapFisi.MdiParent = Me.MdiParent
                FrmCariHesapFisi.Show()
                FrmCariHesapFisi.txtIslemNo.Text = IslemNoGetir()
            End If
        End If
        ' Seven types share the debt/credit layout. Of these, only NAKIT TAHSILAT and NAKIT ODEME
        ' skip fetching a slip number, so TxtFisNo keeps whatever it already held.
        If ComboBox1.Text = "NAKIT TAHSILAT" Or ComboBox1.Text = "NAKIT ODEME" Or ComboBox1.Text = "BORC DEKONTU" Or ComboBox1.Text = "ALACAK DEKONTU" Or ComboBox1.Text = "VIRMAN FISI" Or ComboBox1.Text = "OZEL FIS" Or ComboBox1.Text = "ACILIS FISI" Then
            If ComboBox1.Text = "BORC DEKONTU" Or ComboBox1.Text = "ALACAK DEKONTU" Or ComboBox1.Text = "VIRMAN FISI" Or ComboBox1.Text = "OZEL FIS" Or ComboBox1.Text = "ACILIS FISI" Then
                Numara_Getir("CARI FIS NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                FrmCariHesapFisi.TxtFisNo.Text = seri & kod1 & ayrac & kod2
            End If
            FrmCariHesapFisi.DataGridView3.Location = New System.Drawing.Point(12, 128 - 57)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Orani").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Orani").DefaultCellStyle.NullValue = 0
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Tutari").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Tutari").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kur_Farki_Doviz_Turu").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kur_Farki_Doviz_Turu").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Batch_No").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Batch_No").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Onay_No").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Onay_No").DefaultCellStyle.NullValue = ""
            ' This branch hides Tutar but never touches Borc, Alacak or their foreign-currency
            ' columns. Those columns therefore keep whatever visibility the shared form instance
            ' already had, including any set by an earlier Ekle call.
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.Label3.Visible = False
            FrmCariHesapFisi.TextBox1.Visible = False
            FrmCariHesapFisi.Label6.Visible = False
            FrmCariHesapFisi.TextBox5.Visible = False
            FrmCariHesapFisi.Button3.Visible = False
            FrmCariHesapFisi.Label2.Visible = False
            FrmCariHesapFisi.TextBox2.Visible = False
            ' The splitter is set to 70 here and to 60 for kur farki. The makbuz and credit card
            ' branches leave it unchanged.
            FrmCariHesapFisi.SplitContainer1.SplitterDistance = 70
            FrmCariHesapFisi.ClientSize = New Size(FrmCariHesapFisi.ClientSize.Width, 528 - 57)
            If FrmVerilenVadeFarkiFaturasi.TextBox8.Text = "Fatura Modulu" Or FrmAlinanVadeFarkiFaturasi.TextBox8.Text = "Fatura Modulu" Then
                FrmCariHesapFisi.MdiParent = Me.MdiParent
                FrmCariHesapFisi.Show()
                FrmCariHesapFisi.txtIslemNo.Text = IslemNoGetir()
            Else
                FrmCariHesapFisi.MdiParent = Me.MdiParent
                FrmCariHesapFisi.Show()
                FrmCariHesapFisi.txtIslemNo.Text = IslemNoGetir()
            End If
        End If
        ' A kur farki slip gets no slip number from Numara_Getir. It shows the KDV rate, KDV
        ' amount and currency columns and hides Tutar.
        If ComboBox1.Text = "KUR FARKI FISI" Then
            FrmCariHesapFisi.DataGridView3.Location = New System.Drawing.Point(12, 128 - 57)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Orani").Visible = True
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Orani").DefaultCellStyle.NullValue = 0
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Tutari").Visible = True
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Tutari").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kur_Farki_Doviz_Turu").Visible = True
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kur_Farki_Doviz_Turu").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Batch_No").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Batch_No").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Onay_No").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Onay_No").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.Label3.Visible = False
            FrmCariHesapFisi.TextBox1.Visible = False
            FrmCariHesapFisi.Label6.Visible = False
            FrmCariHesapFisi.TextBox5.Visible = False
            FrmCariHesapFisi.Button3.Visible = False
            FrmCariHesapFisi.Label2.Visible = False
            FrmCariHesapFisi.TextBox2.Visible = False
            FrmCariHesapFisi.SplitContainer1.SplitterDistance = 60
            FrmCariHesapFisi.ClientSize = New Size(FrmCariHesapFisi.ClientSize.Width, 528 - 57)
            If FrmVerilenVadeFarkiFaturasi.TextBox8.Text <> "Fatura Modulu" Or FrmAlinanVadeFarkiFaturasi.TextBox8.Text <> "Fatura Modulu" Then
                FrmCariHesapFisi.MdiParent = Me.MdiParent
                FrmCariHesapFisi.Show()
                FrmCariHesapFisi.txtIslemNo.Text = IslemNoGetir()
            Else
                FrmCariHesapFisi.MdiParent = Me.MdiParent
                FrmCariHesapFisi.Show()
                FrmCariHesapFisi.txtIslemNo.Text = IslemNoGetir()
            End If
        End If
        ' The credit card layout keeps the grid at y = 128 to leave room for the card fields,
        ' which it makes visible. It hides all debt and credit columns, including the
        ' foreign-currency ones, and shows Batch_No, Onay_No and Tutar. No slip number is fetched
        ' here.
        If ComboBox1.Text = "KREDI KARTI FISI" Or ComboBox1.Text = "KREDI KARTI IADE FISI" Then
            FrmCariHesapFisi.DataGridView3.Location = New System.Drawing.Point(12, 128)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Borc").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Borc").DefaultCellStyle.NullValue = 0
            FrmCariHesapFisi.DataGridView3.Columns.Item("Alacak").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Alacak").DefaultCellStyle.NullValue = 0
            FrmCariHesapFisi.DataGridView3.Columns.Item("Dovizli_Borc").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Dovizli_Borc").DefaultCellStyle.NullValue = 0
            FrmCariHesapFisi.DataGridView3.Columns.Item("Dovizli_Alacak").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Dovizli_Alacak").DefaultCellStyle.NullValue = 0
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Orani").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Orani").DefaultCellStyle.NullValue = 0
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Tutari").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kdv_Tutari").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kur_Farki_Doviz_Turu").Visible = False
            FrmCariHesapFisi.DataGridView3.Columns.Item("Kur_Farki_Doviz_Turu").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Batch_No").Visible = True
            FrmCariHesapFisi.DataGridView3.Columns.Item("Batch_No").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Onay_No").Visible = True
            FrmCariHesapFisi.DataGridView3.Columns.Item("Onay_No").DefaultCellStyle.NullValue = ""
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").Visible = True
            FrmCariHesapFisi.DataGridView3.Columns.Item("Tutar").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            FrmCariHesapFisi.Label3.Visible = True
            FrmCariHesapFisi.TextBox1.Visible = True
            FrmCariHesapFisi.Label6.Visible = True
            FrmCariHesapFisi.TextBox5.Visible = True
            FrmCariHesapFisi.Button3.Visible = True
            FrmCariHesapFisi.Label2.Visible = True
            FrmCariHesapFisi.TextBox2.Visible = True
            ' Height counts the title bar and borders, unlike the ClientSize used by the other
            ' branches.
            FrmCariHesapFisi.Height = 507
            If FrmVerilenVadeFarkiFaturasi.TextBox8.Text <> "Fatura Modulu" Or FrmAlinanVadeFarkiFaturasi.TextBox8.Text <> "Fatura Modulu" Then
                FrmCariHesapFisi.MdiParent = Me.MdiParent
                FrmCariHesapFisi.Show()
                FrmCariHesapFisi.txtIslemNo.Text = IslemNoGetir()
            Else
                FrmCariHesapFisi.MdiParent = Me.MdiParent
                FrmCariHesapFisi.Show()
                FrmCariHesapFisi.txtIslemNo.Text = IslemNoGetir()
            End If
        End If
        ' The vade farki types open their own forms and configure nothing on FrmCariHesapFisi
        ' beyond the caption.
        If ComboBox1.Text = "VERILEN VADE FARKI FATURASI" Then
            FrmVerilenVadeFarkiFaturasi.MdiParent = Me.MdiParent
            FrmVerilenVadeFarkiFaturasi.Show()
        End If
        If ComboBox1.Text = "ALINAN VADE FARKI FATURASI" Then
            FrmAlinanVadeFarkiFaturasi.MdiParent = Me.MdiParent
            FrmAlinanVadeFarkiFaturasi.Show()
        End If
    End Sub

    Private Sub FrmCariHesapFisleri_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub FrmCariHesapFisleri_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Preselects the first slip type so the combo box has a type before the first Add, then
        ' loads the list.
        ComboBox1.SelectedIndex = 0
        Yenile()
    End Sub

    ''' <summary>
    ''' Runs a parameterised query on the shared connection baglanti for the current branch's
    ''' TBLNAKIT rows, ordered by Tarih. It fills them into a new DataSet under the table name
    ''' "TBLCiHAR" and rebinds the grid. Load, cancel and delete all call it to refresh the list.
    ''' </summary>
    Public Sub Yenile()
        Dim set1 As New DataSet
        ' Only rows with F='0' appear. Delete sets F='1' on TBLNAKIT rows, and cancel removes
        ' them, so either way they drop out of this list.
        Dim yaz As String = "SELECT    *   FROM dbo.TBLNAKIT WHERE   F='0' AND   Sirket_Kodu = @Sirket_Kodu Order By Tarih"
        Dim cmd As New SqlCommand(yaz, baglanti)
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(cmd)
        da.Fill(set1, "TBLCiHAR")
        bin.MoveFirst()
        bin.DataSource = set1.Tables("TBLCiHAR")
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
        ' Sirket_Kodu and Primary_Key are only hidden and remain in the bound table. Cancel still
        ' reads Primary_Key from the hidden column of the current row.
        DataGridView1.Columns.Item("Sirket_Kodu").Visible = False
        DataGridView1.Columns.Item("Primary_Key").Visible = False
    End Sub
    Private Sub EkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EkleToolStripMenuItem.Click
        Dim Yetki As Boolean
        ' Yetki_Sorgula is given a permission code and Yetki. Only a True result lets Ekle run;
        ' otherwise a critical message showing the executable path appears.
        Yetki_Sorgula("213", Yetki)
        If Yetki = True Then
            Ekle()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    Private Sub InceleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InceleToolStripMenuItem.Click
        ' CurrentCell is Nothing when the grid has no rows, and every row-based read below would
        ' then fail.
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        Dim Yetki As Boolean
        Yetki_Sorgula("215", Yetki)
        If Yetki = True Then
            FrmCariHesapFisi.Show()
            ' The current row's IslemNo is written before Bul_Goster so that Bul_Goster loads that
            ' record. This call sets no MdiParent, so the form keeps whatever parent it already
            ' had.
            FrmCariHesapFisi.txtIslemNo.Text = DataGridView1.Item("IslemNo", DataGridView1.CurrentCell.RowIndex).Value
            FrmCariHesapFisi.Bul_Goster()
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in each row header, which is the column with index -1. Default
    ''' painting runs first via e.Paint, and Handled stops the grid from painting over the number.
    ''' For example, the row at index 4 shows "5".
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < Me.DataGridView1.Rows.Count Then
            Dim Columnvalue As String = (e.RowIndex + 1).ToString()
            Dim size As SizeF = e.Graphics.MeasureString(Columnvalue, Me.DataGridView1.Font)

            ' The number is right-aligned by subtracting its measured width from the cell width
            ' and centred vertically. With a cell height of 22 and a text height of 14, y = top +
            ' 11 - 7 = top + 4.
            Dim fontpoint As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(Columnvalue, Me.DataGridView1.Font, Brushes.Black, fontpoint)
            e.Handled = True
        End If

    End Sub

    Private Sub DataGridView1_MouseDown(sender As Object, e As MouseEventArgs) Handles DataGridView1.MouseDown
    End Sub

    ''' <summary>
    ''' Cancelling a slip first deletes its TBLNAKIT row by Primary_Key. It then marks as deleted
    ''' (F='1') the active TBLCARIHAR rows of the same branch that match the slip's Fis_No, Cari_Kod
    ''' and Cari_Adi, stamping the user name and the current time.
    ''' </summary>
    Private Sub KrediKartıFisiniİptalEtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KrediKartıFisiniİptalEtToolStripMenuItem.Click
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        Dim Yetki As Boolean
        Yetki_Sorgula("216", Yetki)
        If Yetki = True Then
            ' The answer is compared with vbYes, so any other answer leaves the data untouched.
            Dim Karar As Integer = MsgBox("Uyarı : " & vbCr & "Bu Kaydı İptal İstediginizden Eminmisiniz?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Cari\Cari Hesap Fisleri", MsgBoxStyle.Question + vbYesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            If Karar = vbYes Then
                Dim msp As String = "DELETE FROM TBLNAKIT WHERE Primary_Key=@Primary_Key"
                Dim cmdss As New SqlCommand(msp, baglanti)
                ' Convert.ToString turns a DBNull cell into an empty string instead of throwing.
                cmdss.Parameters.AddWithValue("@Primary_Key", Convert.ToString(DataGridView1.Item("Primary_Key", DataGridView1.CurrentCell.RowIndex).Value))
                Dim dass As New SqlDataAdapter(cmdss)
                cmdss.ExecuteNonQuery()
                Dim map As String
                ' The grid column is named Cari_Kodu, but the TBLCARIHAR column it is compared
                ' with is Cari_Kod.
                map = "UPDATE [TBLCARIHAR] SET f='1'," & "Kullanici=@Kullanici," & "KayitTarihi=GETDATE() WHERE Sirket_Kodu=@Sirket_Kodu AND F=0 AND Fis_No=@Fis_No AND Cari_Kod=@Cari_Kod AND Cari_Adi=@Cari_Adi"
                Dim cmd As New SqlCommand(map, baglanti)
                cmd.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
                cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                cmd.Parameters.AddWithValue("@Fis_No", Convert.ToString(DataGridView1.Item("Fis_No", DataGridView1.CurrentCell.RowIndex).Value))
                cmd.Parameters.AddWithValue("@Cari_Kod", Convert.ToString(DataGridView1.Item("Cari_Kodu", DataGridView1.CurrentCell.RowIndex).Value))
                cmd.Parameters.AddWithValue("@Cari_Adi", Convert.ToString(DataGridView1.Item("Cari_Adi", DataGridView1.CurrentCell.RowIndex).Value))
                Dim da As New SqlDataAdapter(cmd)
                cmd.ExecuteNonQuery()
                Yenile()
            End If
        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected slip by setting F='1' on the branch's active rows that carry its
    ''' number: TBLKASAISL by Belge_No, and TBLNAKIT and TBLCARIHAR by Fis_No. All three updates run
    ''' in one batch inside a transaction with XACT_ABORT ON, so a run-time error in any of them
    ''' rolls back all three. Only the kasa and cari rows get the user and time stamp.
    ''' </summary>
    Private Sub SilToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SilToolStripMenuItem.Click
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        Dim Karar As Integer = MsgBox("Uyarı : " & vbCr & "Seçili Kayıt Tüm Baglantıları ile Silinecektir. Devam Edilsin Mi ?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Cari\Cari Hesap Fişleri", MsgBoxStyle.Information + vbYesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If Karar = vbYes Then
            Dim numara As String = DataGridView1.Item("Fis_No", DataGridView1.CurrentCell.RowIndex).Value
            Dim stm As String = "SET XACT_ABORT ON BEGIN TRAN" & vbCr & "UPDATE TBLKASAISL SET F='1'," & "Kullanici=@Kullanici," & "KayitTarihi=GETDATE() WHERE Belge_No=@Numara AND F=0 AND Sirket_Kodu=@Sirket_Kodu UPDATE TBLNAKIT SET F='1'  WHERE Fis_No=@Numara AND F=0 AND " & " Sirket_Kodu=@Sirket_Kodu UPDATE TBLCARIHAR SET F='1'," & "Kullanici=@Kullanici," & "KayitTarihi=GETDATE() WHERE Fis_No=@Numara AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & vbCr & "COMMIT TRAN"
            Dim cmm As New SqlCommand(stm, baglanti)
            cmm.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
            ' If(numara, "") passes an empty string in place of Nothing, so the parameter always
            ' has a value.
            cmm.Parameters.AddWithValue("@Numara", If(numara, ""))
            cmm.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            cmm.ExecuteNonQuery()
            Yenile()
        End If
    End Sub

    ''' <summary>
    ''' Opens the account statement for the current row's account. The form is shown first, then its
    ''' code and name boxes are filled, and Goster is called last so it reads the filled values.
    ''' </summary>
    Private Sub HesapEkstreToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HesapEkstreToolStripMenuItem.Click
        If DataGridView1.CurrentCell Is Nothing Then Exit Sub
        FrmCariHesapHareketleri.MdiParent = Me.MdiParent
        FrmCariHesapHareketleri.Show()
        FrmCariHesapHareketleri.TxtCariKodu.Text = DataGridView1.Item("Cari_Kodu", DataGridView1.CurrentCell.RowIndex).Value
        FrmCariHesapHareketleri.TxtCariAdi.Text = DataGridView1.Item("Cari_Adi", DataGridView1.CurrentCell.RowIndex).Value
        FrmCariHesapHareketleri.Goster()
    End Sub
    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs) Handles GroupBox1.Enter

    End Sub
End Class

' Backs the customer card form: it numbers grid rows, keeps paired code and name combo boxes in
' step through table lookups, switches the identity fields between person and company, and formats
' IBAN and phone text on leaving a box. It also adds, deletes and navigates the customer's IBAN
' records, copies a customer card under a newly issued code, and builds a reconciliation report.
' Every query runs on the shared connection baglanti, and most are limited to the company code in
' FrmGiris.txtsubekodu. Number issuing always calls Numara_Getir before Numara_Kaydet, passing the
' shared seri, kod1, ayrac and kod2 fields between them.
Imports System.Data.SqlClient

Partial Public Class FrmCariKart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Paints the 1-based row number in the row header of DataGridCariListe; the same body is
    ''' repeated for DataGridView7 and DataGridView1.
    ''' </summary>
    Private Sub DataGridView6_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridCariListe.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridCariListe.Rows.Count Then
            'Satır numarasını ekliyor
            Dim rowIdx As String = (e.RowIndex + 1).ToString()
            Dim sizef As SizeF = e.Graphics.MeasureString(rowIdx, DataGridCariListe.Font)
            ' X right-aligns the text to the header width, and Y centres it vertically; for
            ' example, a 22-pixel cell with 13-pixel-high text puts the text 4.5 pixels below the
            ' cell top.
            Dim p As PointF = New PointF((e.CellBounds.Width - sizef.Width), (e.CellBounds.Y + ((e.CellBounds.Height / 2) - (sizef.Height / 2))))
            ' The default parts are painted first so the number is drawn on top of the background
            ' and borders, not hidden by them.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridCariListe.Font, Brushes.Black, p)
            ' Handled stops the grid from running its own header painting, which would paint over
            ' the number.
            e.Handled = True
        End If
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxIlKodu.SelectedIndexChanged
        Dim deger As String = ""
        ' Doubling single quotes keeps a quote in the combo text from ending the SQL literal, so
        ' a'b is sent as a''b; the value of the Il column from the matching TBLIL row is then
        ' shown in CBoxIl.
        strdeger_al("SELECT * FROM TBLIL WHERE IL_kodu='" & Replace(CBoxIlKodu.Text, "'", "''") & "'", "Il", "", deger)
        Me.CBoxIl.Text = deger
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxIlce.SelectedIndexChanged
        Dim deger As String = ""
        ' Works in the other direction from the district code handler below: a district name is
        ' looked up to fill its code.
        strdeger_al("SELECT * FROM TBLIL WHERE ILce='" & Replace(CBoxIlce.Text, "'", "''") & "'", "Ilce_kodu", "", deger)
        Me.CBoxIlceKodu.Text = deger
    End Sub

    Private Sub ComboBox7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxIlceKodu.SelectedIndexChanged
        Dim deger As String = ""
        ' Fills the district name from the district code, so the name and code combo boxes can
        ' each be set from the other.
        strdeger_al("SELECT * FROM TBLIL WHERE ILce_kodu='" & Replace(CBoxIlceKodu.Text, "'", "''") & "'", "Ilce", "", deger)
        Me.CBoxIlce.Text = deger
    End Sub

    ''' <summary>
    ''' Checked means a sole proprietorship: the tax number box is cleared and locked, and the
    ''' national ID, first name and last name boxes are opened. Unchecked is the reverse. Both
    ''' branches clear all four boxes, so switching the mode always drops what was typed in them.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSahisSirketi.CheckedChanged
        If CheckSahisSirketi.Checked = True Then
            ' The check box label is shown in bold while the mode is on and in regular type while
            ' it is off.
            Dim f As New FontStyle
            f = FontStyle.Bold
            CheckSahisSirketi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, f)
            TxtVKN.Text = ""
            TxtVKN.Enabled = False
            TxtTCKNo.Enabled = True
            TxtAd.Enabled = True
            TxtSoyad.Enabled = True
            TxtTCKNo.Text = ""
            TxtAd.Text = ""
            TxtSoyad.Text = ""
            TxtAd.Focus()
        Else
            Dim f As New FontStyle
            f = FontStyle.Regular
            CheckSahisSirketi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8, f)
            TxtTCKNo.Text = ""
            TxtAd.Text = ""
            TxtSoyad.Text = ""
            TxtTCKNo.Enabled = False
            TxtAd.Enabled = False
            TxtSoyad.Enabled = False
            TxtVKN.Enabled = True
            TxtVKN.Text = ""
            TxtVKN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Inserts the IBAN row, refreshes through TabControl1_Click, and then locks the Add button
    ''' until ToolStripButton1 clears the fields. This allows one insert for each clear.
    ''' </summary>
    Private Sub BindingNavigatorAddNewItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorAddNewItem.Click
        IbanEkle()
        ' The integer 0 is passed as the sender; this is the same refresh call that is made after
        ' a delete.
        TabControl1_Click(0, e)
        TextBox36.Focus()
        BindingNavigatorAddNewItem.Enabled = False
        ToolStripButton1.Enabled = True
    End Sub
    ''' <summary>
    ''' Inserts one TBLCARIIBAN row from the card's code and name and the IBAN input boxes. The row
    ''' is stamped with the logged-in company code.
    ''' </summary>
    Public Sub IbanEkle()
        Dim Kayıtsorgusu As String
        Kayıtsorgusu = "INSERT INTO [TBLCARIIBAN] " & _
              " ([Cari_Kod] " & _
              " ,[Cari_Adi] " & _
              " ,[Banka_Adi] " & _
              " ,[Sube_Kodu_Adi] " & _
              " ,[Iban_No] " & _
              " ,[Hesap_Sahibi] " & _
              " ,[Hesap_Kodu] " & _
              " ,[Hesap_No] " & _
              " ,[Doviz_Turu] " & _
              " ,[Sirket_Kodu]) " & _
              " VALUES " & _
              " (@Cari_Kod " & _
              " ,@Cari_Adi " & _
              " ,@Banka_Adi " & _
              " ,@Sube_Kodu_Adi " & _
              " ,@Iban_No " & _
              " ,@Hesap_Sahibi " & _
              " ,@Hesap_Kodu " & _
              " ,@Hesap_No " & _
              " ,@Doviz_Turu " & _
              " ,@Sirket_Kodu) "
        ' baglanti must already be open, because ExecuteNonQuery on a closed SqlConnection throws.
        Dim Kayıtkomutu As New SqlCommand(Kayıtsorgusu, baglanti)
        ' A string longer than a parameter's declared VarChar size is cut down to that size when
        ' it is sent.
        Kayıtkomutu.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = Me.TxtCariKodu.Text
        Kayıtkomutu.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Me.TxtCariAdi.Text
        Kayıtkomutu.Parameters.Add("@Banka_adi", SqlDbType.VarChar, 250).Value = Me.TextBox36.Text
        Kayıtkomutu.Parameters.Add("@Sube_Kodu_Adi", SqlDbType.VarChar, 250).Value = Me.TextBox37.Text
        Kayıtkomutu.Parameters.Add("@Iban_No", SqlDbType.VarChar, 50).Value = Me.TextBox39.Text
        Kayıtkomutu.Parameters.Add("@Hesap_Sahibi", SqlDbType.VarChar, 250).Value = Me.ComboBox8.Text
        Kayıtkomutu.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = Me.TextBox41.Text
        Kayıtkomutu.Parameters.Add("@Hesap_No", SqlDbType.VarChar, 50).Value = Me.TextBox38.Text
        Kayıtkomutu.Parameters.Add("@Doviz_turu", SqlDbType.VarChar, 50).Value = Me.ComboBox9.Text
        ' The company code comes from the login form, which ties the row to the current company.
        Kayıtkomutu.Parameters.Add("@Sirket_kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Kayıtkomutu.CommandType = CommandType.Text
        Kayıtkomutu.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Gives DataGridView7 the same row-number header painting as DataGridCariListe.
    ''' </summary>
    Private Sub DataGridView7_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView7.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView7.Rows.Count Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()
            Dim sizef As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView7.Font)
            Dim p As PointF = New PointF((e.CellBounds.Width - sizef.Width), (e.CellBounds.Y + ((e.CellBounds.Height / 2) - (sizef.Height / 2))))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridView7.Font, Brushes.Black, p)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Groups the IBAN into blocks of four by inserting spaces at indexes 4, 9, 14, 19, 24 and 29.
    ''' For example, a 26-character IBAN becomes 32 characters in seven groups, the last group
    ''' having two characters.
    ''' </summary>
    Private Sub TextBox39_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox39.LostFocus
        Try
            If TextBox39.Text <> "" Then
                ' If the fifth character is already a space, the text is taken as formatted and
                ' left alone, so leaving the box again does not add more spaces.
                If Mid(TextBox39.Text, 5, 1) <> " " Then
                    Dim i As Integer = 4
                    ' Each inserted space shifts the later text one place, so the step is 5 (4 +
                    ' 1). An index past the current length makes Insert throw, and the empty Catch
                    ' then keeps the spaces already inserted; all six are inserted only if the
                    ' entry has at least 24 characters.
                    While i <= 33
                        TextBox39.Text = TextBox39.Text.Insert(i, " ")
                        i += 4
                        i += 1
                    End While

                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Clicking a row of the IBAN grid loads that row into the edit boxes through
    ''' Ibanbilgilerigetir.
    ''' </summary>
    Private Sub DataGridView7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView7.Click
        Ibanbilgilerigetir()
    End Sub

    ''' <summary>
    ''' After a Yes confirmation, deletes the IBAN row that holds the grid's current cell, then
    ''' refreshes and returns focus to the bank name box.
    ''' </summary>
    Private Sub BindingNavigatorDeleteItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorDeleteItem.Click
        Dim dialogresult As Integer
        dialogresult = MsgBox("Uyarı : " & vbCr & "Secili Kayıt Silinecektir Devam Edilsin Mi?" & vbCr & vbCr & _
                   "Dizin : " & vbCr & (Application.ExecutablePath) & vbCr & vbCr & _
                   "Gecerli Modul : Cari\Cari Kart", MsgBoxStyle.Question Or MsgBoxStyle.YesNo Or MsgBoxStyle.MsgBoxHelp, "© Kuzey Bilişim")
        If dialogresult = vbYes Then
            Using komut As New SqlCommand("DELETE FROM  TBLCARIIBAN  WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu", baglanti)
                ' The key is read from the current row, so a NullReferenceException is raised if
                ' the grid has no current cell; the Sirket_Kodu condition limits the delete to the
                ' logged-in company.
                komut.Parameters.AddWithValue("@Primary_Key", DataGridView7.Item("Primary_Key", DataGridView7.CurrentCell.RowIndex).Value)
                komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                komut.CommandType = CommandType.Text
                komut.ExecuteNonQuery()
            End Using
            TabControl1_Click(0, e)
            TextBox36.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each navigator button moves the biniban binding source first and then calls
    ''' Ibanbilgilerigetir, so that the edit boxes follow the new position.
    ''' </summary>
    Private Sub BindingNavigatorMoveLastItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveLastItem.Click
        biniban.MoveLast()
        Ibanbilgilerigetir()
    End Sub

    Private Sub BindingNavigatorMoveNextItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveNextItem.Click
        biniban.MoveNext()
        Ibanbilgilerigetir()
    End Sub

    Private Sub BindingNavigatorMovePreviousItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        biniban.MovePrevious()
        Ibanbilgilerigetir()
    End Sub

    Private Sub BindingNavigatorMoveFirstItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        biniban.MoveFirst()
        Ibanbilgilerigetir()
    End Sub

    ''' <summary>
    ''' Formats a phone number by inserting spaces at indexes 1, 5, 9, 12 and 15. An 11-digit number
    ''' is grouped 1-3-3-2-2, and the fifth insert falls right after the last digit.
    ''' </summary>
    Private Sub TextBox5_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTelefon1.LostFocus
        Try
            Dim i As Integer = 0
            If TxtTelefon1.Text <> "" Then

                ' If the second character is already a space, the text is taken as formatted and
                ' skipped.
                If Mid(TxtTelefon1.Text, 2, 1) <> " " Then
                    i = 1
                    ' Up to index 7 each step is 4 (3 + 1), for the three-digit groups; after that
                    ' each step is 3 (2 + 1), for the two-digit groups. Shorter input stops when
                    ' Insert throws.
                    While i <= 15
                        If i <= 7 Then
                            TxtTelefon1.Text = TxtTelefon1.Text.Insert(i, " ")
                            i += 3
                        Else
                            TxtTelefon1.Text = TxtTelefon1.Text.Insert(i, " ")
                            i += 2
                        End If
                        i += 1
                    End While
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same phone grouping to TextBox27.
    ''' </summary>
    Private Sub TextBox27_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox27.LostFocus
        Try
            Dim i As Integer = 0
            If TextBox27.Text <> "" Then

                If Mid(TextBox27.Text, 2, 1) <> " " Then
                    i = 1
                    While i <= 15
                        If i <= 7 Then
                            TextBox27.Text = TextBox27.Text.Insert(i, " ")
                            i += 3
                        Else
                            TextBox27.Text = TextBox27.Text.Insert(i, " ")
                            i += 2
                        End If
                        i += 1
                    End While
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same phone grouping to TextBox9.
    ''' </summary>
    Private Sub TextBox9_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox9.LostFocus
        Try
            Dim i As Integer = 0
            If TextBox9.Text <> "" Then

                If Mid(TextBox9.Text, 2, 1) <> " " Then
                    i = 1
                    While i <= 15
                        If i <= 7 Then
                            TextBox9.Text = TextBox9.Text.Insert(i, " ")
                            i += 3
                        Else
                            TextBox9.Text = TextBox9.Text.Insert(i, " ")
                            i += 2
                        End If
                        i += 1
                    End While
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same phone grouping to TextBox8.
    ''' </summary>
    Private Sub TextBox8_LostFocus1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox8.LostFocus
        Try
            Dim i As Integer = 0
            If TextBox8.Text <> "" Then

                If Mid(TextBox8.Text, 2, 1) <> " " Then
                    i = 1
                    While i <= 15
                        If i <= 7 Then
                            TextBox8.Text = TextBox8.Text.Insert(i, " ")
                            i += 3
                        Else
                            TextBox8.Text = TextBox8.Text.Insert(i, " ")
                            i += 2
                        End If
                        i += 1
                    End While
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the country name from the selected country code, using the same quote-doubled lookup
    ''' in TBLULK.
    ''' </summary>
    Private Sub ComboBox10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxUlkeKodu.SelectedIndexChanged
        Dim deger As String = ""
        strdeger_al("SELECT * FROM TBLULK WHERE ulke_kodu='" & Replace(CBoxUlkeKodu.Text, "'", "''") & "'", "ulke_adi", "", deger)
        Me.CBoxUlke.Text = deger

    End Sub

    ''' <summary>
    ''' The reverse lookup, which fills the country code from the country name.
    ''' </summary>
    Private Sub ComboBox11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBoxUlke.SelectedIndexChanged
        Dim deger As String = ""
        strdeger_al("SELECT * FROM TBLULK WHERE ulke_adi='" & Replace(CBoxUlke.Text, "'", "''") & "'", "ulke_kodu", "", deger)
        Me.CBoxUlkeKodu.Text = deger

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

    End Sub

    ''' <summary>
    ''' PictureBox2 is shown only while CheckBox2 is checked.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            PictureBox2.Visible = True

        Else

            PictureBox2.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Opens the default FrmTigKarti instance as a child of this form's MDI parent. TextBox3 is set
    ''' to "Cari Kart", which names this form as the caller.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        FrmTigKarti.TextBox3.Text = "Cari Kart"
        FrmTigKarti.MdiParent = Me.MdiParent
        FrmTigKarti.Show()
    End Sub

    ''' <summary>
    ''' Clears the card, then builds a new customer code by joining seri, kod1, ayrac and kod2 in
    ''' that order.
    ''' </summary>
    Sub YeniKayıt()
        Temizle()
        ' Numara_Getir fills the four shared number fields that the next two lines use.
        Numara_Getir("CARI KOD", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        TxtCariKodu.Text = seri & kod1 & ayrac & kod2
        ' The number is saved right away, so it is used up even if the new card is never saved.
        Numara_Kaydet(seri, kod1, ayrac, kod2, "CARI KOD", FrmGiris.txtsubekodu.Text)
        TabPage1.Select()
    End Sub
    ''' <summary>
    ''' Gives DataGridView1 the same row-number header painting as DataGridCariListe.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView1.Rows.Count Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()
            Dim sizef As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView1.Font)
            Dim p As PointF = New PointF((e.CellBounds.Width - sizef.Width), (e.CellBounds.Y + ((e.CellBounds.Height / 2) - (sizef.Height / 2))))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridView1.Font, Brushes.Black, p)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the IBAN input boxes and swaps which of the two buttons is enabled, so that Add is
    ''' usable again.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        TextBox36.Text = ""
        TextBox37.Text = ""
        TextBox38.Text = ""
        TextBox39.Text = ""
        ComboBox8.Text = ""
        ComboBox9.Text = ""
        BindingNavigatorAddNewItem.Enabled = True
        ToolStripButton1.Enabled = False
        TextBox36.Focus()
    End Sub

    ''' <summary>
    ''' Copies the selected customer card into a new TBLCARI row under a freshly issued customer
    ''' code, after a Yes confirmation.
    ''' </summary>
    Private Sub KopyalaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopyalaToolStripMenuItem.Click
        mesaj = MsgBox("Uyarı : " & vbCr & "Secili Cari Kart Kopyalanacaktır. Devam Edilsin Mi ?" & vbCr & vbCr & _
                   "Dizin : " & vbCr & (Application.ExecutablePath) & vbCr & vbCr & _
                   "Gecerli Modul : Cari\Cari Kart", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.MsgBoxHelp, "© Kuzey Bilişim")
        If mesaj = vbYes Then
            ' The source row is found by the Primary_Key of the current cell's row in the customer
            ' list.
            Dim anahtar As Integer = DataGridCariListe.Item("Primary_Key", DataGridCariListe.CurrentCell.RowIndex).Value
            ' The new code is built the same way as in YeniKayıt, but Numara_Kaydet runs only
            ' after the insert has succeeded.
            Numara_Getir("CARI KOD", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            Dim strCariKod As String = seri & kod1 & ayrac & kod2
            ' XACT_ABORT ON rolls back the whole transaction on any runtime error. The INSERT
            ' names no columns, so the select list must match TBLCARI's columns in order; the last
            ' two columns get the current user name and GETDATE(). A column added to the table
            ' requires the same change here.
            Dim C_Kopyalama As String = "SET XACT_ABORT ON BEGIN TRAN       declare @Yeni_Cari_Kod as varchar(50)  set @Yeni_Cari_Kod =@CariKod  INSERT INTO TBLCARI  Select @Yeni_Cari_Kod,[Cari_Adi],[Adres],[Ulke_Kodu],[Ulke],[Il_Kodu],[Il],[Ilce_Kodu],[Ilce],[Posta_Kodu],[Sahis_Sirketi],[Ad],[Soyad],[Vergi_Dairesi],[TC_Kimlik_No],[Vergi_Kimlik_No],[Telefon1],[Telefon1_Dahili],[Telefon2],[Telefon2_Dahili],[Cep_Telefonu],[Fax],[Fax_Dahili],[Ilgili_Kisi],[E_Posta],[Web_Sayfa],[Cari_Tipi],[Plasiyer_Kodu],[Plasiyer_Adi],[Mutabakat_Tarihi],[Vade_Gunu],[Iskonto_Orani],[Fiyat_Turu],[Hesap_Limiti],[Kilit],[Resim],[Aciklama],[Sirket_Kodu],[Trans],[Cari_Grup],[Senaryo],[E_Fatura],[TIG_Kodu],@Kullanici,GETDATE() FROM TBLCARI   WHERE Primary_Key='" & anahtar & "' COMMIT TRAN"
            Dim k_kopyalama As New SqlCommand(C_Kopyalama, baglanti)
            k_kopyalama.Parameters.AddWithValue("@CariKod", strCariKod)
            k_kopyalama.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
            ' If the insert throws, the code below is not reached, so the number is not saved and
            ' stays available for the next request.
            k_kopyalama.ExecuteNonQuery()
            ''Veritabanına Kaydediyor
            Numara_Kaydet(seri, kod1, ayrac, kod2, "CARI KOD", FrmGiris.txtsubekodu.Text)
            ''Veritabanına Kaydediyor sonları
            MsgBox("Cari Kart Basarıyla Kopyalandı.", MsgBoxStyle.OkOnly, "© Kuzey Bilişim")
        Else
            Exit Sub
        End If
    End Sub
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        GroupBox13.Visible = False
    End Sub

    ''' <summary>
    ''' Loads the company's designs named MtbktFrm into DataGridView10, lists their names in
    ''' ListView1 with image index 0, and opens the design picker group box.
    ''' </summary>
    Sub Dizayn_Ac()
        Dim Ds_Dizayn As New DataSet
        Dim Bnd_Dizayn As New BindingSource
        Dim a_sorgu As String = "SELECT * FROM TBLDZYN WHERE Dizayn_Adi='MtbktFrm' AND Sirket_Kodu=@Sirket_Kodu"
        Dim k_sorgu As New SqlCommand(a_sorgu, baglanti)
        k_sorgu.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim Da_Dizayn As New SqlDataAdapter(k_sorgu)
        Da_Dizayn.Fill(Ds_Dizayn, "dizayn")
        Bnd_Dizayn.DataSource = Ds_Dizayn.Tables("dizayn")
        DataGridView10.DataSource = Bnd_Dizayn
        DataGridView10.Refresh()
        ListView1.Items.Clear()
        Dim m As Integer = 0
        ' The loop bound is the binding source count, and each name is read back from the grid row
        ' at the same index.
        For m = 0 To Bnd_Dizayn.Count - 1
            Me.ListView1.Items.Add(DataGridView10.Item("Dizayn_Adi", m).Value, 0)
        Next
        ' Centres the picker on the form; for example, an 800-pixel-wide form and a 400-pixel-wide
        ' box give an X of 200.
        GroupBox13.Location = New Point(CInt((Me.Width - Me.GroupBox13.Width) / 2), CInt((Me.Height - Me.GroupBox13.Height) / 2))
        GroupBox13.Visible = True
    End Sub
    ''' <summary>
    ''' Builds the reconciliation report for one customer from two tables: the customer's TBLCARI
    ''' row and a one-row balance result. It then previews the report when goruntu is "show" and
    ''' opens the report designer for any other value.
    ''' </summary>
    Public Sub Mutabakat_Hazırla(ByVal Dizayn_Adi As String, ByVal Cari_Kod As String, ByVal goruntu As String)
        '' Cari listesi listesi doldur
        Dim caricek As String = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
        ' Sums Borc_Bakiye minus Alacak_Bakiye for rows with F='0' from January 1 of the card's
        ' reconciliation year up to the reconciliation date. For ALICI or KEFIL, a negative
        ' balance is labelled ALACAK and any other balance BORC; for SATICI or DIGER the labels
        ' are swapped. For example, -250 gives ALACAK for ALICI and BORC for SATICI. With no
        ' matching movements the balance is NULL, so the label is NULL too, as it is for any other
        ' customer type.
        Dim carialacak As String = " declare @caritip as varchar(50)  declare @tip as varchar(50)  declare @bakiye as money  declare @mutabakattarihi as datetime  declare @yil as varchar(4)  set @mutabakattarihi=(SELECT Mutabakat_Tarihi  from TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu)  set @yil=year(@mutabakattarihi)  set @caritip=(SELECT Cari_Tipi from TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu)  set @bakiye=(SELECT     SUM(Borc_Bakiye) - SUM(Alacak_Bakiye) AS Bakiye  FROM         dbo.TBLCARIHAR where (Tarih BETWEEN @yil+'-01-01 00:00:00' AND @mutabakattarihi AND Cari_Kod = @Cari_Kod AND F='0' AND Sirket_Kodu=@Sirket_Kodu)  GROUP BY Cari_Kod)  if (@caritip='ALICI' or @caritip='KEFIL')  begin  set @tip=(SELECT case    when @bakiye<0 then 'ALACAK'  when @bakiye>=0 then 'BORC'  end )  end   if (@caritip='SATICI' or @caritip='DIGER')  begin  set @tip=(SELECT case    when @bakiye<0 then 'BORC'  when @bakiye>=0 then 'ALACAK'  end )  end  Select @tip as Borc_Alacak,@bakiye as Bakiye "


        Dim bnd_caricek As New BindingSource ' Yüklenen listenin kaynağı
        Dim ds_caricek As New DataSet
        Dim katagor As String = caricek
        Dim komut As New SqlClient.SqlCommand(katagor, baglanti)
        komut.Parameters.AddWithValue("@Cari_Kod", Cari_Kod)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DA_CARICEK As New SqlDataAdapter(komut)
        komut.ExecuteNonQuery()
        Dim cari_tablo_caricek As New DataTable
        DA_CARICEK.Fill(cari_tablo_caricek)

        '' Cari listesi listesi doldur

        Dim bnd_carialacak As New BindingSource ' Yüklenen listenin kaynağı
        Dim ds_carialacak As New DataSet
        Dim katago As String = carialacak
        Dim komuta As New SqlClient.SqlCommand(katago, baglanti)
        komuta.Parameters.AddWithValue("@Cari_Kod", Cari_Kod)
        komuta.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DA_CARIALACAK As New SqlDataAdapter(komuta)
        komuta.ExecuteNonQuery()
        Dim cari_tablo_carialacak As New DataTable
        DA_CARIALACAK.Fill(cari_tablo_carialacak)

        ' report1 is a shared field that is replaced on each call. The layout is read from the
        ' raporlar folder under the startup path, using the chosen design name plus .frx.
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        ' The names "Cari Bilgiler" and "Bakiye Bilgileri" must match the data source names used
        ' in the .frx layout, and both sources are enabled so the report can use them.
        report1.RegisterData(cari_tablo_caricek, "Cari Bilgiler")
        report1.RegisterData(cari_tablo_carialacak, "Bakiye Bilgileri")
        report1.GetDataSource("Cari Bilgiler").Enabled = True
        report1.GetDataSource("Bakiye Bilgileri").Enabled = True
        ' Only the preview path hides the picker; the designer path leaves it open.
        If goruntu = "show" Then
            report1.Show()
            Me.GroupBox13.Visible = False
        Else
            report1.Design()
        End If
    End Sub
    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        Try
            ' Any exception, including one thrown inside Mutabakat_Hazırla, causes one retry after
            ' selecting ListView1; a second failure is shown to the user.
            Mutabakat_Hazırla(ListView1.FocusedItem.Text, DataGridCariListe.Item("Cari_Kod", DataGridCariListe.CurrentCell.RowIndex).Value, "design")
        Catch ex As Exception
            ListView1.Select()
            Try
                Mutabakat_Hazırla(ListView1.FocusedItem.Text, DataGridCariListe.Item("Cari_Kod", DataGridCariListe.CurrentCell.RowIndex).Value, "design")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Does the same as Button16 with "show", so a successful run previews the report and closes
    ''' the picker.
    ''' </summary>
    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        Try
            Mutabakat_Hazırla(ListView1.FocusedItem.Text, DataGridCariListe.Item("Cari_Kod", DataGridCariListe.CurrentCell.RowIndex).Value, "show")
        Catch ex As Exception
            ListView1.Select()
            Try
                Mutabakat_Hazırla(ListView1.FocusedItem.Text, DataGridCariListe.Item("Cari_Kod", DataGridCariListe.CurrentCell.RowIndex).Value, "show")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub

    Private Sub MutabakatFormuHazırlaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MutabakatFormuHazırlaToolStripMenuItem.Click
        Dizayn_Ac()
    End Sub

    ''' <summary>
    ''' Deleting a customer card needs permission 204, which Yetki_Sorgula reports through
    ''' yetkivarmi; without it a warning is shown and nothing is deleted.
    ''' </summary>
    Private Sub BtnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click
        Dim yetkivarmi As Boolean
        ' Sil gets the Primary_Key of the current customer row only when the permission check
        ' succeeds.
        Yetki_Sorgula("204", yetkivarmi)
        If yetkivarmi = True Then
            Sil(DataGridCariListe.Item("Primary_Key", DataGridCariListe.CurrentCell.RowIndex).Value)
        Else
            Dim Uyari3 As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & (Application.ExecutablePath) & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Kuzey Bilişim")
        End If
    End Sub

End Class

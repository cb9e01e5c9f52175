' Handles the invoice form's electronic-invoice actions: status queries, e-mail sending, PDF
' viewing and template preview, design and printing. Most menu actions first call Yetki_Sorgula
' with a permission code and act only when it sets the flag to True; otherwise the same warning
' box is shown. Status results are written back to TBL_SGFATURA through the shared connection
' baglanti, keyed by FrmGiris.txtsubekodu.Text and the row's Primary_Key. Because no command opens
' the connection, baglanti must already be open. Grid actions read the grid's current cell, so a
' row must be selected first.
Imports RestSharp
Imports CALDEMEX.ResponseModel
Imports System.ComponentModel

Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Queries one invoice's status and overwrites its TBL_SGFATURA row with the result. The query
    ''' follows senaryo, while the flags follow the profile_id in the response. Nothing is returned,
    ''' and the grid is not reloaded here.
    ''' </summary>
    Public Sub DurumGuncelle(UUID As String, PrimaryKey As Integer, senaryo As String)
        Dim eArsivOzelDurum As Boolean
        Dim durumsonucu As Mim_EFaturaDurumSonucu

        ' Any other scenario, including TEMELFATURA, TICARIFATURA or an empty string, goes to the
        ' e-invoice status query.
        If senaryo = "EARSIVFATURA" Then
            durumsonucu = Mim_EArsivDurumSorgula(UUID)
        Else
            durumsonucu = Mim_EFaturaDurumSorgula(UUID)
        End If

        ' All four response codes and messages go into one text, which is stored as the detailed
        ' status description. For example, codes 1300 and 1300 with message "ok" and summary
        ' "done" give one readable line.
        Dim sonuc As String = "Satatus Code :" & durumsonucu.status_code & ", gibstatuscode : " & durumsonucu.gib_status_code & ", gibmessage: " & durumsonucu.gib_status_message & " gibsummary : " & durumsonucu.gib_status_summary

        ' The flag is True only when the response profile is EARSIVFATURA and its status code is
        ' exactly "2003". It is later written to the Iptal column as "True" or "False".
        If durumsonucu.profile_id = "EARSIVFATURA" And durumsonucu.status_code = "2003" Then

            eArsivOzelDurum = True
        Else
            eArsivOzelDurum = False
        End If

        Dim ftdurum As String = durumsonucu.status_code
        Dim ftdurumaciklamasi As String = durumsonucu.status
        Dim ftdurumdetayliaciklamasi As String = sonuc
        Dim ftzarfkod As String = ""
        ' The envelope number and date are not taken from the response, so every update writes an
        ' empty Zarf_No and this fixed date.
        Dim ftzarftarih As Date = "1900-01-01"
        Dim cevapdurumkodu, cevapdurumaciklamasi, cevapdurumdetayliaciklamasi, cevap, ftcevap, ftcevaptarihi, ftcevapnotu As String

        ' Reply fields are filled only for TICARIFATURA. For any other profile they stay Nothing
        ' and are written as empty strings by the coalescing below.
        If durumsonucu.profile_id = "TICARIFATURA" Then
            ' Reads as "reply is not Nothing". Only then are the reply's status code, status and
            ' message copied. The answer, note and reply date stay empty or fixed either way.
            If durumsonucu.reply Is Nothing = False Then
                cevapdurumkodu = durumsonucu.reply.status_code
                cevapdurumaciklamasi = durumsonucu.reply.status

                cevapdurumdetayliaciklamasi = durumsonucu.reply.message
                cevap = ""
                ftcevap = ""
                ftcevaptarihi = "1900-01-01"
                ftcevapnotu = ""
            Else
                cevap = ""
                ftcevap = ""
                cevapdurumkodu = ""
                cevapdurumaciklamasi = ""

                cevapdurumdetayliaciklamasi = ""
                ftcevaptarihi = "1900-01-01"
                ftcevapnotu = ""
            End If
        End If

        ' Every call overwrites all twelve status and reply columns of the one row that matches
        ' both the company code and the primary key. Columns not carried in the response are
        ' cleared.
        Dim KomutSatir2 As String = "UPDATE [TBL_SGFATURA]  SET  [Cevap_Durum_Kodu] =@Cevap_Durum_Kodu   ,[Cevap_Durum_Aciklamasi] = @Cevap_Durum_Aciklamasi  ,[Cevap_Durum_Aciklamasi_Detay] = @Cevap_Durum_Aciklamasi_Detay  ,[Fatura_Cevabi] =@Fatura_Cevabi   ,[Fatura_Cevap_Notu] = @Fatura_Cevap_Notu  ,[Fatura_Cevap_Tarihi] = @Fatura_Cevap_Tarihi  ,[Fatura_Durum_Kodu] = @Fatura_Durum_Kodu  ,[Fatura_Durum_Aciklamasi] = @Fatura_Durum_Aciklamasi  ,[Fatura_Durum_Aciklamasi_Detay] =@Fatura_Durum_Aciklamasi_Detay   ,[Zarf_No] = @Zarf_No ,[Zarf_Tarihi] =@Zarf_Tarihi   ,[Iptal] =@Iptal  WHERE Sirket_Kodu=@Sirket_Kodu AND Primary_Key=@Primary_Key"
        Dim Komut2 As New SqlClient.SqlCommand(KomutSatir2, baglanti)
        ' If(x, "") turns a Nothing variable into an empty string, so every parameter has a value
        ' when the command runs.
        Komut2.Parameters.AddWithValue("@Cevap_Durum_Kodu", If(cevapdurumkodu, ""))
        Komut2.Parameters.AddWithValue("@Cevap_Durum_Aciklamasi", If(cevapdurumaciklamasi, ""))
        Komut2.Parameters.AddWithValue("@Cevap_Durum_Aciklamasi_Detay", If(cevapdurumdetayliaciklamasi, ""))
        Komut2.Parameters.AddWithValue("@Fatura_Cevabi", If(ftcevap, ""))
        Komut2.Parameters.AddWithValue("@Fatura_Cevap_Notu", If(ftcevapnotu, ""))
        ' The reply date is passed as text: "1900-01-01" when set, otherwise an empty string.
        Komut2.Parameters.AddWithValue("@Fatura_Cevap_Tarihi", If(ftcevaptarihi, ""))
        Komut2.Parameters.AddWithValue("@Fatura_Durum_Kodu", If(ftdurum, ""))
        Komut2.Parameters.AddWithValue("@Fatura_Durum_Aciklamasi", If(ftdurumaciklamasi, ""))
        Komut2.Parameters.AddWithValue("@Fatura_Durum_Aciklamasi_Detay", If(ftdurumdetayliaciklamasi, ""))
        Komut2.Parameters.AddWithValue("@Zarf_No", If(ftzarfkod, ""))
        ' The date is passed as a Date value, so it does not depend on the machine's regional
        ' settings.
        Komut2.Parameters.AddWithValue("@Zarf_Tarihi", ftzarftarih)
        ' CStr of a Boolean gives "True" or "False", and that text is what Iptal receives.
        Komut2.Parameters.AddWithValue("@Iptal", CStr(eArsivOzelDurum))
        Komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' The key is sent as text, for example 42 becomes "42".
        Komut2.Parameters.AddWithValue("@Primary_Key", CStr(PrimaryKey))
        Dim da2 As New SqlClient.SqlDataAdapter(Komut2)
        Komut2.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Routes the menu click to EPostaGonder, which checks permission before opening the mail
    ''' panel.
    ''' </summary>
    Private Sub EPostaGönderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EPostaGönderToolStripMenuItem.Click

        Call EPostaGonder()

    End Sub

    ''' <summary>
    ''' Opens the e-archive mail panel for the current sales invoice. It copies the customer code,
    ''' customer name, invoice number and UUID into labels for Button7_Click to use. Nothing happens
    ''' on any tab other than index 1.
    ''' </summary>
    Sub EPostaGonder()

        Dim yetki As Boolean
        Yetki_Sorgula("325", yetki)

        If yetki = True Then

            If TabControl1.SelectedIndex = 1 Then
                ' Each value is read from the row of the grid's current cell, so a row must be
                ' selected.
                Label19.Text = Me.DataGridSatisFaturalari.Item("Cari_Kodu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                Label18.Text = Me.DataGridSatisFaturalari.Item("Cari_Adi", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                Label17.Text = Me.DataGridSatisFaturalari.Item("Fatura_No", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                Lbluuid.Text = Me.DataGridSatisFaturalari.Item("UUID", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                txtgonderilecekeposta.Focus()
                ' Centres the panel in the form. For example, a form 800 wide with a panel 400
                ' wide puts the panel at x = (800 - 400) / 2 = 200.
                Panel_EArsivMail.Location = New Point(CInt((Me.Width - Panel_EArsivMail.Width) / 2), CInt((Me.Height - Panel_EArsivMail.Height) / 2))

                Panel_EArsivMail.Visible = True
            End If

        Else
            ' The message lines are separated with Chr(13) and include the running executable's
            ' path.
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Closes the reply panel without saving anything.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Panel_FtCevap.Visible = False
    End Sub

    ''' <summary>
    ''' Cancels the mail panel. Nothing is sent.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Panel_EArsivMail.Visible = False
    End Sub

    ''' <summary>
    ''' Sends the e-archive invoice whose UUID EPostaGonder placed in Lbluuid to the addresses typed
    ''' in the panel. The panel closes only after a send attempt.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click

        Dim rst As String
        Dim list As New List(Of String)

        Dim cevap As Integer
        cevap = MsgBox("E-Posta Gönderilecektir.Devam Edilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "E-Posta Gönderim Onayı")
        ' Any answer but Yes sends nothing and leaves the panel open.
        If cevap = vbYes Then


            Dim mailler() As String = txtgonderilecekeposta.Text.Split(New String() {";"}, StringSplitOptions.RemoveEmptyEntries)
            ' An input made only of semicolons or blanks sends nothing and leaves the panel open.
            If mailler.Length = 0 Then Exit Sub


            For Each str As String In mailler
                ' Each address becomes a quoted item followed by a comma and a line feed. rst
                ' starts as Nothing, which VB concatenation treats as an empty string.
                rst &= """" & str & """," & vbLf

            Next

            rst = rst.Remove(rst.Length - 2, 2)
            rst = "[" & vbLf & rst & vbLf & "]"


            Dim sonuc As String
            ' The bracketed list is sent as text together with the UUID. The returned message is
            ' shown to the user as it arrives.
            sonuc = Mim_EArchiveSendMail(rst, Lbluuid.Text)
            MsgBox(sonuc.ToString)
            Panel_EArsivMail.Visible = False

        End If

    End Sub

    ''' <summary>
    ''' After permission and confirmation, runs the same UPDATE for the current sales row and then
    ''' reloads the grids through Yenile. The status variables are not filled before the update, so
    ''' the coalescing writes empty strings and Iptal is written as "False".
    ''' </summary>
    Private Sub DurumGüncelleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DurumGüncelleToolStripMenuItem.Click

        Dim yetki As Boolean
        Yetki_Sorgula("327", yetki)
        Dim ftdurum, ftdurumaciklamasi, ftdurumdetayliaciklamasi, cevapdurumkodu, cevapdurumaciklamasi, cevapdurumdetayliaciklamasi, ftcevap, ftcevaptarihi, ftcevapnotu, ftzarfkod As String
        Dim ftzarftarih As Date

        If yetki = True Then

            Dim i As Integer = DataGridSatisFaturalari.CurrentCell.RowIndex
            Dim iptalstr As Boolean = False
            Dim cevap As Integer

            cevap = MsgBox("Durum Bilgileri Güncellensin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Durum Bilgileri Güncelleme")
            If cevap = vbYes Then
                If DataGridSatisFaturalari.Item("Tip", i).Value = "EF" Then

                End If
                If DataGridSatisFaturalari.Item("Tip", i).Value = "EA" Then

                End If

                Dim KomutSatir2 As String = "UPDATE [TBL_SGFATURA]  SET  [Cevap_Durum_Kodu] =@Cevap_Durum_Kodu   ,[Cevap_Durum_Aciklamasi] = @Cevap_Durum_Aciklamasi  ,[Cevap_Durum_Aciklamasi_Detay] = @Cevap_Durum_Aciklamasi_Detay  ,[Fatura_Cevabi] =@Fatura_Cevabi   ,[Fatura_Cevap_Notu] = @Fatura_Cevap_Notu  ,[Fatura_Cevap_Tarihi] = @Fatura_Cevap_Tarihi  ,[Fatura_Durum_Kodu] = @Fatura_Durum_Kodu  ,[Fatura_Durum_Aciklamasi] = @Fatura_Durum_Aciklamasi  ,[Fatura_Durum_Aciklamasi_Detay] =@Fatura_Durum_Aciklamasi_Detay   ,[Zarf_No] = @Zarf_No ,[Zarf_Tarihi] =@Zarf_Tarihi   ,[Iptal] =@Iptal  WHERE Sirket_Kodu=@Sirket_Kodu AND Primary_Key=@Primary_Key"
                Dim Komut2 As New SqlClient.SqlCommand(KomutSatir2, baglanti)
                Komut2.Parameters.AddWithValue("@Cevap_Durum_Kodu", If(cevapdurumkodu, ""))
                Komut2.Parameters.AddWithValue("@Cevap_Durum_Aciklamasi", If(cevapdurumaciklamasi, ""))
                Komut2.Parameters.AddWithValue("@Cevap_Durum_Aciklamasi_Detay", If(cevapdurumdetayliaciklamasi, ""))
                Komut2.Parameters.AddWithValue("@Fatura_Cevabi", If(ftcevap, ""))
                Komut2.Parameters.AddWithValue("@Fatura_Cevap_Notu", If(ftcevapnotu, ""))
                Komut2.Parameters.AddWithValue("@Fatura_Cevap_Tarihi", If(ftcevaptarihi, ""))
                Komut2.Parameters.AddWithValue("@Fatura_Durum_Kodu", If(ftdurum, ""))
                Komut2.Parameters.AddWithValue("@Fatura_Durum_Aciklamasi", If(ftdurumaciklamasi, ""))
                Komut2.Parameters.AddWithValue("@Fatura_Durum_Aciklamasi_Detay", If(ftdurumdetayliaciklamasi, ""))
                Komut2.Parameters.AddWithValue("@Zarf_No", If(ftzarfkod, ""))
                Komut2.Parameters.AddWithValue("@Zarf_Tarihi", CStr(ftzarftarih))
                Komut2.Parameters.AddWithValue("@Iptal", CStr(iptalstr))
                Komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                ' The key is passed as the grid cell's own value, so its parameter type follows
                ' the grid column's type.
                Komut2.Parameters.AddWithValue("@Primary_Key", DataGridSatisFaturalari.Item("Primary_Key", i).Value)
                Dim da2 As New SqlClient.SqlDataAdapter(Komut2)
                Komut2.ExecuteNonQuery()
                Yenile()

            End If
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Loads this company's TBL_SGFATURA rows that still need a status update into DataGridView5,
    ''' then runs one UPDATE per row. The per-row values live in form-level fields, not in locals.
    ''' </summary>
    Public Sub SatisFat_Durumlari_Guncelle()
        Dim ds5 As New DataSet
        Dim dBindingSource5 As New BindingSource
        ' Tip maps the scenario to a short code: TEMELFATURA and TICARIFATURA give EF, and
        ' EARSIVFATURA gives EA. The WHERE clause admits only these three scenarios, with F='0'
        ' and Fatura_No equal to UUID, and it skips rows whose codes equal the excluded values
        ' listed for their scenario.
        Dim strsql5 As String = " SELECT CASE [Senaryo]  WHEN 'TEMELFATURA' THEN 'EF'" &
                   "  WHEN 'TICARIFATURA' THEN 'EF'  WHEN 'EARSIVFATURA' THEN 'EA'" &
                   "  WHEN 'IHRACAT' THEN 'IHR'  WHEN 'YOLCUBERABERFATURA' THEN 'YBF' " &
                   "END AS 'Tip',[Fatura_Turu],[IslemNo],[Fatura_No],Irsaliye_No " & vbCr &
                   ",[Tarih],[Zaman],[Cari_Kodu],[Cari_Adi],[Odemeler],[Ticari_Islem_G],[T_Masraf],[T_Indirim],[T_Tutar],[T_Ek_Vergiler],[T_Kdv],[Net_Tutar],[Kasa_Kodu],[Kasa_Adi],[Plasiyer_Kodu],[Plasiyer_Adi],[Primary_Key],[UUID],[Sirket_Kodu],[F], [Senaryo],[Cevap_Durum_Kodu],[Cevap_Durum_Aciklamasi],[Cevap_Durum_Aciklamasi_Detay],[Fatura_Cevabi],[Fatura_Cevap_Notu],[Fatura_Cevap_Tarihi],[Fatura_Durum_Kodu],[Fatura_Durum_Aciklamasi],[Fatura_Durum_Aciklamasi_Detay],[Zarf_No],[Zarf_Tarihi],[Iptal] FROM TBL_SGFATURA WHERE (Fatura_No=UUID) AND (Sirket_Kodu=@Sirket_Kodu) AND (F='0')  AND (([Cevap_Durum_Kodu]<>'143' AND [Fatura_Durum_Kodu]<>'124' AND Senaryo='TICARIFATURA') OR ([Fatura_Durum_Kodu]<>'124' AND Senaryo='TEMELFATURA') or ([Fatura_Durum_Kodu]<>'105' and senaryo='EARSIVFATURA'))"
        Dim komut5 As New SqlClient.SqlCommand(strsql5, baglanti)
        komut5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da5 As New SqlClient.SqlDataAdapter(komut5)
        da5.Fill(ds5, "TBL5")
        dBindingSource5.DataSource = ds5.Tables("TBL5")
        DataGridView5.DataSource = dBindingSource5
        DataGridView5.Refresh()

        ' The loop reads Primary_Key from DataGridView5, so the grid must be bound above before it
        ' runs.
        For index = 0 To DataGridView5.Rows.Count - 1

            ' Resets the shared fields at the start of each row so that values from the previous
            ' row are not written again. ftzarftarih is not reset and keeps its value across rows.
            earsiviptal = False
            ftdurum = ""
            ftdurumaciklamasi = ""
            ftdurumdetayliaciklamasi = ""

            cevapdurumkodu = ""
            cevapdurumaciklamasi = ""
            cevapdurumdetayliaciklamasi = ""
            cevap = ""
            ftcevap = ""
            ftcevaptarihi = ""
            ftcevapnotu = ""
            ftzarfkod = ""

            If DataGridView5.Item("Tip", index).Value = "EF" Then
            End If
            If DataGridView5.Item("Tip", index).Value = "EA" Then
            End If


            Dim KomutSatir2 As String = "UPDATE [TBL_SGFATURA]  SET  [Cevap_Durum_Kodu] =@Cevap_Durum_Kodu   ,[Cevap_Durum_Aciklamasi] = @Cevap_Durum_Aciklamasi  ,[Cevap_Durum_Aciklamasi_Detay] = @Cevap_Durum_Aciklamasi_Detay  ,[Fatura_Cevabi] =@Fatura_Cevabi   ,[Fatura_Cevap_Notu] = @Fatura_Cevap_Notu  ,[Fatura_Cevap_Tarihi] = @Fatura_Cevap_Tarihi  ,[Fatura_Durum_Kodu] = @Fatura_Durum_Kodu  ,[Fatura_Durum_Aciklamasi] = @Fatura_Durum_Aciklamasi  ,[Fatura_Durum_Aciklamasi_Detay] =@Fatura_Durum_Aciklamasi_Detay   ,[Zarf_No] = @Zarf_No ,[Zarf_Tarihi] =@Zarf_Tarihi   ,[Iptal] =@Iptal  WHERE Sirket_Kodu=@Sirket_Kodu AND Primary_Key=@Primary_Key"
            Dim Komut2 As New SqlClient.SqlCommand(KomutSatir2, baglanti)
            Komut2.Parameters.AddWithValue("@Cevap_Durum_Kodu", If(cevapdurumkodu, ""))
            Komut2.Parameters.AddWithValue("@Cevap_Durum_Aciklamasi", If(cevapdurumaciklamasi, ""))
            Komut2.Parameters.AddWithValue("@Cevap_Durum_Aciklamasi_Detay", If(cevapdurumdetayliaciklamasi, ""))
            ' The answer column takes cevap here. Both cevap and ftcevap are reset to an empty
            ' string above.
            Komut2.Parameters.AddWithValue("@Fatura_Cevabi", If(cevap, ""))
            Komut2.Parameters.AddWithValue("@Fatura_Cevap_Notu", If(ftcevapnotu, ""))
            Komut2.Parameters.AddWithValue("@Fatura_Cevap_Tarihi", If(ftcevaptarihi, ""))
            Komut2.Parameters.AddWithValue("@Fatura_Durum_Kodu", If(ftdurum, ""))
            Komut2.Parameters.AddWithValue("@Fatura_Durum_Aciklamasi", If(ftdurumaciklamasi, ""))
            Komut2.Parameters.AddWithValue("@Fatura_Durum_Aciklamasi_Detay", If(ftdurumdetayliaciklamasi, ""))
            Komut2.Parameters.AddWithValue("@Zarf_No", If(ftzarfkod, ""))
            Komut2.Parameters.AddWithValue("@Zarf_Tarihi", CStr(ftzarftarih))
            Komut2.Parameters.AddWithValue("@Iptal", CStr(earsiviptal))
            Komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Komut2.Parameters.AddWithValue("@Primary_Key", DataGridView5.Item("Primary_Key", index).Value)
            Dim da2 As New SqlClient.SqlDataAdapter(Komut2)
            Komut2.ExecuteNonQuery()
        Next
    End Sub

    ''' <summary>
    ''' Reloads the form's data on demand.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call Yenile()
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in each sales grid row header, right-aligned and vertically
    ''' centred. For example, with a row 22 high and text 14 high, the text starts 4 pixels below
    ''' the top of the cell.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridSatisFaturalari.CellPainting
        ' A column index of -1 selects the row header, and a row index above -1 skips the column
        ' header.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridSatisFaturalari.Rows.Count Then
            Dim lineNo As String = (e.RowIndex + 1).ToString
            Dim size As SizeF = e.Graphics.MeasureString(lineNo, DataGridSatisFaturalari.Font)
            Dim location As New PointF(e.CellBounds.Width - size.Width, e.CellBounds.Y + ((e.CellBounds.Height / 2) - (size.Height / 2)))
            ' Paints the default header first, then the number on top. Setting Handled stops the
            ' grid from painting over the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(lineNo, DataGridSatisFaturalari.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' After the permission check and a Yes, downloads the PDF of the selected invoice.
    ''' </summary>
    Private Sub FaturaIndirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FaturaIndirToolStripMenuItem.Click

        Dim yetki As Boolean
        Yetki_Sorgula("329", yetki)

        If yetki = True Then

            Dim cevap As Integer

            cevap = MsgBox("Secili Fatura, Pdf Olarak Indirilsin Mi? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fatura Indir")
            If cevap = vbYes Then
                FaturaIndir()
            End If
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Only the incoming-invoice tab performs a download. On the sales and purchase tabs the method
    ''' does nothing.
    ''' </summary>
    Public Sub FaturaIndir()

        If TabControl1.SelectedTab.Name = TabSatisFaturalari.Name Then

        End If
        If TabControl1.SelectedTab.Name = TabGelenKutusu.Name Then

            Try
                ' Requests the PDF using the current row's uuid and Fat_No, with the two flags set
                ' to False and True. Any failure, including no current row, is caught and shown.
                Dim FatNo As String = DataGridGelenFaturalar.Item("Fat_No", DataGridGelenFaturalar.CurrentCell.RowIndex).Value
                Dim katildirma As String = Mim_GetInvoicePdfRequest(DataGridGelenFaturalar.Item("uuid", DataGridGelenFaturalar.CurrentCell.RowIndex).Value, FatNo, False, True)
            Catch ex As Exception
                MsgBox("Fatura Indirilemedi. " & ex.Message, MsgBoxStyle.OkOnly, "EFatura")
            End Try
        End If
        If TabControl1.SelectedTab.Name = TabAlimFaturalari.Name Then

        End If
    End Sub

    ''' <summary>
    ''' After the permission check and a Yes, reads the UUID and IslemNo of the current row on the
    ''' sales or purchase tab. A read failure is caught and shown on each tab.
    ''' </summary>
    Private Sub FaturaNoAlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FaturaNoAlToolStripMenuItem.Click

        Dim yetki As Boolean
        Yetki_Sorgula("328", yetki)

        If yetki = True Then

            Dim islemcevap As Integer

            islemcevap = MsgBox("Secili Faturanın, Numara Bilgisi Alınsın Mı? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fatura No Al")
            If islemcevap = vbYes Then
                Dim uuid, islemno As String

                If TabControl1.SelectedTab.Name = TabSatisFaturalari.Name Then
                    Try
                        uuid = DataGridSatisFaturalari.Item("UUID", DataGridSatisFaturalari.CurrentCell.RowIndex).Value
                        islemno = DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value


                    Catch ex As Exception
                        MsgBox("Fatura No Alınamadı. " & ex.Message, MsgBoxStyle.OkOnly, "EFatura")
                    End Try
                End If
                If TabControl1.SelectedTab.Name = TabAlimFaturalari.Name Then
                    Try
                        uuid = DataGridAlimFaturalari.Item("UUID", DataGridAlimFaturalari.CurrentCell.RowIndex).Value
                        islemno = DataGridAlimFaturalari.Item("IslemNo", DataGridAlimFaturalari.CurrentCell.RowIndex).Value

                    Catch ex As Exception
                        MsgBox("Fatura No Alınamadı. " & ex.Message, MsgBoxStyle.OkOnly, "EFatura")
                    End Try
                End If
            End If
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Exit Sub
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Shows a hand cursor while the mouse is over the purchase grid's Tip column, and the default
    ''' cursor elsewhere.
    ''' </summary>
    Private Sub DataGridView1_CellMouseMove(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridAlimFaturalari.CellMouseMove
        Dim col As Integer = DataGridAlimFaturalari.Columns("Tip").Index

        If e.ColumnIndex = col Then

            DataGridAlimFaturalari.Cursor = Cursors.Hand
        Else

            DataGridAlimFaturalari.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Opens the selected invoice's PDF with its associated program. The path is StartupPath plus
    ''' "Gelen Faturalar" or "Giden Faturalar" plus the invoice number and ".pdf". For example, A001
    ''' on the sales tab opens "...\Giden Faturalar\A001.pdf".
    ''' </summary>
    Private Sub FaturaGoruntuleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FaturaGoruntuleToolStripMenuItem.Click

        If TabControl1.SelectedTab.Name = TabAlimFaturalari.Name Then
            Try
                ' A Win32Exception, raised when the file cannot be opened, triggers one
                ' FaturaIndir call and one retry. An error on the retry, or any other exception,
                ' is not caught here.
                Process.Start(Application.StartupPath & "\Gelen Faturalar\" & DataGridAlimFaturalari.Item("Fatura_No", DataGridAlimFaturalari.CurrentCell.RowIndex).Value & ".pdf")
            Catch ex As System.ComponentModel.Win32Exception
                FaturaIndir()
                Process.Start(Application.StartupPath & "\Gelen Faturalar\" & DataGridAlimFaturalari.Item("Fatura_No", DataGridAlimFaturalari.CurrentCell.RowIndex).Value & ".pdf")
            End Try
        End If

        If TabControl1.SelectedTab.Name = TabSatisFaturalari.Name Then
            Try
                Process.Start(Application.StartupPath & "\Giden Faturalar\" & DataGridSatisFaturalari.Item("Fatura_No", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & ".pdf")
            Catch ex As System.ComponentModel.Win32Exception
                FaturaIndir()
                Process.Start(Application.StartupPath & "\Giden Faturalar\" & DataGridSatisFaturalari.Item("Fatura_No", DataGridSatisFaturalari.CurrentCell.RowIndex).Value & ".pdf")
            End Try

        End If

        If TabControl1.SelectedTab.Name = TabGelenKutusu.Name Then
            Try
                Process.Start(Application.StartupPath & "\Gelen Faturalar\" & DataGridGelenFaturalar.Item("Fat_No", DataGridGelenFaturalar.CurrentCell.RowIndex).Value & ".pdf")
            Catch ex As System.ComponentModel.Win32Exception
                FaturaIndir()
                Process.Start(Application.StartupPath & "\Gelen Faturalar\" & DataGridGelenFaturalar.Item("Fat_No", DataGridGelenFaturalar.CurrentCell.RowIndex).Value & ".pdf")
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Loads the data once the form is first displayed.
    ''' </summary>
    Private Sub FrmFaturalar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call Yenile()
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click

        ' With ListView1.FocusedItem Nothing this throws and the error is shown. "design" is
        ' passed as the mode.
        Try
        Fatura_Hazırla(Me.ListView1.FocusedItem.Text, Me.DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, Me.DataGridSatisFaturalari.Item("Cari_Kodu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, Me.DataGridSatisFaturalari.Item("Cari_Adi", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, FrmGiris.txtsubekodu.Text, "design")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Prints through Fatura_YAZDIR without any permission check or confirmation.
    ''' </summary>
    Private Sub Button17_Click(sender As Object, e As EventArgs) Handles Button17.Click
        Fatura_YAZDIR()
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try

            ' On any failure ListView1 gets focus and the same call is made once more. A second
            ' failure is shown to the user.
            Fatura_Hazırla(Me.ListView1.FocusedItem.Text, Me.DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, Me.DataGridSatisFaturalari.Item("Cari_Kodu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, Me.DataGridSatisFaturalari.Item("Cari_Adi", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, FrmGiris.txtsubekodu.Text, "show")
        Catch ex As Exception
            Me.ListView1.Select()
            Try
                Fatura_Hazırla(Me.ListView1.FocusedItem.Text, Me.DataGridSatisFaturalari.Item("IslemNo", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, Me.DataGridSatisFaturalari.Item("Cari_Kodu", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, Me.DataGridSatisFaturalari.Item("Cari_Adi", DataGridSatisFaturalari.CurrentCell.RowIndex).Value, FrmGiris.txtsubekodu.Text, "show")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try

        End Try

    End Sub

    ''' <summary>
    ''' Hides the template design group.
    ''' </summary>
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Me.GroupDizayn.Visible = False
    End Sub

End Class

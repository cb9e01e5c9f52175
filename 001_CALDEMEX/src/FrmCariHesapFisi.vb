' Edits current-account vouchers of several kinds. The kind is carried by the form's title, which
' decides the visible grid columns and header fields, which amount side may be typed, how TextBox6
' and TextBox8 are totalled and which rows a save writes. Load reserves the next voucher number
' and fills the cash register when the branch has exactly one. Bul_Goster reloads a saved
' voucher's active rows through the hidden DataGridView1 into the editing grid and sets Label8 to
' "1". Saving writes TBLNAKIT and TBLCARIHAR rows per line inside the shared transaction tran on
' baglanti, then writes register rows and closes the form.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Public Class FrmCariHesapFisi
    ''' <summary>
    ''' Holds the TBLNAKIT rows that Bul_Goster loads. It feeds the hidden DataGridView1, and the
    ''' rows are copied from there into DataGridView3.
    ''' </summary>
    Dim binnakit3 As New BindingSource
    ''' <summary>
    ''' Loop index for Bul_Goster's copy loop, kept as a field rather than a local.
    ''' </summary>
    Dim d As Integer
    Dim uyari As Integer
    ''' <summary>
    ''' Parts of the voucher number as returned by Numara_Getir. Joined in this order they form the
    ''' number shown in TxtFisNo, and the save compares that number against them to decide whether
    ''' to record it.
    ''' </summary>
    Dim seri, kod1, ayrac, kod2 As String
    ''' <summary>
    ''' Button1_Click declares its own local of the same name, so the permission result it checks is
    ''' not stored in this field.
    ''' </summary>
    Dim yetki_sonuc As Boolean
    ''' <summary>
    ''' IslemNo of the first loaded row, set by Bul_Goster. When a reloaded voucher is saved, its
    ''' old rows are flagged by this value.
    ''' </summary>
    Dim islemno As String
    ' The save's transaction, which Komut_Calistir and Deger_Getir also run their commands in.
    Dim tran As SqlTransaction
    Public Sub Bul_Goster()
        ' The layout follows the title as it stands when the method is entered. The title is
        ' replaced by the loaded row's Fis_Turu only further down, after this step. Titles named
        ' in none of the three blocks, such as TEDIYE MAKBUZU, keep the designed layout.
        If Me.Text = "NAKIT TAHSILAT" Or Me.Text = "NAKIT ODEME" Or Me.Text = "BORC DEKONTU" Or Me.Text = "ALACAK DEKONTU" Or Me.Text = "VIRMAN FISI" Or Me.Text = "OZEL FIS" Or Me.Text = "ACILIS FISI" Then
            ' The grid sits 57 pixels up and the form 57 shorter than as designed.
            DataGridView3.Location = New Point(12, 128 - 57)
            ' NullValue sets what a cell displays while it is empty, such as 0 or a zero with two
            ' decimals. The cell's Value itself stays empty.
            DataGridView3.Columns("Kdv_Orani").Visible = False
            DataGridView3.Columns("Kdv_Orani").DefaultCellStyle.NullValue = 0
            DataGridView3.Columns("Kdv_Tutari").Visible = False
            DataGridView3.Columns("Kdv_Tutari").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Kur_Farki_Doviz_Turu").Visible = False
            DataGridView3.Columns("Kur_Farki_Doviz_Turu").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Batch_No").Visible = False
            DataGridView3.Columns("Batch_No").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Onay_No").Visible = False
            DataGridView3.Columns("Onay_No").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Tutar").Visible = False
            DataGridView3.Columns("Tutar").DefaultCellStyle.NullValue = FormatNumber(0, 2)

            Label3.Visible = False
            TextBox1.Visible = False
            Label6.Visible = False
            TextBox5.Visible = False
            Button3.Visible = False
            Label2.Visible = False
            TextBox2.Visible = False
            ' Cash, slip, transfer, special and opening vouchers hide the time, bank and card
            ' fields, and the splitter gives 70 pixels to the first pane.
            SplitContainer1.SplitterDistance = 70
            Me.ClientSize = New Size(ClientSize.Width, 528 - 57)
        End If
        ' Exchange-difference vouchers also show the VAT rate, VAT amount and currency-difference
        ' columns. Otherwise the block matches the one above, apart from a 60-pixel splitter.
        If Me.Text = "KUR FARKI FISI" Then
            DataGridView3.Location = New Point(12, 128 - 57)
            DataGridView3.Columns("Kdv_Orani").Visible = True
            DataGridView3.Columns("Kdv_Orani").DefaultCellStyle.NullValue = 0
            DataGridView3.Columns("Kdv_Tutari").Visible = True
            DataGridView3.Columns("Kdv_Tutari").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Kur_Farki_Doviz_Turu").Visible = True
            DataGridView3.Columns("Kur_Farki_Doviz_Turu").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Batch_No").Visible = False
            DataGridView3.Columns("Batch_No").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Onay_No").Visible = False
            DataGridView3.Columns("Onay_No").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Tutar").Visible = False
            DataGridView3.Columns("Tutar").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            Label3.Visible = False
            TextBox1.Visible = False
            Label6.Visible = False
            TextBox5.Visible = False
            Button3.Visible = False
            Label2.Visible = False
            TextBox2.Visible = False
            SplitContainer1.SplitterDistance = 60
            Me.ClientSize = New Size(ClientSize.Width, 528 - 57)
        End If
        ' Card vouchers keep the grid at its designed top of 128. They hide the debit and credit
        ' columns, both plain and foreign-currency, and show the time, the bank fields and the
        ' card's Tutar, Batch_No and Onay_No columns. The form size is left as it is.
        If Me.Text = "KREDI KARTI FISI" Or Me.Text = "KREDI KARTI IADE FISI" Then
            DataGridView3.Location = New Point(12, 128)
            DataGridView3.Columns("Borc").Visible = False
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = 0
            DataGridView3.Columns("Alacak").Visible = False
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = 0
            DataGridView3.Columns("Dovizli_Borc").Visible = False
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = 0
            DataGridView3.Columns("Dovizli_Alacak").Visible = False
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = 0
            DataGridView3.Columns("Kdv_Orani").Visible = False
            DataGridView3.Columns("Kdv_Orani").DefaultCellStyle.NullValue = 0
            DataGridView3.Columns("Kdv_Tutari").Visible = False
            DataGridView3.Columns("Kdv_Tutari").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Kur_Farki_Doviz_Turu").Visible = False
            DataGridView3.Columns("Kur_Farki_Doviz_Turu").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Batch_No").Visible = True
            DataGridView3.Columns("Batch_No").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Onay_No").Visible = True
            DataGridView3.Columns("Onay_No").DefaultCellStyle.NullValue = ""
            DataGridView3.Columns("Tutar").Visible = True
            DataGridView3.Columns("Tutar").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            Label3.Visible = True
            TextBox1.Visible = True
            Label6.Visible = True
            TextBox5.Visible = True
            Button3.Visible = True
            Label2.Visible = True
            TextBox2.Visible = True
        End If


        ' The grid is cleared before the lookup, so a transaction number with no active rows
        ' leaves an empty grid and Label8 unchanged.
        DataGridView3.Rows.Clear()
        ' Fill opens baglanti itself when it is closed. The table name primk3 only labels the
        ' DataTable inside dss3.
        Dim dss3 = New DataSet()
        ' Only rows with F='0' are read. Rows replaced by a later save of the same voucher carry
        ' F='1'.
        Dim primk23 As String = "SELECT * FROM TBLNAKIT WHERE F='0' AND  IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu"
        Dim da93 = New SqlCommand(primk23, baglanti)
        da93.Parameters.AddWithValue("@IslemNo", txtIslemNo.Text)
        da93.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim ad93 As New SqlDataAdapter(da93)
        ad93.Fill(dss3, "primk3")
        binnakit3.DataSource = dss3.Tables("primk3")
        DataGridView1.DataSource = binnakit3
        DataGridView1.Refresh()

        ' Header fields come from the first row. The save takes them from the header controls for
        ' every line it writes, so any row of a voucher holds the same values.
        If DataGridView1.RowCount > 0 Then
            ' Label8 "1" marks the form as showing a saved voucher. After this, CellEnter stops
            ' opening the account list, and the save asks before replacing the old rows.
            Label8.Text = "1"
            Me.Text = DataGridView1.Item("Fis_Turu", 0).Value
            TxtFisNo.Text = DataGridView1.Item("Fis_No", 0).Value
            islemno = DataGridView1.Item("IslemNo", 0).Value
            DateTimePicker1.Value = DataGridView1.Item("Tarih", 0).Value
            TextBox1.Text = DataGridView1.Item("Saat", 0).Value
            TextBox5.Text = DataGridView1.Item("Banka_Kodu", 0).Value
            TextBox2.Text = DataGridView1.Item("Banka_Adi", 0).Value
            TextBox12.Text = DataGridView1.Item("Kasa_Kodu", 0).Value
            TextBox11.Text = DataGridView1.Item("Kasa_Adi", 0).Value
            For d = 0 To DataGridView1.RowCount - 1
                ' Each line is inserted at the top, so the grid shows the rows in reverse query
                ' order. Rows A, B, C read in that order end up as C, B, A from top to bottom.
                DataGridView3.Rows.Insert(0, 1)
                DataGridView3.Item("Cari_Kodu", 0).Value = DataGridView1.Item("Cari_Kodu", d).Value
                DataGridView3.Item("Cari_Adi", 0).Value = DataGridView1.Item("Cari_Adi", d).Value
                DataGridView3.Item("Aciklama", 0).Value = DataGridView1.Item("Aciklama", d).Value
                ' The currency combo is overwritten for each line, so the last row read decides
                ' it. On save, this one value is written to every line.
                ComboBox3.Text = DataGridView1.Item("Doviz", d).Value
                DataGridView3.Item("Borc", 0).Value = DataGridView1.Item("Borc", d).Value
                DataGridView3.Item("Alacak", 0).Value = DataGridView1.Item("Alacak", d).Value
                DataGridView3.Item("Dovizli_Borc", 0).Value = DataGridView1.Item("Dovizli_Borc", d).Value
                DataGridView3.Item("Dovizli_Alacak", 0).Value = DataGridView1.Item("Dovizli_Alacak", d).Value
                DataGridView3.Item("Ozel_Hareket_Kodu", 0).Value = DataGridView1.Item("Ozel_Hareket_Kodu", d).Value
                DataGridView3.Item("Makbuz_No", 0).Value = DataGridView1.Item("Makbuz_No", d).Value
                ' The source columns are spelled with a dotless ı (Kur_Farkı_Doviz_Turu,
                ' Kdv_Oranı), while the grid's columns are not. The save's insert uses the dotless
                ' spelling for both its columns and its parameters.
                DataGridView3.Item("Kur_Farki_Doviz_Turu", 0).Value = DataGridView1.Item("Kur_Farkı_Doviz_Turu", d).Value
                DataGridView3.Item("Kdv_Orani", 0).Value = DataGridView1.Item("Kdv_Oranı", d).Value
                DataGridView3.Item("Kdv_Tutari", 0).Value = DataGridView1.Item("Kdv_Tutari", d).Value
                DataGridView3.Item("Tutar", 0).Value = DataGridView1.Item("Tutar", d).Value
                DataGridView3.Item("Onay_No", 0).Value = DataGridView1.Item("Onay_No", d).Value
                DataGridView3.Item("Batch_No", 0).Value = DataGridView1.Item("Batch_No", d).Value
            Next
            Dim deg As String
            ' Matched on txtIslemNo.Text, which Fisi_Kasaya_Isle writes into Islem_No, for active
            ' rows only; each line's row has the same account, and "" is returned when none is found.
            deg = Deger_Getir("SELECT Hesap_Kodu FROM TBLKASAISL WHERE Islem_No=@Islem_No AND F=0 AND Sirket_Kodu=@Sirket_Kodu", "Hesap_Kodu", "", Metin("@Islem_No", txtIslemNo.Text), Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
            ComboBox1.SelectedValue = deg
            ' Totals are worked out for the title just taken from the row, which may differ from
            ' the title the layout step used.
            toplam_Al()
        End If
    End Sub
    ''' <summary>
    ''' Writes a TBLKASAISL row for each grid line, for the cash types when a cash register is
    ''' set. FrmKasaIslemleri is refreshed whenever a register is set, whatever the
    ''' type.
    ''' </summary>
    Public Sub Fisi_Kasaya_Isle()
        If TextBox12.Text <> "" Or TextBox11.Text <> "" Then
            ' Only these three types write register rows. Other types insert nothing here but
            ' still reach the refresh below.
            If Trim(Me.Text) = "NAKIT TAHSILAT" Or Trim(Me.Text) = "NAKIT ODEME" Or Trim(Me.Text) = "TEDIYE MAKBUZU" Then

                ' One register row per voucher line, as the lines are saved.
                For i As Integer = 0 To DataGridView3.RowCount - 2
                Dim SqlIslem As String = ("INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Hesap_Kodu]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi      ,@Hesap_Kodu    ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi)  ")
                Dim IslemKaydet As New SqlCommand(SqlIslem, baglanti)
                ' The voucher date is sent together with the picker's time part. KayitTarihi
                ' further down is the machine's clock at the moment of the insert.
                IslemKaydet.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                IslemKaydet.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
                IslemKaydet.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                IslemKaydet.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Me.Text
                ' An empty description cell is sent as an empty string rather than as an empty
                ' value.
                If DataGridView3.Item("Aciklama", i).Value = Nothing Then
                    IslemKaydet.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = ""
                Else
                    IslemKaydet.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = DataGridView3.Item("Aciklama", i).Value
                End If
                IslemKaydet.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
                ' Directions are crossed between the voucher and the register. A collection's
                ' credit line of 250 becomes register Borc 250 with Alacak 0. A payment's or
                ' payment receipt's debit line of 250 becomes register Alacak 250 with Borc 0.
                ' Tutar is 0 for all three types.
                If Trim(Me.Text) = "NAKIT TAHSILAT" Then
                    IslemKaydet.Parameters.Add("@Borc", SqlDbType.Money).Value = DataGridView3.Item("Alacak", i).Value
                    IslemKaydet.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                    IslemKaydet.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
                End If
                If Trim(Me.Text) = "NAKIT ODEME" Then
                    IslemKaydet.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                    IslemKaydet.Parameters.Add("@Alacak", SqlDbType.Money).Value = DataGridView3.Item("Borc", i).Value
                    IslemKaydet.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
                End If
                If Trim(Me.Text) = "TEDIYE MAKBUZU" Then
                    IslemKaydet.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                    IslemKaydet.Parameters.Add("@Alacak", SqlDbType.Money).Value = DataGridView3.Item("Borc", i).Value
                    IslemKaydet.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
                End If
                ' Each register row is described by its line's account name.
                IslemKaydet.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = DataGridView3.Item("Cari_Adi", i).Value
                IslemKaydet.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = TextBox12.Text
                IslemKaydet.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = TextBox11.Text
                ' Hesap_Kodu comes from the account combo, or is an empty string when nothing is
                ' selected. Bul_Goster later reads this column back to reselect the account.
                If ComboBox1.SelectedValue <> Nothing Then
                    IslemKaydet.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = ComboBox1.SelectedValue.ToString
                Else
                    IslemKaydet.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = ""
                End If
                IslemKaydet.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                IslemKaydet.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                IslemKaydet.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                IslemKaydet.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                IslemKaydet.CommandType = CommandType.Text
                IslemKaydet.ExecuteNonQuery()
                Next i
            End If
            FrmKasaIslemleri.Yenile()
        End If
    End Sub
    ''' <summary>
    ''' Save order: permission 214, register check, voucher number check, flagging of old rows,
    ''' per-line inserts into TBLNAKIT and TBLCARIHAR, number record, register rows, close. The flagging and the
    ''' inserts share one transaction, rolled back and rethrown on failure.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim yetki_sonuc As Boolean
        ' Permission 214 gates the whole save. Without it, only the warning in the Else branch is
        ' shown.
        Call Yetki_Sorgula("214", yetki_sonuc)
        If yetki_sonuc = True Then
            ' The warning appears if either register box is empty. If the user goes on with both
            ' boxes empty, Fisi_Kasaya_Isle later writes no register rows.
            If TextBox12.Text = "" Or TextBox11.Text = "" Then
                Dim cev As Integer
                cev = MsgBox("Uyarı : " & Chr(13) & "Kasa Bilgisi Secilmedi. Yinede Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Cari\Cari Hesap Fisleri", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1 + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                ' Any answer but Yes stops the save.
                If cev = vbYes Then
                Else
                    Exit Sub
                End If
            End If
            ' Only these five types fetch the number again before saving and record it afterwards.
            ' For the other types, seri, kod1, ayrac and kod2 keep what Load fetched, and the
            ' number is not recorded after the save.
            If Trim(Me.Text) = "BORC DEKONTU" Or Trim(Me.Text) = "ALACAK DEKONTU" Or Trim(Me.Text) = "VIRMAN FISI" Or Trim(Me.Text) = "OZEL FIS" Or Trim(Me.Text) = "ACILIS FISI" Then
                If Trim(Me.Text) = "VIRMAN FISI" Then
                    ' Transfer totals are compared as numbers parsed from the formatted text in
                    ' TextBox6 and TextBox8. Debits of 100.00 against credits of 90.00 bring up
                    ' the prompt, and No ends the save before anything is written.
                    If (CDbl(TextBox6.Text) <> CDbl(TextBox8.Text)) = True Then
                        Dim cev As Integer
                        cev = MsgBox("Uyarı : " & Chr(13) & "Tutar uyusmazlıgı vardır.Devam Etmek Istermisiniz?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Cari\Cari Hesap Fisleri", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1 + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                        If cev = vbYes Then
                        Else
                            Exit Sub
                        End If
                    End If
                End If
                ' Load has reserved the number shown, and a loaded voucher keeps its own; the next
                ' number is fetched only to see whether the one shown is still unreserved.
                Numara_Getir("CARI FIS NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
            End If
            ' From here on, any exception rolls back what the transaction has done and is rethrown
            ' to the caller.
            Try
            If Label8.Text = "1" Then
                Dim cev As Integer
                cev = MsgBox("Uyarı : " & Chr(13) & "Kayıtlı Fis Uzerinde Islem Yapılacaktır. Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Kasa\Hızlı Islem Fisi", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1 + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                If cev = vbYes Then
                    ' Editing a loaded voucher flags its old rows F='1' in all three tables
                    ' instead of deleting them; loads read only F='0' rows. The flags key on
                    ' islemno from the loaded row, while the inserts below use txtIslemNo.Text.
                    ' Answering No stops the save, so nothing is flagged or inserted. The flags and
                    ' the inserts commit together, or not at all.
                    tran = baglanti.BeginTransaction()
                    Komut_Calistir("UPDATE [TBLNAKIT]  SET [F] = '1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu", Metin("@IslemNo", islemno), Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
                    Komut_Calistir("UPDATE [TBLCARIHAR]  SET [F] = '1' ,Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu", Metin("@Kullanici", FrmGiris.TxtKullaniciAdi.Text), Metin("@IslemNo", islemno), Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
                    Komut_Calistir("UPDATE [TBLKASAISL]  SET [F] = '1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@Islem_No AND Sirket_Kodu=@Sirket_Kodu", Metin("@Kullanici", FrmGiris.TxtKullaniciAdi.Text), Metin("@Islem_No", islemno), Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
                Else
                    Exit Sub
                End If
            Else
                ' A new voucher opens the transaction without flagging anything.
                tran = baglanti.BeginTransaction()
            End If
            Dim bind3 = New BindingSource
            Dim ds3 = New DataSet()
            Dim ds4 = New DataSet()
            Dim bind6 = New BindingSource
            ' The last grid row is left out, as it is in the row numbering drawn by CellPainting,
            ' because it is the empty row for typing a new line. With three lines typed, RowCount
            ' is 4 and i runs from 0 to 2.
            For i As Integer = 0 To DataGridView3.RowCount - 2
                Dim SqlDpn As String = ("INSERT INTO [TBLNAKIT] ([Tarih],[Fis_Turu],[IslemNo],[Fis_No],[Cari_Kodu],[Cari_Adi],[Aciklama],[Doviz],[Borc],[Alacak],[Dovizli_Borc],[Dovizli_Alacak],[Ozel_Hareket_Kodu] ,[Makbuz_No],[Kur_Farkı_Doviz_Turu],[Kdv_Oranı],[Kdv_Tutari],[Saat],[Banka_Kodu],[Banka_Adi],[Hesap_Kodu],[Hesap_Adi],[Tutar],[Batch_No],[Onay_No],[Sirket_Kodu],[Kasa_Kodu],[Kasa_Adi],[F]) VALUES (@Tarih, @Fis_Turu,@IslemNo, @Fis_No, @Cari_Kodu, @Cari_Adi, @Aciklama, @Doviz, @Borc, @Alacak, @Dovizli_Borc, @Dovizli_Alacak, @Ozel_Hareket_Kodu, @Makbuz_No, @Kur_Farkı_Doviz_Turu, @Kdv_Oranı, @Kdv_Tutari, @Saat, @Banka_Kodu, @Banka_Adi,@Hesap_Kodu,@Hesap_Adi ,@Tutar, @Batch_No, @Onay_No, @Sirket_Kodu, @Kasa_Kodu, @Kasa_Adi,@F)")
                Dim cariharkaydet1 = New SqlCommand(SqlDpn, baglanti)
                cariharkaydet1.CommandType = CommandType.Text
                ' Each TBLNAKIT line takes its date, type, transaction number, voucher number,
                ' time, bank and register from the header, so Bul_Goster can read them back from
                ' the first row.
                cariharkaydet1.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                cariharkaydet1.Parameters.Add("@Fis_Turu", SqlDbType.VarChar, 50).Value = Me.Text
                ' The transaction number comes from txtIslemNo, so a reloaded voucher keeps its
                ' number as long as that box is unchanged.
                cariharkaydet1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
                cariharkaydet1.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                cariharkaydet1.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Cari_Kodu", i).Value
                cariharkaydet1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = DataGridView3.Item("Cari_Adi", i).Value
                cariharkaydet1.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Trim(DataGridView3.Item("Aciklama", i).Value)
                cariharkaydet1.Parameters.Add("@Doviz", SqlDbType.VarChar, 50).Value = ComboBox3.Text
                cariharkaydet1.Parameters.Add("@Borc", SqlDbType.Money).Value = DataGridView3.Item("Borc", i).Value
                cariharkaydet1.Parameters.Add("@Alacak", SqlDbType.Money).Value = DataGridView3.Item("Alacak", i).Value
                cariharkaydet1.Parameters.Add("@Dovizli_Borc", SqlDbType.Money).Value = DataGridView3.Item("Dovizli_Borc", i).Value
                cariharkaydet1.Parameters.Add("@Dovizli_Alacak", SqlDbType.Money).Value = DataGridView3.Item("Dovizli_Alacak", i).Value
                ' Optional text cells left empty are sent as "", and empty VAT cells as 0, so
                ' these columns get a value even when the user skipped them. The VAT rate goes in
                ' as a TinyInt, so it must be a whole number from 0 to 255.
                If DataGridView3.Item("Ozel_Hareket_Kodu", i).Value = Nothing Then
                    cariharkaydet1.Parameters.Add("@Ozel_Hareket_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    cariharkaydet1.Parameters.Add("@Ozel_Hareket_Kodu", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Ozel_Hareket_Kodu", i).Value
                End If
                If DataGridView3.Item("Makbuz_No", i).Value = Nothing Then
                    cariharkaydet1.Parameters.Add("@Makbuz_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    cariharkaydet1.Parameters.Add("@Makbuz_No", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Makbuz_No", i).Value
                End If
                If DataGridView3.Item("Kur_Farki_Doviz_Turu", i).Value = Nothing Then
                    cariharkaydet1.Parameters.Add("@Kur_Farkı_Doviz_Turu", SqlDbType.VarChar, 50).Value = ""
                Else
                    cariharkaydet1.Parameters.Add("@Kur_Farkı_Doviz_Turu", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Kur_Farki_Doviz_Turu", i).Value
                End If
                If DataGridView3.Item("Kdv_Orani", i).Value = Nothing Then
                    cariharkaydet1.Parameters.Add("@Kdv_Oranı", SqlDbType.TinyInt).Value = 0
                Else
                    cariharkaydet1.Parameters.Add("@Kdv_Oranı", SqlDbType.TinyInt).Value = DataGridView3.Item("Kdv_Orani", i).Value
                End If
                If DataGridView3.Item("Kdv_Tutari", i).Value = Nothing Then
                    cariharkaydet1.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = 0
                Else
                    cariharkaydet1.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = DataGridView3.Item("Kdv_Tutari", i).Value
                End If
                cariharkaydet1.Parameters.Add("@Saat", SqlDbType.VarChar, 50).Value = TextBox1.Text
                cariharkaydet1.Parameters.Add("@Banka_Kodu", SqlDbType.VarChar, 50).Value = TextBox5.Text
                cariharkaydet1.Parameters.Add("@Banka_Adi", SqlDbType.VarChar, 50).Value = TextBox2.Text

                ' The account is taken only when the combo shows text. Its code is the selected
                ' value and its name is the displayed text.
                If ComboBox1.Text <> "" Then
                    cariharkaydet1.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = ComboBox1.SelectedValue
                    cariharkaydet1.Parameters.Add("@Hesap_Adi", SqlDbType.VarChar, 250).Value = ComboBox1.Text
                Else
                    cariharkaydet1.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = ""
                    cariharkaydet1.Parameters.Add("@Hesap_Adi", SqlDbType.VarChar, 250).Value = ""
                End If

                cariharkaydet1.Parameters.Add("@Tutar", SqlDbType.Money).Value = DataGridView3.Item("Tutar", i).Value
                If DataGridView3.Item("Batch_No", i).Value = Nothing Then
                    cariharkaydet1.Parameters.Add("@Batch_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    cariharkaydet1.Parameters.Add("@Batch_No", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Batch_No", i).Value
                End If
                If DataGridView3.Item("Onay_No", i).Value = Nothing Then
                    cariharkaydet1.Parameters.Add("@Onay_No", SqlDbType.VarChar, 50).Value = ""
                Else
                    cariharkaydet1.Parameters.Add("@Onay_No", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Onay_No", i).Value
                End If
                cariharkaydet1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                cariharkaydet1.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = TextBox12.Text
                cariharkaydet1.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = TextBox11.Text
                cariharkaydet1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                ' A command on baglanti must carry tran while that transaction is open. SqlClient
                ' refuses to run a command without it on a connection that has a pending local
                ' transaction.
                cariharkaydet1.Transaction = tran
                cariharkaydet1.ExecuteNonQuery()

                Dim binnakascariodemeic1 = New BindingSource
                Dim dsnakascariodemeic1 = New DataSet()
                Dim dsnakascariodemein11 = New DataSet()
                Dim bindkasa1 = New BindingSource
                ' Card types build their TBLCARIHAR row from Tutar, shaped by the account's type.
                ' All other types copy Borc and Alacak directly.
                If (Trim(Me.Text) = "KREDI KARTI FISI" Or Trim(Me.Text) = "KREDI KARTI IADE FISI") Then
                    Dim SqlCarihar2 As String = ("INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Vade_Tarihi],[Doviz_Turu],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Vade_Tarihi,@Doviz_Turu,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Kullanici,@KayitTarihi)")
                    Dim CariHarKaydet2 = New SqlCommand(SqlCarihar2, baglanti)
                    If Trim(Me.Text) = "KREDI KARTI FISI" Then
                        CariHarKaydet2.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Cari_Kodu", i).Value
                        CariHarKaydet2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = DataGridView3.Item("Cari_Adi", i).Value
                        CariHarKaydet2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                        CariHarKaydet2.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = Me.Text
                        CariHarKaydet2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
                        CariHarKaydet2.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                        CariHarKaydet2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Me.Text
                        CariHarKaydet2.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                        CariHarKaydet2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox3.Text
                        Dim deg As String
                        ' The lookup runs in tran through Deger_Getir. An account not found in
                        ' TBLCARI gives "", which takes the non-"Satıcı" branch.
                        deg = Deger_Getir("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod=@Cari_kod AND Sirket_Kodu=@Sirket_Kodu", "Cari_Tipi", "", Metin("@Cari_kod", DataGridView3.Item("Cari_Kodu", i).Value), Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
                        ' Card payment example: a "Satıcı" account with Tutar 500 gets Borc_Bakiye
                        ' 500 and Alacak_Bakiye 0. Any other account gets Borc_Bakiye from the
                        ' hidden Borc cell and Alacak_Bakiye 500.
                        If deg = "Satıcı" Then
                            CariHarKaydet2.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = DataGridView3.Item("Tutar", i).Value
                            CariHarKaydet2.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = FormatNumber(0, 2)
                            CariHarKaydet2.Parameters.Add("@Bakiye", SqlDbType.Money).Value = FormatNumber(0, 2)
                        Else
                            CariHarKaydet2.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = DataGridView3.Item("Borc", i).Value
                            CariHarKaydet2.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = DataGridView3.Item("Tutar", i).Value
                            CariHarKaydet2.Parameters.Add("@Bakiye", SqlDbType.Money).Value = FormatNumber(0, 2)
                        End If


                        CariHarKaydet2.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                        CariHarKaydet2.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                        CariHarKaydet2.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox13.Text
                        CariHarKaydet2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                        CariHarKaydet2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                        CariHarKaydet2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                        CariHarKaydet2.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                        CariHarKaydet2.CommandType = CommandType.Text
                        CariHarKaydet2.Transaction = tran
                        CariHarKaydet2.ExecuteNonQuery()
                    End If
                    ' A refund mirrors the card payment. A "Satıcı" account with Tutar 500 gets
                    ' Alacak_Bakiye 500 and Borc_Bakiye 0. Any other account gets Borc_Bakiye 500
                    ' and Alacak_Bakiye from the hidden Borc cell.
                    If Trim(Me.Text) = "KREDI KARTI IADE FISI" Then
                        CariHarKaydet2.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Cari_Kodu", i).Value
                        CariHarKaydet2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = DataGridView3.Item("Cari_Adi", i).Value
                        CariHarKaydet2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                        CariHarKaydet2.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = Me.Text
                        CariHarKaydet2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
                        CariHarKaydet2.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                        CariHarKaydet2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Me.Text
                        CariHarKaydet2.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                        CariHarKaydet2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox3.Text
                        Dim deg As String
                        deg = Deger_Getir("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod=@Cari_kod AND Sirket_Kodu=@Sirket_Kodu", "Cari_Tipi", "", Metin("@Cari_kod", DataGridView3.Item("Cari_Kodu", i).Value), Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
                        If deg = "Satıcı" Then
                            CariHarKaydet2.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = FormatNumber(0, 2)
                            CariHarKaydet2.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = DataGridView3.Item("Tutar", i).Value
                            CariHarKaydet2.Parameters.Add("@Bakiye", SqlDbType.Money).Value = FormatNumber(0, 2)
                        Else
                            CariHarKaydet2.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = DataGridView3.Item("Tutar", i).Value
                            CariHarKaydet2.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = DataGridView3.Item("Borc", i).Value
                            CariHarKaydet2.Parameters.Add("@Bakiye", SqlDbType.Money).Value = FormatNumber(0, 2)
                        End If


                        CariHarKaydet2.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                        CariHarKaydet2.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                        CariHarKaydet2.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox13.Text
                        CariHarKaydet2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                        CariHarKaydet2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                        CariHarKaydet2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                        CariHarKaydet2.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                        CariHarKaydet2.CommandType = CommandType.Text
                        CariHarKaydet2.Transaction = tran
                        CariHarKaydet2.ExecuteNonQuery()
                    End If

                Else
                    ' Cash, slip, transfer, special, opening and exchange-difference lines copy
                    ' the typed debit and credit as they stand. In all three branches, Bakiye is
                    ' written as zero.
                    Dim SqlCarihar2 As String = ("INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Vade_Tarihi],[Doviz_Turu],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Vade_Tarihi,@Doviz_Turu,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Kullanici,@KayitTarihi)")
                    Dim CariHarKaydet2 = New SqlCommand(SqlCarihar2, baglanti)
                    CariHarKaydet2.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = DataGridView3.Item("Cari_Kodu", i).Value
                    CariHarKaydet2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = DataGridView3.Item("Cari_Adi", i).Value
                    CariHarKaydet2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                    CariHarKaydet2.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = Me.Text
                    CariHarKaydet2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
                    CariHarKaydet2.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                    CariHarKaydet2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Me.Text
                    CariHarKaydet2.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                    CariHarKaydet2.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox3.Text
                    CariHarKaydet2.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = DataGridView3.Item("Borc", i).Value
                    CariHarKaydet2.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = DataGridView3.Item("Alacak", i).Value
                    CariHarKaydet2.Parameters.Add("@Bakiye", SqlDbType.Money).Value = FormatNumber(0, 2)
                    CariHarKaydet2.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                    CariHarKaydet2.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                    CariHarKaydet2.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox13.Text
                    CariHarKaydet2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    CariHarKaydet2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    CariHarKaydet2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    CariHarKaydet2.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                    CariHarKaydet2.CommandType = CommandType.Text
                    CariHarKaydet2.Transaction = tran
                    CariHarKaydet2.ExecuteNonQuery()
                End If
            Next i
            ' The commit makes the flags and all inserted lines visible together.
            tran.Commit()
            Catch
            ' A SqlTransaction's Connection becomes Nothing once it is committed or rolled back.
            ' The check therefore rolls back only a transaction that was still open when the error
            ' came.
            If tran.Connection IsNot Nothing Then tran.Rollback()
            Throw
            End Try
            If Trim(Me.Text) = "BORC DEKONTU" Or Trim(Me.Text) = "ALACAK DEKONTU" Or Trim(Me.Text) = "VIRMAN FISI" Or Trim(Me.Text) = "OZEL FIS" Or Trim(Me.Text) = "ACILIS FISI" Then
                ' The number is recorded after every row is saved, and only when the number shown
                ' is still the next free one, so no number is taken twice.
                If TxtFisNo.Text = seri & kod1 & ayrac & kod2 Then Numara_Kaydet(seri, kod1, ayrac, kod2, "CARI FIS NO", FrmGiris.txtsubekodu.Text)
            End If
            ' Runs after the commit, so the register rows are written last and outside the
            ' transaction, as the FrmKasaIslemleri refresh at its end reads on the same connection.
            ' Me.Close then triggers FormClosing, which refreshes FrmCariHesapFisleri.
            Fisi_Kasaya_Isle()
            Me.Close()
        Else
            ' Without permission 214, nothing is written and the form stays open.
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If

    End Sub

    ''' <summary>
    ''' The focus handlers below mark the active field by tinting its box light yellow and, where a
    ''' label is paired, its label blue. They put white and black back when focus leaves.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        TextBox1.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        TextBox1.BackColor = Color.White
    End Sub

    Private Sub DateTimePicker1_GotFocus(sender As Object, e As EventArgs) Handles DateTimePicker1.GotFocus
        DateTimePicker1.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(sender As Object, e As EventArgs) Handles DateTimePicker1.LostFocus
        DateTimePicker1.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub


    Private Sub TxtFisNo_GotFocus(sender As Object, e As EventArgs) Handles TxtFisNo.GotFocus
        TxtFisNo.BackColor = Color.LightYellow
        Label5.ForeColor = Color.Blue
    End Sub
    Private Sub TxtFisNo_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtFisNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter reloads the voucher whose transaction number is in txtIslemNo.
            Bul_Goster()
        End If
    End Sub
    Private Sub TxtFisNo_LostFocus(sender As Object, e As EventArgs) Handles TxtFisNo.LostFocus
    End Sub

    Private Sub TextBox8_GotFocus(sender As Object, e As EventArgs) Handles TextBox8.GotFocus
        TextBox8.BackColor = Color.LightYellow
        Label9.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox8_LostFocus(sender As Object, e As EventArgs) Handles TextBox8.LostFocus
        TextBox8.BackColor = Color.White
        Label9.ForeColor = Color.Black
    End Sub

    Private Sub TextBox9_GotFocus(sender As Object, e As EventArgs) Handles TextBox9.GotFocus
        TextBox9.BackColor = Color.LightYellow
        Label10.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox9_LostFocus(sender As Object, e As EventArgs) Handles TextBox9.LostFocus
        TextBox9.BackColor = Color.White
        Label10.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' This runs on every close, whether after a save or from Button2, so FrmCariHesapFisleri is
    ''' refreshed either way.
    ''' </summary>
    Private Sub FrmCariHesapFisi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FrmCariHesapFisleri.Yenile()
    End Sub

    Private Sub FrmCariHesapFisi_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Currencies are loaded first, so ComboBox3 has its first symbol selected before any line
        ' is typed.
        Dovizleri_Getir()
        ' The time box starts from the picker's time part.
        TextBox1.Text = Format(DateTimePicker1.Value, "HH:mm:ss")
        ' HesapKartlari supplies the account list. DisplayMember shows names and ValueMember gives
        ' codes, which the save reads through SelectedValue.
        ComboBox1.DataSource = HesapKartlari()
        ComboBox1.DisplayMember = "HesapAdi"
        ComboBox1.ValueMember = "HesapKodu"
        ' Clearing the text leaves no account shown, so the save stores empty account fields
        ' unless the user picks one.
        ComboBox1.Text = ""
        ' The next number replaces whatever TxtFisNo held and is reserved at once, even if the
        ' form later closes without saving. For the five slip and transfer types, the save records
        ' the number again only if it still matches the next free one.
        Numara_Getir("CARI FIS NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        If TxtFisNo.Text <> seri & kod1 & ayrac & kod2 Then
            TxtFisNo.Text = seri & kod1 & ayrac & kod2
        End If
        Numara_Kaydet(seri, kod1, ayrac, kod2, "CARI FIS NO", FrmGiris.txtsubekodu.Text)
        Dim say3 As Integer
        ' COUNT returns one row even with no registers, so a branch without registers gives the
        ' count 0 rather than the default.
        say3 = CInt(Deger_Getir("SELECT COUNT(Kasa_Kodu) AS ksayi FROM TBLKASA WHERE Sirket_Kodu=@Sirket_Kodu", "ksayi", "0", Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        ' With exactly one register, its code and name fill the header. With none or several, the
        ' boxes stay empty, which the save warns about.
        If say3 = 1 Then
            TextBox12.Text = Deger_Getir("SELECT Kasa_Kodu FROM TBLKASA WHERE Sirket_Kodu=@Sirket_Kodu", "Kasa_Kodu", "", Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
            TextBox11.Text = Deger_Getir("SELECT Kasa_Adi FROM TBLKASA WHERE Sirket_Kodu=@Sirket_Kodu", "Kasa_Adi", "", Metin("@Sirket_Kodu", FrmGiris.txtsubekodu.Text))
        End If
        DataGridView3.Focus()
    End Sub
    ''' <summary>
    ''' Recomputes the footer totals for the current title. Transfers sum debits into TextBox6 and
    ''' credits into TextBox8. Card payments put the Tutar total in TextBox8, and refunds put it in
    ''' TextBox6, with the other box at zero. Cash, slip, transfer, special, opening,
    ''' exchange-difference and payment-receipt types also clear the opposite side of the current
    ''' row first. Transfers appear in both the first and the last block, so their totals are worked
    ''' out twice.
    ''' </summary>
    Public Sub toplam_Al()
        'virman fisi icin ayri
        If Me.Text = "VIRMAN FISI" Then
            Dim i As Integer
            Dim borc As Double = 0
            Dim alacak As Double = 0
            For i = 0 To DataGridView3.RowCount - 1
                Try
                    ' A cell whose value cannot be added, such as non-numeric text, is reset to a
                    ' zero with two decimals and adds nothing to the sum.
                    alacak = alacak + DataGridView3.Item("Alacak", i).Value
                Catch ex As Exception
                    DataGridView3.Item("Alacak", i).Value = FormatNumber(0, 2)
                End Try
                Try
                    borc = borc + DataGridView3.Item("Borc", i).Value
                Catch ex As Exception
                    DataGridView3.Item("Borc", i).Value = FormatNumber(0, 2)
                End Try

            Next
            TextBox6.Text = FormatNumber(borc, 2)
            TextBox8.Text = FormatNumber(alacak, 2)
        End If
        'kredikarti fisi ve iadesi icin ayri
        If Me.Text = "KREDI KARTI FISI" Then
            Dim i As Integer
            Dim toplam As Double = 0
            For i = 0 To DataGridView3.RowCount - 1
                Try
                    toplam = toplam + DataGridView3.Item("Tutar", i).Value
                Catch ex As Exception
                    DataGridView3.Item("Tutar", i).Value = FormatNumber(0, 2)
                End Try

            Next
            TextBox6.Text = FormatNumber(0, 2)
            TextBox8.Text = FormatNumber(toplam, 2)

        End If
        If Me.Text = "KREDI KARTI IADE FISI" Then
            Dim i As Integer
            Dim toplam As Double = 0
            For i = 0 To DataGridView3.RowCount - 1
                Try
                    toplam = toplam + DataGridView3.Item("Tutar", i).Value
                Catch ex As Exception
                    DataGridView3.Item("Tutar", i).Value = FormatNumber(0, 2)
                End Try

            Next
            TextBox6.Text = FormatNumber(toplam, 2)
            TextBox8.Text = FormatNumber(0, 2)

        End If
        If Me.Text = "KUR FARKI FISI" Or Me.Text = "NAKIT TAHSILAT" Or Me.Text = "NAKIT ODEME" Or Me.Text = "BORC DEKONTU" Or Me.Text = "ALACAK DEKONTU" Or Me.Text = "VIRMAN FISI" Or Me.Text = "OZEL FIS" Or Me.Text = "ACILIS FISI" Or Me.Text = "TEDIYE MAKBUZU" Then
            ' Each line keeps one side only. With Alacak 100 and Borc 50 on the current row, Borc
            ' becomes zero, and the second test then finds no positive Borc, so Alacak stays 100.
            ' Credit wins when both sides are set.
            If DataGridView3.Item("Alacak", DataGridView3.CurrentCell.RowIndex).Value > 0 Then
                DataGridView3.Item("Borc", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
            End If
            If DataGridView3.Item("Borc", DataGridView3.CurrentCell.RowIndex).Value > 0 Then
                DataGridView3.Item("Alacak", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
            End If

            Dim i As Integer
            Dim borc As Double = 0
            Dim alacak As Double = 0
            For i = 0 To DataGridView3.RowCount - 1
                Try
                    alacak = alacak + DataGridView3.Item("Alacak", i).Value
                Catch ex As Exception
                    DataGridView3.Item("Alacak", i).Value = FormatNumber(0, 2)
                End Try
                Try
                    borc = borc + DataGridView3.Item("Borc", i).Value
                Catch ex As Exception
                    DataGridView3.Item("Borc", i).Value = FormatNumber(0, 2)
                End Try

            Next
            TextBox6.Text = FormatNumber(borc, 2)
            TextBox8.Text = FormatNumber(alacak, 2)

        End If
    End Sub
    ''' <summary>
    ''' RowCount includes the empty entry row. A grid with one typed line has RowCount 2 and asks
    ''' before discarding it; with only the entry row, the form closes at once.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If DataGridView3.RowCount - 1 > 0 Then
            Dim cev As Integer
            cev = MsgBox("Uyarı : " & Chr(13) & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Kasa\Hızlı Islem Fisi", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1 + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            If cev = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If

    End Sub

    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        TextBox2.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        TextBox2.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub

    Private Sub TextBox5_GotFocus(sender As Object, e As EventArgs) Handles TextBox5.GotFocus
        TextBox5.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox5_LostFocus(sender As Object, e As EventArgs) Handles TextBox5.LostFocus
        TextBox5.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Shows the register form inside this form's MDI parent, with "Cari Fis Odeme" placed in its
    ''' TextBox1 beforehand.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        FrmKasalar.TextBox1.Text = "Cari Fis Odeme"
        FrmKasalar.MdiParent = Me.MdiParent
        FrmKasalar.Show()
    End Sub

    Private Sub DataGridView3_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellDoubleClick
        ' Double-clicking in the first two columns, the account code and name, opens the account
        ' list. The list is tagged with "Cari Hesap Fisleri" and cleared by Temizle.
        If DataGridView3.CurrentCell.ColumnIndex = 0 Or DataGridView3.CurrentCell.ColumnIndex = 1 Then
            FrmCariListe.MdiParent = Me.MdiParent
            FrmCariListe.TextBox6.Text = "Cari Hesap Fisleri"
            FrmCariListe.Temizle()
            DataGridView3.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
            FrmCariListe.Show()
            FrmCariListe.TextBox1.Focus()
        End If
    End Sub

    Private Sub DataGridView3_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView3.CellPainting
        ' Only the row-header cells of typed lines are drawn here. The column-header row (index
        ' -1) and the empty last row keep the default painting.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView3.Rows.Count - 1 Then
            ' Numbers start at 1, so grid row 0 shows "1".
            Dim RowIdx As String = (e.RowIndex + 1).ToString
            Dim textSize As SizeF = e.Graphics.MeasureString(RowIdx, DataGridView3.Font)
            Dim locationToDraw As New PointF()

            ' The number is right-aligned in the header cell. With a 40-pixel-wide header and a
            ' 14-pixel-wide number, the text starts at X 26.
            locationToDraw.X = e.CellBounds.Width - textSize.Width

            ' The number is centred vertically. A 22-pixel-high cell with 13-pixel-high text puts
            ' it 4.5 pixels below the cell top.
            locationToDraw.Y = e.CellBounds.Y + ((e.CellBounds.Height / 2) - (textSize.Height / 2))

            ' The cell is painted in full first, so the number sits over the normal background and
            ' borders. Setting Handled then stops the grid from painting the cell again over it.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            e.Graphics.DrawString(RowIdx, DataGridView3.Font, Brushes.Black, locationToDraw)

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each finished edit recomputes the totals and applies the one-side rule to the current row.
    ''' </summary>
    Private Sub DataGridView3_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellEndEdit
        toplam_Al()
    End Sub

    Private Sub DataGridView3_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellEnter
        ' For a new voucher, entering the code or name cell of a line with no account yet opens
        ' the account list. Nothing and "" compare equal in this comparison, so untouched cells
        ' count as empty.
        If Label8.Text <> "1" Then
            If DataGridView3.Item("Cari_Kodu", DataGridView3.CurrentCell.RowIndex).Value = "" And DataGridView3.Item("Cari_Adi", DataGridView3.CurrentCell.RowIndex).Value = "" Then
                If DataGridView3.CurrentCell.ColumnIndex = 0 Or DataGridView3.CurrentCell.ColumnIndex = 1 Then
                    If TextBox10.Text <> "Fatura Modulu" Then
                        FrmCariListe.MdiParent = Me.MdiParent
                        FrmCariListe.TextBox6.Text = "Cari Hesap Fisleri"
                        FrmCariListe.Temizle()
                        FrmCariListe.Show()
                        FrmCariListe.TextBox1.Focus()
                    Else
                        FrmCariListe.MdiParent = Me.MdiParent
                        FrmCariListe.TextBox6.Text = "Cari Hesap Fisleri"
                        FrmCariListe.Temizle()
                        FrmCariListe.Show()
                        FrmCariListe.TextBox1.Focus()
                    End If
                End If
            End If
        End If
        ' Each cell entry re-applies which amount columns may be typed for the title. Collections
        ' and credit slips allow only the credit side; payments, payment receipts and debit slips
        ' allow only the debit side. Transfer, special, opening and exchange-difference vouchers
        ' allow both. Card types change none of these columns.
        If Me.Text = "NAKIT TAHSILAT" Then
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Borc").ReadOnly = True
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Borc").ReadOnly = True
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Alacak").ReadOnly = False
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Alacak").ReadOnly = False
        End If
        If Me.Text = "NAKIT ODEME" Or Me.Text = "TEDIYE MAKBUZU" Then
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Borc").ReadOnly = False
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Borc").ReadOnly = False
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Alacak").ReadOnly = True
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Alacak").ReadOnly = True
        End If
        If Me.Text = "ALACAK DEKONTU" Then
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Borc").ReadOnly = True
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Borc").ReadOnly = True
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Alacak").ReadOnly = False
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Alacak").ReadOnly = False
        End If
        If Me.Text = "BORC DEKONTU" Then
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Alacak").ReadOnly = True
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Alacak").ReadOnly = True
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Borc").ReadOnly = False
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Borc").ReadOnly = False
        End If
        If Me.Text = "VIRMAN FISI" Then
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Alacak").ReadOnly = False
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Alacak").ReadOnly = False
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Borc").ReadOnly = False
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Borc").ReadOnly = False
        End If
        If Me.Text = "KUR FARKI FISI" Then
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Alacak").ReadOnly = False
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Alacak").ReadOnly = False
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Borc").ReadOnly = False
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Borc").ReadOnly = False
        End If
        If Me.Text = "OZEL FIS" Then
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Alacak").ReadOnly = False
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Alacak").ReadOnly = False
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Borc").ReadOnly = False
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Borc").ReadOnly = False
        End If
        If Me.Text = "ACILIS FISI" Then
            DataGridView3.Columns("Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Alacak").ReadOnly = False
            DataGridView3.Columns("Dovizli_Alacak").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Alacak").ReadOnly = False
            DataGridView3.Columns("Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Borc").ReadOnly = False
            DataGridView3.Columns("Dovizli_Borc").DefaultCellStyle.NullValue = FormatNumber(0, 2)
            DataGridView3.Columns("Dovizli_Borc").ReadOnly = False
        End If
    End Sub

    ''' <summary>
    ''' Leaving a cell clears the opposite side of the current row, rounds its amount cells to two
    ''' decimals and recomputes the totals. For card types, the totals are then replaced by the
    ''' Tutar sum.
    ''' </summary>
    Private Sub DataGridView3_CellLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView3.CellLeave
        If Me.Text = "KUR FARKI FISI" Or Me.Text = "NAKIT TAHSILAT" Or Me.Text = "NAKIT ODEME" Or Me.Text = "BORC DEKONTU" Or Me.Text = "ALACAK DEKONTU" Or Me.Text = "VIRMAN FISI" Or Me.Text = "OZEL FIS" Or Me.Text = "ACILIS FISI" Or Me.Text = "TEDIYE MAKBUZU" Then

            ' This is the same rule as in toplam_Al: credit wins when both sides are positive.
            If DataGridView3.Item("Alacak", DataGridView3.CurrentCell.RowIndex).Value > 0 Then
                DataGridView3.Item("Borc", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
            End If
            If DataGridView3.Item("Borc", DataGridView3.CurrentCell.RowIndex).Value > 0 Then
                DataGridView3.Item("Alacak", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
            End If
        End If




        ' FormatNumber turns 12.5 into 12.50, written in the current culture's format. Text that
        ' cannot be read as a number raises InvalidCastException, and the cell becomes zero. Other
        ' exception types are not caught here.
        Try
            DataGridView3.Item("Alacak", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(DataGridView3.Item("Alacak", DataGridView3.CurrentCell.RowIndex).Value, 2)
        Catch ex As InvalidCastException
            DataGridView3.Item("Alacak", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try
            DataGridView3.Item("Borc", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(DataGridView3.Item("Borc", DataGridView3.CurrentCell.RowIndex).Value, 2)
        Catch ex As InvalidCastException
            DataGridView3.Item("Borc", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try
            DataGridView3.Item("Tutar", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(DataGridView3.Item("Tutar", DataGridView3.CurrentCell.RowIndex).Value, 2)
        Catch ex As InvalidCastException
            DataGridView3.Item("Tutar", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try
            DataGridView3.Item("Kdv_Tutari", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(DataGridView3.Item("Kdv_Tutari", DataGridView3.CurrentCell.RowIndex).Value, 2)
        Catch ex As InvalidCastException
            DataGridView3.Item("Kdv_Tutari", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try
            DataGridView3.Item("Dovizli_Alacak", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(DataGridView3.Item("Dovizli_Alacak", DataGridView3.CurrentCell.RowIndex).Value, 2)
        Catch ex As InvalidCastException
            DataGridView3.Item("Dovizli_Alacak", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try
        Try
            DataGridView3.Item("Dovizli_Borc", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(DataGridView3.Item("Dovizli_Borc", DataGridView3.CurrentCell.RowIndex).Value, 2)
        Catch ex As InvalidCastException
            DataGridView3.Item("Dovizli_Borc", DataGridView3.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try

        ' The debit and credit sums run for every type. For card types, the result is overwritten
        ' just below.
        Dim i As Integer
        Dim borc As Double = 0
        Dim alacak As Double = 0
        For i = 0 To DataGridView3.RowCount - 1
            Try
                alacak = alacak + DataGridView3.Item("Alacak", i).Value
            Catch ex As Exception
                DataGridView3.Item("Alacak", i).Value = FormatNumber(0, 2)
            End Try
            Try
                borc = borc + DataGridView3.Item("Borc", i).Value
            Catch ex As Exception
                DataGridView3.Item("Borc", i).Value = FormatNumber(0, 2)
            End Try

        Next
        TextBox6.Text = FormatNumber(borc, 2)
        TextBox8.Text = FormatNumber(alacak, 2)
        If Me.Text = "KREDI KARTI FISI" Then
            Dim j As Integer
            Dim toplam As Double = 0
            For j = 0 To DataGridView3.RowCount - 1
                Try
                    toplam = toplam + DataGridView3.Item("Tutar", j).Value
                Catch ex As Exception
                    DataGridView3.Item("Tutar", j).Value = FormatNumber(0, 2)
                End Try

            Next
            TextBox6.Text = FormatNumber(0, 2)
            TextBox8.Text = FormatNumber(toplam, 2)

        End If
        If Me.Text = "KREDI KARTI IADE FISI" Then
            Dim j As Integer
            Dim toplam As Double = 0
            For j = 0 To DataGridView3.RowCount - 1
                Try
                    toplam = toplam + DataGridView3.Item("Tutar", j).Value
                Catch ex As Exception
                    DataGridView3.Item("Tutar", j).Value = FormatNumber(0, 2)
                End Try

            Next
            TextBox6.Text = FormatNumber(toplam, 2)
            TextBox8.Text = FormatNumber(0, 2)

        End If
    End Sub

    ''' <summary>
    ''' A grid that loses focus leaves its current cell, as .NET raises CellLeave then; Mono's grid only ends the
    ''' edit, so an amount typed and saved at once kept the empty Tutar and Dovizli_* cells that Kaydet's insert can't take.
    ''' </summary>
    Private Sub DataGridView3_Leave(sender As Object, e As EventArgs) Handles DataGridView3.Leave
        If DataGridView3.CurrentCell IsNot Nothing Then DataGridView3_CellLeave(sender, New DataGridViewCellEventArgs(DataGridView3.CurrentCell.ColumnIndex, DataGridView3.CurrentCell.RowIndex))
    End Sub

    ''' <summary>
    ''' Handling DataError at all keeps the grid from showing its default error dialog. Because
    ''' e.ThrowException is left False, rejected values are dropped quietly in every context, not
    ''' only on a current-cell change.
    ''' </summary>
    Private Sub DataGridView3_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridView3.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then

        End If
    End Sub

    ''' <summary>
    ''' TextBox3's handlers change only Label3's colour, not the box's own background.
    ''' </summary>
    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs) Handles TextBox3.GotFocus
        Label3.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox3_LostFocus(sender As Object, e As EventArgs) Handles TextBox3.LostFocus
        Label3.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Fills ComboBox3 from TBLDOVKUR through the hidden DataGridView2. With no currency for the
    ''' branch nothing is selected.
    ''' </summary>
    Public Sub Dovizleri_Getir()
        Dim bindcr4 = New BindingSource
        Dim dscr4 = New DataSet()
        Dim cr4 As String = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim dacr4 = New SqlCommand(cr4, baglanti)
        dacr4.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adcr4 As New SqlDataAdapter(dacr4)
        adcr4.Fill(dscr4, "TBLilCARI")
        bindcr4.DataSource = dscr4.Tables("TBLilCARI")
        DataGridView2.DataSource = bindcr4
        DataGridView2.Refresh()
        ComboBox3.Items.Clear()
        ' Reading by column name needs DataGridView2 to have a Sembol column for the bound table.
        ' Each symbol becomes one combo item, in query order.
        For x = 0 To bindcr4.Count - 1
            ComboBox3.Items.Add(DataGridView2.Item("Sembol", x).Value)
        Next
        If ComboBox3.Items.Count > 0 Then ComboBox3.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Wraps a value as a VarChar(250) parameter. Convert.ToString turns Nothing and DBNull into
    ''' "", so a missing grid value is matched as an empty string.
    ''' </summary>
    Private Shared Function Metin(ad As String, deger As Object) As SqlParameter
        Return New SqlParameter(ad, SqlDbType.VarChar, 250) With {.Value = Convert.ToString(deger)}
    End Function
    ''' <summary>
    ''' Returns the named field of the first row as text, or the default when there is no row or the
    ''' field is NULL. Any further rows are ignored.
    ''' </summary>
    Private Function Deger_Getir(sorgu As String, alan As String, varsayilan As String, ParamArray parametreler() As SqlParameter) As String
        Dim komut As New SqlCommand(sorgu, baglanti)
        ' Binding to tran lets the lookup run while a save's transaction is open. The field is
        ' Nothing until the first save begins a transaction.
        komut.Transaction = tran
        komut.Parameters.AddRange(parametreler)
        Dim tablo As New DataTable()
        Dim adaptor As New SqlDataAdapter(komut)
        ' Fill opens baglanti if it is closed and returns it to that state afterwards.
        adaptor.Fill(tablo)
        If tablo.Rows.Count > 0 AndAlso Not IsDBNull(tablo.Rows(0)(alan)) Then
            Return tablo.Rows(0)(alan).ToString()
        End If
        Return varsayilan
    End Function
    ''' <summary>
    ''' Runs in the save's transaction. ExecuteNonQuery needs baglanti already open; Fill, used
    ''' elsewhere, opens a closed connection itself.
    ''' </summary>
    Private Sub Komut_Calistir(sorgu As String, ParamArray parametreler() As SqlParameter)
        Dim komut As New SqlCommand(sorgu, baglanti)
        komut.Transaction = tran
        komut.CommandType = CommandType.Text
        komut.Parameters.AddRange(parametreler)
        ' Affected-row counts are not checked. Flagging a voucher that has no rows in one of the
        ' tables, for example no register rows, completes without error.
        komut.ExecuteNonQuery()
    End Sub
End Class

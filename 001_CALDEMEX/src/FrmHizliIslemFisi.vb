' Edits one batch of cash-desk entries that share an IslemNo and a Fis_No, one grid row per entry,
' and writes them to TBLNAKIT, TBLCARIHAR and TBLKASAISL. Load fills the currency, cash-box and
' account lists and takes the next Fis_No. Pressing Enter in TxtFisNo runs Fisleri_Getir, which
' reloads a stored batch and sets fis_duzelt, so the next save first marks the old rows with F=1
' and then inserts every grid row again. Grid handlers keep column visibility, defaults and amount
' format in step with each row's Fis_Turu. Every command runs on the shared connection baglanti,
' which must already be open.
Imports System.Data.SqlClient
Public Class FrmHizliIslemFisi
    Dim uyari As Integer

    ''' <summary>
    ''' Number parts filled by Numara_Getir during Load and handed back unchanged to Numara_Kaydet.
    ''' Their plain concatenation seri &amp; kod1 &amp; ayrac &amp; kod2 becomes the Fis_No shown in
    ''' TxtFisNo and written with every row of the batch.
    ''' </summary>
    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String

    ''' <summary>
    ''' Holds 0 while the grid holds a new batch and 1 after Fisleri_Getir has loaded a stored one.
    ''' BtnKaydet reads it to choose between its two confirmation prompts and, when it is 1, to mark
    ''' the stored rows before re-inserting them; it then puts it back to 0.
    ''' </summary>
    Dim fis_duzelt As Integer = 0

    ''' <summary>
    ''' Loads the live rows (F='0') of one operation for the current company from TBLNAKIT into the
    ''' grid. The query returns the highest Primary_Key first, but each row is inserted at index 0,
    ''' so the grid ends in ascending key order. Example: keys 7, 6, 5 arrive in that order and
    ''' finish as 5, 6, 7 from top to bottom. TxtFisNo, the date and the cash box are overwritten
    ''' for each row, so they keep the values of the last row read, which has the lowest key.
    ''' </summary>
    Sub Fisleri_Getir(ByVal islemno As String)
        ' TxtIslemNo is set first because the query parameter, the account lookup below and a
        ' later save all read the operation number from this box.
        TxtIslemNo.Text = islemno
        Dim yeni As String = "SELECT * FROM TBLNAKIT WHERE IslemNo=@IslemNo" & _
        " AND F='0' AND Sirket_Kodu=@Sirket_Kodu" & " ORDER BY Primary_Key DESC"

        Dim bindsource As New BindingSource
        Dim dataset As New DataSet
        Dim sqlstr As String = yeni

        Dim komut As New SqlCommand(sqlstr, baglanti)
        komut.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        ' FrmGiris.txtsubekodu supplies the company code that scopes every query, update and
        ' insert on this form.
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

        Dim MyDA As New SqlDataAdapter(komut)
        komut.ExecuteNonQuery()
        Dim MyDataTable As New DataTable
        MyDA.Fill(MyDataTable)
        Dim hesapkodu As String
        ' The account code of the stored batch is looked up in TBLKASAISL. Single quotes in both
        ' values are doubled so that they stay inside the SQL string literals. strdeger_al gets
        ' the query, the column name and hesapkodu, which the next line uses to select the
        ' account.
        strdeger_al("SELECT Hesap_Kodu FROM TBLKASAISL WHERE Islem_No='" & Replace(TxtIslemNo.Text, "'", "''") & "'" & " AND F=0 AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Hesap_Kodu", "", hesapkodu)
        ' Selecting by value makes CboxhesapKodu show the matching account. The save later reads
        ' that account back through SelectedValue and Text.
        CboxhesapKodu.SelectedValue = hesapkodu

        Me.DataGridListe.Rows.Clear()

        For Each myDataRow As DataRow In MyDataTable.Rows
            ' Inserts one empty row at the top. Every write below addresses index 0, which is the
            ' row just added.
            Me.DataGridListe.Rows.Insert(0, 1)
            Me.TxtFisNo.Text = myDataRow("Fis_No").ToString
            Me.DateTimePicker1.Value = myDataRow("Tarih")
            Me.DataGridListe.Item("Fis_Turu", 0).Value = Trim(myDataRow("Fis_Turu").ToString)

            ' Column visibility applies to the whole grid, so after the loop it reflects the
            ' Fis_Turu of the last row loaded. Bank types hide the Cari columns, FIRMA KREDI KARTI
            ' FISI shows both sets, and every other type hides the bank columns. FisTuruKontrol
            ' uses the same scheme.
            If DataGridListe.Item("Fis_Turu", 0).Value = "BANKAYA YATIRILAN" Or _
              DataGridListe.Item("Fis_Turu", 0).Value = "BANKADAN CEKILEN" Then
                DataGridListe.Columns("Banka").Visible = True
                DataGridListe.Columns("BankaHesap").Visible = True
                DataGridListe.Columns("Cari_Kodu").Visible = False
                DataGridListe.Columns("Cari_Adi").Visible = False
            ElseIf DataGridListe.Item("Fis_Turu", 0).Value = "FIRMA KREDI KARTI FISI" Then
                DataGridListe.Columns("Banka").Visible = True
                DataGridListe.Columns("BankaHesap").Visible = True
                DataGridListe.Columns("Cari_Kodu").Visible = True
                DataGridListe.Columns("Cari_Adi").Visible = True
            Else
                DataGridListe.Columns("Banka").Visible = False
                DataGridListe.Columns("BankaHesap").Visible = False
                DataGridListe.Columns("Cari_Kodu").Visible = True
                DataGridListe.Columns("Cari_Adi").Visible = True
            End If
            Me.DataGridListe.Item("Cari_Kodu", 0).Value = Trim(myDataRow("Cari_Kodu").ToString)
            Me.DataGridListe.Item("Cari_Adi", 0).Value = Trim(myDataRow("Cari_Adi").ToString)
            Me.DataGridListe.Item("Aciklama", 0).Value = Trim(myDataRow("Aciklama").ToString)
            ' Stored field names differ from grid column names here: Doviz feeds Doviz_Turu,
            ' Banka_Adi feeds Banka and Banka_Hesap_Adi feeds BankaHesap.
            Me.DataGridListe.Item("Doviz_Turu", 0).Value = Trim(myDataRow("Doviz").ToString)
            Me.DataGridListe.Rows(0).Cells("Banka").Value = Trim(myDataRow("Banka_Adi").ToString)
            Me.DataGridListe.Rows(0).Cells("Banka_Kodu").Value = Trim(myDataRow("Banka_Kodu").ToString)
            Me.DataGridListe.Rows(0).Cells("BankaHesap").Value = Trim(myDataRow("Banka_Hesap_Adi").ToString)
            Me.DataGridListe.Rows(0).Cells("Banka_Hesap_Kodu").Value = Trim(myDataRow("Banka_Hesap_Kodu").ToString)
            CBoxKasa.SelectedValue = Trim(myDataRow("Kasa_Kodu").ToString)

            ' Rebuilds the grid amount from the stored columns, whose string values VB converts
            ' for the numeric comparisons. For a non-VIRMAN row with both Borc and Alacak nonzero,
            ' Borc is used if it is positive, otherwise Alacak. In every other case Tutar is used.
            ' Example: ALINAN SERBEST MESLEK MAKBUZU saved as Borc 100 and Alacak 100 gives 100
            ' from Borc. NAKIT TAHSILAT saved as Borc 0, Alacak 100 and Tutar 100 gives 100 from
            ' Tutar.
            If Trim(myDataRow("Fis_Turu").ToString) <> "VIRMAN FISI" Then
                If myDataRow("Borc").ToString <> 0 And myDataRow("Alacak").ToString <> 0 Then
                    If myDataRow("Borc").ToString > 0 Then
                        DataGridListe.Item("Tutar", 0).Value = CDbl(myDataRow("Borc").ToString)
                    Else
                        If myDataRow("Alacak").ToString > 0 Then
                            DataGridListe.Item("Tutar", 0).Value = CDbl(myDataRow("Alacak").ToString)
                        End If
                    End If
                Else
                    DataGridListe.Item("Tutar", 0).Value = CDbl(myDataRow("Tutar").ToString)
                End If
            Else
                ' VIRMAN FISI rows get their sign back from the side they were stored on: Borc 250
                ' gives +250 and Alacak 250 gives -250. A row with both sides at zero leaves the
                ' Tutar cell empty.
                If myDataRow("Borc").ToString > 0 Then
                    DataGridListe.Item("Tutar", 0).Value = CDbl(myDataRow("Borc").ToString)
                Else
                    If myDataRow("Alacak").ToString > 0 Then
                        DataGridListe.Item("Tutar", 0).Value = -CDbl(myDataRow("Alacak").ToString)
                    End If
                End If
            End If
        Next
        ' Set even when no row matched. The next save then still runs the marking UPDATEs, which
        ' change nothing.
        fis_duzelt = 1
    End Sub

    ''' <summary>
    ''' Draws 1-based row numbers in the row headers. For RowIndex 4 it prints "5", right-aligned
    ''' against the header width and centred vertically. The Rows.Count - 1 bound leaves the last
    ''' row, the new-row placeholder, without a number. e.Paint draws the normal header first, and
    ''' Handled = True keeps the grid from painting over the number.
    ''' </summary>
    Private Sub DataGridView3_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridListe.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridListe.Rows.Count - 1 Then
            Dim index As String = (e.RowIndex + 1).ToString
            Dim textSize As SizeF = e.Graphics.MeasureString(index, DataGridListe.Font)
            Dim location As New PointF(e.CellBounds.Width - textSize.Width, _
                                       CSng(e.CellBounds.Y + (e.CellBounds.Height / 2 - textSize.Height / 2)))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(index, DataGridListe.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the current cell is in Fis_Turu, so it runs after CellEndEdit. It switches
    ''' the grid-wide column visibility to suit the current row's type and empties the fields that
    ''' type does not use, so the save writes them as empty strings. Bank types clear Cari_Kodu and
    ''' Cari_Adi. FIRMA KREDI KARTI FISI keeps both sets. Every other type clears Banka and
    ''' BankaHesap.
    ''' </summary>
    Sub FisTuruKontrol()
        If DataGridListe.CurrentCell.ColumnIndex = DataGridListe.Columns("Fis_Turu").Index Then
            If DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value = "BANKAYA YATIRILAN" Or _
                     DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value = "BANKADAN CEKILEN" Then
                DataGridListe.Columns("Banka").Visible = True
                DataGridListe.Columns("BankaHesap").Visible = True
                DataGridListe.Columns("Cari_Kodu").Visible = False
                DataGridListe.Columns("Cari_Adi").Visible = False
                DataGridListe.Item("Cari_Kodu", DataGridListe.CurrentCell.RowIndex).Value = ""
                DataGridListe.Item("Cari_Adi", DataGridListe.CurrentCell.RowIndex).Value = ""
            ElseIf DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value = "FIRMA KREDI KARTI FISI" Then
                DataGridListe.Columns("Banka").Visible = True
                DataGridListe.Columns("BankaHesap").Visible = True
                DataGridListe.Columns("Cari_Kodu").Visible = True
                DataGridListe.Columns("Cari_Adi").Visible = True
            Else
                DataGridListe.Columns("Banka").Visible = False
                DataGridListe.Columns("BankaHesap").Visible = False
                DataGridListe.Columns("Cari_Kodu").Visible = True
                DataGridListe.Columns("Cari_Adi").Visible = True
                DataGridListe.Item("Banka", DataGridListe.CurrentCell.RowIndex).Value = ""
                DataGridListe.Item("BankaHesap", DataGridListe.CurrentCell.RowIndex).Value = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs after any cell's edit, not only after an edit of Tutar. It applies the row type through
    ''' FisTuruKontrol and then rewrites the current row's Tutar as text with two decimals through
    ''' FormatNumber; for example, 12.5 becomes 12.50 in the current culture. Text that cannot be
    ''' read as a number raises InvalidCastException and is replaced by 0 formatted the same way.
    ''' From then on the cell holds a string, which CDbl and VB's late-bound comparisons turn back
    ''' into a number during the save.
    ''' </summary>
    Private Sub DataGridListe_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridListe.CellEndEdit
        FisTuruKontrol()
        Try
            DataGridListe.Item("Tutar", DataGridListe.CurrentCell.RowIndex).Value = FormatNumber(DataGridListe.Item("Tutar", DataGridListe.CurrentCell.RowIndex).Value, 2)
        Catch ex As System.InvalidCastException
            DataGridListe.Item("Tutar", DataGridListe.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        End Try

    End Sub

    ''' <summary>
    ''' Refills the Doviz_Turu combo column with every Sembol in TBLDOVKUR for the company.
    ''' CellEnter later defaults new rows to the first of these. The reader is closed before
    ''' returning because the shared connection serves the next command, and a SqlConnection allows
    ''' only one open reader unless MARS is enabled.
    ''' </summary>
    Sub Dovizleri_Getir()
        Doviz_Turu.Items.Clear()
        Dim sorgu As String = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"

        Dim komut As New SqlCommand(sorgu, baglanti)
        komut.Connection = baglanti
        komut.CommandText = sorgu
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim DRs As SqlDataReader
        DRs = komut.ExecuteReader
        Do While DRs.Read
            Doviz_Turu.Items.Add(DRs("Sembol").ToString)
        Loop
        DRs.Close()
    End Sub

    ''' <summary>
    ''' Acts only when Label8 does not read "1" and the current row has neither Cari_Kodu nor
    ''' Cari_Adi. An untouched cell passes this test because VB treats Nothing as an empty string in
    ''' the comparison. Entering Fis_Turu defaults the row's type to the column's first item and its
    ''' currency to the first symbol from Dovizleri_Getir. Entering either Cari column on a row
    ''' whose type takes a cari opens a fresh FrmCariListe for picking.
    ''' </summary>
    Private Sub DataGridView3_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridListe.CellEnter
        If Label8.Text <> "1" Then
            If DataGridListe.Item("Cari_Kodu", DataGridListe.CurrentCell.RowIndex).Value = "" And DataGridListe.Item("Cari_Adi", DataGridListe.CurrentCell.RowIndex).Value = "" Then
                If DataGridListe.CurrentCell.ColumnIndex = DataGridListe.Columns("Fis_Turu").Index Then
                    Dim cbx01 As DataGridViewComboBoxCell = DataGridListe.Item("Fis_Turu", e.RowIndex)
                    If cbx01.Value = "" Then cbx01.Value = cbx01.Items(0)

                    Dim cbx05 As DataGridViewComboBoxCell = DataGridListe.Item("Doviz_Turu", e.RowIndex)
                    ' Doviz_Turu.Items(0) needs at least one currency from Dovizleri_Getir. With
                    ' an empty list this index throws.
                    If cbx05.Value = "" Then cbx05.Value = Doviz_Turu.Items(0)
                End If
                If DataGridListe.CurrentCell.ColumnIndex = DataGridListe.Columns("Cari_Kodu").Index Or DataGridListe.CurrentCell.ColumnIndex = DataGridListe.Columns("Cari_Adi").Index Then
                    ' GIDER PUSULASI and the two bank types are never written to TBLCARIHAR by the
                    ' save, and an empty type has not been chosen yet, so none of them opens the
                    ' list.
                    If DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value <> "GIDER PUSULASI" And _
                       DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value <> "BANKAYA YATIRILAN" And _
                       DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value <> "BANKADAN CEKILEN" And _
                       DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value <> "" Then
                        Dim n As New FrmCariListe()
                        If TextBox10.Text <> "Fatura Modulu" Then
                            n.Show()
                            n.Temizle()
                            n.TextBox6.Text = "Hızlı Islem Fisi"
                            n.TextBox1.Focus()
                        Else
                            n.Show()
                            n.Temizle()
                            n.TextBox6.Text = "Hızlı Islem Fisi"
                            n.TextBox1.Focus()
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Handling DataError at all suppresses the grid's default error dialog. The empty If leaves
    ''' every data error ignored, so a bad value simply stays uncommitted.
    ''' </summary>
    Private Sub DataGridView3_DataError(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DataGridListe.DataError
        If e.Context = DataGridViewDataErrorContexts.CurrentCellChange Then
        End If
    End Sub

    ''' <summary>
    ''' Opens the shared FrmKasalar instance as a sibling MDI child and puts "Hızlı Islem Fisi" into
    ''' its TextBox1, the same text this form writes into FrmCariListe.TextBox6.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        FrmKasalar.TextBox1.Text = "Hızlı Islem Fisi"
        FrmKasalar.MdiParent = Me.MdiParent
        FrmKasalar.Show()
    End Sub

    ''' <summary>
    ''' Sums the Tutar of every VIRMAN FISI row and reports through tutuyor whether the total is
    ''' zero; BtnKaydet refuses to save otherwise. Example: +250 and -250 give 0 and pass, while
    ''' +250 and -200 leave 50 and fail. A batch with no VIRMAN FISI rows also passes. The loop also
    ''' visits the new-row placeholder, whose empty type never matches.
    ''' </summary>
    Sub Vardiyatutarkontrol(ByRef tutuyor As Boolean)
        Dim i As Integer
        Dim virmantutar As Decimal = 0
        For i = 0 To DataGridListe.RowCount - 1
            If Trim(CType(DataGridListe.Item("Fis_Turu", i).Value, String)) = "VIRMAN FISI" Then
                ' Tutar may hold the formatted string written by CellEndEdit, and VB converts it
                ' during this Decimal addition.
                virmantutar = virmantutar + DataGridListe.Rows(i).Cells("Tutar").Value
            End If
        Next
        If virmantutar = 0 Then
            tutuyor = True
        Else
            tutuyor = False
        End If
    End Sub

    ''' <summary>
    ''' Saves the batch. It needs the VIRMAN balance check to pass and a Yes on the confirmation. A
    ''' corrected batch first has its stored rows marked F=1. Each filled grid row is then inserted
    ''' into TBLNAKIT, and into TBLCARIHAR unless its type is GIDER PUSULASI or a bank type. Rows of
    ''' every type except VIRMAN FISI also go into TBLKASAISL when a cash box is chosen. An
    ''' exception from any command leaves the handler, so the success message and Close follow only
    ''' a complete loop.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnKaydet.Click
        ' This local shadows the field of the same name.
        Dim uyari As Integer
        Dim tutuyor As Boolean
        Vardiyatutarkontrol(tutuyor)
        If tutuyor = True Then
            If fis_duzelt = 0 Then
                uyari = MsgBox("Uyarı : " & vbCr & "Fiş Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Cari-Kasa\Hızlı İşlem Fişi", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Örnek Bilişim")
            Else
                uyari = MsgBox("Uyarı : " & vbCr & "Fiş Düzeltilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Cari-Kasa\Hızlı İşlem Fişi", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Örnek Bilişim")
            End If
            If uyari = vbYes Then

                If fis_duzelt = 1 Then

                    ' The three UPDATEs retire the stored rows of this operation by setting F to 1
                    ' in all three tables. XACT_ABORT ON makes a run-time error roll back the
                    ' whole transaction, so either all three tables are marked or none is.
                    ' Fisleri_Getir and later corrections only look at F=0 rows, so retired rows
                    ' drop out of view. The INSERTs below run as separate statements outside this
                    ' transaction.
                    Dim sorgu As String = "SET XACT_ABORT ON BEGIN TRAN " & vbCr & _
                    " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo" & " AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & _
                     " UPDATE TBLNAKIT SET F='1' WHERE IslemNo=@IslemNo" & " AND F=0 AND Sirket_Kodu=@Sirket_Kodu " & _
                     " UPDATE TBLKASAISL SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo" & " AND F=0 AND Sirket_Kodu=@Sirket_Kodu" & _
                      vbCr & " COMMIT TRAN"

                    Dim nk As SqlCommand
                    nk = New SqlCommand(sorgu, baglanti)
                    nk.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                    nk.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    nk.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                    nk.ExecuteNonQuery()
                    ' Reset right after marking, so the rows inserted below count as a new batch.
                    fis_duzelt = 0
                End If

                Dim i As Integer
                ' Stops at RowCount - 2 to skip the new-row placeholder kept by AllowUserToAddRows
                ' = True. Example: three filled rows give RowCount 4, so i runs from 0 to 2.
                For i = 0 To DataGridListe.RowCount - 2
                    Dim Otip As String
                    ' Otip is the cari type of this row's Cari_Kodu and is read once per row. It
                    ' decides which side a KREDI KARTI FISI row takes in TBLNAKIT and in
                    ' TBLKASAISL.
                    strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_Kod='" & Replace(CStr(DataGridListe.Item("Cari_Kodu", i).Value), "'", "''") & "'" & " AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Cari_Tipi", "", Otip)

                    Dim sql222 As String = "INSERT INTO [TBLNAKIT] ([Tarih],[Fis_Turu],[IslemNo],[Fis_No],[Cari_Kodu],[Cari_Adi],[Aciklama],[Doviz],[Borc],[Alacak],[Dovizli_Borc],[Dovizli_Alacak]," & vbCr &
                         "[Ozel_Hareket_Kodu] ,[Makbuz_No],[Kur_Farkı_Doviz_Turu],[Kdv_Oranı],[Kdv_Tutari],[Saat],[Banka_Kodu],[Banka_Adi],[Hesap_Kodu],[Hesap_Adi],[Tutar],[Batch_No],[Onay_No]," & vbCr &
                         "[Sirket_Kodu],[Kasa_Kodu],[Kasa_Adi],[F],[Bloke],[Banka_Hesap_Kodu],[Banka_Hesap_Adi]) VALUES " & vbCr &
                         " (@Tarih, @Fis_Turu, @IslemNo,@Fis_No, @Cari_Kodu, @Cari_Adi, @Aciklama, @Doviz, @Borc, @Alacak, @Dovizli_Borc, @Dovizli_Alacak, @Ozel_Hareket_Kodu, @Makbuz_No, @Kur_Farkı_Doviz_Turu," & vbCr &
                         " @Kdv_Oranı, @Kdv_Tutari, @Saat, @Banka_Kodu, @Banka_Adi,@Hesap_Kodu,@Hesap_Adi ,@Tutar, @Batch_No, @Onay_No, @Sirket_Kodu, @Kasa_Kodu, @Kasa_Adi,@F,@Bloke,@Banka_Hesap_Kodu,@Banka_Hesap_Adi)"

                    Dim cmd2 As SqlCommand
                    cmd2 = New SqlCommand(sql222, baglanti)
                    cmd2.CommandType = CommandType.Text
                    ' The date travels as a yyyy-MM-dd HH:mm:ss string in a DateTime parameter.
                    ' Every row of the batch, in every table, gets the same DateTimePicker1 value.
                    cmd2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                    cmd2.Parameters.Add("@Fis_Turu", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Fis_Turu", i).Value
                    cmd2.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                    cmd2.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                    ' In VB, comparing with Nothing is also true for an empty string, so both an
                    ' untouched cell and an emptied cell are written as an empty string.
                    If DataGridListe.Item("Cari_Kodu", i).Value = Nothing Then
                        cmd2.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        cmd2.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Cari_Kodu", i).Value
                    End If
                    If DataGridListe.Item("Cari_Adi", i).Value = Nothing Then
                        cmd2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = ""
                    Else
                        cmd2.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Me.DataGridListe.Item("Cari_Adi", i).Value
                    End If

                    cmd2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 500).Value = Trim(Me.DataGridListe.Item("Aciklama", i).Value)
                    cmd2.Parameters.Add("@Doviz", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Doviz_Turu", i).Value
                    ' Each Fis_Turu has one block that adds @Borc and @Alacak to the TBLNAKIT
                    ' insert as absolute amounts. A negative NAKIT ODEME of -100 is therefore
                    ' stored as Borc 100; VIRMAN FISI alone picks its side from the sign. The
                    ' INSERT names both parameters, so a new type needs its own block here. KREDI
                    ' KARTI FISI also sets Bloke to 1, and every other type sets it to 0. Its side
                    ' depends on Otip: "Satıcı" or "Diger" goes to Borc, and any other value goes
                    ' to Alacak.
                    If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "KREDI KARTI FISI" Then
                        cmd2.Parameters.Add("@Bloke", SqlDbType.Bit).Value = 1

                        If Otip = "Satıcı" Or Otip = "Diger" Then
                            cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                        Else
                            cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                            cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                        End If
                    Else
                        cmd2.Parameters.Add("@Bloke", SqlDbType.Bit).Value = 0
                    End If


                    ' NAKIT TAHSILAT goes to Alacak and NAKIT ODEME to Borc. The cash-desk insert
                    ' further down uses the opposite sides for these two types.
                    If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "NAKIT TAHSILAT" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                    End If

                    If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "NAKIT ODEME" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                    End If

                    ' Both SERBEST MESLEK MAKBUZU types put the full amount on both sides here, so
                    ' 100 becomes Borc 100 and Alacak 100. Fisleri_Getir then reads the amount
                    ' back from Borc.
                    If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "ALINAN SERBEST MESLEK MAKBUZU" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                    End If

                    If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "VERILEN SERBEST MESLEK MAKBUZU" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                    End If

                    ' Transfers keep their sign: a negative amount becomes Alacak and a positive
                    ' one Borc, while @Tutar keeps the signed value that Fisleri_Getir reads back.
                    ' Example: -250 is stored as Borc 0, Alacak 250, Tutar -250. The types exclude
                    ' one another, so each row gets @Borc and @Alacak once. A transfer row with
                    ' amount zero takes the second block and is stored as Borc 0, Alacak 0.
                    If CDbl(Me.DataGridListe.Item("Tutar", i).Value) < 0 And Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "VIRMAN FISI" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                    End If
                    If CDbl(Me.DataGridListe.Item("Tutar", i).Value) >= 0 And Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "VIRMAN FISI" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                    End If
                    ' GIDER PUSULASI stores zero on both sides here. Its amount survives in @Tutar
                    ' and in the TBLKASAISL Alacak.
                    If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "GIDER PUSULASI" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                    End If

                    ' For the bank types, BANKADAN CEKILEN goes to Alacak and BANKAYA YATIRILAN to
                    ' Borc. FIRMA KREDI KARTI FISI, just below, goes to Alacak.
                    If Me.DataGridListe.Item("Fis_Turu", i).Value = "BANKADAN CEKILEN" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                    End If

                    If Me.DataGridListe.Item("Fis_Turu", i).Value = "BANKAYA YATIRILAN" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                    End If

                    If Me.DataGridListe.Item("Fis_Turu", i).Value = "FIRMA KREDI KARTI FISI" Then
                        cmd2.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                        cmd2.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                    End If

                    ' Columns this form does not use are written as zero or an empty string, so
                    ' the fixed INSERT has a value for each of its parameters.
                    cmd2.Parameters.Add("@Dovizli_Borc", SqlDbType.Money).Value = 0
                    cmd2.Parameters.Add("@Dovizli_Alacak", SqlDbType.Money).Value = 0
                    cmd2.Parameters.Add("@Ozel_Hareket_Kodu", SqlDbType.VarChar, 50).Value = ""
                    cmd2.Parameters.Add("@Makbuz_No", SqlDbType.VarChar, 50).Value = ""
                    cmd2.Parameters.Add("@Kur_Farkı_Doviz_Turu", SqlDbType.VarChar, 50).Value = ""
                    cmd2.Parameters.Add("@Kdv_Oranı", SqlDbType.TinyInt).Value = 0
                    cmd2.Parameters.Add("@Kdv_Tutari", SqlDbType.Money).Value = 0
                    cmd2.Parameters.Add("@Saat", SqlDbType.VarChar, 50).Value = ""
                    ' Bank codes and names are read from the row for every type. FisTuruKontrol
                    ' empties only Banka and BankaHesap for non-bank types.
                    If Me.DataGridListe.Item("Banka_Kodu", i).Value = Nothing Then
                        cmd2.Parameters.Add("@Banka_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        cmd2.Parameters.Add("@Banka_Kodu", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Banka_Kodu", i).Value
                    End If
                    If Me.DataGridListe.Item("Banka", i).Value = Nothing Then
                        cmd2.Parameters.Add("@Banka_Adi", SqlDbType.VarChar, 50).Value = ""
                    Else
                        cmd2.Parameters.Add("@Banka_Adi", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Banka", i).Value
                    End If
                    If Me.DataGridListe.Item("Banka_Hesap_Kodu", i).Value = Nothing Then
                        cmd2.Parameters.Add("@Banka_Hesap_Kodu", SqlDbType.VarChar, 50).Value = ""
                    Else
                        cmd2.Parameters.Add("@Banka_Hesap_Kodu", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Banka_Hesap_Kodu", i).Value
                    End If
                    If Me.DataGridListe.Item("BankaHesap", i).Value = Nothing Then
                        cmd2.Parameters.Add("@Banka_Hesap_Adi", SqlDbType.VarChar, 50).Value = ""
                    Else
                        cmd2.Parameters.Add("@Banka_Hesap_Adi", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("BankaHesap", i).Value
                    End If
                    ' The account and the cash box apply to every row of the batch, not to single
                    ' rows. When the combo text is empty, these fields are stored empty.
                    If Not CboxhesapKodu.Text = "" Then
                        cmd2.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = CboxhesapKodu.SelectedValue.ToString
                        cmd2.Parameters.Add("@Hesap_Adi", SqlDbType.VarChar, 50).Value = CboxhesapKodu.Text
                    Else
                        cmd2.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = ""
                        cmd2.Parameters.Add("@Hesap_Adi", SqlDbType.VarChar, 50).Value = ""
                    End If
                    ' For every type, not only VIRMAN FISI, Tutar takes the cell as entered, sign
                    ' included, while Borc and Alacak above hold absolute amounts.
                    cmd2.Parameters.Add("@Tutar", SqlDbType.Money).Value = Me.DataGridListe.Item("Tutar", i).Value
                    cmd2.Parameters.Add("@Batch_No", SqlDbType.VarChar, 50).Value = ""
                    cmd2.Parameters.Add("@Onay_No", SqlDbType.VarChar, 50).Value = ""
                    cmd2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                    ' CBoxKasa starts with no selection after Load, so the Kasa fields stay empty
                    ' until the user picks a cash box.
                    If Not CBoxKasa.Text = "" Then
                        cmd2.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = CBoxKasa.SelectedValue
                        cmd2.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = CBoxKasa.Text
                    Else
                        cmd2.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                        cmd2.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = ""
                    End If
                    ' F = 0 marks the row as live. Only such rows are loaded by Fisleri_Getir and
                    ' retired by the next correction.
                    cmd2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                    cmd2.ExecuteNonQuery()

                    ' A VIRMAN FISI row writes one TBLCARIHAR row, whose side comes from the sign,
                    ' and no TBLKASAISL row. All other types take the Else branch.
                    If Me.DataGridListe.Item("Fis_Turu", i).Value = "VIRMAN FISI" Then

                        Dim sql111 As String = "INSERT INTO [TBLCARIHAR] " & _
                            "([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
                        Dim cmd1 As SqlCommand
                        cmd1 = New SqlCommand(sql111, baglanti)
                        ' Cari_Kodu and Cari_Adi go in as the raw cell values here, without the
                        ' empty-string fallback used for TBLNAKIT.
                        cmd1.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Cari_Kodu", i).Value
                        cmd1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Me.DataGridListe.Item("Cari_Adi", i).Value
                        cmd1.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                        cmd1.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Fis_Turu", i).Value
                        cmd1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                        cmd1.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                        If Me.DataGridListe.Item("Aciklama", i).Value = Nothing Then
                            cmd1.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = ""
                        Else
                            cmd1.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Me.DataGridListe.Item("Aciklama", i).Value
                        End If
                        If Me.DataGridListe.Item("Doviz_Turu", i).Value = Nothing Then
                            cmd1.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ""
                        Else
                            cmd1.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Doviz_Turu", i).Value
                        End If
                        ' Vade_Tarihi equals the document date; this form keeps no separate due
                        ' date.
                        cmd1.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")

                        ' The same sign rule as in TBLNAKIT applies: -250 becomes Alacak_Bakiye
                        ' 250 and +250 becomes Borc_Bakiye 250. The cell may hold a formatted
                        ' string, which VB converts for the comparison.
                        If Me.DataGridListe.Item("Tutar", i).Value < 0 Then
                            cmd1.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                            cmd1.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                        End If
                        If Me.DataGridListe.Item("Tutar", i).Value >= 0 Then
                            cmd1.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            cmd1.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                        End If
                        ' Bakiye, Gun and Adat are written as zero and the Plasiyer fields as
                        ' empty strings, while TIG_Kodu comes from TextBox13.
                        cmd1.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
                        cmd1.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                        cmd1.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                        cmd1.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox13.Text
                        cmd1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                        cmd1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                        cmd1.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
                        cmd1.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
                        cmd1.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                        ' KayitTarihi uses the client clock through Now, whereas the marking
                        ' UPDATE stamps the server's GETDATE().
                        cmd1.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                        cmd1.CommandType = CommandType.Text
                        cmd1.ExecuteNonQuery()
                        cmd1.Parameters.Clear()
                    Else

                        ' Only types that take a cari reach TBLCARIHAR. GIDER PUSULASI and the
                        ' bank types go straight to the cash-desk insert.
                        If Me.DataGridListe.Item("Fis_Turu", i).Value <> "VIRMAN FISI" _
                            And Me.DataGridListe.Item("Fis_Turu", i).Value <> "GIDER PUSULASI" _
                            And Me.DataGridListe.Item("Fis_Turu", i).Value <> "BANKADAN CEKILEN" _
                            And Me.DataGridListe.Item("Fis_Turu", i).Value <> "BANKAYA YATIRILAN" Then

                            Dim sql11 As String = "INSERT INTO [TBLCARIHAR] ([Cari_Kod],[Cari_Adi],[Tarih],[Tip],[IslemNo],[Fis_No],[Aciklama],[Doviz_Turu],[Vade_Tarihi],[Borc_Bakiye],[Alacak_Bakiye],[Bakiye],[Plasiyer_Kodu],[Plasiyer_Adi],[TIG_Kodu],[Sirket_Kodu],[F],[Gun],[Adat],[Kullanici],[KayitTarihi]) VALUES (@Cari_Kod,@Cari_Adi,@Tarih,@Tip,@IslemNo,@Fis_No,@Aciklama,@Doviz_Turu,@Vade_Tarihi,@Borc_Bakiye,@Alacak_Bakiye,@Bakiye,@Plasiyer_Kodu,@Plasiyer_Adi,@TIG_Kodu,@Sirket_Kodu,@F,@Gun,@Adat,@Kullanici,@KayitTarihi)"
                            Dim cmd1 As SqlCommand
                            cmd1 = New SqlCommand(sql11, baglanti)
                            cmd1.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Cari_Kodu", i).Value
                            cmd1.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = Me.DataGridListe.Item("Cari_Adi", i).Value
                            cmd1.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                            cmd1.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Fis_Turu", i).Value
                            cmd1.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                            cmd1.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                            If Me.DataGridListe.Item("Aciklama", i).Value = Nothing Then
                                cmd1.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = ""
                            Else
                                cmd1.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Me.DataGridListe.Item("Aciklama", i).Value
                            End If

                            If Me.DataGridListe.Item("Doviz_Turu", i).Value = Nothing Then
                                cmd1.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ""
                            Else
                                cmd1.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Doviz_Turu", i).Value
                            End If
                            cmd1.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = DateTimePicker1.Value
                            ' On the current-account side, KREDI KARTI FISI and NAKIT TAHSILAT go
                            ' to Alacak_Bakiye, and FIRMA KREDI KARTI FISI and NAKIT ODEME go to
                            ' Borc_Bakiye. Both SERBEST MESLEK MAKBUZU types go to both sides.
                            ' FIRMA KREDI KARTI FISI is the reverse of its TBLNAKIT side, and
                            ' KREDI KARTI FISI here does not look at Otip.
                            If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "KREDI KARTI FISI" Then
                                cmd1.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                                cmd1.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            End If
                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "FIRMA KREDI KARTI FISI" Then
                                cmd1.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                cmd1.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                            End If
                            If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "NAKIT TAHSILAT" Then
                                cmd1.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = 0
                                cmd1.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            End If
                            If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "NAKIT ODEME" Then
                                cmd1.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                cmd1.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                            End If
                            If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "ALINAN SERBEST MESLEK MAKBUZU" Then
                                cmd1.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                cmd1.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            End If
                            If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "VERILEN SERBEST MESLEK MAKBUZU" Then
                                cmd1.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                cmd1.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            End If
                            cmd1.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
                            cmd1.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
                            cmd1.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
                            cmd1.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox13.Text
                            cmd1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                            cmd1.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                            cmd1.Parameters.Add("@Gun", SqlDbType.Int).Value = 0
                            cmd1.Parameters.Add("@Adat", SqlDbType.Money).Value = 0
                            cmd1.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                            cmd1.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                            cmd1.CommandType = CommandType.Text
                            cmd1.ExecuteNonQuery()
                            cmd1.Parameters.Clear()
                        End If

                        ' The cash-desk row is written only when a cash box is chosen. Every
                        ' non-VIRMAN type reaches this point, including GIDER PUSULASI and the
                        ' bank types.
                        If Not CBoxKasa.Text = "" Then
                            Dim sql115 As String = "INSERT INTO [TBLKASAISL]" & _
               "            ([Tarih]" & _
               "          ,[Islem_No]" & _
               "         ,[Belge_No]" & _
               "        ,[Islem_Turu]" & _
               "       ,[Aciklama]" & _
               "      ,[K_Farki_D_Turu]" & _
               "     ,[Borc]" & _
               "    ,[Alacak]" & _
               "   ,[Tutar]" & _
               "  ,[Islem_Aciklamasi]" & _
               "  ,[Kasa_Kodu]" & _
               "  ,[Kasa_Adi]" & _
               "  ,[Hesap_Kodu]" & _
               "  ,[Sirket_Kodu]" & _
               "  ,[F]" & _
               "  ,[Kullanici]" & _
               "  ,[KayitTarihi])" & _
               "   VALUES " & _
               "        (@Tarih" & _
               "       ,@Islem_No" & _
               "      ,@Belge_No" & _
               "     ,@Islem_Turu" & _
               "    ,@Aciklama" & _
               "   ,@K_Farki_D_Turu" & _
               "  ,@Borc" & _
               "         ,@Alacak" & _
               "        ,@Tutar" & _
               "       ,@Islem_Aciklamasi" & _
               "      ,@Kasa_Kodu" & _
               "     ,@Kasa_Adi" & _
               "      ,@Hesap_Kodu" & _
               "    ,@Sirket_Kodu" & _
               "   ,@F" & _
               "   ,@Kullanici" & _
               "   ,@KayitTarihi) "

                            Dim cmdalt As SqlCommand
                            cmdalt = New SqlCommand(sql115, baglanti)
                            cmdalt.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss")
                            cmdalt.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
                            cmdalt.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtFisNo.Text
                            cmdalt.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Me.DataGridListe.Item("Fis_Turu", i).Value
                            If Me.DataGridListe.Item("Aciklama", i).Value = Nothing Then
                                cmdalt.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = ""
                            Else
                                cmdalt.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Me.DataGridListe.Item("Aciklama", i).Value
                            End If
                            cmdalt.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""

                            ' Cash-desk sides mirror TBLNAKIT for most types. NAKIT TAHSILAT,
                            ' BANKADAN CEKILEN and FIRMA KREDI KARTI FISI go to Borc, while NAKIT
                            ' ODEME, BANKAYA YATIRILAN and GIDER PUSULASI go to Alacak. VERILEN
                            ' SERBEST MESLEK MAKBUZU goes to Borc and ALINAN to Alacak. Example:
                            ' NAKIT TAHSILAT 100 gives TBLNAKIT Alacak 100, TBLCARIHAR
                            ' Alacak_Bakiye 100 and TBLKASAISL Borc 100.
                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "VERILEN SERBEST MESLEK MAKBUZU" Then
                                cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                            End If

                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "ALINAN SERBEST MESLEK MAKBUZU" Then
                                cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                                cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            End If

                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "GIDER PUSULASI" Then
                                cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                                cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            End If

                            ' KREDI KARTI FISI reverses its TBLNAKIT side: "Satıcı" or "Diger"
                            ' goes to Alacak here, and any other Otip goes to Borc.
                            If Trim(Me.DataGridListe.Item("Fis_Turu", i).Value) = "KREDI KARTI FISI" Then
                                If Otip = "Satıcı" Or Otip = "Diger" Then
                                    cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                                    cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                Else
                                    cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                    cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                                End If
                            End If

                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "NAKIT TAHSILAT" Then
                                cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                            End If

                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "NAKIT ODEME" Then
                                cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                                cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            End If

                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "BANKADAN CEKILEN" Then
                                cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                            End If

                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "FIRMA KREDI KARTI FISI" Then
                                cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                                cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
                            End If

                            If Me.DataGridListe.Item("Fis_Turu", i).Value = "BANKAYA YATIRILAN" Then
                                cmdalt.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
                                cmdalt.Parameters.Add("@Alacak", SqlDbType.Money).Value = Math.Abs(CDbl(Me.DataGridListe.Item("Tutar", i).Value))
                            End If

                            ' Tutar in TBLKASAISL is written as 0, so the amount lives only in
                            ' Borc or Alacak. Islem_Aciklamasi takes the row's Cari_Adi.
                            cmdalt.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
                            If Me.DataGridListe.Item("Cari_Adi", i).Value = Nothing Then
                                cmdalt.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = ""
                            Else
                                cmdalt.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = Me.DataGridListe.Item("Cari_Adi", i).Value
                            End If
                            If Not CBoxKasa.Text = "" Then
                                cmdalt.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = CBoxKasa.SelectedValue
                                cmdalt.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = CBoxKasa.Text
                            Else
                                cmdalt.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                                cmdalt.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = ""
                            End If
                            If Not CboxhesapKodu.Text = "" Then
                                cmdalt.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = CboxhesapKodu.SelectedValue
                            Else
                                cmdalt.Parameters.Add("@Hesap_Kodu", SqlDbType.VarChar, 50).Value = ""
                            End If

                            cmdalt.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                            cmdalt.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                            cmdalt.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                            cmdalt.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                            cmdalt.CommandType = CommandType.Text
                            cmdalt.ExecuteNonQuery()
                            cmdalt.Parameters.Clear()
                        End If
                    End If
                Next
                ' Reached only after every row has been written. The form then closes, so
                ' fis_duzelt and the grid contents are not reused.
                uyari = MsgBox("Bilgi : " & vbCr & "Islemleriniz Basarıyla Kaydedilmistir." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Kasa\Hızlı Islem Fisi", MsgBoxStyle.OkOnly + MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Information, "© Örnek Bilişim")
                Me.Close()


            End If
        Else
            ' Nothing is written when the VIRMAN FISI amounts do not sum to zero, and the grid
            ' stays as it is for correction.
            MsgBox("Virman Fişlerinde Tutar Uyuşmazlıgı Vardır.Lutfen Duzeltiniz.")
        End If
    End Sub

    ''' <summary>
    ''' The order of steps matters here. Currencies are loaded before any row is entered, so
    ''' CellEnter can default Doviz_Turu. CBoxKasa starts at SelectedIndex -1, so no cash-desk rows
    ''' are written unless a cash box is picked. CboxhesapKodu gets its members before its
    ''' DataSource and is then blanked. Numara_Getir supplies the number parts, and Numara_Kaydet is
    ''' called right away during Load, before any save and whether or not one follows.
    ''' </summary>
    Private Sub FrmHizliIslemFisi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dovizleri_Getir()
        ' AllowUserToAddRows keeps a trailing placeholder row. The row-number painter, the save
        ' loop (RowCount - 2) and BtnIptal (RowCount - 1) all leave it out of their counts.
        DataGridListe.AllowUserToAddRows = True
        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        CBoxKasa.SelectedIndex = -1

        CboxhesapKodu.ValueMember = "HesapKodu"
        CboxhesapKodu.DisplayMember = "HesapAdi"
        CboxhesapKodu.DataSource = HesapKartlari()
        CboxhesapKodu.Text = ""

        Numara_Getir("CARI FIS NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        If TxtFisNo.Text <> seri & kod1 & ayrac & kod2 Then
            TxtFisNo.Text = seri & kod1 & ayrac & kod2
        End If
        Numara_Kaydet(seri, kod1, ayrac, kod2, "CARI FIS NO", FrmGiris.txtsubekodu.Text)
        DataGridListe.Focus()
        DataGridListe.Select()
    End Sub

    ''' <summary>
    ''' Asks before closing only when the grid holds more than the placeholder row. Example: one
    ''' filled row gives RowCount 2, so the prompt appears; an untouched grid has RowCount 1 and
    ''' closes at once.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnIptal.Click
        If DataGridListe.RowCount - 1 > 0 Then
            Dim uyari As Integer = MsgBox("Uyarı : " & vbCr & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Kasa\Hızlı Islem Fisi", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Örnek Bilişim")
            If uyari = vbYes Then
                Me.Close()
            End If
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking Cari_Kodu or Cari_Adi opens the shared FrmCariListe instance as an MDI
    ''' child, whereas CellEnter creates a new instance. Only GIDER PUSULASI and an unset type are
    ''' excluded here, with an empty cell comparing equal to "". The bank types already hide these
    ''' columns through FisTuruKontrol.
    ''' </summary>
    Private Sub DataGridView3_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridListe.CellMouseDoubleClick
        If DataGridListe.CurrentCell.ColumnIndex = DataGridListe.Columns("Cari_Kodu").Index Or DataGridListe.CurrentCell.ColumnIndex = DataGridListe.Columns("Cari_Adi").Index Then
            If DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value <> "GIDER PUSULASI" And DataGridListe.Item("Fis_Turu", DataGridListe.CurrentCell.RowIndex).Value <> "" Then
                FrmCariListe.MdiParent = Me.MdiParent
                FrmCariListe.TextBox6.Text = "Hızlı Islem Fisi"
                FrmCariListe.Temizle()
                DataGridListe.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmCariListe.Show()
                FrmCariListe.TextBox1.Focus()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Pressing Enter in TxtFisNo loads, through Fisleri_Getir, the batch whose IslemNo equals the
    ''' typed text.
    ''' </summary>
    Private Sub TextBox4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtFisNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fisleri_Getir(TxtFisNo.Text)
        End If
    End Sub

    ''' <summary>
    ''' Each time an Aciklama cell starts editing, the distinct descriptions already stored in
    ''' TBLKASAISL for the company are reloaded and attached as suggestions to the editing TextBox.
    ''' TryCast leaves other editor types untouched. The reader is closed before leaving, so the
    ''' shared connection is free for later commands.
    ''' </summary>
    Private Sub DataGridView3_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridListe.EditingControlShowing
        If DataGridListe.CurrentCell.ColumnIndex = DataGridListe.Columns("Aciklama").Index Then 'Desired Column
            Dim col As New System.Windows.Forms.AutoCompleteStringCollection()
            ' Using collection, add data to AutoComplete
            Dim sorgu As String
            sorgu = "SELECT DISTINCT(Aciklama) AS A FROM TBLKASAISL WHERE Sirket_Kodu=@Sirket_Kodu"

            Dim komut As New SqlCommand(sorgu, baglanti)

            komut.Connection = baglanti
            komut.CommandText = sorgu
            komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            komut.ExecuteNonQuery()
            Dim oku As SqlDataReader
            oku = komut.ExecuteReader
            While oku.Read
                col.Add(oku("A").ToString())
            End While
            oku.Close()
            Dim tb As TextBox = TryCast(e.Control, TextBox)
            If tb IsNot Nothing Then
                tb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
                tb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
                tb.AutoCompleteCustomSource = col
            End If
        End If
    End Sub

    ''' <summary>
    ''' A combo cell commits its choice as soon as it becomes dirty. EndEdit raises CellEndEdit, so
    ''' FisTuruKontrol switches the visible columns the moment a type is picked rather than when the
    ''' cell is left.
    ''' </summary>
    Private Sub DataGridView3_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DataGridListe.CurrentCellDirtyStateChanged
        If DataGridListe.IsCurrentCellDirty Then
            If TypeOf DataGridListe.CurrentCell Is DataGridViewComboBoxCell Then
                DataGridListe.EndEdit()
            End If
        End If
    End Sub

    Private Sub TxtFisNo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtFisNo.LostFocus
    End Sub


End Class

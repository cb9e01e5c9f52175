' Links sales and purchase delivery notes to the invoices that cite them, and starts a sales or
' purchase invoice from selected notes. The two ...FaturaNoGetir methods read every invoice row
' with F='0' for the current company code (FrmGiris.txtsubekodu). They split each invoice's
' ';'-separated note list into one row per note, then write the matching invoice number into each
' grid row. SatısFaturası_Faturalandır checks permission 313 first. Then, depending on the
' selected tab, it opens FrmSatisFaturasi for one sales note or FrmAlimFaturasi for one or more
' purchase notes, and fills those forms. All database work runs on the shared connection baglanti,
' and the open invoice forms are written to directly.
Imports System.Data.SqlClient
Imports ExcelDataReader
Imports System.Data.OleDb
Imports System.Collections.Generic
Partial Public Class FrmIrsaliyeler
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Wraps a value in single quotes and doubles any quote inside it, so it can be used as a
    ''' literal in SQL text and in DataTable.Select filters. For example, O'Ren becomes 'O''Ren'.
    ''' Nothing and DBNull both convert to an empty string, giving ''.
    ''' </summary>
    Private Shared Function SqlMetni(ByVal deger As Object) As String
        Return "'" & Convert.ToString(deger).Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Fills the Fatura_No column of the sales notes grid by building an in-memory map of note
    ''' number to invoice number from TBL_SGFATURA. The lookup uses the grid's Irsaliye_No column.
    ''' </summary>
    Sub SatısIrsaliyeleriFaturaNoGetir()
        Dim faturano As String
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("faturano", GetType(String)))
        dt.Columns.Add(New DataColumn("irsaliyeno", GetType(String)))
        dt.Columns.Add(New DataColumn("Id", GetType(Integer)))
        ' The auto-increment Id is the primary key because neither the invoice number nor the note
        ' number is unique in this table: one invoice can cite many notes, and a note can appear
        ' under more than one invoice.
        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1
        dt.PrimaryKey = New DataColumn() {dt.Columns("Id")}
        Dim drow As DataRow = dt.NewRow
        Dim cmd As SqlClient.SqlCommand
        Dim str As String
        Dim dr As SqlClient.SqlDataReader
        ' Only invoices of the logged-in company code with F='0' are read. The company code is
        ' passed as a parameter.
        str = "SELECT Fatura_No,Irsaliye_No FROM TBL_SGFATURA WHERE Sirket_Kodu=@Sirket_Kodu" & " AND F='0'"
        cmd = New SqlClient.SqlCommand(str, baglanti)
        cmd.CommandText = str
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        cmd.ExecuteNonQuery()
        dr = cmd.ExecuteReader
        Dim irsaliyelerim() As String
        Dim nm, olus As Integer
        Dim selektifler() As DataRow
        While dr.Read
            faturano = dr.Item("Irsaliye_No").ToString
            ' One table row is added for each ';'-separated entry. For example, invoice F9 with
            ' Irsaliye_No "A1;A2" yields (F9,A1) and (F9,A2). An empty Irsaliye_No still splits
            ' into one empty entry, so it yields a row with an empty note number.
            irsaliyelerim = faturano.Split(";"c)
            nm = irsaliyelerim.Length - 1
            For olus = 0 To nm
                drow = dt.NewRow
                drow.Item(0) = dr.Item("Fatura_No").ToString
                drow.Item(1) = irsaliyelerim(olus)
                dt.Rows.Add(drow)
            Next
        End While


        dr.Close()
        For j = 0 To DataGridSatisIrsaliyeler.Rows.Count - 1
            ' Select without a sort order returns rows in primary-key order, so selektifler(0) is
            ' the first row read for that note. A grid row with no match gets an empty Fatura_No.
            ' A grid row whose note number is empty matches any invoice row that has an empty
            ' entry.
            selektifler = dt.Select("irsaliyeno=" & SqlMetni(DataGridSatisIrsaliyeler.Item("Irsaliye_No", j).Value))
            If selektifler.Length > 0 Then
                DataGridSatisIrsaliyeler.Item("Fatura_No", j).Value = selektifler(0).Item(0).ToString
            Else
                DataGridSatisIrsaliyeler.Item("Fatura_No", j).Value = ""
            End If
        Next j
    End Sub
    ''' <summary>
    ''' Does the same as the sales version, but reads TBL_AGFATURA and writes into the purchase
    ''' notes grid.
    ''' </summary>
    Sub AlimIrsaliyeleriFaturaNoGetir()
        Dim faturano As String
        Dim dt As New DataTable
        dt.Columns.Add(New DataColumn("faturano", GetType(String)))
        dt.Columns.Add(New DataColumn("irsaliyeno", GetType(String)))
        dt.Columns.Add(New DataColumn("Id", GetType(Integer)))
        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1
        dt.PrimaryKey = New DataColumn() {dt.Columns("Id")}
        Dim drow As DataRow = dt.NewRow
        Dim cmd As SqlClient.SqlCommand
        Dim str As String
        Dim dr As SqlClient.SqlDataReader
        str = "SELECT Fatura_No,Irsaliye_No FROM TBL_AGFATURA WHERE Sirket_Kodu=@Sirket_Kodu" & " AND F='0'"
        cmd = New SqlClient.SqlCommand(str, baglanti)
        cmd.CommandText = str
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        cmd.ExecuteNonQuery()
        dr = cmd.ExecuteReader
        Dim irsaliyelerim() As String
        Dim nm, olus As Integer
        Dim selektifler() As DataRow
        While dr.Read
            faturano = dr.Item("Irsaliye_No").ToString
            irsaliyelerim = faturano.Split(";"c)
            nm = irsaliyelerim.Length - 1
            For olus = 0 To nm
                drow = dt.NewRow
                drow.Item(0) = dr.Item("Fatura_No").ToString
                drow.Item(1) = irsaliyelerim(olus)
                dt.Rows.Add(drow)
            Next
        End While


        dr.Close()
        For j = 0 To DataGridAlimIrsaliyeler.Rows.Count - 1
            selektifler = dt.Select("irsaliyeno=" & SqlMetni(DataGridAlimIrsaliyeler.Item("Irsaliye_No", j).Value))
            If selektifler.Length > 0 Then
                DataGridAlimIrsaliyeler.Item("Fatura_No", j).Value = selektifler(0).Item(0).ToString
            Else
                DataGridAlimIrsaliyeler.Item("Fatura_No", j).Value = ""
            End If
        Next j
    End Sub
    ''' <summary>
    ''' Starts an invoice from delivery notes. Tab 1 invoices the current row of the sales notes
    ''' grid. Tab 0 invoices the ticked purchase notes, or the current purchase row if none are
    ''' ticked. Without permission 313, only a warning is shown.
    ''' </summary>
    Sub SatısFaturası_Faturalandır()
        Dim irs_adet As Integer = 0
        Dim yetki As Boolean
        ' yetki is read right after this call. Only a True value lets either tab branch run.
        Yetki_Sorgula("313", yetki)
        Dim serino As String = Nothing
        If yetki = True Then
            Dim irsaliyeleri As String = vbNullString
            Dim irsaliye_islemnoları As String = vbNullString
            Dim irsaliyeno_sorgu As String = vbNullString
            ' The sales path always uses the grid's current row; tick boxes play no part here.
            If TabControl1.SelectedIndex = 1 Then
                FrmSatisFaturasi.MdiParent = Me.MdiParent
                ' The form is shown before any field is set, so its load handling runs first and
                ' cannot overwrite the values written below.
                FrmSatisFaturasi.Show()
                FrmSatisFaturasi.TxtIslemNo.Text = IslemNoGetir()
                If yetki_efatura = False Then
                    ' When the e-invoice flag is off, a number is taken and recorded at once,
                    ' before the invoice itself is saved. The invoice number is the four parts
                    ' joined with no separator.
                    Numara_Getir("SATIS FATURA NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                    Numara_Kaydet(seri, kod1, ayrac, kod2, "SATIS FATURA NO", FrmGiris.txtsubekodu.Text)
                    FrmSatisFaturasi.txtfaturano.Text = seri & kod1 & ayrac & kod2
                End If
                FrmSatisFaturasi.CariBilgiFormuTemizle()

                FrmSatisFaturasi.txtcarikod.Text = DataGridSatisIrsaliyeler.Item("Cari_Kodu", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                FrmSatisFaturasi.txtcariadi.Text = DataGridSatisIrsaliyeler.Item("Cari_Adi", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                ' These three lookups match TBLCARI on Cari_Kod alone. The purchase path below
                ' also filters on Sirket_Kodu.
                strdeger_al("SELECT TIG_Kodu FROM TBLCARI WHERE Cari_Kod=" & SqlMetni(DataGridSatisIrsaliyeler.Item("Cari_Kodu", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value), "TIG_Kodu", "", FrmSatisFaturasi.TextBox4.Text)
                strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_Kod=" & SqlMetni(DataGridSatisIrsaliyeler.Item("Cari_Kodu", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value), "Cari_Tipi", "", FrmSatisFaturasi.TextBox32.Text)
                strdeger_al("SELECT Vergi_Kimlik_No FROM TBLCARI WHERE Cari_Kod=" & SqlMetni(DataGridSatisIrsaliyeler.Item("Cari_Kodu", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value), "Vergi_Kimlik_No", "", FrmSatisFaturasi.TxtVdNo.Text)
                FrmSatisFaturasi.Cari_Kontrol_Yap()
                FrmSatisFaturasi.DataGridIrsaliyeler.Rows.Clear()
                ' The sales invoice receives exactly one note row at index 0, carrying the current
                ' row's note number, date and IslemNo. Irsaliye_Faturalandır then works from that
                ' row.
                FrmSatisFaturasi.DataGridIrsaliyeler.Rows.Insert(0, 1)
                FrmSatisFaturasi.DataGridIrsaliyeler.Item("Irsaliye_No", 0).Value = DataGridSatisIrsaliyeler.Item("Irsaliye_No", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                FrmSatisFaturasi.DataGridIrsaliyeler.Item("Irsaliye_Tarihi", 0).Value = DataGridSatisIrsaliyeler.Item("D_Tarih", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                FrmSatisFaturasi.DataGridIrsaliyeler.Item("Irs_IslemNo", 0).Value = DataGridSatisIrsaliyeler.Item("IslemNo", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                FrmSatisFaturasi.Irsaliye_Faturalandır()
                FrmSatisFaturasi.DataGridKalemler.Focus()
            End If
            ' The purchase path collects every ticked note and builds three forms of the note
            ' list: ';'-joined note numbers, ';'-joined IslemNo values, and a ','-joined list of
            ' quoted IslemNo literals. It also keeps the raw IslemNo values for parameters.
            If TabControl1.SelectedIndex = 0 Then
                irsaliyeleri = vbNullString
                irsaliye_islemnoları = vbNullString
                irsaliyeno_sorgu = vbNullString
                Dim islemno_degerleri As New List(Of String)
                For i As Integer = 0 To DataGridAlimIrsaliyeler.Rows.Count - 1 Step +1
                    ' A row counts as ticked when its AlIrsSec cell compares equal to
                    ' Boolean.TrueString ("True").
                    If DataGridAlimIrsaliyeler.Item("AlIrsSec", i).Value = Boolean.TrueString Then
                        ' Looks for an F='0' purchase invoice of this company whose ';'-separated
                        ' Irsaliye_IslemNo list, split in SQL by dbo.SimpleSplitFunction, contains
                        ' this note's IslemNo. Any invoice number found ends up in serino.
                        strdeger_al("SELECT Fatura_No FROM TBL_AGFATURA WHERE F='0' AND " & SqlMetni(DataGridAlimIrsaliyeler.Item("IslemNo", i).Value) & " IN (SELECT * FROM dbo.SimpleSplitFunction(Irsaliye_IslemNo,';'))  AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "Fatura_No", "", serino)
                        ' serino starts as Nothing, and VB compares Nothing as equal to "", so no
                        ' warning appears until the lookup yields a number.
                        If serino <> "" Then
                            Dim mesaj As Integer = MsgBox("Uyarı : " &
                               vbCr & "Secmis oldugunuz alım irsaliyesi, onceden " & serino & " no olarak faturalandırılmıstır.Devam Edilsin Mi?" &
                               vbCr & "Dizin : " &
                               vbCr & Application.ExecutablePath &
                               vbCr & "Gecerli Modul : Fatura\Irsaliyeler",
                               MsgBoxStyle.YesNo + MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                            ' Yes goes on to the next note. Any other
                            ' answer leaves before the purchase invoice form is opened, so nothing
                            ' is filled.
                            If mesaj = vbYes Then
                            Else
                                Return
                            End If
                        End If
                        irs_adet = irs_adet + 1
                        ' Each list gets a leading separator that is removed after the loop. For
                        ' example, ticked notes N1 and N2 with IslemNo 11 and 12 give ";N1;N2",
                        ' ";11;12" and ",'11','12'", and irs_adet becomes 2.
                        irsaliyeleri = irsaliyeleri & ";" & DataGridAlimIrsaliyeler.Item("Irsaliye_No", i).Value
                        irsaliye_islemnoları = irsaliye_islemnoları & ";" & DataGridAlimIrsaliyeler.Item("IslemNo", i).Value
                        irsaliyeno_sorgu = irsaliyeno_sorgu & "," & SqlMetni(DataGridAlimIrsaliyeler.Item("IslemNo", i).Value)
                        islemno_degerleri.Add(Convert.ToString(DataGridAlimIrsaliyeler.Item("IslemNo", i).Value))
                    End If
                Next i
                ' vbNullString is Nothing, and it only becomes a string after the first ticked row
                ' is appended. So Nothing here means no row was ticked. In that case the current
                ' row is used and irs_adet stays 0.
                If Not irsaliyeleri Is Nothing Then
                    irsaliyeleri = irsaliyeleri.Remove(0, 1)
                    irsaliye_islemnoları = irsaliye_islemnoları.Remove(0, 1)
                    irsaliyeno_sorgu = irsaliyeno_sorgu.Remove(0, 1)
                Else
                    irsaliyeleri = DataGridAlimIrsaliyeler.Item("Irsaliye_No", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
                    irsaliye_islemnoları = DataGridAlimIrsaliyeler.Item("IslemNo", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
                    irsaliyeno_sorgu = SqlMetni(DataGridAlimIrsaliyeler.Item("IslemNo", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value)
                    islemno_degerleri.Add(Convert.ToString(DataGridAlimIrsaliyeler.Item("IslemNo", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value))
                End If
                ' Builds one parameter name per IslemNo, giving "@IslemNo0,@IslemNo1,..." for the
                ' IN list of the line query. The values are bound by the same index below.
                Dim islemno_parametreleri As New List(Of String)
                For n As Integer = 0 To islemno_degerleri.Count - 1
                    islemno_parametreleri.Add("@IslemNo" & n)
                Next
                Dim islemno_listesi As String = String.Join(",", islemno_parametreleri)
                FrmAlimFaturasi.MdiParent = Me.MdiParent
                FrmAlimFaturasi.Show()
                FrmAlimFaturasi.TxtIslemNo.Text = IslemNoGetir()
                FrmAlimFaturasi.txtcarikod.Text = DataGridAlimIrsaliyeler.Item("Cari_Kodu", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
                FrmAlimFaturasi.txtcariadi.Text = DataGridAlimIrsaliyeler.Item("Cari_Adi", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
                ' The current company code, as well as Cari_Kod, is used to find the account's TIG
                ' code, type and tax number.
                Dim cariKomut As New SqlCommand("SELECT TIG_Kodu, Cari_Tipi, Vergi_Kimlik_No FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu", baglanti)
                cariKomut.Parameters.AddWithValue("@Cari_Kod", FrmAlimFaturasi.txtcarikod.Text)
                cariKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Using oku As SqlDataReader = cariKomut.ExecuteReader()
                    ' In a single-line If, every colon-separated statement belongs to Then. If no
                    ' account row is found, none of the three boxes is changed.
                    If oku.Read() Then FrmAlimFaturasi.TextBox4.Text = oku("TIG_Kodu").ToString : FrmAlimFaturasi.TextBox32.Text = oku("Cari_Tipi").ToString : FrmAlimFaturasi.TxtVdNo.Text = oku("Vergi_Kimlik_No").ToString
                End Using
                FrmAlimFaturasi.Cari_Kontrol_Yap()
                Dim indirim_adeti As Integer = 0
                ' Counts discount lines (Tur='Indirim') among the chosen notes. This count uses
                ' the quoted literal list, not the parameters.
                anadeger_al("Select count(Tur) as k from TBL_ADIRSALIYE where F='0' AND Tur='Indirim'and IslemNo IN (" & irsaliyeno_sorgu & ") AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "k", 0, indirim_adeti)
                Dim str As String
                ' Raw note lines, in Primary_Key order, are used when any discount line exists or
                ' when at most one note is involved. Lines are merged only when two or more notes
                ' are chosen and none has a discount.
                If indirim_adeti >= 1 Then
                    str = "SELECT * FROM TBL_ADIRSALIYE WHERE (F = '0') AND (IslemNo IN (" & islemno_listesi & ")) AND (Sirket_Kodu = @Sirket_Kodu) ORDER BY Primary_Key ASC "
                Else
                    If irs_adet = 0 Or irs_adet = 1 Then
                        str = "SELECT * FROM TBL_ADIRSALIYE WHERE (F = '0') AND (IslemNo IN (" & islemno_listesi & ")) AND (Sirket_Kodu = @Sirket_Kodu) ORDER BY Primary_Key ASC"
                    Else
                        ' The merged query sums Miktar over lines that agree on all the other
                        ' grouped columns. For example, stock S1 at price 5 with quantities 3 and
                        ' 4 on two notes becomes one line of 7. The same stock at a different
                        ' price or depot stays a separate line.
                        str = "SELECT     Stok_Kodu, Stok_Adi, SUM(Miktar) AS Miktar, Birim, Birim_Fiyat, Kdv, Vergi_Kodu, Vergi_Orani, ReasonCode, Depo_Kodu, Depo_Adi, Tur, Barkod_Kodu , Doviz_Turu" & vbCr & " , Indirim" & vbCr & " FROM        dbo.TBL_ADIRSALIYE " & vbCr & " WHERE (F = '0') AND (IslemNo IN (" & islemno_listesi & ")) AND (Sirket_Kodu = @Sirket_Kodu) " & vbCr & " GROUP  BY Stok_Kodu, Stok_Adi, Birim, Birim_Fiyat, Kdv, Vergi_Kodu, Vergi_Orani, ReasonCode, Depo_Kodu, Depo_Adi, Tur, Barkod_Kodu, Doviz_Turu " & vbCr & ", Indirim"
                    End If
                End If
                Dim ds As DataSet = New DataSet
                Dim bs As BindingSource = New BindingSource
                Dim da As SqlDataAdapter
                Dim cmd As SqlCommand
                cmd = New SqlCommand(str, baglanti)
                cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                For n As Integer = 0 To islemno_degerleri.Count - 1
                    cmd.Parameters.AddWithValue(islemno_parametreleri(n), islemno_degerleri(n))
                Next
                da = New SqlDataAdapter(cmd)
                ' The lines are loaded into table "p3" and bound to DataGridView1 on this form.
                ' The loop below reads each line back from that grid by row index.
                da.Fill(ds, "p3")
                bs.DataSource = ds.Tables("p3")
                DataGridView1.DataSource = bs
                DataGridView1.Refresh()
                ' The loop is bounded by bs.Count, the number of loaded lines, not by the grid's
                ' row count.
                For i As Integer = 0 To bs.Count - 1
                    Dim Puan As Integer
                    Dim PuanDegeri As Double
                    ' Each line is inserted at index i, so the loaded lines occupy the top rows of
                    ' DataGridKalemler in query order, ahead of any rows already there.
                    FrmAlimFaturasi.DataGridKalemler.Rows.Insert(i, 1)
                    ' Reads the stock's Birim_Puan and Puan_Degeri for this company into Puan and
                    ' PuanDegeri, with 0 as the default.
                    puandeger_al("SELECT * FROM TBLSTOK WHERE STOK_KODU=" & SqlMetni(DataGridView1.Item("Stok_Kodu", i).Value) & " AND Sirket_Kodu=" & SqlMetni(FrmGiris.txtsubekodu.Text), "Birim_Puan", "Puan_Degeri", 0, Puan, PuanDegeri)
                    FrmAlimFaturasi.DataGridKalemler.Item("Tur", i).Value = DataGridView1.Item("Tur", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Birim_Puan", i).Value = Puan
                    FrmAlimFaturasi.DataGridKalemler.Item("Birim_Deger", i).Value = PuanDegeri
                    FrmAlimFaturasi.DataGridKalemler.Item("Barkod_Kodu", i).Value = DataGridView1.Item("Barkod_Kodu", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Stok_Kodu", i).Value = DataGridView1.Item("Stok_Kodu", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Stok_Adi", i).Value = DataGridView1.Item("Stok_Adi", i).Value
                    ' FormatNumber turns the quantity into text with two decimals in the current
                    ' culture.
                    FrmAlimFaturasi.DataGridKalemler.Item("Miktar", i).Value = FormatNumber(DataGridView1.Item("Miktar", i).Value, 2)
                    FrmAlimFaturasi.DataGridKalemler.Item("Birim", i).Value = DataGridView1.Item("Birim", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Birim_Fiyat2", i).Value = DataGridView1.Item("Birim_Fiyat", i).Value
                    ' Prices are marked as VAT-exclusive ("Hariç"), and both price columns receive
                    ' the note's unit price.
                    FrmAlimFaturasi.DataGridKalemler.Item("Kdv_D_H", i).Value = "Hariç"
                    FrmAlimFaturasi.DataGridKalemler.Item("Birim_Fiyat", i).Value = DataGridView1.Item("Birim_Fiyat", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = 0
                    FrmAlimFaturasi.DataGridKalemler.Item("Doviz_Turu", i).Value = DataGridView1.Item("Doviz_Turu", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Indirim", i).Value = DataGridView1.Item("Indirim", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Kdv", i).Value = DataGridView1.Item("Kdv", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Vergi_Kodu", i).Value = DataGridView1.Item("Vergi_Kodu", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Vergi_Orani", i).Value = DataGridView1.Item("Vergi_Orani", i).Value
                    ' Amount columns start at 0. Satirtoplamlarial is called once, after all lines
                    ' are inserted.
                    FrmAlimFaturasi.DataGridKalemler.Item("Tutar", i).Value = 0
                    FrmAlimFaturasi.DataGridKalemler.Item("Doviz_Tutari", i).Value = 0
                    FrmAlimFaturasi.DataGridKalemler.Item("Kdv_Tutari", i).Value = 0
                    FrmAlimFaturasi.DataGridKalemler.Item("Vergi_Tutari", i).Value = 0
                    FrmAlimFaturasi.DataGridKalemler.Item("Siparis_Fis_No", i).Value = ""
                    FrmAlimFaturasi.DataGridKalemler.Item("Siparis_Tarihi", i).Value = Now.Date
                    ' Points scale with quantity. For example, Birim_Puan 2 on a line of 7 gives
                    ' Puan 14, and Puan_Degeri is PuanDegeri times 7 in the same way.
                    FrmAlimFaturasi.DataGridKalemler.Item("Puan", i).Value = Puan * DataGridView1.Item("Miktar", i).Value
                    FrmAlimFaturasi.DataGridKalemler.Item("Puan_Degeri", i).Value = PuanDegeri * DataGridView1.Item("Miktar", i).Value
                Next
                FrmAlimFaturasi.Satirtoplamlarial()
                ' The invoice's note date comes from the grid's current row, even when several
                ' ticked notes were used.
                FrmAlimFaturasi.DtIrsaliyeTarihi.Value = DataGridAlimIrsaliyeler.Item("D_Tarih", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
            End If
        Else
            ' Shown instead of either invoice path when yetki is not True.
            MsgBox("Uyarı : " &
               vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." &
               vbCr & "Dizin : " &
               vbCr & Application.ExecutablePath &
               vbCr & "Gecerli Modul : Yönetim\Yetkilendirme",
               vbCritical + vbOKOnly + vbMsgBoxHelpButton, "© Cyletix Yazılım")
        End If
    End Sub
End Class

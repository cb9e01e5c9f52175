' Runs the purchase invoice form and its line grid. On load it hides tabs by permission, reads the
' branch's VAT-included setting into kdvstr, fills the currency, unit, salesperson, cash box and
' depot lists, and restores the line grid's column layout from a settings file. When a stock code
' is entered, StokKoduAra loads that stock into DataGridView4 and copies its name, unit, VAT and
' prices into the current row of DataGridKalemler. OtvHesapla fills the same row's tax cells from
' the first row of DataGridView4. Fisi_Kasaya_Isle posts the net total to the chosen cash box, and
' each query here runs on the shared connection baglanti.
Imports System.Data.SqlClient

Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the invoice to TBLKASAISL as a credit (Alacak) of the net total, with Borc and Tutar
    ''' both 0, then refreshes FrmKasaIslemleri so the new row shows there.
    ''' </summary>
    Public Sub Fisi_Kasaya_Isle()
        ' Load leaves the cash box unselected, so an empty text means none was picked. Returning
        ' here also keeps the SelectedValue read below from running when nothing is selected.
        If CBoxKasa.Text = "" Then
            Exit Sub
        End If
        Dim sorgu As String = "INSERT INTO [TBLKASAISL] " _
                                            & "           ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi]) " _
                                            & "  VALUES " _
                                            & "        (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F   ,@Kullanici   ,@KayitTarihi) "

        Dim sorguCMD As New SqlCommand(sorgu, baglanti)

        sorguCMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value
        sorguCMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text
        sorguCMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text
        sorguCMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "ALIM FATURASI"
        sorguCMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtcariadi.Text
        sorguCMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
        sorguCMD.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
        ' The Money parameter gets the textbox text as it stands, so it must convert to a money
        ' value or ExecuteNonQuery throws.
        sorguCMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = TxtNetTutar.Text
        sorguCMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
        sorguCMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = ""
        sorguCMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = CBoxKasa.SelectedValue.ToString
        sorguCMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 50).Value = CBoxKasa.Text
        sorguCMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        sorguCMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
        sorguCMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' Tarih is the invoice date the user picked, while KayitTarihi is the machine clock when
        ' the row is written.
        sorguCMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
        sorguCMD.CommandType = CommandType.Text
        ' SqlCommand does not open the connection itself, so baglanti must already be open here.
        sorguCMD.ExecuteNonQuery()
        FrmKasaIslemleri.Yenile()
    End Sub

    Private Sub FrmAlimFaturasi_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' TabOzelMatrah is removed every time, but TabSeriLot is removed only when the permission
        ' check returns False.
        TabControl1.TabPages.Remove(TabOzelMatrah)

        Dim YetkiVar As Boolean
        Yetki_Sorgula("2600", YetkiVar)
        If YetkiVar = False Then
            TabControl1.TabPages.Remove(TabSeriLot)
        End If

        ' dt is a form-level table and its columns are added here, so a second Load on the same
        ' instance would throw on the duplicate column names.
        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns.Add("KolonAdi", GetType(String))
        dt.Columns.Add("Gizli", GetType(Boolean))
        dt.Columns.Add("Sira", GetType(Integer))
        dt.Columns.Add("Genislik", GetType(Integer))
        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1
        dt.PrimaryKey = {dt.Columns("Id")}

        Dim dttipadi As New DataTable
        dttipadi.Columns.Add("TipAdi", GetType(String))
        dttipadi.Columns.Add("TipID", GetType(Integer))

        dttipadi.Rows.Add(New Object() {"", 0})
        dttipadi.Rows.Add(New Object() {"Ağırlıklı", 1})
        dttipadi.Rows.Add(New Object() {"Adetli", 2})

        ' This hiding can be undone by the layout restore below if the saved file marks
        ' Birim_Fiyat as visible.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False

        Dim kdvTablo As New DataTable()
        Dim kdvCommand As New SqlCommand("SELECT AL_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
        kdvCommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim kdvAdapter As New SqlDataAdapter(kdvCommand)
        kdvAdapter.Fill(kdvTablo)
        ' With no parameter row, or a NULL value, the default is "Dahil". StokKoduAra copies
        ' kdvstr into each looked-up line, and only "Hariç" removes VAT from the price math there.
        If kdvTablo.Rows.Count > 0 AndAlso Not IsDBNull(kdvTablo.Rows(0)("AL_Kdv_D_H")) Then
            kdvstr = kdvTablo.Rows(0)("AL_Kdv_D_H").ToString()
        Else
            kdvstr = "Dahil"
        End If

        Dovizleri_Getir()
        DtFaturaTarihi.Value = Now()
        DtIrsaliyeTarihi.Value = Now()
        TxtDuzSaati.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")
        Dim bindingsource4 As New BindingSource()
        Dim dataset4 As New DataSet()
        Dim sorgu4 As String = "SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim command4 As New SqlCommand(sorgu4, baglanti)
        command4.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adapter4 As New SqlDataAdapter(command4)
        ' "TBLSTOKBarkod" is only the DataSet table label, and the rows come from TBLSTBIRIM.
        adapter4.Fill(dataset4, "TBLSTOKBarkod")
        bindingsource4.DataSource = dataset4.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = bindingsource4
        DataGridView5.Refresh()

        Dim i As Integer
        Birim.Items.Clear()
        For i = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5.Item("Birim", i).Value)
        Next

        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' Index -1 leaves the salesperson and cash box empty until the user picks one. The depot
        ' instead takes the first row and needs Depolar to return at least one.
        CboxPlasiyer.SelectedIndex = -1

        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        CBoxKasa.SelectedIndex = -1

        CBoxDepo.DataSource = Depolar()
        CBoxDepo.DisplayMember = "Depo_Adi"
        CBoxDepo.ValueMember = "Depo_Kodu"
        CBoxDepo.SelectedIndex = 0

        Dim sTxt As String
        Try
            ' The layout file holds comma-separated entries of the form
            ' Name-Visible-DisplayIndex-Width, e.g. "Stok_Kodu-True-0-100". If reading fails, the
            ' catch builds that string from the grid's current state, writes it, and uses it.
            sTxt = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\Ayarlar\DtAlmFat.dat")
        Catch ex As Exception
            Dim str1 As String
            For iindx = 0 To DataGridKalemler.Columns.Count - 1
                str1 = str1 & DataGridKalemler.Columns(iindx).Name & "-" & CStr(DataGridKalemler.Columns(iindx).Visible) & "-" & CStr(DataGridKalemler.Columns(iindx).DisplayIndex) & "-" & CStr(DataGridKalemler.Columns(iindx).Width) & ","
            Next
            ' Strips the trailing comma left by the loop, so Split below yields no empty entry.
            str1 = str1.Remove(str1.Length - 1, 1)
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Ayarlar\DtAlmFat.dat", str1, True)
            sTxt = str1
        End Try

        dt.Rows.Clear()
        ' The format relies on column names containing no hyphen or comma, or the pieces shift.
        ' "True"/"False" strings are converted when stored into the Boolean column.
        Dim Data() As String = sTxt.Split(",")
        For Each s As String In Data
            Dim Cvr() As String = s.Split("-")

            Dim row As DataRow = dt.NewRow()
            row("KolonAdi") = Cvr(0)
            row("Gizli") = Cvr(1)
            row("Sira") = Cvr(2)
            row("Genislik") = Cvr(3)
            dt.Rows.Add(row)
        Next

        ' Every name in the file must match a column of DataGridKalemler for these assignments to
        ' succeed.
        For Each r As DataRow In dt.Rows
            Dim KolonAdi As Object = r("KolonAdi")
            ' Gizli holds the saved Visible flag directly, so True means the column is shown.
            DataGridKalemler.Columns.Item(KolonAdi).Visible = r("Gizli")
            DataGridKalemler.Columns.Item(KolonAdi).DisplayIndex = r("Sira")
            DataGridKalemler.Columns.Item(KolonAdi).Width = r("Genislik")
        Next
        txtfaturano.Focus()
    End Sub

    ''' <summary>
    ''' Loads the branch's currency symbols from TBLDOVKUR into DataGridView2 and copies them into
    ''' ComboBox1, selecting the first one when any exist.
    ''' </summary>
    Sub Dovizleri_Getir()

        Dim i As Integer
        Dim bindingsource As New BindingSource()
        Dim dataset As New DataSet()
        Dim sorgu As String = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim command As New SqlCommand(sorgu, baglanti)
        command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adapter As New SqlDataAdapter(command)
        adapter.Fill(dataset, "TBLilCARI")
        bindingsource.DataSource = dataset.Tables("TBLilCARI")
        DataGridView2.DataSource = bindingsource
        DataGridView2.Refresh()

        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()
        ' Counting over bindingsource reads only data rows and never the grid's placeholder row.
        For i = 0 To bindingsource.Count - 1
            ComboBox1.Items.Add(DataGridView2.Item("Sembol", i).Value)
        Next
        ' Index 0 is selected only when the company has at least one currency row.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        txtfaturano.Focus()

    End Sub

    ''' <summary>
    ''' Sets the current line's Vergi_Kodu, Vergi_Orani and Vergi_Tutari from row 0 of
    ''' DataGridView4. Any exception is swallowed, so cells set before a failure stay as written.
    ''' </summary>
    Sub OtvHesapla()
        Try
            ' Only "2-Satıs" applies the extra tax, and every other value resets the three cells
            ' to zero or empty.
            If DataGridView4().Item("Vergi_Orani", 0).Value = "2-Satıs" Then
                DataGridKalemler().Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4().Item("Otv_Tip", 0).Value

                If DataGridKalemler().Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "Oran" Then
                    ' The rate is applied after the line discount. Example: Tutar 200, Indirim 10
                    ' and Otv_Deger 5 give TutarIsk 180 and Vergi_Tutari 9.
                    Dim TutarIsk As Double = DataGridKalemler().Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value - (DataGridKalemler().Item("Tutar", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler().Item("Indirim", DataGridKalemler.CurrentCell.RowIndex).Value / 100)
                    DataGridKalemler().Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4().Item("Otv_Deger", 0).Value
                    ' A digit count of -1 makes FormatNumber use the regional default number of
                    ' decimals.
                    DataGridKalemler().Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(TutarIsk * DataGridKalemler().Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value / 100, -1, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                End If

                If DataGridKalemler().Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "Tutar" Then
                    ' In "Tutar" mode Otv_Deger is a fixed amount, so rate and amount both get
                    ' that value with 2 decimals.
                    DataGridKalemler().Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridView4().Item("Otv_Deger", 0).Value, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                    DataGridKalemler().Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(DataGridKalemler().Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                End If
            Else
                DataGridKalemler().Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = "0"
                DataGridKalemler().Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = ""
                DataGridKalemler().Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(0, 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Looks up the current line's Stok_Kodu for the branch and fills the line from the match.
    ''' Prefixing "" turns an empty cell into an empty string rather than Nothing.
    ''' </summary>
    Sub StokKoduAra()

        Dim bindingsource2 As New BindingSource()
        Dim dataset2 As New DataSet()
        Dim sorgu2 As String = "SELECT Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Alis_Fiyati1,Satis_Fiyati1,Satis_Fiyati2,Satis_Fiyati3,Satis_Fiyati4 " &
                        "FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu"
        Dim command2 As New SqlCommand(sorgu2, baglanti)
        command2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        command2.Parameters.AddWithValue("@Stok_Kodu", "" & DataGridKalemler().Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
        Dim adapter2 As New SqlDataAdapter(command2)
        adapter2.Fill(dataset2, "TBLSTOKStokKodu")
        bindingsource2.DataSource = dataset2.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = bindingsource2
        DataGridView4.Refresh()


        ' The line is filled only when the grid shows exactly one row. Otherwise it stays
        ' unchanged.
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler().Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4().Item("Barkod", 0).Value
            DataGridKalemler().Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4().Item("Stok_Adi", 0).Value
            DataGridKalemler().Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4().Item("Fiyat_Birimi", 0).Value
            DataGridKalemler().Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4().Item("Kdv_Oran1", 0).Value
            DataGridKalemler().Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr

            ' Only ArgumentOutOfRangeException is caught here. Any other error from these
            ' conversions leaves the method.
            Try
                Dim KDV As Integer = CInt(DataGridView4().Item("Kdv_Oran1", 0).Value)
                ' The multiplier is 1 + VAT/100 in every culture.
                ' Example: KDV 18 and Satis_Fiyati1 100 give 100 * 118 * 0.01 = 118.00, the
                ' VAT-inclusive sale price.
                DataGridKalemler().Item("Sf1", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4().Item("Satis_Fiyati1", 0).Value * ((100 + KDV) * 0.01), 2), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                DataGridKalemler().Item("Sf2", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4().Item("Satis_Fiyati2", 0).Value * ((100 + KDV) * 0.01), 2), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                DataGridKalemler().Item("Sf3", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4().Item("Satis_Fiyati3", 0).Value * ((100 + KDV) * 0.01), 2), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)
                DataGridKalemler().Item("Sf4", DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber(Math.Round(DataGridView4().Item("Satis_Fiyati4", 0).Value * ((100 + KDV) * 0.01), 2), 2, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault)

                ' KDV is reused for the purchase price. "Hariç" sets it to 0, so Birim_Fiyat2 is
                ' the plain purchase price and Birim_Fiyat equals it.
                If DataGridKalemler().Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    KDV = 0
                Else
                    KDV = CInt(DataGridView4().Item("Kdv_Oran1", 0).Value)
                End If

                ' With any other price type, Birim_Fiyat2 keeps whatever the cell already held,
                ' and Birim_Fiyat is still derived from it.
                If fiyatturu = "1-1.Fiyat" Then
                    If DataGridKalemler().Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        DataGridKalemler().Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4().Item("Alis_Fiyati1", 0).Value
                    Else
                        DataGridKalemler().Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4().Item("Alis_Fiyati1", 0).Value * ((100 + KDV) * 0.01)
                    End If
                End If

                ' Removes VAT again. Example: Alis_Fiyati1 50, KDV 20 and "Dahil" give
                ' Birim_Fiyat2 60, and 60 / 1.2 gives Birim_Fiyat 50.
                DataGridKalemler().Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler().Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + KDV) / 100)

            Catch ex As ArgumentOutOfRangeException

            End Try

            ' fiyatbirimi keeps the price unit of the last stock found, for use elsewhere on the
            ' form.
            fiyatbirimi = DataGridView4().Item("Fiyat_Birimi", 0).Value

            ' Clears any tax values left from the line's previous stock, so OtvHesapla starts from
            ' zero.
            DataGridKalemler().Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler().Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If

    End Sub

    ''' <summary>
    ''' Highlights the account code box and its label while it has focus.
    ''' </summary>
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Me.Label8.ForeColor = Color.Blue
    End Sub

End Class

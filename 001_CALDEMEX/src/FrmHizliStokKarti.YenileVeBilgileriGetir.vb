' Refreshes a quick stock-card form and moves one product between the grid and the edit controls.
' Yenile fills the warehouse, group and exemption lists, loads the stock table, narrows its view
' by a set stock code or typed name, binds it to the grid, and then resets the inputs through
' Hizala_Temizle. BilgileriGetir copies the grid's current row into the controls, loads the
' picture from TBLSTMULT, and adds VAT to each price whose own combo reads "Kdv Dahil". Deleting
' removes the current row's stock, warehouse and picture rows in one transaction, clears the form
' and starts BackgroundWorker1. Closing is refused while BackgroundWorker1 runs. The methods share
' the open connection baglanti, sirketkodu, and the fields stokkodu, arama and resim1kontrol.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Math
Imports System.IO
Imports System.DBNull
Partial Public Class FrmHizliStokKarti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every list and the grid from the database. The combo sources are bound before the
    ''' stock table, and the grid columns are renamed only after the grid has its data source.
    ''' </summary>
    Sub Yenile()
        CBoxDepo.DataSource = Depolar()
        CBoxDepo.ValueMember = "Depo_Kodu"
        CBoxDepo.DisplayMember = "Depo_Adi"
        ' The group table is kept in the shared gruplar field as well as bound to the combo.
        gruplar = GrupKodlari()
        CboxGrupKodu.DataSource = gruplar
        CboxGrupKodu.DisplayMember = "Grup_Adi"
        CboxGrupKodu.ValueMember = "Grup_Kodu"


        Me.CboxMuafiyetSebebi.DataSource = Muafiyetler()

        CboxMuafiyetSebebi.DisplayMember = "Aciklama" ' Kullanıcı burayı görür
        CboxMuafiyetSebebi.ValueMember = "Kod" ' Kullanıcı burayı göremez

        Dim binding As New BindingSource()

        stoklar = HizliStoklariGetirdepo()
        ' Bound before the filters are set: binding the table under Mono resets its view's RowFilter.
        binding.DataSource = stoklar

        ' When a stock code has been set, the view shows only that exact code. The name filter
        ' below, when it applies, replaces this RowFilter rather than adding to it.
        If stokkodu <> Nothing Then
            stoklar.DefaultView.RowFilter = "Stok_Kodu ='" & stokkodu & "'"
        End If
        ' The name filter applies only while BtnKaydet is disabled and a name is typed. Quotes are
        ' doubled so the expression stays valid: O'Neil becomes "Stok_Adi like '%O''Neil%'".
        If TxtStokAdi.TextLength > 0 And BtnKaydet.Enabled = False Then
            stoklar.DefaultView.RowFilter = "Stok_Adi like '%" & TxtStokAdi.Text.Replace("'", "''") & "%'"
        End If
        ' Puts the binding's position on the first row that passes the filter.
        binding.MoveFirst()

        DataGridStoklar.DataSource = binding
        ' Must follow the grid binding, because Hizala_Temizle looks up columns by name. A column
        ' that does not exist yet returns Nothing, and setting its properties then throws.
        Hizala_Temizle()
        DataGridStoklar.Refresh()
        ' Both are cleared after use, so the next refresh shows every row unless stokkodu is set
        ' again first.
        stokkodu = Nothing
        arama = ""
        ' Selects the whole barcode text, so the next scan or typed code replaces it.
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = Len(TxtBarkod.Text)
    End Sub
    ''' <summary>
    ''' Empties the edit controls and puts the grid's headers and formats in place. The five price
    ''' boxes restart at zero with two decimals, for example "0.00" or "0,00" depending on the
    ''' culture.
    ''' </summary>
    Sub Hizala_Temizle()
        TxtStokAdi.Clear()
        TxtSatisFiyati1.Clear()
        TxtAlisFiyati.Clear()
        TxtStMiktar.Clear()
        CBoxKdv.Text = ""
        TxtSatisFiyati1.Text = FormatNumber(0, 2)
        TxtAlisFiyati.Text = FormatNumber(0, 2)

        TxtSatisFiyati2.Text = FormatNumber(0, 2)
        TxtSatisFiyati3.Text = FormatNumber(0, 2)
        TxtSatisFiyati4.Text = FormatNumber(0, 2)

        ' txtsira starts at -1; BilgileriGetir later replaces it with the row's Sira value.
        txtsira.Text = -1
        TxtBarkod.Focus()
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = Len(TxtBarkod.Text)
        ' Headers get readable Turkish text. Amount and price columns use N2, which means two
        ' decimals with group separators, so 1234.5 shows as 1,234.50 in an English culture.
        ' Prices are also right-aligned.
        DataGridStoklar.Columns("Stok_Kodu").HeaderText = "Stok Kodu"
        DataGridStoklar.Columns("Stok_Adi").HeaderText = "Stok Adı"
        DataGridStoklar.Columns("Zaman_Birimi").HeaderText = "Zaman Birimi"
        DataGridStoklar.Columns("Kdv_Oran1").HeaderText = "Kdv Oranı 1"
        DataGridStoklar.Columns("Grup_Kodu").HeaderText = "Grup Kodu"
        DataGridStoklar.Columns("Asgari_Miktar").HeaderText = "Asgari Miktar"
        DataGridStoklar.Columns("Alis_Fiyati1").HeaderText = "Alış Fiyatı 1"
        DataGridStoklar.Columns("Satis_Fiyati1").HeaderText = "Satış Fiyatı 1"
        DataGridStoklar.Columns("Satis_Fiyati2").HeaderText = "Satış Fiyatı 2"
        DataGridStoklar.Columns("Satis_Fiyati3").HeaderText = "Satış Fiyatı 3"
        DataGridStoklar.Columns("Satis_Fiyati4").HeaderText = "Satış Fiyatı 4"
        DataGridStoklar.Columns("PLU_No").HeaderText = "PLU No"
        DataGridStoklar.Columns("PLU_Tipi").HeaderText = "PLU Tipi"
        DataGridStoklar.Columns("Miktar").DefaultCellStyle.Format = "N2"
        DataGridStoklar.Columns("Kullanici").HeaderText = "Kullanıcı"
        DataGridStoklar.Columns("KayitTarihi").HeaderText = "Kayıt Tarihi"
        ' Registration time shows as day.month.year hour:minute in 24-hour form.
        DataGridStoklar.Columns("KayitTarihi").DefaultCellStyle.Format = "dd.MM.yyyy HH:mm"
        DataGridStoklar.Columns("Alis_Fiyati1").DefaultCellStyle.Format = "N2"
        DataGridStoklar.Columns("Satis_Fiyati1").DefaultCellStyle.Format = "N2"
        DataGridStoklar.Columns("Satis_Fiyati2").DefaultCellStyle.Format = "N2"
        DataGridStoklar.Columns("Satis_Fiyati3").DefaultCellStyle.Format = "N2"
        DataGridStoklar.Columns("Satis_Fiyati4").DefaultCellStyle.Format = "N2"
        DataGridStoklar.Columns("Alis_Fiyati1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridStoklar.Columns("Satis_Fiyati1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridStoklar.Columns("Satis_Fiyati2").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridStoklar.Columns("Satis_Fiyati3").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridStoklar.Columns("Satis_Fiyati4").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub

    ''' <summary>
    ''' Deletes the product in the grid's current row, and only after the user answers Yes.
    ''' </summary>
    Private Sub BtnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click

        Dim cevap As Integer
        cevap = MsgBox("Kayıtı Silmek Istediginizden Emin Misiniz?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Kayıt Silme")
        If cevap = vbYes Then
            Dim sorgu As String
            ' Runs as one batch inside a transaction. Warehouse and image rows are deleted, but
            ' movement rows in TBLSTHARK are kept and only flagged with F = 1, the user and the
            ' time. The TBLSTMULT delete also matches on Stok_Adi and on this company (or none), so
            ' an image row under a different name or of another company stays.
            sorgu = "SET XACT_ABORT ON BEGIN TRAN DELETE FROM [TBLSTMULT] WHERE Stok_Kodu=@Stok_Kodu AND Stok_Adi=@Stok_Adi AND (Sirket_Kodu=@Sirket_kodu OR Sirket_Kodu IS NULL) DELETE FROM [TBLSTOK] WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_kodu UPDATE [TBLSTHARK]   SET [F] = @F ,Kullanici=@Kullanici,KayitTarihi=@KayitTarihi WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu =@Sirket_kodu  DELETE FROM [TBLSTDEPO] WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_kodu  COMMIT TRAN "
            ' Runs on the shared baglanti, which must already be open because ExecuteNonQuery
            ' needs an open connection.
            Dim k As New SqlCommand(sorgu, baglanti)
            k.Parameters.Add("@F", SqlDbType.Int).Value = 1
            k.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
            ' Code and name both come from the row of the current cell. The name matters because
            ' the TBLSTMULT delete matches on it too.
            k.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = Me.DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            k.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = Me.DataGridStoklar.Item("Stok_Adi", DataGridStoklar.CurrentCell.RowIndex).Value
            k.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' This time, with the user name, stamps the movement rows that are flagged rather than
            ' deleted.
            k.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now()
            k.CommandType = CommandType.Text
            ' With XACT_ABORT ON, a runtime error in any statement rolls back the whole batch, so
            ' no partial delete remains. The error then surfaces here as an exception.
            k.ExecuteNonQuery()
            ' Once the delete succeeds, the inputs are reset and BackgroundWorker1 starts. The
            ' split container is hidden and PictureBox1 fills the form in its place.
            Hizala_Temizle()
            Me.BackgroundWorker1.RunWorkerAsync()
            SplitContainer1.Visible = False
            PictureBox1.Dock = DockStyle.Fill
            PictureBox1.Visible = True
        End If

    End Sub
    ''' <summary>
    ''' Refuses to close while BackgroundWorker1 is still running.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKapat.Click
        If BackgroundWorker1.IsBusy <> True Then
            Me.Close()
        Else
            MsgBox("Kapanamaz")
        End If
    End Sub
    ''' <summary>
    ''' Reformats the first sales price to two decimals when focus leaves it, so "12.5" becomes
    ''' "12.50" in a dot-decimal culture. FormatNumber throws on non-numeric text, and the catch
    ''' then writes zero instead. The four handlers below follow the same pattern for their own
    ''' boxes.
    ''' </summary>
    Private Sub TextBox3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSatisFiyati1.LostFocus
        Try
            TxtSatisFiyati1.Text = FormatNumber(TxtSatisFiyati1.Text, 2)
        Catch ex As Exception
            TxtSatisFiyati1.Text = FormatNumber(0, 2)

        End Try
    End Sub
    Private Sub TextBox8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSatisFiyati2.LostFocus
        Try
            TxtSatisFiyati2.Text = FormatNumber(TxtSatisFiyati2.Text, 2)
        Catch ex As Exception
            TxtSatisFiyati2.Text = FormatNumber(0, 2)

        End Try
    End Sub
    Private Sub TextBox9_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSatisFiyati3.LostFocus
        Try
            TxtSatisFiyati3.Text = FormatNumber(TxtSatisFiyati3.Text, 2)
        Catch ex As Exception
            TxtSatisFiyati3.Text = FormatNumber(0, 2)

        End Try
    End Sub
    Private Sub TextBox10_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSatisFiyati4.LostFocus
        Try
            TxtSatisFiyati4.Text = FormatNumber(TxtSatisFiyati4.Text, 2)
        Catch ex As Exception
            TxtSatisFiyati4.Text = FormatNumber(0, 2)

        End Try
    End Sub
    ''' <summary>
    ''' The purchase price box uses the same rule: its text is reformatted to two decimals, or reset
    ''' to zero if it is not a number.
    ''' </summary>
    Private Sub TextBox5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAlisFiyati.LostFocus
        Try
            TxtAlisFiyati.Text = FormatNumber(TxtAlisFiyati.Text, 2)
        Catch ex As Exception
            TxtAlisFiyati.Text = FormatNumber(0, 2)

        End Try
    End Sub
    ''' <summary>
    ''' Loads the grid's current row into the edit controls. It first keeps that row's stock code
    ''' and Primary_Key in shared fields, then reads the picture, then fills the fields.
    ''' </summary>
    Sub BilgileriGetir()

        eski_stok_Kodu = Me.DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
        ' Val turns the key into a number, and text that is not numeric gives 0.
        dduzeltprimary = Val(Me.DataGridStoklar.Item("Primary_Key", DataGridStoklar.CurrentCell.RowIndex).Value)
        Dim sql As String
        sql = "SELECT * FROM TBLSTMULT WHERE Stok_Kodu=@Stok_Kodu AND (Sirket_Kodu=@Sirket_Kodu OR Sirket_Kodu IS NULL)"
        Dim komut As New SqlCommand(sql, baglanti)
        komut.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = Me.DataGridStoklar.Item("Stok_Kodu", Me.DataGridStoklar.CurrentCell.RowIndex).Value
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = sirketkodu
        ' Only the first TBLSTMULT row is read: this company's, or one saved without a company code.
        Dim dataadaptor As SqlDataReader = komut.ExecuteReader()
        Try
        If dataadaptor.Read Then
            Dim ms As New MemoryStream()
            Dim byteArray2 As Byte()
            Dim img As Image = Nothing
            byteArray2 = dataadaptor.Item("Resim")
            'Byte dizisinden stream e
            ms = New MemoryStream(byteArray2)
            'Stream den image e
            img = Image.FromStream(ms)

            PicBoxResim.Image = img
            ' resim1kontrol is 0 when the picture came from the database. The file dialog handler
            ' sets it to 1 instead.
            resim1kontrol = 0
        Else
            ' With no picture row, the box is cleared so the previous product's image does not
            ' stay on screen.
            PicBoxResim.Image = Nothing
        End If
        Catch ex As Exception
            ' A NULL or unreadable picture shows as none, with its message, and the product still loads.
            PicBoxResim.Image = Nothing
            MsgBox(ex.Message)
        Finally
        ' The reader is closed before any other command runs, also when the picture fails, because a
        ' SqlConnection allows only one open reader unless MARS is enabled.
        dataadaptor.Close()
        End Try

        ' The following values are copied straight from the current row into their controls.
        TxtBarkod.Text = Me.DataGridStoklar.Item("Barkod", DataGridStoklar.CurrentCell.RowIndex).Value
        TxtStokAdi.Text = Me.DataGridStoklar.Item("Stok_Adi", DataGridStoklar.CurrentCell.RowIndex).Value
        TxtStokKodu.Text = Me.DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
        CboxGrupKodu.SelectedValue = Me.DataGridStoklar.Item("Grup_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value


        ' A NULL YerliUretim value leaves the box unchecked.
        If Not Me.DataGridStoklar.Item("YerliUretim", DataGridStoklar.CurrentCell.RowIndex).Value Is DBNull.Value Then
            CheckYerliUretim.Checked = (Me.DataGridStoklar.Item("YerliUretim", DataGridStoklar.CurrentCell.RowIndex).Value)
        Else
            CheckYerliUretim.Checked = False

        End If

        ' In "Kdv Dahil" mode the stored price is multiplied by (100 + Kdv_Oran1) / 100. For
        ' example, 100 at rate 18 gives 100 × 118 / 100 = 118.00. ComboBox4 to ComboBox7 set the
        ' mode for sales prices 1 to 4, and ComboBox3 sets it for the purchase price. All five
        ' prices use the same Kdv_Oran1 rate.
        If ComboBox4.Text = "Kdv Dahil" Then
            TxtSatisFiyati1.Text = FormatNumber(Me.DataGridStoklar.Item("Satis_Fiyati1", DataGridStoklar.CurrentCell.RowIndex).Value * ((100 + Me.DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentCell.RowIndex).Value) / 100), 2)
        Else
            TxtSatisFiyati1.Text = FormatNumber(Me.DataGridStoklar.Item("Satis_Fiyati1", DataGridStoklar.CurrentCell.RowIndex).Value, 2)

        End If

        If ComboBox5.Text = "Kdv Dahil" Then
            TxtSatisFiyati2.Text = FormatNumber(Me.DataGridStoklar.Item("Satis_Fiyati2", DataGridStoklar.CurrentCell.RowIndex).Value * ((100 + Me.DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentCell.RowIndex).Value) / 100), 2)
        Else
            TxtSatisFiyati2.Text = FormatNumber(Me.DataGridStoklar.Item("Satis_Fiyati2", DataGridStoklar.CurrentCell.RowIndex).Value, 2)

        End If
        If ComboBox6.Text = "Kdv Dahil" Then
            TxtSatisFiyati3.Text = FormatNumber(Me.DataGridStoklar.Item("Satis_Fiyati3", DataGridStoklar.CurrentCell.RowIndex).Value * ((100 + Me.DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentCell.RowIndex).Value) / 100), 2)
        Else
            TxtSatisFiyati3.Text = FormatNumber(Me.DataGridStoklar.Item("Satis_Fiyati3", DataGridStoklar.CurrentCell.RowIndex).Value, 2)

        End If
        If ComboBox7.Text = "Kdv Dahil" Then
            TxtSatisFiyati4.Text = FormatNumber(Me.DataGridStoklar.Item("Satis_Fiyati4", DataGridStoklar.CurrentCell.RowIndex).Value * ((100 + Me.DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentCell.RowIndex).Value) / 100), 2)
        Else
            TxtSatisFiyati4.Text = FormatNumber(Me.DataGridStoklar.Item("Satis_Fiyati4", DataGridStoklar.CurrentCell.RowIndex).Value, 2)

        End If

        If ComboBox3.Text = "Kdv Dahil" Then
            TxtAlisFiyati.Text = FormatNumber(Me.DataGridStoklar.Item("Alis_Fiyati1", DataGridStoklar.CurrentCell.RowIndex).Value * ((100 + Me.DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentCell.RowIndex).Value) / 100), 2)
        Else
            TxtAlisFiyati.Text = FormatNumber(Me.DataGridStoklar.Item("Alis_Fiyati1", DataGridStoklar.CurrentCell.RowIndex).Value, 2)

        End If

        CBoxKdv.Text = Me.DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.CurrentCell.RowIndex).Value
        ' An OkcKisim value of -1 leaves the section box blank. Any other value selects the
        ' matching list value.
        If Me.DataGridStoklar.Item("OkcKisim", DataGridStoklar.CurrentCell.RowIndex).Value = -1 Then
            CBoxOkcKisim.Text = ""

        Else
            CBoxOkcKisim.SelectedValue = Me.DataGridStoklar.Item("OkcKisim", DataGridStoklar.CurrentCell.RowIndex).Value
        End If

        If Me.DataGridStoklar.Item("MuafiyetKodu", DataGridStoklar.CurrentCell.RowIndex).Value = "" Then
            ' Blanking only its text under Mono kept the previous product's exemption, which an edit saved;
            ' twice, as the first -1 moves the bound list back to its first entry.
            CboxMuafiyetSebebi.SelectedIndex = -1
            CboxMuafiyetSebebi.SelectedIndex = -1
        Else
            CboxMuafiyetSebebi.SelectedValue = Me.DataGridStoklar.Item("MuafiyetKodu", DataGridStoklar.CurrentCell.RowIndex).Value
        End If

        CBoxBirim.Text = Me.DataGridStoklar.Item("Birim", DataGridStoklar.CurrentCell.RowIndex).Value
        ' Rounds the stored amount to two places with Math.Round's default rounding to even, so
        ' 2.125 becomes 2.12.
        Dim stmiktar As Double = Math.Round(Me.DataGridStoklar.Item("Miktar", DataGridStoklar.CurrentCell.RowIndex).Value, 2)
        TxtStMiktar.Text = stmiktar
        CBoxDepo.SelectedValue = Me.DataGridStoklar.Item("Depo_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
        CheckTerazi.Checked = (Me.DataGridStoklar.Item("Terazi", DataGridStoklar.CurrentCell.RowIndex).Value)

        CheckBox1.Checked = (Me.DataGridStoklar.Item("SKullanilan", DataGridStoklar.CurrentCell.RowIndex).Value)


        txtsira.Text = (Me.DataGridStoklar.Item("Sira", DataGridStoklar.CurrentCell.RowIndex).Value)
        ' Formatting to yyyy-MM-dd and parsing the result back drops the time of day. The picker
        ' therefore gets midnight of that date.
        DtSKT.Value = CDate(Format(Me.DataGridStoklar.Item("TETT", DataGridStoklar.CurrentCell.RowIndex).Value, "yyyy-MM-dd"))
        TxtRisk.Text = Me.DataGridStoklar.Item("Risk", DataGridStoklar.CurrentCell.RowIndex).Value
        txtasgarimiktar.Text = Me.DataGridStoklar.Item("Asgari_Miktar", DataGridStoklar.CurrentCell.RowIndex).Value
        ' A NULL PLU number shows as 0.
        If Not Me.DataGridStoklar.Item("PLU_No", DataGridStoklar.CurrentCell.RowIndex).Value Is DBNull.Value Then
            TxtPLUNo.Text = Me.DataGridStoklar.Item("PLU_No", DataGridStoklar.CurrentCell.RowIndex).Value
        Else
            TxtPLUNo.Text = 0

        End If
        ' A NULL PLU type selects the first entry in the list.
        If Not Me.DataGridStoklar.Item("PLU_Tipi", DataGridStoklar.CurrentCell.RowIndex).Value Is DBNull.Value Then
            CboxPluTipi.SelectedValue = Me.DataGridStoklar.Item("PLU_Tipi", DataGridStoklar.CurrentCell.RowIndex).Value
        Else
            CboxPluTipi.SelectedIndex = 0

        End If
        CboxZamanBirimi.SelectedValue = Me.DataGridStoklar.Item("Zaman_Birimi", DataGridStoklar.CurrentCell.RowIndex).Value


    End Sub

    ''' <summary>
    ''' Takes the chosen file only when resimindex is 1. In that case the picture box shows the file
    ''' and resim1kontrol becomes 1, which marks the picture as coming from a file.
    ''' </summary>
    Private Sub OpenFileDialog1_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles OpenFileResim.FileOk
        If resimindex = 1 Then
            Me.PicBoxResim.Image = System.Drawing.Image.FromFile(OpenFileResim.FileName)
            resim1kontrol = 1
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the purchase price of the current row when the VAT mode changes, using the same
    ''' formula as BilgileriGetir. Nothing happens when the grid is empty.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If Me.DataGridStoklar.Rows.Count > 0 Then
            Try


                ' Any error here, such as a missing current row or a NULL price, is caught and
                ' ignored, which leaves the box unchanged.
                If ComboBox3.Text = "Kdv Dahil" Then
                    TxtAlisFiyati.Text = FormatNumber(Me.DataGridStoklar.Item("Alis_Fiyati1", Me.DataGridStoklar.CurrentRow.Index).Value * ((100 + Me.DataGridStoklar.Item("Kdv_Oran1", Me.DataGridStoklar.CurrentRow.Index).Value) / 100), 2)

                Else
                    TxtAlisFiyati.Text = FormatNumber(Me.DataGridStoklar.Item("Alis_Fiyati1", Me.DataGridStoklar.CurrentRow.Index).Value, 2)

                End If

            Catch ex As Exception

            End Try

        End If
    End Sub
End Class

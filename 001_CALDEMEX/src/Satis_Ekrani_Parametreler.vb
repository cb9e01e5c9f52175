' Maintains sales-screen parameter rows in TBL_HSSABIT for the branch code shown on FrmGiris. The
' rows cover the customer account, cash and credit-card registers, depot, scale and LCD serial
' settings, panel visibility flags, and tile sizes and list counts. Goster reloads the grid from
' the database after load and after every insert, update or delete. Clicking a grid row runs
' bilgilerigetir, which copies that row into the edit controls and records its key in yukluKey for
' the update to use. BtnYeni switches to new-record mode, and BtnKaydet is the only way back out
' of it.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Public Class Satis_Ekrani_Parametreler
    ''' <summary>
    ''' Primary_Key of the row last copied into the controls by bilgilerigetir. It is Nothing after
    ''' BtnYeni and before any row click, and only the update handler reads it.
    ''' </summary>
    Private yukluKey As Object
    ''' <summary>
    ''' Puts the form into new-record mode by clearing the account, register and depot text boxes.
    ''' Scale, port, size and list-count controls keep whatever values they already had, so a new
    ''' row inherits them unless the user edits them.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnYeni.Click
        yukluKey = Nothing
        TxtCariKod.Clear()
        TxtCariadi.Clear()
        TxtNKasaKodu.Clear()
        TxtNKasaAdi.Clear()
        TxtKKasaKodu.Clear()
        TxtKKasaAdi.Clear()
        TxtDepoKodu.Clear()
        TxtDepoAdi.Clear()
        ' The grid, edit and delete stay disabled until a save succeeds. This stops a row click
        ' from reloading the controls or setting yukluKey in the middle of entering a new record.
        DataGridView1.Enabled = False
        BtnDuzelt.Enabled = False
        BtnKaydet.Enabled = True
        BtnYeni.Enabled = False
        BtnSil.Enabled = False

        ' These are the defaults for a new record: receipt printing is off and every
        ' panel-visibility flag is on.
        CheckFisYazdir.Checked = False
        CheckNotlar.Checked = True
        CheckSikkullanilanlar.Checked = True
        CheckTerazi.Checked = True
        CheckUrunAra.Checked = True
        CheckUrunAraListe.Checked = True
        CheckUrunBilgisi.Checked = True
        CheckBekletmeListesi.Checked = True
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Inserts one row built from the current control values. The row is stored under the branch
    ''' code from FrmGiris, so Goster shows it on the next reload.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        Dim dr As Integer
        ' MsgBox returns MsgBoxResult, and the Integer comparison with DialogResult.Yes works
        ' because both enums give Yes the value 6. DefaultButton2 makes No the default, so
        ' pressing Enter does not save.
        dr = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Cyletix Yazılım")
        If dr = DialogResult.Yes Then
            Dim tumDataBindingSource As New BindingSource
            Dim tumDataDataSet As New DataSet
            Dim komut1 As String
            ' The column list and the VALUES list must stay in the same order and have the same
            ' count. The UPDATE in BtnDuzelt repeats the same columns, so a new column has to be
            ' added to both statements and to bilgilerigetir.
            komut1 = (" INSERT INTO  [TBL_HSSABIT]           ([Cari_Kod]" &
                      "            ,[Cari_Adi]" &
                      "            ,[Nakit_Kasa_Kodu]" &
                      "            ,[Nakit_Kasa_Adi]" &
                      "            ,[K_Karti_Kasa_Kodu]" &
                      "            ,[K_Karti_Kasa_Adi]" &
                      "            ,[Depo_Kodu]" &
                      "            ,[Depo_Adi]" &
                      "            ,[FisYazdir]" &
                      "            ,[Marka]" &
                      "            ,[Model]" &
                      "            ,[PortAdi]" &
                      "            ,[Baudrate]" &
                      "            ,[Parity]" &
                      "            ,[Databits]" &
                      "            ,[Stopbits]" &
                      "            ,[LcdPortAdi]" &
                      "            ,[LcdBaudrate]" &
                      "            ,[SikkullanilanlarGoster]" &
                      "            ,[TeraziGoster]" &
                      "            ,[UrunAraGoster]" &
                      "            ,[BekletmeListesiGoster]" &
                      "            ,[UrunAraListeGoster]" &
                      "            ,[UrunBilgisiGoster]" &
                      "            ,[NotlarGoster]" &
                      "            ,[TUrun_Genislik]" &
                      "            ,[TUrun_Yukseklik]" &
                      "            ,[SUrun_Genislik]" &
                      "            ,[SUrun_Yukseklik]" &
                      "            ,[TListelemeSayisi]" &
                      "            ,[SListelemeSayisi]" &
                      "            ,[Sirket_Kodu])" &
                      "      VALUES" &
                      "            (@Cari_Kod" &
                      "            ,@Cari_Adi" &
                      "            ,@Nakit_Kasa_Kodu" &
                      "            ,@Nakit_Kasa_Adi" &
                      "            ,@K_Karti_Kasa_Kodu" &
                      "            ,@K_Karti_Kasa_Adi" &
                      "            ,@Depo_Kodu" &
                      "            ,@Depo_Adi" &
                      "            ,@FisYazdir" &
                      "            ,@Marka" &
                      "            ,@Model" &
                      "            ,@PortAdi" &
                      "            ,@Baudrate" &
                      "            ,@Parity " &
                      "           ,@Databits " &
                      "           ,@Stopbits " &
                      "           ,@LcdPortAdi " &
                      "           ,@LcdBaudrate " &
                      "           ,@SikkullanilanlarGoster " &
                      "           ,@TeraziGoster " &
                      "           ,@UrunAraGoster " &
                      "           ,@BekletmeListesiGoster " &
                      "           ,@UrunAraListeGoster " &
                      "           ,@UrunBilgisiGoster " &
                      "           ,@NotlarGoster " &
                      "           ,@TUrun_Genislik " &
                      "           ,@TUrun_Yukseklik " &
                      "           ,@SUrun_Genislik " &
                      "           ,@SUrun_Yukseklik " &
                      "           ,@TListelemeSayisi " &
                      "           ,@SListelemeSayisi " &
                      "           ,@Sirket_Kodu) ")

            ' The command runs on the shared connection baglanti, which must already be open
            ' because this method never opens or closes it.
            Dim cmd4 As New SqlCommand(komut1, baglanti)
            cmd4.Parameters.AddWithValue("@Cari_Kod", TxtCariKod.Text)
            cmd4.Parameters.AddWithValue("@Cari_Adi", TxtCariadi.Text)
            cmd4.Parameters.AddWithValue("@Nakit_Kasa_Kodu", TxtNKasaKodu.Text)
            cmd4.Parameters.AddWithValue("@Nakit_Kasa_Adi", TxtNKasaAdi.Text)
            cmd4.Parameters.AddWithValue("@K_Karti_Kasa_Kodu", TxtKKasaKodu.Text)
            cmd4.Parameters.AddWithValue("@K_Karti_Kasa_Adi", TxtKKasaAdi.Text)
            cmd4.Parameters.AddWithValue("@Depo_Kodu", TxtDepoKodu.Text)
            cmd4.Parameters.AddWithValue("@Depo_Adi", TxtDepoAdi.Text)
            ' Check box states are sent as the strings "True" or "False" rather than as Boolean
            ' parameters. Numeric fields such as Baudrate and the tile sizes are also sent as raw
            ' text, so the database does any conversion.
            cmd4.Parameters.AddWithValue("@FisYazdir", CStr(CheckFisYazdir.Checked))
            cmd4.Parameters.AddWithValue("@Marka", CboxTeraziMarka.Text)
            cmd4.Parameters.AddWithValue("@Model", CBoxTeraziModel.Text)
            cmd4.Parameters.AddWithValue("@PortAdi", CBoxPort.Text)
            cmd4.Parameters.AddWithValue("@Baudrate", TxtBaudrate.Text)
            ' Parity is read from SelectedValue, the Parity enum value bound in the Load handler.
            ' Concatenating with "" turns a Nothing selection into an empty string instead of a
            ' null parameter.
            cmd4.Parameters.AddWithValue("@Parity", CStr(CBoxParity.SelectedValue & ""))
            cmd4.Parameters.AddWithValue("@Databits", TxtDatabits.Text)
            cmd4.Parameters.AddWithValue("@Stopbits", TxtStopbits.Text)
            cmd4.Parameters.AddWithValue("@LcdPortAdi", CboxLcdEkranPortAdi.Text)
            cmd4.Parameters.AddWithValue("@LcdBaudrate", txtLcdEkranBaudrate.Text)
            cmd4.Parameters.AddWithValue("@SikkullanilanlarGoster", CStr(CheckSikkullanilanlar.Checked))
            cmd4.Parameters.AddWithValue("@TeraziGoster", CStr(CheckTerazi.Checked))
            cmd4.Parameters.AddWithValue("@UrunAraGoster", CStr(CheckUrunAra.Checked))
            cmd4.Parameters.AddWithValue("@BekletmeListesiGoster", CStr(CheckBekletmeListesi.Checked))
            cmd4.Parameters.AddWithValue("@UrunAraListeGoster", CStr(CheckUrunAraListe.Checked))
            cmd4.Parameters.AddWithValue("@UrunBilgisiGoster", CStr(CheckUrunBilgisi.Checked))
            cmd4.Parameters.AddWithValue("@NotlarGoster", CStr(CheckNotlar.Checked))
            cmd4.Parameters.AddWithValue("@TUrun_Genislik", TxtTGen.Text)
            cmd4.Parameters.AddWithValue("@TUrun_Yukseklik", TxtTYuk.Text)
            cmd4.Parameters.AddWithValue("@SUrun_Genislik", TxtSGen.Text)
            cmd4.Parameters.AddWithValue("@SUrun_Yukseklik", TxtSYuk.Text)
            cmd4.Parameters.AddWithValue("@TListelemeSayisi", TxtTListSayisi.Text)
            cmd4.Parameters.AddWithValue("@SListelemeSayisi", TxtSListSayisi.Text)
            ' The branch code is read from the login form's default instance at save time. Goster
            ' filters on the same value, which keeps the saved row visible in this form's list.
            cmd4.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim adaptor As New SqlDataAdapter(cmd4)
            ' ExecuteNonQuery runs the INSERT directly. If it throws, the buttons below are never
            ' re-enabled and the form stays in new-record mode.
            cmd4.ExecuteNonQuery()

            ' The button and grid states reset only after a confirmed, successful insert.
            ' Answering No leaves the form in new-record mode.
            BtnDuzelt.Enabled = True
            BtnKaydet.Enabled = False
            BtnYeni.Enabled = True
            BtnSil.Enabled = True
            DataGridView1.Enabled = True
            Goster()
        End If
    End Sub

    ''' <summary>
    ''' Deletes the row under the grid's current row, found by its hidden Primary_Key column. The
    ''' delete does not use yukluKey.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles BtnSil.Click
        Dim dr As Integer
        dr = MsgBox("Secili Kayıt Silinecektir.Devam Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Cyletix Yazılım")
        If dr = DialogResult.Yes Then
            Dim tumDataBindingSource As New BindingSource
            Dim tumDataDataSet As New DataSet
            Dim komut1 As String
            komut1 = ("DELETE FROM [TBL_HSSABIT]  WHERE Primary_Key=@Primary_Key")
            Dim cmd3 As New SqlCommand(komut1, baglanti)
            ' This needs a current row. On an empty grid, CurrentRow is Nothing and reading .Index
            ' throws.
            cmd3.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            Dim adaptor As New SqlDataAdapter(cmd3)
            cmd3.ExecuteNonQuery()

            Goster()
        End If
    End Sub

    ''' <summary>
    ''' Overwrites every column of one existing row with the control values, including Sirket_Kodu.
    ''' The row is chosen by yukluKey, or by the grid's current row when no row has been loaded.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles BtnDuzelt.Click
        Dim dr As Integer
        dr = MsgBox("Secili Kayıt Duzeltilecektir.Devam Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Cyletix Yazılım")
        If dr = DialogResult.Yes Then
            Dim tumDataBindingSource As New BindingSource
            Dim tumDataDataSet As New DataSet
            Dim komut1 As String
            komut1 = (" UPDATE  [TBL_HSSABIT]" &
                   "    SET [Cari_Kod] = @Cari_Kod" &
                     "       ,[Cari_Adi] = @Cari_Adi" &
                     "       ,[Nakit_Kasa_Kodu] = @Nakit_Kasa_Kodu" &
                     "       ,[Nakit_Kasa_Adi] = @Nakit_Kasa_Adi" &
                     "       ,[K_Karti_Kasa_Kodu] = @K_Karti_Kasa_Kodu" &
                     "       ,[K_Karti_Kasa_Adi] = @K_Karti_Kasa_Adi" &
                     "       ,[Depo_Kodu] = @Depo_Kodu" &
                     "       ,[Depo_Adi] = @Depo_Adi" &
                     "       ,[FisYazdir] = @FisYazdir" &
                     "       ,[Marka] = @Marka" &
                     "       ,[Model] = @Model" &
                     "       ,[PortAdi] = @PortAdi" &
                     "       ,[Baudrate] = @Baudrate" &
                     "       ,[Parity] = @Parity " &
                     "      ,[Databits] = @Databits " &
                     "      ,[Stopbits] = @Stopbits " &
                     "      ,[LcdPortAdi] = @LcdPortAdi " &
                     "      ,[LcdBaudrate] = @LcdBaudrate " &
                     "           ,[SikkullanilanlarGoster]=@SikkullanilanlarGoster " &
                     "           ,[TeraziGoster] =@TeraziGoster " &
                     "           ,[UrunAraGoster] =@UrunAraGoster " &
                     "           ,[BekletmeListesiGoster]=@BekletmeListesiGoster " &
                     "           ,[UrunAraListeGoster] =@UrunAraListeGoster " &
                     "           ,[UrunBilgisiGoster] =@UrunBilgisiGoster " &
                     "           ,[NotlarGoster] =@NotlarGoster " &
                     "           ,[TUrun_Genislik] =@TUrun_Genislik " &
                     "           ,[TUrun_Yukseklik] =@TUrun_Yukseklik " &
                     "           ,[SUrun_Genislik] =@SUrun_Genislik " &
                     "           ,[SUrun_Yukseklik] =@SUrun_Yukseklik " &
                     "           ,[TListelemeSayisi] =@TListelemeSayisi " &
                     "           ,[SListelemeSayisi] =@SListelemeSayisi " &
                     "      ,[Sirket_Kodu] = @Sirket_Kodu " &
                     "       WHERE Primary_Key=@Primary_Key")
            ' The SET list mirrors the INSERT column list, and parameter names match one-for-one.
            ' A new column needs both a SET entry and an AddWithValue call here.
            Dim cmd2 As New SqlCommand(komut1, baglanti)
            cmd2.Parameters.AddWithValue("@Cari_Kod", TxtCariKod.Text)
            cmd2.Parameters.AddWithValue("@Cari_Adi", TxtCariadi.Text)
            cmd2.Parameters.AddWithValue("@Nakit_Kasa_Kodu", TxtNKasaKodu.Text)
            cmd2.Parameters.AddWithValue("@Nakit_Kasa_Adi", TxtNKasaAdi.Text)
            cmd2.Parameters.AddWithValue("@K_Karti_Kasa_Kodu", TxtKKasaKodu.Text)
            cmd2.Parameters.AddWithValue("@K_Karti_Kasa_Adi", TxtKKasaAdi.Text)
            cmd2.Parameters.AddWithValue("@Depo_Kodu", TxtDepoKodu.Text)
            cmd2.Parameters.AddWithValue("@Depo_Adi", TxtDepoAdi.Text)
            cmd2.Parameters.AddWithValue("@FisYazdir", CStr(CheckFisYazdir.Checked))
            cmd2.Parameters.AddWithValue("@Marka", CboxTeraziMarka.Text)
            cmd2.Parameters.AddWithValue("@Model", CBoxTeraziModel.Text)
            cmd2.Parameters.AddWithValue("@PortAdi", CBoxPort.Text)
            cmd2.Parameters.AddWithValue("@Baudrate", TxtBaudrate.Text)
            ' Unlike the insert handler, this one takes SelectedItem rather than SelectedValue.
            ' With the enum array as DataSource, both give the selected Parity value.
            cmd2.Parameters.AddWithValue("@Parity", CStr(CBoxParity.SelectedItem & ""))
            cmd2.Parameters.AddWithValue("@Databits", TxtDatabits.Text)
            cmd2.Parameters.AddWithValue("@Stopbits", TxtStopbits.Text)
            cmd2.Parameters.AddWithValue("@LcdPortAdi", CboxLcdEkranPortAdi.Text)
            cmd2.Parameters.AddWithValue("@LcdBaudrate", txtLcdEkranBaudrate.Text)
            cmd2.Parameters.AddWithValue("@SikkullanilanlarGoster", CStr(CheckSikkullanilanlar.Checked))
            cmd2.Parameters.AddWithValue("@TeraziGoster", CStr(CheckTerazi.Checked))
            cmd2.Parameters.AddWithValue("@UrunAraGoster", CStr(CheckUrunAra.Checked))
            cmd2.Parameters.AddWithValue("@BekletmeListesiGoster", CStr(CheckBekletmeListesi.Checked))
            cmd2.Parameters.AddWithValue("@UrunAraListeGoster", CStr(CheckUrunAraListe.Checked))
            cmd2.Parameters.AddWithValue("@UrunBilgisiGoster", CStr(CheckUrunBilgisi.Checked))
            cmd2.Parameters.AddWithValue("@NotlarGoster", CStr(CheckNotlar.Checked))
            cmd2.Parameters.AddWithValue("@TUrun_Genislik", TxtTGen.Text)
            cmd2.Parameters.AddWithValue("@TUrun_Yukseklik", TxtTYuk.Text)
            cmd2.Parameters.AddWithValue("@SUrun_Genislik", TxtSGen.Text)
            cmd2.Parameters.AddWithValue("@SUrun_Yukseklik", TxtSYuk.Text)
            cmd2.Parameters.AddWithValue("@TListelemeSayisi", TxtTListSayisi.Text)
            cmd2.Parameters.AddWithValue("@SListelemeSayisi", TxtSListSayisi.Text)
            cmd2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            ' The update targets the row whose fields were last loaded by bilgilerigetir. If no row
            ' was loaded, the grid's current row is used.
            cmd2.Parameters.AddWithValue("@Primary_Key", If(yukluKey, DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value))
            Dim adaptor As New SqlDataAdapter(cmd2)
            cmd2.ExecuteNonQuery()
            Goster()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from scratch by filling a new DataSet with all TBL_HSSABIT rows for the
    ''' current branch code. The DataSet is wrapped in a new BindingSource, so any previous
    ''' selection and sort are lost on each call.
    ''' </summary>
    Sub Goster()

        Dim tumDataBindingSource As New BindingSource
        Dim tumDataDataSet As New DataSet
        Dim komut1 As String
        ' SELECT * is what makes the named column lookups below and in bilgilerigetir work.
        ' Renaming or dropping any of these columns in the table breaks them at run time.
        komut1 = "SELECT * FROM TBL_HSSABIT WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim cmd As New SqlCommand(komut1, baglanti)
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adaptor As New SqlDataAdapter(cmd)
        ' Fill opens and closes the connection itself if it is closed, and leaves it as it found
        ' it otherwise.
        adaptor.Fill(tumDataDataSet, "TBL_HSSABIT")
        tumDataBindingSource.DataSource = tumDataDataSet.Tables("TBL_HSSABIT")
        DataGridView1.DataSource = tumDataBindingSource
        ' Only some columns get a display caption. The others keep their database column names as
        ' headers.
        DataGridView1.Columns("Cari_Kod").HeaderText = ("Cari Kod")
        DataGridView1.Columns("Cari_Adi").HeaderText = ("Cari Ad")
        DataGridView1.Columns("Nakit_Kasa_Kodu").HeaderText = ("Nakit Kasa Kodu")
        DataGridView1.Columns("Nakit_Kasa_Adi").HeaderText = ("Nakit Kasa Adı")
        DataGridView1.Columns("K_Karti_Kasa_Kodu").HeaderText = ("Kredi Kartı Kasa Kodu")
        DataGridView1.Columns("K_Karti_Kasa_Adi").HeaderText = ("Kredi Kartı Kasa Adı")
        DataGridView1.Columns("Depo_Kodu").HeaderText = ("Depo Kodu")
        DataGridView1.Columns("Depo_Adi").HeaderText = ("Depo Adı")
        DataGridView1.Columns("PortAdi").HeaderText = ("Port Adı")
        DataGridView1.Columns("LcdPortAdi").HeaderText = ("Lcd Ekran Port Adı")
        ' Primary_Key stays in the grid but is hidden, because the delete and update handlers read
        ' it from the current row by column name.
        DataGridView1.Columns("FisYazdir").Visible = False
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False
        DataGridView1.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the customer list as an MDI child of this form's parent. The screen title is written
    ''' into TextBox6 before Temizle and Show, so the list form already has it when it appears.
    ''' </summary>
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        FrmCariListe.MdiParent = MdiParent
        FrmCariListe.TextBox6.Text = "Satıs Ekranı Parametreler"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.SelectAll()
        FrmCariListe.TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Opens the register list for the cash register. The "-Nakit" suffix in TextBox1 is the only
    ''' difference from the credit-card button below.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        FrmKasalar.TextBox1.Text = "Satıs Ekranı Parametreler-Nakit"
        FrmKasalar.MdiParent = MdiParent
        FrmKasalar.Show()
    End Sub

    ''' <summary>
    ''' Uses the same register list form as the cash button, and differs only in the "-Kredi Kartı"
    ''' suffix written to TextBox1.
    ''' </summary>
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        FrmKasalar.TextBox1.Text = "Satıs Ekranı Parametreler-Kredi Kartı"
        FrmKasalar.MdiParent = MdiParent
        FrmKasalar.Show()
    End Sub

    ''' <summary>
    ''' Here the label is set after Show, unlike the other lookup buttons. The depot list form is
    ''' shown first and then given the caller text and search-box focus.
    ''' </summary>
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        FrmDepoListesi.MdiParent = MdiParent
        FrmDepoListesi.Show()
        FrmDepoListesi.Label1.Text = "Satıs Ekranı Parametreler"
        FrmDepoListesi.TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Goster runs before the port and parity lists are filled, so the grid is populated even if
    ''' reading the serial ports fails.
    ''' </summary>
    Private Sub Satis_Ekrani_Parametreler_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Goster()
        ' Both the scale port and LCD port combo boxes are given every serial port name on the
        ' machine. Items are appended, so each load adds the current names to whatever the lists
        ' already hold.
        For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            CBoxPort.Items.Add(My.Computer.Ports.SerialPortNames(i))
            CboxLcdEkranPortAdi.Items.Add(My.Computer.Ports.SerialPortNames(i))
        Next
        ' Binding the Parity enum values directly makes SelectedValue and SelectedItem return
        ' Parity members, such as Parity.None, instead of strings.
        CBoxParity.DataSource = System.Enum.GetValues(GetType(System.IO.Ports.Parity))
    End Sub
    ''' <summary>
    ''' Copies every field of the grid's current row into the edit controls and remembers its key in
    ''' yukluKey. Nothing happens when the grid has no rows, and in that case yukluKey keeps its
    ''' previous value.
    ''' </summary>
    Sub bilgilerigetir()
        If DataGridView1.Rows.Count > 0 Then
            ' The key is stored first so that a later BtnDuzelt updates this row even if the
            ' grid's current row changes before the click.
            yukluKey = DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value
            TxtCariKod.Text = DataGridView1.Item("Cari_Kod", DataGridView1.CurrentRow.Index).Value
            TxtCariadi.Text = DataGridView1.Item("Cari_Adi", DataGridView1.CurrentRow.Index).Value
            TxtNKasaKodu.Text = DataGridView1.Item("Nakit_Kasa_Kodu", DataGridView1.CurrentRow.Index).Value
            TxtNKasaAdi.Text = DataGridView1.Item("Nakit_Kasa_Adi", DataGridView1.CurrentRow.Index).Value
            TxtKKasaKodu.Text = DataGridView1.Item("K_Karti_Kasa_Kodu", DataGridView1.CurrentRow.Index).Value
            TxtKKasaAdi.Text = DataGridView1.Item("K_Karti_Kasa_Adi", DataGridView1.CurrentRow.Index).Value
            TxtDepoKodu.Text = DataGridView1.Item("Depo_Kodu", DataGridView1.CurrentRow.Index).Value
            TxtDepoAdi.Text = DataGridView1.Item("Depo_Adi", DataGridView1.CurrentRow.Index).Value
            ' Flag columns hold the "True"/"False" text written by the save handlers. Assigning
            ' the cell value to Checked relies on Visual Basic's implicit conversion to Boolean,
            ' and a DBNull cell would throw.
            CheckFisYazdir.Checked = DataGridView1.Item("FisYazdir", DataGridView1.CurrentRow.Index).Value
            CboxTeraziMarka.Text = DataGridView1.Item("Marka", DataGridView1.CurrentRow.Index).Value
            CBoxTeraziModel.Text = DataGridView1.Item("Model", DataGridView1.CurrentRow.Index).Value
            CBoxPort.Text = DataGridView1.Item("PortAdi", DataGridView1.CurrentRow.Index).Value
            TxtBaudrate.Text = DataGridView1.Item("Baudrate", DataGridView1.CurrentRow.Index).Value
            TxtDatabits.Text = DataGridView1.Item("Databits", DataGridView1.CurrentRow.Index).Value
            TxtStopbits.Text = DataGridView1.Item("Stopbits", DataGridView1.CurrentRow.Index).Value
            CBoxParity.SelectedIndex = DataGridView1.Item("Parity", DataGridView1.CurrentRow.Index).Value
            CboxLcdEkranPortAdi.Text = DataGridView1.Item("LcdPortAdi", DataGridView1.CurrentRow.Index).Value
            txtLcdEkranBaudrate.Text = DataGridView1.Item("LcdBaudrate", DataGridView1.CurrentRow.Index).Value
            CheckSikkullanilanlar.Checked = DataGridView1.Item("SikkullanilanlarGoster", DataGridView1.CurrentRow.Index).Value
            CheckTerazi.Checked = DataGridView1.Item("TeraziGoster", DataGridView1.CurrentRow.Index).Value
            CheckBekletmeListesi.Checked = DataGridView1.Item("BekletmeListesiGoster", DataGridView1.CurrentRow.Index).Value
            CheckUrunAra.Checked = DataGridView1.Item("UrunAraGoster", DataGridView1.CurrentRow.Index).Value
            CheckUrunAraListe.Checked = DataGridView1.Item("UrunAraListeGoster", DataGridView1.CurrentRow.Index).Value
            CheckUrunBilgisi.Checked = DataGridView1.Item("UrunBilgisiGoster", DataGridView1.CurrentRow.Index).Value
            CheckNotlar.Checked = DataGridView1.Item("NotlarGoster", DataGridView1.CurrentRow.Index).Value
            TxtTGen.Text = DataGridView1.Item("TUrun_Genislik", DataGridView1.CurrentRow.Index).Value
            TxtTYuk.Text = DataGridView1.Item("TUrun_Yukseklik", DataGridView1.CurrentRow.Index).Value
            TxtSGen.Text = DataGridView1.Item("SUrun_Genislik", DataGridView1.CurrentRow.Index).Value
            TxtSYuk.Text = DataGridView1.Item("SUrun_Yukseklik", DataGridView1.CurrentRow.Index).Value
            TxtTListSayisi.Text = DataGridView1.Item("TListelemeSayisi", DataGridView1.CurrentRow.Index).Value
            TxtSListSayisi.Text = DataGridView1.Item("SListelemeSayisi", DataGridView1.CurrentRow.Index).Value
        End If
    End Sub
    ''' <summary>
    ''' Every cell click reloads the controls, including clicks on the row that is already selected.
    ''' Edits typed into the controls but not saved are overwritten.
    ''' </summary>
    Private Sub DataGridView1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        bilgilerigetir()
    End Sub

    ''' <summary>
    ''' On closing, TeraziPortBilgileriGetir is given a flag that starts as False, and a warning
    ''' appears unless the call sets the flag to True. The close itself is never cancelled, because
    ''' e.Cancel is not set.
    ''' </summary>
    Private Sub Satis_Ekrani_Parametreler_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim PortOk As Boolean = False
        TeraziPortBilgileriGetir(PortOk)
        If PortOk = False Then
            MsgBox("Lütfen Hızlı Satış Parametrelerini Düzenleyiniz.", MsgBoxStyle.Exclamation, "Cyletix Yazılım")
        Else
        End If
    End Sub

    ''' <summary>
    ''' Refills the scale model list when the brand changes. "CAS" empties the list, "TEM" fills it
    ''' with two models, and any other brand leaves the existing items unchanged.
    ''' </summary>
    Private Sub CboxTeraziMarka_SelectedValueChanged(sender As Object, e As EventArgs) Handles CboxTeraziMarka.SelectedValueChanged
        ' For CAS, only the item list is cleared, so a model typed into the combo box text stays
        ' and is saved as typed.
        If CboxTeraziMarka.Text = "CAS" Then CBoxTeraziModel.Items.Clear()
        If CboxTeraziMarka.Text = "TEM" Then
            CBoxTeraziModel.Items.Clear()
            CBoxTeraziModel.Items.Add("EGE-M")
            CBoxTeraziModel.Items.Add("EGE-LED")
        End If
    End Sub
End Class

' Records a stock count for a depot under a count slip number. Each scanned or typed product has
' its quantity converted to the product's first unit, compared with booked stock summed from
' TBLSTHARK, and inserted as a TBLSTSAYIM row. The grid bound through bin shows one of two lists:
' every count row of the current company and depot (after Load, Depo_Ara, Sil and the timer), or
' only the rows of the slip in TextBox8 (after each save). Bilgileri_Getir copies the current row
' into the edit boxes, because those boxes are not data-bound. Saving needs TextBox4 to hold a
' product code found in TBLSTOK, TextBox1 the depot code and TextBox8 the slip number issued by
' ToolStripButton3; the Panel3 scan path fills these itself. DataGridView3 and DataGridView4 are
' scratch grids shared by several methods, and every command runs on the shared connection
' baglanti.
Partial Public Class FrmSayimGirisi

    Dim dpbin As New BindingSource
    Dim dpds As New DataSet
    ''' <summary>
    ''' Main binding for DataGridView1 and BindingNavigator1. Load, Depo_Ara, Sil, Fis_goster and
    ''' Timer1_Tick each swap its DataSource for a freshly filled table, and navigation and
    ''' Bilgileri_Getir read through it.
    ''' </summary>
    Dim bin As New BindingSource
    ''' <summary>
    ''' Filled only by Load. The later loaders each use a new DataSet, because filling this one
    ''' again would add rows to its Stok table instead of replacing them.
    ''' </summary>
    Dim ds As New DataSet
    ''' <summary>
    ''' Holds the result of the barcode lookup in TextBox6_KeyDown.
    ''' </summary>
    Dim binb As New BindingSource

    Dim mesaj As Integer

    ''' <summary>
    ''' Quantity of the current entry converted to the product's first unit by Kaydet, and only read
    ''' there.
    ''' </summary>
    Dim Genel_Miktar As Double
    Dim Ilk_Birim As String

    Dim uyari As Integer
    ''' <summary>
    ''' Parts of the slip number, filled by Numara_Getir and written back by Numara_Kaydet in
    ''' ToolStripButton3_Click, then joined in the order seri, kod1, ayrac, kod2.
    ''' </summary>
    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String

    Private Sub FrmSayimGirisi_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    Private Sub FrmSayimGirisi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The count date defaults to today with no time part and is stored in Tarih on each
        ' insert.
        DateTimePicker1.Value = Now.Date
        ToolStripButton3.Enabled = True
        BindingNavigatorDeleteItem.Enabled = True
        BindingNavigatorMoveFirstItem.Enabled = True
        BindingNavigatorMoveLastItem.Enabled = True
        BindingNavigatorMoveNextItem.Enabled = True
        BindingNavigatorMovePreviousItem.Enabled = True

        Dim sorgu As String

        ' At load the depot filter is whatever TextBox1 and TextBox2 hold, so rows appear only
        ' when both depot code and depot name match exactly, together with the company code from
        ' the login form.
        sorgu = "SELECT * FROM TBLSTSAYIM WHERE Sirket_Kodu=@Sirket_Kodu AND Depo_Kodu=@Depo_Kodu AND Depo_Adi=@Depo_Adi"

        Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Depo_Kodu", TextBox1.Text)
        komut.Parameters.AddWithValue("@Depo_Adi", TextBox2.Text)
        Dim da As New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "Stok")

        bin.DataSource = ds.Tables("Stok")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()

        ' Bilgileri_Getir runs first so that Temizle resets the boxes when there are no rows;
        ' Hizala is then applied in either case.
        Bilgileri_Getir()
        Hizala()
        ' Setting index 0 fires ComboBox2_SelectedIndexChanged, so the first list entry decides
        ' whether Timer1 starts polling.
        ComboBox2.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Hides and titles columns by position, so it depends on the SELECT * column order of
    ''' TBLSTSAYIM. Index 0 is the key Sil uses, 1 and 2 are code and name, 3 and 4 stay visible,
    ''' and 5 to 9 are hidden. It must run after a table is bound, because Columns(9) has to exist.
    ''' </summary>
    Sub Hizala()
        DataGridView1.Columns(0).Visible = False
        DataGridView1.Columns(5).Visible = False
        DataGridView1.Columns(6).Visible = False
        DataGridView1.Columns(7).Visible = False
        DataGridView1.Columns(8).Visible = False
        DataGridView1.Columns(9).Visible = False

        DataGridView1.Columns(1).HeaderText = "Stok Kodu"
        DataGridView1.Columns(2).HeaderText = "Stok Adı"

        DataGridView1.Columns(1).Width = 150
        DataGridView1.Columns(2).Width = 250
    End Sub

    Sub Kaydet()
        ' The booked stock of this product, for Fiili_Miktar and Fark, as the scan path reads it.
        Fiili_Stok_goster()
        Dim ds As New DataSet
        Dim sorgu As String
        Dim bink As New BindingSource

        ' Reloads the product card for TextBox4. Row 0 is read below without a count check, so the
        ' code must match a TBLSTOK row of this company.
        sorgu = "SELECT * FROM TBLSTOK WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu=@Stok_Kodu"

        Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Stok_Kodu", TextBox4.Text)
        Dim da As New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "StokSayım")

        bink.DataSource = ds.Tables("StokSayım")
        DataGridView4.DataSource = bink
        DataGridView4.Refresh()

        ' -----------------------------------------------------------------
        '          SİSTEMDE ÜRÜNÜN KAYITLI OLDUĞU BİR BİRİM 
        ' -----------------------------------------------------------------
        Ilk_Birim = DataGridView4.Item("Birim1", 0).Value
        ' By default the entered quantity counts as already in Birim1. The checks below overwrite
        ' it when the unit chosen in ComboBox1 equals Birim2 or Birim3.
        Genel_Miktar = TextBox5.Text
        If DataGridView4.Item("Birim1", 0).Value = ComboBox1.Text Then Genel_Miktar = TextBox5.Text
        '
        '            -----------[ KATSAYILI HALİ ]-----------
        '
        If DataGridView4.Item("Birim2", 0).Value = ComboBox1.Text Then
            ' Birim2_Miktar turns one Birim2 into first units; for example, 3 with Birim2_Miktar
            ' 12 gives 36.
            Genel_Miktar = TextBox5.Text * DataGridView4.Item("Birim2_Miktar", 0).Value
        End If
        '
        If DataGridView4.Item("Birim3", 0).Value = ComboBox1.Text Then
            ' Birim3 is chained through Birim2: with Birim2_Miktar 12 and Birim3_Miktar 10, a
            ' quantity of 2 gives 2 × 12 × 10 = 240 first units. If two unit names are equal, the
            ' later check wins.
            Genel_Miktar = TextBox5.Text * DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value
        End If

        sorgu = "INSERT INTO [TBLSTSAYIM] " & _
                        "([Stok_Kodu]" & _
                        "  ,[Stok_Adi]" & _
                        "  ,[Miktar]" & _
                        "  ,[Birim]" & _
                        "  ,[Fiili_Miktar]" & _
                        "  ,[Fark]" & _
                        "  ,[Depo_Kodu]" & _
                        "  ,[Depo_Adi]" & _
                        "  ,[Sirket_Kodu]" & _
                        "  ,[Tarih]" & _
                        "  ,[Fis_No] " & _
                        "  ,[Kontrol]) " & _
                        " VALUES " & _
                        " (@Stok_Kodu" & _
                        "  ,@Stok_Adi" & _
                        "  ,@Miktar" & _
                        "  ,@Birim" & _
                        "  ,@Fiili_Miktar" & _
                        "  ,@Fark" & _
                        "  ,@Depo_Kodu" & _
                        "  ,@Depo_Adi" & _
                        "  ,@Sirket_Kodu" & _
                        "  ,@Tarih" & _
                        "  ,@Fis_No" & _
                        "  ,@Kontrol) "


        Dim komut1 As New SqlClient.SqlCommand(sorgu, baglanti)

        komut1.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text
        komut1.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = TextBox3.Text
        ' Miktar stores the converted quantity and Birim stores Ilk_Birim rather than the unit
        ' picked in ComboBox1, so each inserted row is in the first unit.
        komut1.Parameters.Add("@Miktar", SqlDbType.Real).Value = Genel_Miktar
        komut1.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = Ilk_Birim
        ' TextBox7 holds the booked quantity that Fiili_Stok_goster set at the top of this method.
        komut1.Parameters.Add("@Fiili_Miktar", SqlDbType.Real).Value = TextBox7.Text
        ' Fark is counted minus booked; 240 counted against 250 booked stores -10.
        komut1.Parameters.Add("@Fark", SqlDbType.Real).Value = Genel_Miktar - TextBox7.Text
        komut1.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = TextBox1.Text
        komut1.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = TextBox2.Text
        komut1.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        komut1.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DateTimePicker1.Value
        komut1.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = TextBox8.Text
        ' New rows get Kontrol 0, so Fis_goster does not highlight them.
        komut1.Parameters.Add("@Kontrol", SqlDbType.VarChar, 50).Value = 0

        komut1.CommandType = CommandType.Text
        ' ExecuteNonQuery needs baglanti to be open, and this method does not open it.
        komut1.ExecuteNonQuery()
        ' The grid switches from the depot listing to the rows of the current slip.
        Fis_goster()
        TextBox6.Enabled = False
        ' Temizle leaves TextBox1, TextBox2 and TextBox8 unchanged, so the next entry goes to the
        ' same depot and slip.
        Temizle()
        bin.MoveFirst()
        ' Refills the boxes from the first slip row, which also rewrites TextBox1 and TextBox2
        ' from that row's depot columns.
        Bilgileri_Getir()
    End Sub

    Sub Sil()
        Dim sonuc As Integer
        sonuc = MsgBox("Uyarı : " & Chr(13) & _
                "Secili Kaydı Silmek İstediginizden Emin Misiniz?" & Chr(13) & Chr(13) & _
                "Dizin : " & Chr(13) & _
                Application.ExecutablePath & Chr(13) & _
                "Gecerli Modul : Stok\Stok Sayım", MsgBoxStyle.Information + _
                MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        If sonuc = vbYes Then
            Dim sorgu As String
            Dim anahtar As Object

            Try
                ' Deletion matches company as well as key, so a key from another company's row
                ' deletes nothing.
                sorgu = "DELETE FROM [TBLSTSAYIM] WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu"
                ' Column 0 is Primary_Key. With no current cell, CurrentCell is Nothing and the
                ' catch below reports that no row is selected, then leaves.
                anahtar = DataGridView1.Item(0, DataGridView1.CurrentCell.RowIndex).Value
            Catch ex As NullReferenceException
                sonuc = MsgBox("Uyarı : " & Chr(13) & _
                "Secili Kayıt Bulunamamıstır." & Chr(13) & Chr(13) & _
                "Dizin : " & Chr(13) & _
                Application.ExecutablePath & Chr(13) & _
                "Gecerli Modul : Stok\Stok Sayım", MsgBoxStyle.Information + _
                MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                Exit Sub
            End Try


            Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Parameters.AddWithValue("@Primary_Key", anahtar)
            komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim da As New SqlClient.SqlDataAdapter(komut)


            komut.ExecuteNonQuery()

            Dim sorgu2 As String
            sorgu2 = "SELECT * FROM TBLSTSAYIM WHERE Sirket_Kodu=@Sirket_Kodu AND Depo_Kodu=@Depo_Kodu AND Depo_Adi=@Depo_Adi"

            Dim ds2 As New DataSet
            Dim komut2 As New SqlClient.SqlCommand(sorgu2, baglanti)
            komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            komut2.Parameters.AddWithValue("@Depo_Kodu", TextBox1.Text)
            komut2.Parameters.AddWithValue("@Depo_Adi", TextBox2.Text)
            Dim da2 As New SqlClient.SqlDataAdapter(komut2)
            da2.Fill(ds2, "stoke")

            ' After a delete the grid returns to the depot-wide listing, even if it was showing
            ' one slip, and the edit boxes are not refreshed here.
            bin.MoveFirst()
            bin.DataSource = ds2.Tables("stoke")
            BindingNavigator1.BindingSource = bin
            DataGridView1.DataSource = bin
            DataGridView1.Refresh()

        End If
    End Sub

    ''' <summary>
    ''' Resets the entry fields for the next product. Depot boxes, the booked quantity in TextBox7
    ''' and the slip number in TextBox8 stay as they are, TextBox5 becomes 0 with two decimals, and
    ''' ComboBox1 loses both its unit list and its text.
    ''' </summary>
    Sub Temizle()
        TextBox3.Clear()
        TextBox4.Clear()
        TextBox5.Clear()
        TextBox6.Clear()
        ComboBox1.Items.Clear()
        ComboBox1.Text = ""
        TextBox5.Text = FormatNumber(0, 2)
        TextBox6.Focus()
    End Sub

    ''' <summary>
    ''' Copies the current bin row into the edit boxes by column position, in the same order Hizala
    ''' assumes: 7 and 8 depot, 1 code, 2 name, 3 quantity, 5 booked quantity, 4 unit. With an empty
    ''' source it clears the boxes instead.
    ''' </summary>
    Sub Bilgileri_Getir()
        If bin.Count <> 0 Then
            ' The depot boxes are overwritten from the row, so browsing rows also changes the
            ' depot used by later queries and saves.
            TextBox1.Text = DataGridView1.Item(7, DataGridView1.CurrentCell.RowIndex()).Value
            TextBox2.Text = DataGridView1.Item(8, DataGridView1.CurrentCell.RowIndex()).Value
            TextBox4.Text = DataGridView1.Item(1, DataGridView1.CurrentCell.RowIndex()).Value
            TextBox3.Text = DataGridView1.Item(2, DataGridView1.CurrentCell.RowIndex()).Value
            TextBox5.Text = DataGridView1.Item(3, DataGridView1.CurrentCell.RowIndex()).Value
            TextBox5.Text = FormatNumber(TextBox5.Text, 2)
            TextBox6.Text = ""
            ' Browsing disables the scan box; in this form only ToolStripButton3_Click enables it
            ' again.
            TextBox6.Enabled = False
            TextBox7.Text = DataGridView1.Item(5, DataGridView1.CurrentCell.RowIndex()).Value
            ComboBox1.Text = DataGridView1.Item(4, DataGridView1.CurrentCell.RowIndex()).Value
            Hizala()
        Else
            Temizle()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the depot-wide listing for TextBox1 and TextBox2 into a fresh DataSet, so earlier
    ''' rows are dropped, then refreshes the edit boxes.
    ''' </summary>
    Sub Depo_Ara()
        Dim ds As New DataSet


        Dim sorgu2 As String
        sorgu2 = "SELECT * FROM TBLSTSAYIM WHERE Sirket_Kodu=@Sirket_Kodu AND Depo_Kodu=@Depo_Kodu AND Depo_Adi=@Depo_Adi"


        Dim komut2 As New SqlClient.SqlCommand(sorgu2, baglanti)
        komut2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut2.Parameters.AddWithValue("@Depo_Kodu", TextBox1.Text)
        komut2.Parameters.AddWithValue("@Depo_Adi", TextBox2.Text)
        Dim da2 As New SqlClient.SqlDataAdapter(komut2)
        da2.Fill(ds, "Stokc")

        bin.DataSource = ds.Tables("Stokc")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()

        Bilgileri_Getir()
    End Sub


    ' -----------------------------------------------------------------
    '                       TEXTBOX'LARIN GELİŞİMİ
    ' -----------------------------------------------------------------
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles TextBox6.GotFocus
        TextBox6.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox6_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox6.KeyDown
        ' F5 saves. Kaydet already ends with Temizle, so the second call only resets the fields
        ' again.
        If e.KeyCode = Keys.F5 Then
            Kaydet()
            Temizle()
        End If

        If e.KeyCode = Keys.Enter Then

            Dim ds As New DataSet

            Dim sorgu6 As String
            ' Enter looks the typed barcode up in TBLSTOK for this company.
            sorgu6 = " Select *  FROM  TBLSTOK  WHERE     (Barkod = @Barkod) AND (Sirket_Kodu = @Sirket_Kodu) "

            Dim komut6 As New SqlClient.SqlCommand(sorgu6, baglanti)
            komut6.Parameters.AddWithValue("@Barkod", TextBox6.Text)
            komut6.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim da6 As New SqlClient.SqlDataAdapter(komut6)
            da6.Fill(ds, "TBLSTOKBarkod")

            binb.DataSource = ds.Tables("TBLSTOKBarkod")
            DataGridView3.DataSource = binb
            DataGridView3.Refresh()

            ' Only a unique match fills the fields; no match or several matches leave them
            ' unchanged and show no message.
            If binb.Count = 1 Then
                TextBox4.Text = DataGridView3.Item("Stok_Kodu", DataGridView3.CurrentCell.RowIndex()).Value
                TextBox3.Text = DataGridView3.Item("Stok_Adi", DataGridView3.CurrentCell.RowIndex()).Value

                ' ComboBox1 lists the non-empty unit names in the order Birim1, Birim2, Birim3,
                ' and Kaydet matches the picked text against these same columns.
                ComboBox1.Items.Clear()
                If DataGridView3.Item("Birim1", DataGridView3.CurrentCell.RowIndex()).Value <> "" Then
                    ComboBox1.Items.Add(DataGridView3.Item("Birim1", DataGridView3.CurrentCell.RowIndex()).Value)
                End If
                If DataGridView3.Item("Birim2", DataGridView3.CurrentCell.RowIndex()).Value <> "" Then
                    ComboBox1.Items.Add(DataGridView3.Item("Birim2", DataGridView3.CurrentCell.RowIndex()).Value)
                End If
                If DataGridView3.Item("Birim3", DataGridView3.CurrentCell.RowIndex()).Value <> "" Then
                    ComboBox1.Items.Add(DataGridView3.Item("Birim3", DataGridView3.CurrentCell.RowIndex()).Value)
                End If
            Else

            End If
        Else

        End If
    End Sub
    Private Sub TextBox6_LostFocus(sender As Object, e As EventArgs) Handles TextBox6.LostFocus
        TextBox6.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub

    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox4.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
            Temizle()
        End If
    End Sub
    Private Sub TextBox4_LostFocus(sender As Object, e As EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub

    Private Sub TextBox3_GotFocus(sender As Object, e As EventArgs) Handles TextBox3.GotFocus
        TextBox3.BackColor = Color.LightYellow
        Label3.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox3.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
            Temizle()
        End If
    End Sub
    Private Sub TextBox3_LostFocus(sender As Object, e As EventArgs) Handles TextBox3.LostFocus
        TextBox3.BackColor = Color.White
        Label3.ForeColor = Color.Black
    End Sub

    Private Sub TextBox5_GotFocus(sender As Object, e As EventArgs) Handles TextBox5.GotFocus
        TextBox5.BackColor = Color.LightYellow
        Label5.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox5_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox5.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
            Temizle()
        End If
    End Sub
    Private Sub TextBox5_LostFocus(sender As Object, e As EventArgs) Handles TextBox5.LostFocus
        TextBox5.BackColor = Color.White
        Label5.ForeColor = Color.Black
        ' Shows the quantity with two decimals. Non-numeric text raises InvalidCastException,
        ' which resets the field to 0.00 and puts focus back on it.
        Try
            TextBox5.Text = FormatNumber(TextBox5.Text, 2)
        Catch ex As InvalidCastException
            Dim sonuc As Integer
            sonuc = MsgBox("Uyarı : " & Chr(13) & _
            "Fiyat Alanına Sayısal Deger Girmek Zorundasınız" & Chr(13) & Chr(13) & _
            "Dizin : " & Chr(13) & _
            Application.ExecutablePath & Chr(13) & _
            "Gecerli Modul : Stok\Hareket Giris / Cıkıs", MsgBoxStyle.Information + _
            MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TextBox5.Text = FormatNumber(0, 2)
            TextBox5.Focus()
        End Try
    End Sub

    Private Sub ComboBox1_GotFocus(sender As Object, e As EventArgs) Handles ComboBox1.GotFocus
        ComboBox1.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub
    Private Sub ComboBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
            Temizle()
        End If
    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' El Terminali clears the depot boxes and starts polling, and Manuel stops the timer. Any
        ' other text changes nothing.
        If ComboBox2.Text = "El Terminali" Then
            TextBox1.Clear()
            TextBox2.Clear()
            Timer1.Start()
        End If

        If ComboBox2.Text = "Manuel" Then
            Timer1.Stop()
            Hizala()
        End If

    End Sub
    ''' <summary>
    ''' Re-reads the depot-wide rows on each tick into a new table. Unlike Depo_Ara it does not call
    ''' Bilgileri_Getir, so the edit boxes keep their values while the grid refreshes.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim sorgu As String
        Dim ds As New DataSet

        sorgu = "SELECT * FROM TBLSTSAYIM WHERE Sirket_Kodu=@Sirket_Kodu AND Depo_Kodu=@Depo_Kodu AND Depo_Adi=@Depo_Adi"

        Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Depo_Kodu", TextBox1.Text)
        komut.Parameters.AddWithValue("@Depo_Adi", TextBox2.Text)
        Dim da As New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "Stok")

        bin.DataSource = ds.Tables("Stok")
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()
    End Sub
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
            Temizle()
        End If
    End Sub


    ' -----------------------------------------------------------------
    '                       KOMBOBOX'LARIN GELİŞİMİ
    ' -----------------------------------------------------------------
    Private Sub ComboBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox1.KeyDown

        If e.KeyCode = Keys.F5 Then
            Kaydet()
            Temizle()
        End If
    End Sub

    ' -----------------------------------------------------------------
    '                       TUŞLARIN DÜZENLENMESİ
    ' -----------------------------------------------------------------
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim yetki As Boolean
        ' Permission code 130 controls starting a slip; the answer is read back from yetki.
        Yetki_Sorgula("130", yetki)
        If yetki = True Then
            Temizle()
            ' Disables the start button, enables the save button and enables the scan box for
            ' entry.
            ToolStripButton3.Enabled = False
            BindingNavigatorAddNewItem.Enabled = True
            TextBox6.Enabled = True

            ' A slip number is issued only when TextBox8 is empty, so pressing again keeps adding
            ' to the same slip. Numara_Kaydet runs right after with the same parts that were
            ' shown.
            If TextBox8.Text = "" Then
                Numara_Getir("SAYIM FIS NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                TextBox8.Text = seri & kod1 & ayrac & kod2
                Numara_Kaydet(seri, kod1, ayrac, kod2, "SAYIM FIS NO", FrmGiris.txtsubekodu.Text)
            End If
        Else
            Dim sonuc As Integer
            sonuc = MsgBox("Uyarı : " & Chr(13) & _
            "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & _
            "Dizin : " & Chr(13) & _
            Application.ExecutablePath & Chr(13) & _
            "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + _
            MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub
    Private Sub BindingNavigatorAddNewItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorAddNewItem.Click
        Dim yetki As Boolean
        ' Permission 131 saves the current entry through Kaydet, then closes entry mode by
        ' bringing back the start button and disabling the scan box.
        Yetki_Sorgula("131", yetki)
        If yetki = True Then
            Kaydet()
            ToolStripButton3.Enabled = True
            BindingNavigatorAddNewItem.Enabled = False
            TextBox6.Enabled = False

        Else
            Dim sonuc As Integer
            sonuc = MsgBox("Uyarı : " & Chr(13) & _
            "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & _
            "Dizin : " & Chr(13) & _
            Application.ExecutablePath & Chr(13) & _
            "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + _
            MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub
    Private Sub BindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorDeleteItem.Click
        Dim yetki As Boolean
        ' Permission 132 is checked before Sil, which still asks for its own confirmation.
        Yetki_Sorgula("132", yetki)
        If yetki = True Then
            Sil()
        Else
            Dim sonuc As Integer
            sonuc = MsgBox("Uyarı : " & Chr(13) & _
            "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & _
            "Dizin : " & Chr(13) & _
            Application.ExecutablePath & Chr(13) & _
            "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + _
            MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub


    ' -----------------------------------------------------------------
    '                BUTONLAR - 2 USER Liste Seçenekleri
    ' -----------------------------------------------------------------
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Opens the product list inside the same MDI parent, setting its TextBox6 text before
        ' showing it.
        FrmStokListesi.TextBox6.Text = "Stok Sayım"
        FrmStokListesi.MdiParent = Me.MdiParent
        FrmStokListesi.Refresh()
        FrmStokListesi.Show()
    End Sub


    ' -----------------------------------------------------------------
    '                    BINDING NAVIGATOR OLAYLARI
    ' -----------------------------------------------------------------
    Private Sub BindingNavigatorMoveFirstItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveFirstItem.Click
        ' The edit boxes are not bound, so each move is followed by Bilgileri_Getir to copy the
        ' new current row.
        bin.MoveFirst()
        Bilgileri_Getir()
    End Sub
    Private Sub BindingNavigatorMovePreviousItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMovePreviousItem.Click
        bin.MovePrevious()
        Bilgileri_Getir()
    End Sub
    Private Sub BindingNavigatorMoveNextItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveNextItem.Click
        bin.MoveNext()
        Bilgileri_Getir()
    End Sub
    Private Sub BindingNavigatorMoveLastItem_Click(sender As Object, e As EventArgs) Handles BindingNavigatorMoveLastItem.Click
        bin.MoveLast()
        Bilgileri_Getir()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Opens the depot list in the same MDI parent, setting its label after Show and focusing
        ' its TextBox3.
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
        FrmDepoListesi.Label1.Text = "Stok Sayım Islemi"
        FrmDepoListesi.TextBox3.Focus()
    End Sub

    ''' <summary>
    ''' Computes booked stock for product TextBox4 in depot TextBox1 as the sum of entries minus
    ''' exits in TBLSTHARK, counting only rows with F = '0'. An empty product code leaves TextBox7
    ''' and Label2 unchanged.
    ''' </summary>
    Sub Fiili_Stok_goster()
        If TextBox4.Text <> "" Then
            Dim bintemp7 As New BindingSource
            Dim ds As New DataSet

            Dim sorgu7 As String
            ' The grouping includes Birim and Stok_Adi, so movements with differing values come
            ' back as several rows and only row 0 is used below. The depot is filtered by code
            ' only, not by name.
            sorgu7 = "SELECT  Stok_Kodu, Stok_Adi, Birim, SUM(Giris_Miktari) - SUM(Cikis_Miktari) AS Miktar, Sirket_Kodu, Depo_Kodu, Depo_Adi, F FROM dbo.TBLSTHARK WHERE Stok_Kodu = @Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu and depo_kodu=@Depo_Kodu AND F='0' GROUP BY Depo_Kodu, Stok_Kodu, Stok_Adi, Depo_Adi, Birim, Sirket_Kodu, F"

            Dim komut7 As New SqlClient.SqlCommand(sorgu7, baglanti)
            komut7.Parameters.AddWithValue("@Stok_Kodu", TextBox4.Text)
            komut7.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            komut7.Parameters.AddWithValue("@Depo_Kodu", TextBox1.Text)
            Dim da7 As New SqlClient.SqlDataAdapter(komut7)
            da7.Fill(ds, "Stok1f")

            bintemp7.DataSource = ds.Tables("Stok1f")
            ' DataGridView3 is reused here: afterwards it holds movement totals, no longer the
            ' product rows from the barcode lookup.
            DataGridView3.DataSource = bintemp7
            DataGridView3.Refresh()

            If bintemp7.Count > 0 Then
                TextBox7.Text = DataGridView3("Miktar", 0).Value
                Label2.Text = DataGridView3("Birim", 0).Value
            Else
                ' No movements means zero booked stock and an empty unit label.
                TextBox7.Text = 0
                Label2.Text = ""
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows every count row of the slip in TextBox8 for this company, replacing bin's source, then
    ''' colours light blue each row whose Kontrol is "1".
    ''' </summary>
    Sub Fis_goster()
        Dim sorgu As String
        Dim ds As New DataSet


        sorgu = "SELECT * FROM TBLSTSAYIM WHERE Sirket_Kodu=@Sirket_Kodu AND Fis_No=@Fis_No"

        Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        komut.Parameters.AddWithValue("@Fis_No", TextBox8.Text)
        Dim da As New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "Stok")

        bin.DataSource = ds.Tables("Stok")
        BindingNavigator1.BindingSource = bin
        DataGridView1.DataSource = bin
        DataGridView1.Refresh()

        Dim x As Integer
        ' Indexes grid rows with the same counter as bin, which relies on the grid rows following
        ' bin's order.
        For x = 0 To bin.Count - 1
            If DataGridView1.Item("Kontrol", x).Value = "1" Then
                DataGridView1.Rows(x).DefaultCellStyle.BackColor = Color.LightBlue
            End If
        Next
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Opens the slip list in the same MDI parent after setting its TextBox6 text.
        FrmSayimFisListesi.TextBox6.Text = "Stok Sayım Islemi"
        FrmSayimFisListesi.MdiParent = Me.MdiParent
        FrmSayimFisListesi.Show()
    End Sub

    Private Sub DataGridView1_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Paints a 1-based row number in the row header, which is column -1; row index 4 shows 5.
        If e.ColumnIndex = -1 AndAlso _
                        e.RowIndex > -1 AndAlso _
                        e.RowIndex < DataGridView1.Rows.Count Then

            Dim s As String = (e.RowIndex + 1).ToString
            Dim size As SizeF = e.Graphics.MeasureString(s, DataGridView1.Font)
            ' Right-aligns the number: x is header width minus text width, so a 40-pixel header
            ' and 12-pixel text give x 28, and y centres it vertically.
            Dim location As New PointF(e.CellBounds.Width - size.Width, _
                                       e.CellBounds.Y + (e.CellBounds.Height / 2 - size.Height / 2))
            '// Arkaplan boyansın
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            '// Borderlar çizilsin
            '// Metni yaz
            e.Graphics.DrawString(s, DataGridView1.Font, _
                                  System.Drawing.Brushes.Black, location)
            ' Handled stops the grid from painting the header again over the number.
            e.Handled = True
        End If
    End Sub
    Private Sub DataGridView1_Click(sender As Object, e As EventArgs) Handles DataGridView1.Click
        Bilgileri_Getir()
    End Sub
    Private Sub DataGridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyDown
        If e.KeyCode = Keys.F5 Then
            Kaydet()
            Temizle()
        End If
    End Sub
    Private Sub DataGridView1_KeyUp(sender As Object, e As KeyEventArgs) Handles DataGridView1.KeyUp
        ' Uses KeyUp so that arrow keys have already moved the current cell when the fields are
        ' copied.
        Bilgileri_Getir()
    End Sub
    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the Panel3 scan box passes the barcode to barkodkoduara.
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        FrmDepoListesi.Label1.Text = "Sayım Islemi"
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim depoSayisi As Integer
        ' If the company has exactly one depot, its code and name prefill the Panel3 depot boxes;
        ' with none or several, they are left for the user.
        depoSayisi = CInt(Sorgu_Degeri("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu=@Sirket_Kodu", 0, _
                                        New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        If depoSayisi = 1 Then
            TextBox26.Text = CStr(Sorgu_Degeri("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu=@Sirket_Kodu", "", _
                                               New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))

            TextBox64.Text = CStr(Sorgu_Degeri("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu=@Sirket_Kodu", "", _
                                               New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        End If

        Panel3.Visible = True
        ' Centres Panel3 in the form; an 800-wide form and a 400-wide panel give x 200.
        Panel3.Location = New Point(((Me.Width - Panel3.Width) / 2), ((Me.Height - Panel3.Height) / 2))
        '
        TextBox62.SelectionStart = 0
        ' Selects up to 100 characters so the next scan overwrites the previous barcode.
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub
    ''' <summary>
    ''' Handles one scan from Panel3. It decodes weight or count barcodes by their two-character
    ''' prefix and finds the product. It then either adds the quantity to a row of the same product
    ''' already in DataGridView1, or fills the entry fields from the panel and saves a new row
    ''' through Kaydet.
    ''' </summary>
    Public Sub barkodkoduara(ByVal barkod As String)
        Dim miktarcarp As Double
        Dim barkodno As String
        Dim Aciklama As String
        Dim bolen As Integer

        Dim onek As String = Strings.Left(barkod, 2)
        ' The first two characters pick a tblbrkdayr row for this company. With no row,
        ' Sorgu_Degeri's defaults give bolen 0 and an empty Aciklama, which leads to the
        ' plain-barcode branch.
        bolen = CInt(Sorgu_Degeri("Select bolen from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", 0, _
                                  New SqlClient.SqlParameter("@Barkod_Oneki", onek), _
                                  New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        Aciklama = CStr(Sorgu_Degeri("Select Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", "", _
                                     New SqlClient.SqlParameter("@Barkod_Oneki", onek), _
                                     New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))


        If Aciklama = "Gramaj" Then
            ' Gramaj: characters 3–7 are the product barcode and 8–12 the amount divided by bolen;
            ' for example, 2712345001500 with bolen 1000 gives barcode 12345 and 150 / 1000 =
            ' 0.15.
            barkodno = Mid(barkod, 3, 5)
            miktarcarp = CDbl(Mid(barkod, 8, 5)) / bolen
        End If
        If Aciklama = "Adet" Then
            barkodno = Mid(barkod, 3, 5)
            ' Adet multiplies instead, so an amount of 00005 with bolen 6 gives 30.
            miktarcarp = CDbl(Mid(barkod, 8, 5)) * bolen
        End If
        If Aciklama = "" Then
            ' Without a prefix match the whole scan is the barcode and the quantity comes from
            ' TextBox63.
            barkodno = barkod
            miktarcarp = CDbl(TextBox63.Text)
        End If

        Dim binxx As New BindingSource
        Dim dsxx As New DataSet
        Dim sorguxx As String

        sorguxx = " Select *  FROM TBLSTOK  WHERE     (Barkod = @Barkod) AND (Sirket_Kodu = @Sirket_Kodu) "
        Dim komutxx As New SqlClient.SqlCommand(sorguxx, baglanti)
        komutxx.Parameters.AddWithValue("@Barkod", barkodno)
        komutxx.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim daxx As New SqlClient.SqlDataAdapter(komutxx)
        daxx.Fill(dsxx, "TBLSTOKBarkod")
        binxx.DataSource = dsxx.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = binxx
        DataGridView4.Refresh()

        ' Zero matches do nothing, several matches show a message, and only exactly one match
        ' continues.
        Select Case DataGridView4.RowCount


            Case 1

                ' Matching is against whatever DataGridView1 currently shows: after a save that is
                ' the current slip, otherwise the depot listing. Codes are compared after
                ' trimming.
                For Each urunv As DataGridViewRow In DataGridView1.Rows
                    If Trim(urunv.Cells("Stok_Kodu").Value) = Trim(DataGridView4("Stok_Kodu", 0).Value) Then
                        ' SİSTEMDE AYNI KAYITTAN VAR ...
                        Dim guncelle25 As String
                        ' For an existing row only Miktar grows, both in the database and in the
                        ' grid cell.
                        guncelle25 = "UPDATE [TBLSTSAYIM] SET [Miktar] = [Miktar]+@Miktar WHERE Primary_Key=@Primary_Key"

                        Dim komut25 As New SqlClient.SqlCommand(guncelle25, baglanti)
                        komut25.Parameters.Add("@Miktar", SqlDbType.Real).Value = miktarcarp
                        komut25.Parameters.AddWithValue("@Primary_Key", urunv.Cells("Primary_Key").Value)
                        Dim da25 As New SqlClient.SqlDataAdapter(komut25)
                        komut25.ExecuteNonQuery()

                        urunv.Cells("Miktar").Value += miktarcarp

                        ' The multiplier box goes back to 1 after each scan, so a typed quantity
                        ' applies to one scan only.
                        TextBox63.Text = 1
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        ' Fis_goster reloads the slip from the database, so the grid shows the
                        ' stored total.
                        Fis_goster()
                        Exit Sub
                    End If
                Next

                TextBox6.Text = barkodno

                ' Columns 3 and 4 of the TBLSTOK result are read by position as code and name.
                TextBox4.Text = DataGridView4(3, 0).Value
                TextBox3.Text = DataGridView4(4, 0).Value

                ' The decoded amount is taken as being in the Fiyat_Birimi unit set below; Kaydet
                ' converts it to the first unit if that unit equals Birim2 or Birim3.
                TextBox5.Text = miktarcarp
                ' The depot for the new row comes from the Panel3 boxes, not from the current grid
                ' row.
                TextBox1.Text = TextBox26.Text
                TextBox2.Text = TextBox64.Text
                ComboBox1.Text = DataGridView4("Fiyat_Birimi", 0).Value ' stokta kayıtlı ise bilgiyi çekiyor.

                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()
                ' Kaydet calls Fiili_Stok_goster again at its start, so the booked quantity is
                ' read twice.
                Fiili_Stok_goster()
                Kaydet()


            Case Is > 1
                MsgBox("Birden Fazla Urun Bulundu")


        End Select

    End Sub

    ''' <summary>
    ''' Runs a single-value query and returns varsayilan when there is no row or the value is NULL,
    ''' so callers can cast the result without null checks. The Using block disposes only the
    ''' command, not the shared baglanti, which must already be open.
    ''' </summary>
    Private Function Sorgu_Degeri(ByVal sorgu As String, ByVal varsayilan As Object, ByVal ParamArray parametreler() As SqlClient.SqlParameter) As Object
        Using komut As New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Parameters.AddRange(parametreler)
            Dim sonuc As Object = komut.ExecuteScalar()
            If sonuc Is Nothing OrElse IsDBNull(sonuc) Then Return varsayilan
            Return sonuc
        End Using
    End Function
End Class

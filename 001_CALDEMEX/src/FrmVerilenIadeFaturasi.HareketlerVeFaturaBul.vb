' Posts the invoice shown in the form to the stock and customer-account ledgers, and reloads a
' saved invoice into the form. STOK_HAREKETLERINE_ISLE walks the item grid and looks each stock
' card up in TBLSTOK through the helper grid DataGridView4. It converts the quantity, unit price
' and cost to the card's first unit and inserts one outgoing movement per row into TBLSTHARK.
' FATURAYI_CARIYE_ISLE writes one "06" row to TBLCARIHAR for the invoice net total.
' Fatura_Bul_Goster refills the header, the return-invoice list and the item grid for the
' operation number in TxtIslemNo. Every query runs on the form's baglanti connection and is scoped
' to the branch code in FrmGiris.txtsubekodu.
Imports FastReport
Imports FastReport.Utils
Imports System.Data
Imports System.Data.SqlClient
Imports Tulpep.NotificationWindow
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Array
Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports InposExt.Net
Partial Public Class FrmVerilenIadeFaturasi
    Inherits System.Windows.Forms.Form

    Sub STOK_HAREKETLERINE_ISLE()
        ' Set when any row is skipped for bad unit data, and checked once after the loop.
        Dim birimHatasi As Boolean = False

        For satir As Integer = 0 To DataGridKalemler.RowCount - 1

            Try

                ' In Visual Basic, an empty cell (Nothing) compares equal to "", so blank or new
                ' grid rows are skipped without a message.
                If DataGridKalemler.Item("Stok_Kodu", satir).Value <> "" And DataGridKalemler.Item("Stok_Adi", satir).Value <> "" Then

                    ' hmiktar and brfiyat are form-level fields. Resetting them per row stops one
                    ' row's values from carrying into a row whose unit matches none of Birim1 to
                    ' Birim3; such a row is posted with quantity and price 0.
                    hmiktar = 0
                    brfiyat = 0

                    Dim nettutar As Double
                    Dim hmaliyet As Double = 0
                    Dim kalangiris As Double

                    Try

                        If DataGridKalemler.Item("Stok_Kodu", satir).Value <> "" Then

                            Dim stokbindingsource As New BindingSource
                            Dim stokdataset As New DataSet
                            Dim stokAramaSorgula As String

                            ' Finds the stock card by code and branch. The result is bound to
                            ' DataGridView4, and row 0 of that grid supplies the unit names,
                            ' conversion factors and Alis_Fiyati1 for the rest of this row and for
                            ' the INSERT's @Birim.
                            stokAramaSorgula = "SELECT * FROM TBLSTOK WHERE  Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
                            Dim stokKomut As New SqlCommand(stokAramaSorgula, baglanti)
                            stokKomut.Parameters.AddWithValue("@Stok_Kodu", DataGridKalemler.Item("Stok_Kodu", satir).Value.ToString())
                            stokKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                            Dim stokTabloAdaptoru As New SqlDataAdapter(stokKomut)

                            stokTabloAdaptoru.Fill(stokdataset, "Ad_dsstara3")
                            stokbindingsource.DataSource = stokdataset.Tables("Ad_dsstara3")

                            DataGridView4.DataSource = stokbindingsource
                            DataGridView4.Refresh()

                            ' Net amount per entered unit, e.g. NetTutar 240 over Miktar 2 gives
                            ' 120. Later branches divide it down to the base unit.
                            nettutar = DataGridKalemler.Item("NetTutar", satir).Value / DataGridKalemler.Item("Miktar", satir).Value

                            Try
                                ' The three unit checks are separate Ifs, not ElseIf. If a card
                                ' repeats a unit name, the last matching branch sets the values.
                                If DataGridKalemler.Item("Birim", satir).Value = DataGridView4.Item("Birim1", 0).Value Then

                                    hmiktar = DataGridKalemler.Item("Miktar", satir).Value
                                    brfiyat = nettutar

                                    hmaliyet = DataGridView4.Item("Alis_Fiyati1", 0).Value

                                End If
                                ' Second unit: Birim2_Miktar base units per entered unit. For
                                ' example, with factor 12, Miktar 2 and nettutar 120, this gives
                                ' hmiktar 24 and brfiyat 10; an Alis_Fiyati1 of 60 gives a cost of
                                ' 5.
                                If DataGridKalemler.Item("Birim", satir).Value = DataGridView4.Item("Birim2", 0).Value Then

                                    hmiktar = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridKalemler.Item("Miktar", satir).Value
                                    brfiyat = nettutar / DataGridView4.Item("Birim2_Miktar", 0).Value

                                    hmaliyet = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value

                                End If
                                ' Third unit: both factors multiply. For example, Birim2_Miktar
                                ' 12, Birim3_Miktar 4, Miktar 1 and NetTutar 480 give hmiktar 48
                                ' and brfiyat 480/4/12 = 10.
                                If DataGridKalemler.Item("Birim", satir).Value = DataGridView4.Item("Birim3", 0).Value Then

                                    hmiktar = DataGridView4.Item("Birim2_Miktar", 0).Value * DataGridView4.Item("Birim3_Miktar", 0).Value * DataGridKalemler.Item("Miktar", satir).Value
                                    brfiyat = nettutar / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value

                                    hmaliyet = DataGridView4.Item("Alis_Fiyati1", 0).Value / DataGridView4.Item("Birim3_Miktar", 0).Value / DataGridView4.Item("Birim2_Miktar", 0).Value
                                End If
                                ' A zero factor (or quantity) divides to an endless price, not an exception.
                                ' A missing (NULL) factor fails to convert instead.
                                If Double.IsInfinity(brfiyat) OrElse Double.IsNaN(brfiyat) Then Throw New DivideByZeroException()
                            Catch ex As Exception When TypeOf ex Is DivideByZeroException OrElse TypeOf ex Is InvalidCastException

                                Dim Mesaj As Integer = MsgBox("Uyarı : " _
                                & Chr(13) & "Lutfen Urunun Birim Bilgilerini Guncelleyiniz." _
                                & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath _
                                & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", 64 + 16384, "© Cyletix Yazılım")

                                ' This line is not posted; later lines still are, and the form
                                ' is reloaded from the database after the loop.
                                birimHatasi = True
                                Continue For

                            End Try

                        End If

                    Catch ex As ArgumentOutOfRangeException

                    End Try

                    ' Fiyat receives the base-unit sale price (brfiyat), and Alis_Fiyat receives
                    ' the base-unit purchase cost (hmaliyet) worked out above.
                    Dim hsorgu As String = "INSERT INTO [TBLSTHARK] " _
                            & "       ([Stok_Kodu] " _
                            & "        ,[Stok_Adi] " _
                            & " ,[Tarih] " _
                            & " ,[IslemNo] " _
                            & " ,[Fis_No] " _
                            & "  ,[Islem] " _
                            & "   ,[Cari_Kodu] " _
                            & "    ,[Cari_Adi] " _
                            & "     ,[Fiyat] " _
                            & "      ,[Birim] " _
                            & "       ,[Giris_Miktari] " _
                            & "        ,[Cikis_Miktari] " _
                            & "         ,[Bakiye] " _
                            & "          ,[Aciklama] " _
                            & "  ,[Sirket_Kodu] " _
                            & "   ,[Depo_Kodu] " _
                            & "    ,[Depo_Adi] " _
                            & "     ,[F] " _
                            & "      ,[Alis_Fiyat] " _
                            & "     ,[Kullanici] " _
                            & "      ,[KayitTarihi]) " _
                            & " VALUES " _
                            & " (@Stok_Kodu " _
                            & " ,@Stok_Adi " _
                            & "  ,@Tarih " _
                            & "   ,@IslemNo " _
                            & "   ,@Fis_No " _
                            & "    ,@Islem " _
                            & "     ,@Cari_Kodu " _
                            & "      ,@Cari_Adi " _
                            & "       ,@Fiyat " _
                            & "        ,@Birim " _
                            & "         ,@Giris_Miktari " _
                            & " ,@Cikis_Miktari " _
                            & "  ,@Bakiye " _
                            & "   ,@Aciklama " _
                            & "      ,@Sirket_Kodu " _
                            & "       ,@Depo_Kodu " _
                            & "        ,@Depo_Adi " _
                            & "         ,@F " _
                            & "        ,@Alis_Fiyat " _
                            & "        ,@Kullanici " _
                            & "        ,@KayitTarihi ) "

                    Dim hcmd As New SqlCommand(hsorgu, baglanti)

                    hcmd.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Stok_Kodu", satir).Value '*
                    hcmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Stok_Adi", satir).Value '*
                    hcmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value '*
                    hcmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text '*
                    hcmd.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text '*
                    ' The "06" prefix of this text matches the Tip that FATURAYI_CARIYE_ISLE
                    ' writes for the account row.
                    hcmd.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = ("06 - Verilen Iade Faturası") '*
                    hcmd.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = txtcarikod.Text '*
                    hcmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text '*
                    hcmd.Parameters.Add("@Fiyat", SqlDbType.Money).Value = brfiyat '*
                    hcmd.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DataGridView4.Item("Birim1", 0).Value '*
                    hcmd.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0 '*
                    hcmd.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = hmiktar '*
                    hcmd.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0 '*
                    hcmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtfaturano.Text & " Nolu Verilen Iade Faturası" '*
                    hcmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text '*
                    hcmd.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DataGridKalemler.Item("Depo_Kodu", satir).Value '*
                    hcmd.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DataGridKalemler.Item("Depo_Adi", satir).Value '*
                    hcmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0 '*
                    hcmd.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = hmaliyet '*
                    hcmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text '*
                    ' KayitTarihi is the clock time of posting, while Tarih is the invoice date
                    ' from the picker.
                    hcmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now '*
                    hcmd.CommandType = CommandType.Text
                    hcmd.ExecuteNonQuery()

                End If

            Catch ex As ArgumentOutOfRangeException
                ' Only ArgumentOutOfRangeException is handled here. Any other exception leaves the
                ' sub at once, skipping the remaining rows and the reload after the loop.
                Dim Mesaj As Integer = MsgBox("Uyarı : " _
                & Chr(13) & "Bir Hata Olustu. Urun Hareket Bilgileri Islenemedi." _
                & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath _
                & Chr(13) & "Gecerli Modul : Fatura\Satış Faturası", 64 + 16384, "© Cyletix Yazılım")
            End Try


        Next
        ' A run with no unit errors leaves the grid as the user entered it.
        If birimHatasi Then Fatura_Bul_Goster()

    End Sub

    ''' <summary>
    ''' Writes one TBLCARIHAR row for the invoice. Its type is "06", and both its date and its due
    ''' date are the invoice date.
    ''' </summary>
    Sub FATURAYI_CARIYE_ISLE()

        Dim turdegeri As String

        ' strdeger_al fills turdegeri with Cari_Tipi. The SQL is built by concatenation, so single
        ' quotes are doubled to keep them inside the literals. The result is copied to TextBox32,
        ' which the branch below tests.
        Call strdeger_al("SELECT Cari_Tipi FROM TBLCARI WHERE Cari_kod='" & txtcarikod.Text.Replace("'", "''") & "' AND Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Cari_Tipi", "", turdegeri)

        TextBox32.Text = turdegeri

        Dim cariharsorgu As String = "INSERT INTO [TBLCARIHAR] " _
        & "([Cari_Kod]" _
        & ",[Cari_Adi]" _
        & ",[Tarih]" _
        & ",[Tip]" _
        & ",[IslemNo]" _
        & ",[Fis_No]" _
        & ",[Aciklama]" _
        & ",[Doviz_Turu]" _
        & ",[Vade_Tarihi]" _
        & ",[Borc_Bakiye]" _
        & ",[Alacak_Bakiye]" _
        & ",[Bakiye]" _
        & ",[Plasiyer_Kodu]" _
        & ",[Plasiyer_Adi]" _
        & ",[TIG_Kodu]" _
        & ",[Sirket_Kodu]" _
        & ",[F]" _
        & ",[Gun]" _
        & ",[Adat]" _
        & ",[Kullanici]" _
        & ",[KayitTarihi]) " _
        & "VALUES " _
        & "(@Cari_Kod" _
        & ",@Cari_Adi" _
        & ",@Tarih" _
        & ",@Tip" _
        & ",@IslemNo" _
        & ",@Fis_No" _
        & ",@Aciklama" _
        & ",@Doviz_Turu" _
        & ",@Vade_Tarihi" _
        & ",@Borc_Bakiye" _
        & ",@Alacak_Bakiye" _
        & ",@Bakiye" _
        & ",@Plasiyer_Kodu" _
        & ",@Plasiyer_Adi" _
        & ",@TIG_Kodu" _
        & ",@Sirket_Kodu" _
        & ",@F" _
        & ",@Gun" _
        & ",@Adat" _
        & ",@Kullanici" _
        & ",@KayitTarihi)"

        Dim cariharcmd As New SqlCommand(cariharsorgu, baglanti)

        cariharcmd.Parameters.Add("@Cari_Kod", SqlDbType.VarChar, 50).Value = txtcarikod.Text '*
        cariharcmd.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = txtcariadi.Text '*
        cariharcmd.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtFaturaTarihi.Value '*
        cariharcmd.Parameters.Add("@Tip", SqlDbType.VarChar, 50).Value = "06" '*
        cariharcmd.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = TxtIslemNo.Text '*
        cariharcmd.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = txtfaturano.Text '*
        cariharcmd.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "VERILEN IADE FATURASI" '*
        ' The due date equals the invoice date, which fits the zero Gun and Adat written further
        ' down.
        cariharcmd.Parameters.Add("@Vade_Tarihi", SqlDbType.DateTime).Value = DtFaturaTarihi.Value '*
        cariharcmd.Parameters.Add("@Doviz_Turu", SqlDbType.VarChar, 50).Value = ComboBox1.Text '*

        ' Alıcı and Kefil take this branch; every other Cari_Tipi, an empty one included, the
        ' Else branch, which adds the same balance parameters.
        If TextBox32.Text = "Alıcı" Or TextBox32.Text = "Kefil" Then

            ' Exactly one of these two complementary Ifs adds the balance parameters, so each name
            ' is added once. With no cash box chosen, the total is only a debit. With one chosen,
            ' the same total goes to both sides (e.g. 500 debit and 500 credit), and Bakiye is 0
            ' either way.
            If CBoxKasa.Text = "" Then
                ' The TextBox text is passed unparsed, and SqlClient converts it to Money when the
                ' command runs. The text must therefore be in a form that conversion accepts.
                cariharcmd.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cariharcmd.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0
                cariharcmd.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If

            If CBoxKasa.Text <> "" Then
                cariharcmd.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cariharcmd.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cariharcmd.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If

        Else

            If CBoxKasa.Text = "" Then
                cariharcmd.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cariharcmd.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = 0 '*
                cariharcmd.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If

            If CBoxKasa.Text <> "" Then
                cariharcmd.Parameters.Add("@Borc_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text
                cariharcmd.Parameters.Add("@Alacak_Bakiye", SqlDbType.Money).Value = TxtNetTutar.Text '*
                cariharcmd.Parameters.Add("@Bakiye", SqlDbType.Money).Value = 0
            End If

        End If

        ' Comparing a String with Nothing by = treats Nothing as "", so an empty salesperson box
        ' takes this branch and stores empty code and name.
        If CboxPlasiyer.Text = Nothing Then
            cariharcmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = ""
            cariharcmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = ""
        Else
            ' The code comes from the combo's selected value and the name from its displayed text.
            cariharcmd.Parameters.Add("@Plasiyer_Kodu", SqlDbType.VarChar, 50).Value = CboxPlasiyer.SelectedValue
            cariharcmd.Parameters.Add("@Plasiyer_Adi", SqlDbType.VarChar, 50).Value = CboxPlasiyer.Text
        End If

        cariharcmd.Parameters.Add("@TIG_Kodu", SqlDbType.VarChar, 50).Value = TextBox4.Text '*
        cariharcmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text '*
        ' F is 0, the value that every read query in this class filters on.
        cariharcmd.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0 '*
        cariharcmd.Parameters.Add("@Gun", SqlDbType.Int).Value = 0 '*
        cariharcmd.Parameters.Add("@Adat", SqlDbType.Money).Value = 0 '*
        cariharcmd.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text '*
        cariharcmd.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now '*
        cariharcmd.CommandType = CommandType.Text
        cariharcmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Highlights the invoice-number box and its label while the box has focus.
    ''' </summary>
    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles txtfaturano.GotFocus
        txtfaturano.BackColor = Color.LightYellow
        Label1.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtfaturano.KeyDown
        ' Enter reloads the form. The lookup is keyed on TxtIslemNo, not on the number typed in
        ' this box.
        If e.KeyCode = Keys.Enter Then Fatura_Bul_Goster()
    End Sub

    ''' <summary>
    ''' Loads a saved invoice by operation number and branch. The header comes from TBL_SGFATURA,
    ''' the linked return invoices from TBL_IADEFAT, and the lines from TBL_SDFATURA; the sub then
    ''' recomputes totals. When no header is found, only the item grid, the customer fields and the
    ''' date are reset, and other header boxes keep their earlier values.
    ''' </summary>
    Sub Fatura_Bul_Goster()

        DataGridKalemler.Rows.Clear()

        txtcarikod.Text = ""
        txtcariadi.Text = ""
        DtFaturaTarihi.Value = Now

        ' The header reader stays open until the end of the sub, while the other commands below
        ' run on the same connection.
        Dim sorgufaturabul As String = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"

        Dim cmdsilfaturabul As New SqlCommand(sorgufaturabul, baglanti)

        cmdsilfaturabul.Connection = baglanti
        cmdsilfaturabul.CommandText = sorgufaturabul
        cmdsilfaturabul.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        cmdsilfaturabul.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

        Dim readerfaturabul As SqlDataReader = cmdsilfaturabul.ExecuteReader()

        If readerfaturabul.Read() Then

            ' faturaprimary is a form-level field that keeps the loaded header's key.
            faturaprimary = readerfaturabul("Primary_Key").ToString

            txtfaturano.Text = readerfaturabul("Fatura_No").ToString
            TxtDuzSaati.Text = readerfaturabul("Zaman").ToString
            TextBox8.Text = readerfaturabul("Kdv_Muafiyet_Kodu").ToString
            TextBox25.Text = readerfaturabul("Otv_Muafiyet_Kodu").ToString
            CBoxSenaryo.Text = readerfaturabul("Senaryo").ToString
            ComboBox6.Text = readerfaturabul("Fatura_Tipi").ToString 'Fatura Tipi...
            ComboEtiket.Text = readerfaturabul("Etiket").ToString
            txtETTN.Text = readerfaturabul("UUID").ToString
            ' Tarih and Irsaliye_Tarihi are assigned without conversion, so both must be non-NULL
            ' dates for the assignment to succeed.
            DtFaturaTarihi.Value = readerfaturabul("Tarih")
            txtcarikod.Text = readerfaturabul("Cari_Kodu").ToString
            txtcariadi.Text = readerfaturabul("Cari_Adi").ToString 'Cari Adi...
            CBoxGonderimTipi.Text = readerfaturabul("Gonderim_Tipi").ToString
            CboxPlasiyer.Text = readerfaturabul("Plasiyer_adi").ToString
            TextBox27.Text = readerfaturabul("Sevk_Cari_Kodu").ToString
            TextBox28.Text = readerfaturabul("Sevk_Cari_Adi").ToString
            DtIrsaliyeTarihi.Value = readerfaturabul("Irsaliye_Tarihi")

            TextBox31.Text = readerfaturabul("Aciklama").ToString
            TxtNot1.Text = readerfaturabul("Notlar1").ToString
            TxtNot2.Text = readerfaturabul("Notlar2").ToString
            TxtNot3.Text = readerfaturabul("Notlar3").ToString
            TxtNot4.Text = readerfaturabul("Notlar4").ToString

            ' Runs only after the customer code and name have been filled from the header.
            Cari_Kontrol_Yap()

            ' A cancelled invoice disables saving. This sub only ever disables the button, never
            ' re-enables it.
            If readerfaturabul("Iptal") = True Then SfBtnKaydet.Enabled = False

            'Kasa kodunu tablodan sorguladigimiz kisimdir.
            Dim kasakodu As String
            ' The cash-box lookup filters on Islem_No alone. An empty result clears the combo's
            ' selection through SelectedIndex -1.
            Call strdeger_al("SELECT Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & TxtIslemNo.Text.Replace("'", "''") & "'", "Kasa_Kodu", "", kasakodu)

            If kasakodu <> "" Then
                CBoxKasa.SelectedValue = kasakodu
            Else
                CBoxKasa.SelectedIndex = -1
            End If

            DataGridIadeFaturalar.Rows.Clear()

            ' SQL Server convert style 104 returns the date as dd.mm.yyyy text, so the grid shows
            ' it as a string.
            Dim iadefatsorgu As String = "SELECT IadeFaturaNo,convert(varchar, IadeFaturaTarihi, 104) as IadeFaturaTarihi FROM TBL_IADEFAT WHERE IslemNo=@IslemNo AND SirketKodu=@SirketKodu AND F='0'"

            Dim cmdsecilenfaturaid As New SqlCommand(iadefatsorgu, baglanti)

            cmdsecilenfaturaid.Connection = baglanti
            cmdsecilenfaturaid.CommandText = iadefatsorgu
            cmdsecilenfaturaid.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            cmdsecilenfaturaid.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)

            Dim readeriadefatsorgu As SqlDataReader = cmdsecilenfaturaid.ExecuteReader()

            Do While readeriadefatsorgu.Read()

                ' Each row is inserted at the top, so the grid shows rows in reverse read order;
                ' the query has no ORDER BY.
                DataGridIadeFaturalar.Rows.Insert(0, 1)
                DataGridIadeFaturalar.Item("IadeFaturaNo", 0).Value = readeriadefatsorgu("IadeFaturaNo").ToString
                DataGridIadeFaturalar.Item("IadeFaturaTarihi", 0).Value = readeriadefatsorgu("IadeFaturaTarihi").ToString

            Loop
            readeriadefatsorgu.Close()

            ' Lines come back ordered by Primary_Key and are inserted at index i, so the grid
            ' keeps that order.
            Dim sorgufaturakalem As String = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim cmdfaturakalem As New SqlCommand(sorgufaturakalem, baglanti)

            cmdfaturakalem.Connection = baglanti
            cmdfaturakalem.CommandText = sorgufaturakalem
            cmdfaturakalem.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            cmdfaturakalem.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)

            Dim readerkalem As SqlDataReader = cmdfaturakalem.ExecuteReader()

            Dim i As Integer = 0

            Do While readerkalem.Read()
                DataGridKalemler.Rows.Insert(i, 1)

                DataGridKalemler.Item("Primary", i).Value = readerkalem("Primary_Key").ToString

                DataGridKalemler.Item("Tur", i).Value = readerkalem("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", i).Value = readerkalem("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", i).Value = readerkalem("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", i).Value = readerkalem("Stok_Adi").ToString
                ' A NULL reads as "" through ToString, which CDbl cannot convert. The numeric
                ' columns converted this way must hold numbers.
                DataGridKalemler.Item("Miktar", i).Value = CDbl(readerkalem("Miktar").ToString)
                DataGridKalemler.Item("Birim", i).Value = readerkalem("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", i).Value = CDbl(readerkalem("Birim_Fiyat").ToString)
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = CDbl(readerkalem("Dovizli_Birim_Fiyat").ToString)
                DataGridKalemler.Item("Doviz_Turu", i).Value = readerkalem("Doviz_Turu").ToString

                ' A NULL discount turns into "" through ToString and is shown as 0. The Nothing
                ' test matches the same empty string.
                If readerkalem("Indirim").ToString = "" Or readerkalem("Indirim").ToString = Nothing Then
                    DataGridKalemler.Item("Indirim", i).Value = 0
                Else
                    DataGridKalemler.Item("Indirim", i).Value = readerkalem("Indirim").ToString
                End If

                DataGridKalemler.Item("Kdv", i).Value = CInt(readerkalem("Kdv").ToString)
                DataGridKalemler.Item("Vergi_Kodu", i).Value = readerkalem("Vergi_Kodu").ToString

                ' Overrides the Fatura_Tipi loaded into ComboBox6 from the header whenever any
                ' line carries this tax code.
                If readerkalem("Vergi_Kodu").ToString = "9015" Then
                    ComboBox6.Text = "TEVKIFAT"
                End If

                If readerkalem("Vergi_Orani").ToString = "" Or readerkalem("Vergi_Orani").ToString = Nothing Then
                    DataGridKalemler.Item("Vergi_Orani", i).Value = 0
                Else
                    DataGridKalemler.Item("Vergi_Orani", i).Value = readerkalem("Vergi_Orani").ToString
                End If

                DataGridKalemler.Item("ReasonCode", i).Value = readerkalem("ReasonCode").ToString
                ' Tutar is stored as text formatted to two decimals, unlike the other amount
                ' columns, which hold Doubles.
                DataGridKalemler.Item("Tutar", i).Value = FormatNumber(readerkalem("Tutar").ToString, 2)
                DataGridKalemler.Item("Doviz_Tutari", i).Value = CDbl(readerkalem("Doviz_Tutari").ToString)
                DataGridKalemler.Item("Kdv_Tutari", i).Value = CDbl(readerkalem("Kdv_Tutari").ToString)
                DataGridKalemler.Item("Vergi_Tutari", i).Value = CDbl(readerkalem("Vergi_Tutari").ToString)
                DataGridKalemler.Item("Ozel_Hareket_No", i).Value = readerkalem("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", i).Value = readerkalem("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", i).Value = readerkalem("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", i).Value = readerkalem("Siparis_Fis_No").ToString
                DataGridKalemler.Item("Siparis_Tarihi", i).Value = readerkalem("Siparis_Tarihi")
                DataGridKalemler.Item("Odeme_Sekli", i).Value = readerkalem("Odeme_Sekli").ToString
                DataGridKalemler.Item("Depo_Kodu", i).Value = readerkalem("Depo_Kodu").ToString
                DataGridKalemler.Item("Depo_Adi", i).Value = readerkalem("Depo_Adi").ToString
                DataGridKalemler.Item("Puan", i).Value = CDbl(readerkalem("Puan_Miktar").ToString)
                DataGridKalemler.Item("Puan_Degeri", i).Value = CDbl(readerkalem("Puan_Deger").ToString)

                If readerkalem("Kdv_D_H").ToString = "Dahil" Then
                    ' With VAT included, the price is grossed up by the rate, e.g. Birim_Fiyat 100
                    ' at Kdv 18 gives 100 * 118 / 100 = 118. Otherwise the stored price is copied
                    ' as text.
                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = readerkalem("Birim_Fiyat") * ((100 + readerkalem("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = readerkalem("Birim_Fiyat").ToString
                End If

                DataGridKalemler.Item("Kdv_D_H", i).Value = readerkalem("Kdv_D_H").ToString

                i = i + 1

            Loop
            readerkalem.Close()

            ' Called once, after every line is in the grid.
            Satirtoplamlarial()

        Else
            ' When the header is not found, the item grid stays empty from the clear at the top
            ' and Label30 reads 0.
            Label30.Text = "0"
        End If
        ' Closed only here, after the nested readers, on both the found and the not-found path.
        readerfaturabul.Close()

    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles txtfaturano.LostFocus
        ' Leaving the invoice-number box runs faturanokontrol.
        faturanokontrol()
    End Sub

End Class

' Builds the irsaliye printout for the form's current document and fills the line-item grid
' DataGridKalemler from a quote or a service record. Irsaliye_Hazırla runs five parameterized
' queries on the shared connection baglanti. It registers the resulting tables as named FastReport
' data sources on an .frx layout, then either previews it or opens the designer.
' Teklifi_Irsaliye_Olustur and ServisFisini_Irsaliye_Olustur clear the grid and customer fields,
' copy the source rows in, then call Cari_Kontrol_Yap and Satirtoplamlarial so customer checks and
' totals match the loaded lines. Every query is scoped by a company code, which comes from
' FrmGiris.txtsubekodu either directly or through the buttons that pass it in.
Imports System.Data.SqlClient

Imports System.IO.File
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports InposExt


Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    Public Sub Irsaliye_Hazırla(ByVal Dizayn_Adi As String, ByVal islemno As String, ByVal Cari_Kod As String, ByVal cari_Adi As String, ByVal sirket_kodu As String, ByVal goruntu As String)
        SQLQuery = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery2 = "SELECT * FROM TBL_SGIRSALIYE WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery3 = "SELECT * FROM TBL_SDIRSALIYE WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        ' SQLQuery4 has the same text as SQLQuery2, so the "Genel" and "Diger" data sources
        ' receive identical header rows and a layout may bind either name.
        SQLQuery4 = "SELECT * FROM TBL_SGIRSALIYE WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        ' Detail rows are grouped per KDV rate. For example, two lines at rate 18 with Kdv_Tutari
        ' 18 and 36 and Tutar 100 and 200 give one row: Kdv=18, Kdv_Tutari=54, Tutar=300. Lines
        ' whose Kdv is '0' are left out.
        SQLQuery5 = "SELECT Kdv, SUM(Kdv_Tutari) AS Kdv_Tutari, SUM(Tutar) AS Tutar, IslemNo FROM TBL_SDIRSALIYE where IslemNo=@IslemNo AND KDV<>'0' AND Sirket_Kodu=@Sirket_Kodu AND F='0' GROUP BY Kdv, IslemNo"

        '---- CARI BİLGİLERİ ----------------------------------------------------------

        Dim bs As New BindingSource
        Dim Ds As New DataSet
        Dim Command As SqlCommand
        Dim DataAdp As SqlDataAdapter
        Dim DataTable As DataTable
        Dim strSQL As String
        strSQL = SQLQuery

        Command = New SqlCommand(strSQL, baglanti)
        ' If(x, "") turns a Nothing argument into an empty string, so the parameter always carries
        ' a value instead of being sent without one.
        Command.Parameters.AddWithValue("@Cari_Kod", If(Cari_Kod, ""))
        Command.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        DataAdp = New SqlDataAdapter(Command)
        Command.ExecuteNonQuery()
        DataTable = New DataTable
        DataAdp.Fill(DataTable)

        '---- GENEL BİLGİLERİ ----------------------------------------------------------

        Dim bs2 As New BindingSource
        Dim Ds2 As New DataSet
        Dim Command2 As SqlCommand
        Dim DataAdp2 As SqlDataAdapter
        Dim DataTable2 As DataTable
        Dim strSQL2 As String
        strSQL2 = SQLQuery2

        Command2 = New SqlCommand(strSQL2, baglanti)
        ' The header uses the form's TxtIslemNo text, not the islemno argument.
        Command2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Command2.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        DataAdp2 = New SqlDataAdapter(Command2)
        Command2.ExecuteNonQuery()
        DataTable2 = New DataTable
        DataAdp2.Fill(DataTable2)

        '---- DETAY İRSALYE BİLGİLERİ ----------------------------------------------------------

        Dim bs3 As New BindingSource
        Dim Ds3 As New DataSet
        Dim Command3 As SqlCommand
        Dim DataAdp3 As SqlDataAdapter
        Dim DataTable3 As DataTable
        Dim strSQL3 As String
        strSQL3 = SQLQuery3

        Command3 = New SqlCommand(strSQL3, baglanti)
        Command3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Command3.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        DataAdp3 = New SqlDataAdapter(Command3)
        Command3.ExecuteNonQuery()
        DataTable3 = New DataTable
        DataAdp3.Fill(DataTable3)

        '---- DİĞER İRSALYE BİLGİLERİ ----------------------------------------------------------

        Dim bs4 As New BindingSource
        Dim Ds4 As New DataSet
        Dim Command4 As SqlCommand
        Dim DataAdp4 As SqlDataAdapter
        Dim DataTable4 As DataTable
        Dim strSQL4 As String
        strSQL4 = SQLQuery4

        Command4 = New SqlCommand(strSQL4, baglanti)
        Command4.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Command4.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        DataAdp4 = New SqlDataAdapter(Command4)
        Command4.ExecuteNonQuery()
        DataTable4 = New DataTable
        DataAdp4.Fill(DataTable4)

        '---- KDV ORANLARINA GÖRE TUTARLAR ----------------------------------------------------------

        Dim bs5 As New BindingSource
        Dim Ds5 As New DataSet
        Dim Command5 As SqlCommand
        Dim DataAdp5 As SqlDataAdapter
        Dim DataTable5 As DataTable
        Dim strSQL5 As String
        strSQL5 = SQLQuery5

        Command5 = New SqlCommand(strSQL5, baglanti)
        Command5.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        Command5.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        DataAdp5 = New SqlDataAdapter(Command5)
        Command5.ExecuteNonQuery()
        DataTable5 = New DataTable
        DataAdp5.Fill(DataTable5)

        ' report1 is a form-level field that is replaced with a fresh Report on every call.
        report1 = New FastReport.Report()

        ' The layout path is StartupPath\raporlar\<Dizayn_Adi>.frx, for example
        ' StartupPath\raporlar\A4.frx for the design name A4. A missing file makes Load throw, and
        ' the calling button handlers catch that.
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        '-----------------KULLANICININ SEÇECEĞİ DİZAYNELEMANALARIYLA BİRBİRİNE BAĞLANMIŞ TABLOLARIN REGİSTERLARI YAPILIR.----------------

        report1.RegisterData(DataTable, "Cari Bilgiler")
        ' These five names are the contract with the .frx layouts: renaming one here breaks every
        ' design whose bands or expressions refer to it.
        report1.RegisterData(DataTable2, "Genel Irsaliye Bilgileri")
        report1.RegisterData(DataTable3, "Detay Irsaliye Bilgileri")
        report1.RegisterData(DataTable4, "Diger Irsaliye Bilgileri")
        report1.RegisterData(DataTable5, "Irsaliye Kdv Tutarları")

        ' Each registered source is enabled so the layout can bind it in both preview and
        ' designer.
        report1.GetDataSource("Cari Bilgiler").Enabled = True
        report1.GetDataSource("Genel Irsaliye Bilgileri").Enabled = True
        report1.GetDataSource("Detay Irsaliye Bilgileri").Enabled = True
        report1.GetDataSource("Diger Irsaliye Bilgileri").Enabled = True
        report1.GetDataSource("Irsaliye Kdv Tutarları").Enabled = True

        ' Only the exact text "show" previews; "design" or any other value opens the designer.
        If goruntu = "show" Then

            report1.Show()
            ' The other form's YeniLoad runs after the preview call, and only in the preview
            ' branch.
            FrmIrsaliyeler.YeniLoad()

        Else
            report1.Design()
        End If

    End Sub
    ''' <summary>
    ''' Previews the design named by the focused ListView1 item. If the first attempt throws, for
    ''' example because no item is focused, ListView1 is selected and the same call is tried once
    ''' more. A second failure only shows its message.
    ''' </summary>
    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try


            Irsaliye_Hazırla(ListView1.FocusedItem.Text, TxtIslemNo.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")

        Catch ex As Exception
            ListView1.Select()
            Try
                Irsaliye_Hazırla(ListView1.FocusedItem.Text, TxtIslemNo.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try

        End Try


    End Sub

    ''' <summary>
    ''' Same retry pattern as the preview button, but it opens the FastReport designer for the
    ''' focused design name.
    ''' </summary>
    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try


            Irsaliye_Hazırla(ListView1.FocusedItem.Text, TxtIslemNo.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")

        Catch ex As Exception
            ListView1.Select()
            Try
                Irsaliye_Hazırla(ListView1.FocusedItem.Text, TxtIslemNo.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try

        End Try

    End Sub

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        YazdirmaPaneli.Visible = False

    End Sub

    Private Sub Button12_Click(sender As Object, e As EventArgs) Handles Button12.Click
        ' Irsaliye_YAZDIR takes no arguments, so it works from the form's current state.
        Irsaliye_YAZDIR()
    End Sub
    ''' <summary>
    ''' Fills the form from quote number teklifislemno. The header row sets the customer,
    ''' salesperson and quote number, and the detail rows become grid lines. When no header exists,
    ''' the grid stays empty and Label30 is set to "0".
    ''' </summary>
    Public Sub Teklifi_Irsaliye_Olustur(ByVal teklifislemno As String)
        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""

        DtDTarih.Value = Now
        ' TextBox2 keeps only the time part of the document date, for example 14:05:09.
        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")
        Dim ssqlcommand0 As String = "SELECT * FROM TBL_SGTEKLIF WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim Dcmd0 As New SqlCommand(ssqlcommand0, baglanti)
        Dcmd0.Connection = baglanti
        Dcmd0.CommandText = ssqlcommand0
        Dcmd0.Parameters.AddWithValue("@IslemNo", If(teklifislemno, ""))
        Dcmd0.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim dr0 As SqlDataReader
        ' Only one reader can be open on baglanti at a time, so dr0 is closed in both branches
        ' before Cari_Kontrol_Yap or the detail query use the connection.
        dr0 = Dcmd0.ExecuteReader()


        If dr0.Read Then
            txtcarikod.Text = dr0.Item("Cari_Kodu").ToString
            txtcariadi.Text = dr0.Item("Cari_Adi").ToString
            CboxPlasiyer.Text = dr0.Item("Plasiyer_Adi").ToString
            txtteklifno.Text = dr0.Item("Teklif_No").ToString
            ' The quote's IslemNo is kept in txtteklifislemno, and its Teklif_No in txtteklifno.
            txtteklifislemno.Text = teklifislemno
            dr0.Close()

            Cari_Kontrol_Yap()

            Dim ssqlcommand1 As String = "SELECT * FROM TBL_SDTEKLIF WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim Dcmd1 As New SqlCommand(ssqlcommand1, baglanti)
            Dcmd1.Connection = baglanti
            Dcmd1.CommandText = ssqlcommand1
            Dcmd1.Parameters.AddWithValue("@IslemNo", If(teklifislemno, ""))
            Dcmd1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim dr1 As SqlDataReader
            dr1 = Dcmd1.ExecuteReader()
            Dim sayac As Integer = 0
            ' sayac counts from 0 and each row is inserted at that index, so grid order follows
            ' the query's ORDER BY Primary_Key.
            While dr1.Read

                DataGridKalemler.Rows.Insert(sayac, 1)

                DataGridKalemler.Item("Primary", sayac).Value = dr1.Item("Primary_Key").ToString
                DataGridKalemler.Item("Tur", sayac).Value = dr1.Item("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", sayac).Value = dr1.Item("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", sayac).Value = dr1.Item("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", sayac).Value = dr1.Item("Stok_Adi").ToString
                ' Numeric columns go through ToString and then CDbl or CInt. A NULL becomes "",
                ' and converting "" throws, so these columns must hold values in TBL_SDTEKLIF.
                ' Parsing follows the current culture.
                DataGridKalemler.Item("Miktar", sayac).Value = CDbl(dr1.Item("Miktar").ToString)
                DataGridKalemler.Item("Birim", sayac).Value = dr1.Item("Birim").ToString
                DataGridKalemler.Item("Birim_Fiyat", sayac).Value = CDbl(dr1.Item("Birim_Fiyat").ToString)
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", sayac).Value = CDbl(dr1.Item("Dovizli_Birim_Fiyat").ToString)
                DataGridKalemler.Item("Doviz_Turu", sayac).Value = dr1.Item("Doviz_Turu").ToString
                ' A NULL or empty Indirim becomes 0; any other value is stored as its text.
                If dr1.Item("Indirim").ToString = "" Or dr1.Item("Indirim").ToString = Nothing Then
                    DataGridKalemler.Item("Indirim", sayac).Value = 0
                Else

                    DataGridKalemler.Item("Indirim", sayac).Value = dr1.Item("Indirim").ToString
                End If


                DataGridKalemler.Item("Kdv", sayac).Value = CInt(dr1.Item("Kdv").ToString)
                DataGridKalemler.Item("Vergi_Kodu", sayac).Value = dr1.Item("Vergi_Kodu").ToString
                ' Any line with Vergi_Kodu 9015 sets ComboBox6 to TEVKIFAT. Nothing here sets it
                ' back when later lines or later quotes lack that code.
                If dr1.Item("Vergi_Kodu").ToString = "9015" Then
                    ComboBox6.Text = "TEVKIFAT"
                End If
                ' Vergi_Orani uses the same rule as Indirim: empty gives 0, otherwise its text is
                ' stored.
                If dr1.Item("Vergi_Orani").ToString = "" Or dr1.Item("Vergi_Orani").ToString = Nothing Then
                    DataGridKalemler.Item("Vergi_Orani", sayac).Value = 0
                Else
                    DataGridKalemler.Item("Vergi_Orani", sayac).Value = dr1.Item("Vergi_Orani").ToString
                End If


                ' Tutar is stored as text with two decimals from FormatNumber, for example 1234.5
                ' becomes 1,234.50 under an en-US culture. The other amounts are stored as Double.
                DataGridKalemler.Item("Tutar", sayac).Value = FormatNumber(dr1.Item("Tutar").ToString, 2)
                DataGridKalemler.Item("Doviz_Tutari", sayac).Value = CDbl(dr1.Item("Doviz_Tutari").ToString)
                DataGridKalemler.Item("Kdv_Tutari", sayac).Value = CDbl(dr1.Item("Kdv_Tutari").ToString)
                DataGridKalemler.Item("Vergi_Tutari", sayac).Value = CDbl(dr1.Item("Vergi_Tutari").ToString)
                DataGridKalemler.Item("Ozel_Hareket_No", sayac).Value = dr1.Item("Ozel_Hareket_No").ToString
                DataGridKalemler.Item("Teslimat_No", sayac).Value = dr1.Item("Teslimat_No").ToString
                DataGridKalemler.Item("Cikis_Izleme_No", sayac).Value = dr1.Item("Cikis_Izleme_No").ToString
                DataGridKalemler.Item("Siparis_Fis_No", sayac).Value = dr1.Item("Siparis_Fis_No").ToString

                ' Siparis_Tarihi is copied as the raw field value, so a NULL date arrives as
                ' DBNull rather than text.
                DataGridKalemler.Item("Siparis_Tarihi", sayac).Value = dr1.Item("Siparis_Tarihi")
                DataGridKalemler.Item("Odeme_Sekli", sayac).Value = dr1.Item("Odeme_Sekli").ToString
                DataGridKalemler.Item("Depo_Kodu", sayac).Value = dr1.Item("Depo_Kodu").ToString
                DataGridKalemler.Item("Depo_Adi", sayac).Value = dr1.Item("Depo_Adi").ToString
                DataGridKalemler.Item("Puan", sayac).Value = CDbl(dr1.Item("Puan_Miktar").ToString)
                DataGridKalemler.Item("Puan_Degeri", sayac).Value = CDbl(dr1.Item("Puan_Deger").ToString)
                ' With KDV included ("Dahil"), Birim_Fiyat2 is the unit price grossed up by the
                ' rate, for example 100 × (100 + 18) / 100 = 118. Otherwise it holds the price
                ' text unchanged.
                If dr1.Item("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", sayac).Value = dr1.Item("Birim_Fiyat") * ((100 + dr1.Item("Kdv")) / 100)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", sayac).Value = dr1.Item("Birim_Fiyat").ToString

                End If

                DataGridKalemler.Item("Kdv_D_H", sayac).Value = dr1.Item("Kdv_D_H").ToString

                sayac = sayac + 1
            End While
            dr1.Close()




            ' Totals are recalculated only after all lines are in the grid.
            Satirtoplamlarial()
        Else
            dr0.Close()


            Label30.Text = "0"

        End If
        txtirsaliyeno.Focus()


    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Panel1.Visible = False

    End Sub

    Private Sub CariKartaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CariKartaAitHareketlerToolStripMenuItem.Click
        RadioButton2.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub

    Private Sub StokKartınaAitHareketlerToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StokKartınaAitHareketlerToolStripMenuItem.Click
        RadioButton1.Checked = True
        TabControl1.SelectedIndex = 0
        Hareketleri_Goster()
    End Sub
    ''' <summary>
    ''' Fills the form from service record servisno and remembers it in servis_no. Lines keep type,
    ''' codes, quantity, unit, KDV rate and warehouse, while prices, amounts, discount and tax
    ''' fields start at zero or empty. The customer comes from the TBLSRV header.
    ''' </summary>
    Public Sub ServisFisini_Irsaliye_Olustur(ByVal servisno As String)

        servis_no = servisno

        DataGridKalemler.Rows.Clear()
        txtcarikod.Text = ""
        txtcariadi.Text = ""

        DtDTarih.Value = Now

        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")
        Dim ds As New DataSet
        Dim bs As New BindingSource
        Dim sqlquery1 As String = "SELECT     Fis_No, Barkod_Kodu, Stok_Kodu, Stok_Adi, Miktar, Birim,Birim_Fiyat , Depo_Kodu, Depo_Adi, Sirket_Kodu, Tur, Kdv FROM         dbo.TBL_SDSERVIS WHERE     (Fis_No = @Fis_No) AND (Sirket_Kodu = @Sirket_Kodu)  AND (F='0') "
        Dim SQLcommand As New SqlCommand(sqlquery1, baglanti)
        SQLcommand.Parameters.AddWithValue("@Fis_No", If(servisno, ""))
        SQLcommand.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim dr As New SqlDataAdapter(SQLcommand)
        ' The service lines are shown through DataGridView10, and the loop below reads them back
        ' by row index. The grid line at index sayac therefore matches query row sayac.
        dr.Fill(ds, "tblsdteklif")
        bs.DataSource = ds.Tables("tblsdteklif")
        DataGridView10.DataSource = bs
        DataGridView10.Refresh()
        Dim sayac As Integer
        Dim ssayac As Integer = 1
        If bs.Count > 0 Then
            ' The date pickers are reset to now only when the service has lines.
            DtDTarih.Text = Now
            DtFSTarih.Text = Now
            For sayac = 0 To bs.Count - 1

                DataGridKalemler.Rows.Insert(sayac, 1)

                DataGridKalemler.Item("Tur", sayac).Value = DataGridView10.Item("Tur", sayac).Value
                DataGridKalemler.Item("Barkod_Kodu", sayac).Value = DataGridView10.Item("Barkod_Kodu", sayac).Value
                DataGridKalemler.Item("Stok_Kodu", sayac).Value = DataGridView10.Item("Stok_Kodu", sayac).Value
                DataGridKalemler.Item("Stok_Adi", sayac).Value = DataGridView10.Item("Stok_Adi", sayac).Value
                DataGridKalemler.Item("Miktar", sayac).Value = DataGridView10.Item("Miktar", sayac).Value
                DataGridKalemler.Item("Birim", sayac).Value = DataGridView10.Item("Birim", sayac).Value
                ' Service lines carry no price, so Birim_Fiyat, Tutar and the tax amounts start at
                ' 0 for the user to fill in.
                DataGridKalemler.Item("Birim_Fiyat", sayac).Value = 0
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", sayac).Value = 0
                DataGridKalemler.Item("Doviz_Turu", sayac).Value = ""
                DataGridKalemler.Item("Indirim", sayac).Value = 0
                DataGridKalemler.Item("Kdv", sayac).Value = DataGridView10.Item("Kdv", sayac).Value
                DataGridKalemler.Item("Vergi_Kodu", sayac).Value = ""
                DataGridKalemler.Item("Vergi_Orani", sayac).Value = 0
                DataGridKalemler.Item("Tutar", sayac).Value = 0
                DataGridKalemler.Item("Doviz_Tutari", sayac).Value = 0
                DataGridKalemler.Item("Kdv_Tutari", sayac).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", sayac).Value = 0
                DataGridKalemler.Item("Ozel_Hareket_No", sayac).Value = ""
                DataGridKalemler.Item("Teslimat_No", sayac).Value = ""
                DataGridKalemler.Item("Cikis_Izleme_No", sayac).Value = ""
                DataGridKalemler.Item("Siparis_Fis_No", sayac).Value = ""

                DataGridKalemler.Item("Siparis_Tarihi", sayac).Value = Now
                DataGridKalemler.Item("Odeme_Sekli", sayac).Value = ""
                DataGridKalemler.Item("Depo_Kodu", sayac).Value = DataGridView10.Item("Depo_Kodu", sayac).Value
                DataGridKalemler.Item("Depo_Adi", sayac).Value = DataGridView10.Item("Depo_Adi", sayac).Value
                DataGridKalemler.Item("Puan", sayac).Value = 0
                DataGridKalemler.Item("Puan_Degeri", sayac).Value = 0
                ssayac = ssayac + 1
            Next
        Else
            Label30.Text = "0"

        End If
        ' Totals are recalculated even when the service has no lines, and in that case they
        ' reflect an empty grid.
        Satirtoplamlarial()
        '---------- Irsaliye Bilgilerini almak için ---
        Dim ds1 As New DataSet
        Dim bs1 As New BindingSource
        Dim sqlquery11 As String = "SELECT * FROM TBLSRV WHERE Fis_No=@Fis_No AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim SQLcommand1 As New SqlCommand(sqlquery11, baglanti)
        SQLcommand1.Parameters.AddWithValue("@Fis_No", If(servisno, ""))
        SQLcommand1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da1 As New SqlDataAdapter(SQLcommand1)
        da1.Fill(ds1, "primirs")
        bs1.DataSource = ds1.Tables("primirs")
        DataGridView6.DataSource = bs1
        DataGridView6.Refresh()
        ' Hiding these columns needs them in the SELECT * result from TBLSRV, or Columns(name)
        ' returns Nothing and this line throws.
        DataGridView6.Columns("Primary_Key").Visible = False
        DataGridView6.Columns("Sirket_Kodu").Visible = False
        ' The customer code and name come from the first TBLSRV row for this service number and
        ' company.
        txtcarikod.Text = DataGridView6.Item("Cari_Kodu", 0).Value
        txtcariadi.Text = DataGridView6.Item("Cari_Adi", 0).Value
        Cari_Kontrol_Yap()

        txtirsaliyeno.Focus()

    End Sub

    ''' <summary>
    ''' Opens the barcode entry panel. If the company has exactly one warehouse in TBLDPSABIT, its
    ''' code and name are filled in first. With zero or several warehouses, TextBox26 and TextBox64
    ''' keep whatever they held.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Dim ksayi As Integer
        Using cmdSay As New SqlCommand("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
            cmdSay.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim sonuc As Object = cmdSay.ExecuteScalar()
            ' ExecuteScalar can return Nothing or DBNull, and both are treated as a count of 0.
            If sonuc Is Nothing OrElse IsDBNull(sonuc) Then
                ksayi = 0
            Else
                ksayi = CInt(sonuc)
            End If
        End Using
        If ksayi = 1 Then
            Using cmdDepo As New SqlCommand("SELECT Depo_Kodu, Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
                cmdDepo.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                Using drDepo As SqlDataReader = cmdDepo.ExecuteReader()
                    If drDepo.Read() Then
                        TextBox26.Text = drDepo.Item("Depo_Kodu").ToString
                        TextBox64.Text = drDepo.Item("Depo_Adi").ToString
                    Else
                        TextBox26.Text = ""
                        TextBox64.Text = ""
                    End If
                End Using
            End Using
        End If


        Panel3.Visible = True
        ' The panel is centered on the form. For example, a form 801 wide and a panel 300 wide
        ' give x = 250.5, and VB's conversion to Integer rounds that half to even, giving 250.
        Panel3.Location = New Point((Me.Width - Panel3.Width) / 2, (Me.Height - Panel3.Height) / 2)
        TextBox62.SelectionStart = 0
        ' Selecting up to 100 characters from the start highlights the previous barcode, so the
        ' next scan replaces it.
        TextBox62.SelectionLength = 100
        TextBox62.Focus()

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        Panel3.Visible = False
    End Sub

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        FrmDepoListesi.Label1.Text = "Satıs Irsaliyesi"
        FrmDepoListesi.MdiParent = MdiParent
        FrmDepoListesi.Show()
    End Sub

    ''' <summary>
    ''' Enter in the barcode box passes the typed text to barkodkoduara.
    ''' </summary>
    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            barkodkoduara(TextBox62.Text)

        End If
    End Sub

    ''' <summary>
    ''' A combo-box cell is committed as soon as its value changes, so its CellValueChanged fires at
    ''' selection time rather than when the cell loses focus. Other cell types keep the normal
    ''' commit timing.
    ''' </summary>
    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        If DataGridKalemler.IsCurrentCellDirty = True Then
            If TypeOf DataGridKalemler.CurrentCell Is DataGridViewComboBoxCell Then
                DataGridKalemler.EndEdit()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the customer detail fields and the scenario combo box. Assigning 0 to Checked
    ''' converts to False.
    ''' </summary>
    Public Sub CariBilgiFormuTemizle()
        TextBox32.Clear()
        CheckSahisSirketi.Checked = 0
        TxtVdNo.Clear()
        TxtAd.Clear()
        TxtSoyad.Clear()
        TxtIl.Clear()
        TxtIlce.Clear()
        TxtUlke.Clear()
        TxtPostaKodu.Clear()
        TxtTelefon.Clear()
        TxtUnvan.Clear()
        TxtAdres.Clear()
        TxtFax.Clear()
        TxtEPosta.Clear()
        TxtWebsite.Clear()
        TxtVergiDairesi.Clear()
        CBoxSenaryo.Text = ""
    End Sub

End Class

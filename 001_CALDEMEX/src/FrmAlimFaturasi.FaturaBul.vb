' Loads a saved purchase invoice, picked by TxtIslemNo and the branch code from FrmGiris, into
' this form, and warns when a typed invoice number already exists for the supplier.
' Fatura_Bul_Goster resets the header controls and the line grid, reads the header row from
' TBL_AGFATURA, and reads the cash account from TBLKASAISL. It then adds one grid row per line
' from TBL_ADFATURA, querying TBLSTOK for each line, and calls Satirtoplamlarial once at the end.
' faturanokontrol runs when the invoice-number box loses focus and sets uyarildimi, while the
' other handlers only recolour fields on focus changes.
Imports System.Data.SqlClient

Partial Public Class FrmAlimFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The form is cleared before the lookup so that an unknown IslemNo leaves a new form (first
    ''' depot), keeping the invoice number typed before Enter.
    ''' </summary>
    Public Sub Fatura_Bul_Goster()
        ' Clearing the grid first matters because rows are later inserted by index starting at 0,
        ' so lines from a previously shown invoice would otherwise stay below the new ones.
        DataGridKalemler.Rows.Clear()

        txtcarikod.Text = ""
        txtcariadi.Text = ""
        DtFaturaTarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now
        txtsiparisislemno.Text = ""
        CBoxKasa.SelectedIndex = -1
        CBoxDepo.SelectedIndex = 0
        TextBox31.Text = ""
        TextBox27.Text = ""
        TextBox28.Text = ""


        ' Only rows with F='0' in the logged-in branch count, so an IslemNo that belongs to
        ' another branch is treated as not found.
        Dim gosterstr As String = "SELECT * FROM TBL_AGFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0'"

        Dim cmd As SqlCommand = New SqlCommand(gosterstr, baglanti)
        cmd.Connection = baglanti
        cmd.CommandText = gosterstr
        cmd.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim dr As SqlDataReader
        Dim kasakodu As String
        dr = cmd.ExecuteReader
        Try

        ' Only the first matching header row is used; any further matches are ignored.
        If dr.Read Then
            faturaprimary = dr("Primary_Key").ToString()
            txtfaturano.Text = dr("Fatura_No").ToString()
            txtsiparisislemno.Text = dr("Siparis_IslemNo").ToString()
            TxtDuzSaati.Text = dr("Zaman").ToString()
            TextBox8.Text = dr("Kdv_Muafiyet_Kodu").ToString()
            TextBox25.Text = dr("Otv_Muafiyet_Kodu").ToString()
            CBoxSenaryo.Text = dr("Senaryo").ToString()
            ComboBox6.Text = dr("Fatura_Tipi").ToString()

            CboxPlasiyer.Text = dr("Plasiyer_Adi").ToString()
            CBoxDepo.SelectedValue = dr("Depo_Kodu")

            txtcarikod.Text = dr("Cari_Kodu").ToString()
            txtcariadi.Text = dr("Cari_Adi").ToString()
            ' This is called only after both supplier fields hold the stored values, so it sees
            ' the loaded supplier.
            Cari_Kontrol_Yap()

            DtFaturaTarihi.Value = dr("Tarih")
            TextBox27.Text = dr("Sevk_Cari_Kodu").ToString()
            TextBox28.Text = dr("Sevk_Cari_Adi").ToString()
            DtIrsaliyeTarihi.Value = dr("Irsaliye_Tarihi")
            TextBox31.Text = dr("Aciklama").ToString()
            ' The cash account is matched on Islem_No only, and single quotes are doubled before
            ' the value goes into the SQL text.
            strdeger_al("SELECT Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & Replace(TxtIslemNo.Text, "'", "''") & "'", "Kasa_Kodu", "", kasakodu)
            ' An empty code clears the cash selection, so an invoice with no cash movement shows
            ' no cash account.
            If kasakodu <> "" Then
                CBoxKasa.SelectedValue = kasakodu
            Else
                CBoxKasa.SelectedIndex = -1
            End If
            ' Ordering by Primary_Key makes the grid list the lines in the order their keys were
            ' assigned.
            Dim ifade2 As String = "SELECT * FROM TBL_ADFATURA WHERE IslemNo=@IslemNo AND Sirket_Kodu=@Sirket_Kodu AND F='0' ORDER BY Primary_Key ASC"
            Dim cmd2 As SqlCommand = New SqlCommand(ifade2, baglanti)
            cmd2.Connection = baglanti
            cmd2.CommandText = ifade2
            cmd2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
            cmd2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim dr2 As SqlDataReader
            dr2 = cmd2.ExecuteReader
            Try
            Dim i As Integer = 0

            While dr2.Read
                ' Because i counts up from 0, each row is inserted after the ones already loaded,
                ' so grid row i holds the i-th line read.
                DataGridKalemler.Rows.Insert(i, 1)

                DataGridKalemler.Item("Primary", i).Value = dr2("Primary_Key").ToString
                DataGridKalemler.Item("Tur", i).Value = dr2("Tur").ToString
                DataGridKalemler.Item("Barkod_Kodu", i).Value = dr2("Barkod_Kodu").ToString
                DataGridKalemler.Item("Stok_Kodu", i).Value = dr2("Stok_Kodu").ToString
                DataGridKalemler.Item("Stok_Adi", i).Value = dr2("Stok_Adi").ToString
                DataGridKalemler.Item("Miktar", i).Value = dr2("Miktar").ToString
                DataGridKalemler.Item("Birim", i).Value = dr2("Birim").ToString
                ' CDbl needs numeric text here; a NULL column gives an empty string, which CDbl
                ' cannot convert.
                DataGridKalemler.Item("Birim_Fiyat", i).Value = CDbl(dr2("Birim_Fiyat").ToString)
                DataGridKalemler.Item("Dovizli_Birim_Fiyat", i).Value = CDbl(dr2("Dovizli_Birim_Fiyat").ToString)
                DataGridKalemler.Item("Doviz_Turu", i).Value = dr2("Doviz_Turu").ToString
                ' A NULL discount reads back as an empty string and is shown as 0.
                If dr2("Indirim").ToString = "" Or dr2("Indirim").ToString = Nothing Then
                    DataGridKalemler.Item("Indirim", i).Value = 0
                Else
                    DataGridKalemler.Item("Indirim", i).Value = dr2("Indirim").ToString
                End If
                ' The integer VAT rate is kept in ccvv for the Sf1 price computed below.
                Dim ccvv As Integer = CInt(dr2("Kdv").ToString)
                DataGridKalemler.Item("Kdv", i).Value = CInt(dr2("Kdv").ToString)
                DataGridKalemler.Item("Vergi_Kodu", i).Value = dr2("Vergi_Kodu").ToString
                ' A line whose Vergi_Kodu is 9015 replaces the Fatura_Tipi loaded from the header
                ' with TEVKIFAT, and no later line sets it back.
                If dr2("Vergi_Kodu").ToString = "9015" Then
                    ComboBox6.Text = "TEVKIFAT"
                End If
                If dr2("Vergi_Orani").ToString = "" Or dr2("Vergi_Orani").ToString = Nothing Then
                    DataGridKalemler.Item("Vergi_Orani", i).Value = 0
                Else
                    DataGridKalemler.Item("Vergi_Orani", i).Value = dr2("Vergi_Orani").ToString
                End If
                DataGridKalemler.Item("ReasonCode", i).Value = dr2("ReasonCode").ToString
                ' Unlike the neighbouring amounts, which are stored as Double, Tutar is stored as
                ' text formatted to two decimals.
                DataGridKalemler.Item("Tutar", i).Value = FormatNumber(dr2("Tutar").ToString, 2)
                DataGridKalemler.Item("Doviz_Tutari", i).Value = CDbl(dr2("Doviz_Tutari").ToString)
                DataGridKalemler.Item("Kdv_Tutari", i).Value = CDbl(dr2("Kdv_Tutari").ToString)
                DataGridKalemler.Item("Vergi_Tutari", i).Value = CDbl(dr2("Vergi_Tutari").ToString)
                DataGridKalemler.Item("Siparis_Fis_No", i).Value = dr2("Siparis_Fis_No").ToString
                DataGridKalemler.Item("Siparis_Tarihi", i).Value = dr2("Siparis_Tarihi")

                DataGridKalemler.Item("Puan", i).Value = CDbl(dr2("Puan_Miktar").ToString)
                DataGridKalemler.Item("Puan_Degeri", i).Value = CDbl(dr2("Puan_Deger").ToString)

                ' For VAT-inclusive lines the unit price is grossed up. Example: Birim_Fiyat 100
                ' with Kdv 18 gives 100 * 118 / 100 = 118. Otherwise the stored price text is
                ' shown unchanged.
                If dr2("Kdv_D_H").ToString = "Dahil" Then
                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = CDbl(dr2("Birim_Fiyat").ToString) * ((100.0 + CDbl(dr2("Kdv").ToString)) / 100.0)
                Else
                    DataGridKalemler.Item("Birim_Fiyat2", i).Value = dr2("Birim_Fiyat").ToString
                End If


                DataGridKalemler.Item("Kdv_D_H", i).Value = dr2("Kdv_D_H").ToString


                ' DataGridView4 is rebound for every line to that line's TBLSTOK row for the same
                ' branch, so after the loop it shows the last line's stock.
                Dim source22 As New BindingSource
                Dim datasetbarkodsatir As New DataSet
                Dim command22 As SqlCommand
                Dim adapter22 As SqlDataAdapter
                Dim ifade22 As String = " Select * FROM TBLSTOK  WHERE     (dbo.TBLSTOK.Stok_Kodu = @Stok_Kodu) AND (dbo.TBLSTOK.Sirket_Kodu = @Sirket_Kodu) "
                command22 = New SqlCommand(ifade22, baglanti)
                command22.Parameters.AddWithValue("@Stok_Kodu", dr2("Stok_Kodu").ToString)
                command22.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                adapter22 = New SqlDataAdapter(command22)
                adapter22.Fill(datasetbarkodsatir, "TBLSTOKBarkod")
                source22.DataSource = datasetbarkodsatir.Tables("TBLSTOKBarkod")
                DataGridView4.DataSource = source22
                DataGridView4.Refresh()
                ' Lines of type Indirim get no Sf1. The other lines read row 0 of DataGridView4,
                ' so the stock lookup must return at least one row.
                If DataGridKalemler.Item("Tur", i).Value <> "Indirim" Then
                    ' The factor is 1 + VAT/100 in every culture. Example: Satis_Fiyati1 50
                    ' with Kdv 18 gives 50 * 118 * 0.01 = 59.00.
                    DataGridKalemler.Item("Sf1", i).Value = FormatNumber(Math.Round(DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + ccvv) * 0.01), 2), 2)
                End If

                i = i + 1
            End While

            Finally
                ' Closing the line reader in Finally frees it even when a conversion above throws.
                dr2.Close()
            End Try

            ' This runs once, after every line row is already in the grid.
            Satirtoplamlarial()
        Else
            ' When no header matches, Label30 is set to 0 and the form stays in the reset state.
            Label30.Text = "0"
        End If
        Finally
            ' The header reader is closed even if loading the lines fails.
            dr.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the invoice-number box triggers the duplicate check.
    ''' </summary>
    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles txtfaturano.LostFocus
        faturanokontrol()
    End Sub


    Public Sub faturanokontrol()
        Dim c As String
        ' The check runs only when invoice number, supplier code and supplier name are all filled
        ' in.
        If Len(txtfaturano.Text) > 0 And Len(txtcarikod.Text) > 0 And Len(txtcariadi.Text) > 0 Then
            ' A trimmed copy of the stored number is compared with the trimmed typed text. For
            ' example, a typed "A12 " matches a stored "A12" for the same supplier and branch. The
            ' "-1" is passed to strdeger_al as its third argument.
            strdeger_al("Select RTRIM(Fatura_No) AS Fatura_No From TBL_AGFATURA where RTRIM(Fatura_No)='" & Replace(txtfaturano.Text, "'", "''") & "' AND Cari_Kodu='" & Replace(txtcarikod.Text, "'", "''") & "' AND F='0' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Fatura_No", "-1", c)


            ' When any of the three fields is empty, nothing runs, so uyarildimi and the colours
            ' keep their previous values.
            If RTrim(txtfaturano.Text) = c Then
                ' The red background marks a duplicate, and uyarildimi records the same result for
                ' other code.
                txtfaturano.BackColor = Color.Red
                txtfaturano.ForeColor = Color.Black
                uyarildimi = True
            Else
                uyarildimi = False
                txtfaturano.BackColor = Color.White
                txtfaturano.ForeColor = Color.Black
            End If

        End If
    End Sub
    ''' <summary>
    ''' While a field has focus it turns light yellow and its label turns blue; the matching
    ''' LostFocus handler restores white and black.
    ''' </summary>
    Private Sub DateTimePicker1_GotFocus(sender As Object, e As EventArgs) Handles DtFaturaTarihi.GotFocus
        DtFaturaTarihi.BackColor = Color.LightYellow
        Label2.ForeColor = Color.Blue
    End Sub

    Private Sub DateTimePicker1_LostFocus(sender As Object, e As EventArgs) Handles DtFaturaTarihi.LostFocus
        DtFaturaTarihi.BackColor = Color.White
        Label2.ForeColor = Color.Black
    End Sub

    Private Sub TxtDuzSaati_GotFocus(sender As Object, e As EventArgs) Handles TxtDuzSaati.GotFocus
        TxtDuzSaati.BackColor = Color.LightYellow
        Label4.ForeColor = Color.Blue
    End Sub

    Private Sub TxtDuzSaati_LostFocus(sender As Object, e As EventArgs) Handles TxtDuzSaati.LostFocus
        TxtDuzSaati.BackColor = Color.White
        Label4.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' The supplier fields have only LostFocus handlers here, which restore the default colours.
    ''' </summary>
    Private Sub TextBox6_LostFocus(sender As Object, e As EventArgs) Handles txtcarikod.LostFocus
        txtcarikod.BackColor = Color.White
        Label8.ForeColor = Color.Black
    End Sub

    Private Sub TextBox7_LostFocus(sender As Object, e As EventArgs) Handles txtcariadi.LostFocus
        txtcariadi.BackColor = Color.White
        Label7.ForeColor = Color.Black
    End Sub

    Private Sub TextBox4_GotFocus(sender As Object, e As EventArgs) Handles TextBox4.GotFocus
        TextBox4.BackColor = Color.LightYellow
        Label6.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox4_LostFocus(sender As Object, e As EventArgs) Handles TextBox4.LostFocus
        TextBox4.BackColor = Color.White
        Label6.ForeColor = Color.Black
    End Sub
End Class

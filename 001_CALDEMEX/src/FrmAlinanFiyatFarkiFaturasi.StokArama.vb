' Fills invoice line rows in DataGridkalemler from the stock table, either from the stock code
' typed into the current row or from a scanned barcode. Both lookups run a parameterized query
' filtered by the company code in FrmGiris.txtsubekodu, bind the result to DataGridView4 and read
' its first row, so DataGridView4 serves as a scratch grid shared by both paths. Prices come from
' the tier named in fiyatturu and the VAT mode in kdvstr, and the unit read last is kept in
' fiyatbirimi. Barcode scans first read per-prefix settings through BarkodAyariOku to split the
' product code from the quantity, then call Satirtoplamlarial to refresh totals.
Imports System

Imports System.Drawing.Printing
Imports System.Data

Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Windows
Imports Microsoft
Partial Public Class FrmAlinanFiyatFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Completes the row under the current cell from the stock record matching its Stok_Kodu;
    ''' CurrentCell must be set, and the row is left untouched unless exactly one record matches.
    ''' </summary>
    Public Sub StokKoduAra()
        Dim bindingSource1 As New BindingSource()
        Dim DataSet1 As New DataSet()
        Dim sorgu2 As String = "SELECT  Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Alis_Fiyati1,Alis_Fiyati2,Alis_Fiyati3,Alis_Fiyati4,Fiyat_Birimi FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu"
        Dim command2 As New SqlCommand(sorgu2, baglanti)
        command2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        command2.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value))
        Dim da2 As New SqlDataAdapter(command2)
        da2.Fill(DataSet1, "TBLSTOKStokKodu")
        bindingSource1.DataSource = DataSet1.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = bindingSource1
        DataGridView4.Refresh()
        ' Zero or several matches fall through without changing the row.
        If DataGridView4.RowCount = 1 Then
            DataGridkalemler.Item("Barkod_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Barkod", 0).Value
            DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
            DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridkalemler.Item("Kdv", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
            ' The warehouse text in sbtdepoadi is split on "-"; the loop exits after its first
            ' pass, so only the first segment becomes Depo_Kodu and the second becomes Depo_Adi.
            Dim Degerler As Object = Split(sbtdepoadi, "-", -1, CompareMethod.Text)
            Dim i As Integer
            For i = 0 To UBound(Degerler)
                DataGridkalemler.Item("Depo_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = Degerler(i)
                DataGridkalemler.Item("Depo_Adi", DataGridkalemler.CurrentCell.RowIndex).Value = Degerler(i + 1)
                Exit For
            Next
            DataGridkalemler.Item("Kdv_D_H", DataGridkalemler.CurrentCell.RowIndex).Value = kdvstr
            Try
                Dim kdvoran As Integer
                ' In "Hariç" mode the rate is treated as 0, so the gross and net prices both equal
                ' the list price of the chosen tier.
                If DataGridkalemler.Item("Kdv_D_H", DataGridkalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    kdvoran = 0
                Else
                    kdvoran = CInt(DataGridView4.Item("Kdv_Oran1", 0).Value)
                End If
                ' Birim_Fiyat2 is the gross price for the selected price tier. For example, Alis_Fiyati1 =
                ' 100 with kdvoran 18 gives 118.
                If fiyatturu = "1-1.Fiyat" Then
                    DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + kdvoran) * 0.01)
                End If
                If fiyatturu = "2-2.Fiyat" Then
                    DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + kdvoran) * 0.01)
                End If
                If fiyatturu = "3-3.Fiyat" Then
                    DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + kdvoran) * 0.01)
                End If
                If fiyatturu = "4-4.Fiyat" Then
                    DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + kdvoran) * 0.01)
                End If
                ' Recovers the net price by dividing the gross price by the same factor; with
                ' Alis_Fiyati2 = 50 and kdvoran 8, Birim_Fiyat2 is 54 and Birim_Fiyat is back to
                ' 50.
                DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value / ((100 + kdvoran) / 100)
            Catch ex As ArgumentOutOfRangeException
            End Try
            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridkalemler.Item("Vergi_Orani", DataGridkalemler.CurrentCell.RowIndex).Value = 0
            DataGridkalemler.Item("Vergi_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Turns a scanned barcode into a stock lookup and either adds the quantity to an existing line
    ''' with the same barcode or inserts a new line at the top.
    ''' </summary>
    Public Sub barkodkoduara(ByVal barkod As String)
        Dim carp As Double
        Dim bolen As Integer
        ' The first two characters of the barcode select the settings row; with no row, bolen is 0
        ' and hangitur is empty.
        Dim barkodayari As DataTable = BarkodAyariOku(Microsoft.VisualBasic.Left(barkod, 2))
        bolen = If(barkodayari.Rows.Count > 0 AndAlso Not IsDBNull(barkodayari.Rows(0)("Bolen")), CInt(barkodayari.Rows(0)("Bolen")), 0)
        Dim hangitur As String
        hangitur = If(barkodayari.Rows.Count > 0 AndAlso Not IsDBNull(barkodayari.Rows(0)("Aciklama")), CStr(barkodayari.Rows(0)("Aciklama")), "")
        Dim urunkodu As String

        ' In a weighed barcode, characters 3 to 7 are the product code and 8 to 12 the raw amount;
        ' for "2712345001500" with Bolen 1000, urunkodu is "12345" and carp is 150 / 1000 = 0.15.
        If hangitur = "Gramaj" Then
            urunkodu = Mid(barkod, 3, 5)
            carp = CDbl(Mid(barkod, 8, 5)) / bolen
        End If
        ' A count barcode uses the same layout, but the amount is multiplied by Bolen.
        If hangitur = "Adet" Then
            urunkodu = Mid(barkod, 3, 5)
            carp = CDbl(Mid(barkod, 8, 5)) * bolen
        End If
        ' With no prefix setting, the whole barcode is the product code and the quantity is taken
        ' from TextBox63.
        If hangitur = "" Then
            urunkodu = barkod
            carp = TextBox63.Text
        End If

        Dim bindingSource1 As New BindingSource()
        Dim DataSet1 As New DataSet()
        Dim sorgu As String = " Select *  FROM    TBLSTOK  WHERE     (Barkod = @Barkod) AND (Sirket_Kodu = @Sirket_Kodu) "
        Dim command As New SqlCommand(sorgu, baglanti)
        ' With any other Aciklama value, urunkodu is still Nothing at this point and the query
        ' searches for an empty barcode.
        command.Parameters.AddWithValue("@Barkod", If(urunkodu, ""))
        command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(command)
        da.Fill(DataSet1, "TBLSTOKBarkod")
        bindingSource1.DataSource = DataSet1.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = bindingSource1
        DataGridView4.Refresh()

        ' Zero matches changes no row, and more than one only shows a message; totals are
        ' recalculated in every case.
        Select Case DataGridView4.RowCount
            Case 1
                For Each satirlar As DataGridViewRow In Me.DataGridkalemler.Rows
                    ' A line that already holds this barcode only has its Miktar increased, and
                    ' Exit Select skips inserting a new row.
                    If Trim(satirlar.Cells("Barkod_Kodu").Value) = Trim(urunkodu) Then
                        satirlar.Cells("Miktar").Value = satirlar.Cells("Miktar").Value + carp
                        ' Resets the quantity box to 1 and selects the scan box text so the next
                        ' scan overwrites it.
                        TextBox63.Text = 1
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        Exit Select
                    End If
                Next
                ' The new line goes to index 0 and becomes current, so every following write
                ' targets it.
                Me.DataGridkalemler.Rows.Insert(0, 1)
                DataGridkalemler.CurrentCell = DataGridkalemler.Rows(0).Cells(0)
                DataGridkalemler.Item("Barkod_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = urunkodu
                DataGridkalemler.Item("Stok_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
                DataGridkalemler.Item("Stok_Adi", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
                DataGridkalemler.Item("Kdv", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
                DataGridkalemler.Item("Tur", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Turu", 0).Value

                DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value = carp
                ' Warehouse code and name come from the form's text boxes here, not from
                ' sbtdepoadi as in StokKoduAra.
                DataGridkalemler.Item("Depo_Kodu", DataGridkalemler.CurrentCell.RowIndex).Value = TextBox26.Text
                DataGridkalemler.Item("Depo_Adi", DataGridkalemler.CurrentCell.RowIndex).Value = TextBox64.Text
                If DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = "" Then
                    DataGridkalemler.Item("Birim", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                End If
                DataGridkalemler.Item("Kdv_D_H", DataGridkalemler.CurrentCell.RowIndex).Value = kdvstr
                Try
                    Dim kdvoran As Integer
                    If DataGridkalemler.Item("Kdv_D_H", DataGridkalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        kdvoran = 0
                    Else
                        kdvoran = CInt(DataGridView4.Item("Kdv_Oran1", 0).Value)
                    End If
                    If fiyatturu = "1-1.Fiyat" Then
                        DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + kdvoran) * 0.01)
                    End If
                    If fiyatturu = "2-2.Fiyat" Then
                        DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + kdvoran) * 0.01)
                    End If
                    If fiyatturu = "3-3.Fiyat" Then
                        DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + kdvoran) * 0.01)
                    End If
                    If fiyatturu = "4-4.Fiyat" Then
                        DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + kdvoran) * 0.01)
                    End If
                    DataGridkalemler.Item("Birim_Fiyat", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridkalemler.Item("Birim_Fiyat2", DataGridkalemler.CurrentCell.RowIndex).Value / ((100 + kdvoran) / 100)
                Catch ex As ArgumentOutOfRangeException
                End Try

                fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
                DataGridkalemler.Item("Vergi_Orani", DataGridkalemler.CurrentCell.RowIndex).Value = 0
                DataGridkalemler.Item("Vergi_Tutari", DataGridkalemler.CurrentCell.RowIndex).Value = 0
                DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim_Puan", 0).Value
                DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Puan_Degeri", 0).Value
                ' Points scale with quantity and their value with points: Birim_Puan 2 and Miktar
                ' 3 give Puan 6, and Birim_Deger 0.5 then gives Puan_Degeri 3.
                DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridkalemler.Item("Birim_Puan", DataGridkalemler.CurrentCell.RowIndex).Value * DataGridkalemler.Item("Miktar", DataGridkalemler.CurrentCell.RowIndex).Value
                DataGridkalemler.Item("Puan_Degeri", DataGridkalemler.CurrentCell.RowIndex).Value = DataGridkalemler.Item("Birim_Deger", DataGridkalemler.CurrentCell.RowIndex).Value * DataGridkalemler.Item("Puan", DataGridkalemler.CurrentCell.RowIndex).Value

                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()

            Case Is > 1
                MsgBox("Birden Fazla Urun Bulundu")

        End Select
        ' Runs after every lookup, including those that changed no row.
        Satirtoplamlarial()
    End Sub
    ''' <summary>
    ''' Returns the Bolen and Aciklama settings for a barcode prefix within the current company; an
    ''' unknown prefix yields an empty table, and barkodkoduara then falls back to its defaults.
    ''' </summary>
    Private Function BarkodAyariOku(ByVal barkodoneki As String) As DataTable
        Dim tablo As New DataTable()
        Dim command As New SqlCommand("Select Bolen, Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        command.Parameters.AddWithValue("@Barkod_Oneki", barkodoneki)
        command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(command)
        da.Fill(tablo)
        Return tablo
    End Function
    Private Sub SatırEkleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one blank row at the current row's index, pushing the current row down; a
        ' current cell is required.
        DataGridkalemler.Rows.Insert(DataGridkalemler.CurrentCell.RowIndex, 1)
    End Sub
    Private Sub TextBox6_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcarikod.GotFocus
        ' Highlights the focused field and its label.
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub
    Private Sub TextBox7_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub
End Class

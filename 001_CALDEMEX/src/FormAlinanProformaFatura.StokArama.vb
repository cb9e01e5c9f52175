' Looks up stock items for the purchase pro-forma invoice's line grid, DataGridKalemler, and
' highlights two customer fields on focus. Both lookups query TBLSTOK for the branch code in
' FrmGiris.txtsubekodu and bind the result to DataGridView4. That grid acts as a scratch buffer:
' values are copied from its first row only when exactly one match is found. Prices depend on the
' form-level settings kdvstr, fiyatturu and sbtdepoadi, which must be set before either lookup
' runs.
Imports System.Data.SqlClient
Imports System.Drawing.Text

Partial Public Class FormAlinanProformaFatura
    Inherits System.Windows.Forms.Form

#Region "AnaDegiskenler"

#End Region
#Region "Procedures"

    ''' <summary>
    ''' Fills the current line of DataGridKalemler from the stock code already typed into that row's
    ''' Stok_Kodu cell. If no stock row matches, or more than one does, the line is left unchanged.
    ''' </summary>
    Public Sub StokKoduAra()


        Dim BindingSource1 As New BindingSource
        Dim DataSet As New DataSet
        Dim Sorgu As String
        Sorgu = "SELECT Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Alis_Fiyati1,Fiyat_Birimi,Alis_Fiyati2,Alis_Fiyati3,Alis_Fiyati4 FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu"
        Dim SqlDataAdapter1 As SqlClient.SqlDataAdapter
        Dim SqlCommand1 As SqlCommand
        SqlCommand1 = New SqlCommand(Sorgu, baglanti)
        SqlCommand1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Prefixing "" turns a Nothing cell value into an empty string, so the parameter always
        ' has a value.
        SqlCommand1.Parameters.AddWithValue("@Stok_Kodu", "" & DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
        SqlDataAdapter1 = New SqlClient.SqlDataAdapter(SqlCommand1)
        SqlDataAdapter1.Fill(DataSet, "TBLSTOKStokKodu")

        BindingSource1.DataSource = DataSet.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = BindingSource1

        DataGridView4.Refresh()
        ' Copies values only when there is exactly one match, because every field below is read
        ' from row 0 of DataGridView4.
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Barkod", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value

            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value

            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value

            ' Splits sbtdepoadi on "-" into a depot code and a depot name. The loop runs once
            ' because of Exit For, so only elements 0 and 1 are used. For example, "01-Merkez"
            ' gives Depo_Kodu "01" and Depo_Adi "Merkez".
            Dim depolar As Object = Split(sbtdepoadi, "-", -1, CompareMethod.Text)
            For i As Integer = 0 To UBound(depolar)
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = depolar(i)
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = depolar(i + 1)
                Exit For
            Next

            ' Kdv_D_H is written before the Try block because the VAT decision just below reads it
            ' back from the cell.
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr

            Try
                Dim Vergi As Integer

                ' When VAT is marked "Hariç", Vergi is 0. The gross price then equals the list
                ' price, and the division at the end leaves it unchanged.
                If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    Vergi = 0
                Else
                    Vergi = CInt(DataGridView4.Item("Kdv_Oran1", 0).Value)
                End If

                If fiyatturu = "1-1.Fiyat" Then
                    ' The factor is 1 + VAT/100 in every culture. With Alis_Fiyati1 = 100 and
                    ' Vergi = 18, this gives 100 * 118 * 0.01 = 118.
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + Vergi) * 0.01)
                End If
                ' The branches for purchase prices 2 to 4 follow the same formula as price 1, each
                ' using its own Alis_Fiyati column. If fiyatturu matches none of the four strings,
                ' Birim_Fiyat2 keeps its previous value.
                If fiyatturu = "2-2.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + Vergi) * 0.01)
                End If
                If fiyatturu = "3-3.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + Vergi) * 0.01)
                End If
                If fiyatturu = "4-4.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + Vergi) * 0.01)
                End If

                ' Derives the net unit price back from the gross one. For example, 118 / ((100 +
                ' 18) / 100) = 100. Only ArgumentOutOfRangeException is absorbed, so a failure
                ' partway through leaves the prices partly set while the lines after the Try block
                ' still run.
                DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + Vergi) / 100)
            Catch ex As ArgumentOutOfRangeException
            End Try
            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
            ' Tax rate and tax amount on the line are reset to zero for every looked-up item.
            DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        End If
    End Sub
    ''' <summary>
    ''' Adds the item identified by a scanned barcode to the line grid, or increases the quantity on
    ''' an existing line. It then recomputes totals through Satirtoplamlarial.
    ''' </summary>
    Public Sub barkodkoduara(barkod As String)
        Dim miktarDegeri As Double
        Dim barkod_oneki, Birbirim As String

        Dim Maxresult As Integer
        Dim BarkodAyar As New DataTable
        Dim AyarKomut As New SqlCommand("Select bolen, Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        ' The first two characters of the barcode select a settings row in tblbrkdayr. Bolen is
        ' the scale factor, and Aciklama tells how the embedded quantity is read.
        AyarKomut.Parameters.AddWithValue("@Barkod_Oneki", Microsoft.VisualBasic.Left(barkod, 2))
        AyarKomut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Using AyarAdapter As New SqlClient.SqlDataAdapter(AyarKomut)
            AyarAdapter.Fill(BarkodAyar)
        End Using
        ' Defaults used when no settings row exists or a column is NULL. An empty Birbirim means
        ' the barcode is treated as a plain code.
        Maxresult = 0
        Birbirim = ""
        If BarkodAyar.Rows.Count > 0 Then
            If Not IsDBNull(BarkodAyar.Rows(0)("Bolen")) Then Maxresult = CInt(BarkodAyar.Rows(0)("Bolen"))
            If Not IsDBNull(BarkodAyar.Rows(0)("Aciklama")) Then Birbirim = CStr(BarkodAyar.Rows(0)("Aciklama"))
        End If

        ' For weight barcodes, characters 3–7 are the item barcode and characters 8–12 are the
        ' weight. For example, "2712345012500" with Bolen 1000 gives code "12345" and quantity
        ' 1250 / 1000 = 1.25.
        If Birbirim = "Gramaj" Then
            barkod_oneki = Mid(barkod, 3, 5)
            miktarDegeri = CDbl(Mid(barkod, 8, 5)) / Maxresult
        End If
        ' For count barcodes, the embedded number is multiplied by Bolen instead. For example,
        ' "00003" with Bolen 6 gives a quantity of 18.
        If Birbirim = "Adet" Then
            barkod_oneki = Mid(barkod, 3, 5)
            miktarDegeri = CDbl(Mid(barkod, 8, 5)) * Maxresult
        End If
        ' A plain barcode is looked up whole, and its quantity comes from TextBox63.
        If Birbirim = "" Then
            barkod_oneki = barkod
            miktarDegeri = CDbl(TextBox63.Text)
        End If

        Dim BindingSource1 As New BindingSource
        Dim DataSet As New DataSet

        Dim Sorgu As String


        Sorgu = " Select * FROM        TBLSTOK  WHERE     (Barkod = @Barkod) AND (Sirket_Kodu = @Sirket_Kodu) "
        Dim SqlDataAdapter1 As SqlClient.SqlDataAdapter
        Dim SqlCommand1 As SqlCommand
        SqlCommand1 = New SqlCommand(Sorgu, baglanti)
        ' If Aciklama held any other text, no branch set barkod_oneki. In that case If()
        ' substitutes "" so the parameter is never Nothing.
        SqlCommand1.Parameters.AddWithValue("@Barkod", If(barkod_oneki, ""))
        SqlCommand1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        SqlDataAdapter1 = New SqlClient.SqlDataAdapter(SqlCommand1)
        SqlDataAdapter1.Fill(DataSet, "TBLSTOKBarkod")
        BindingSource1.DataSource = DataSet.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = BindingSource1

        DataGridView4.Refresh()

        ' A result of zero rows falls through with no action except the total recalculation after
        ' End Select.
        Select Case DataGridView4.RowCount
            Case 1
                For Each row As DataGridViewRow In DataGridKalemler.Rows

                    ' If a line with the same barcode already exists, its quantity is increased.
                    ' Exit Select then skips creating a new line, but Satirtoplamlarial still
                    ' runs.
                    If (Trim(row.Cells("Barkod_Kodu").Value) = Trim(barkod_oneki)) Then
                        row.Cells("Miktar").Value = row.Cells("Miktar").Value + miktarDegeri
                        ' Resets the quantity box to 1 and selects the text in TextBox62, ready
                        ' for the next scan.
                        TextBox63.Text = 1
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        Exit Select
                    End If
                Next


                ' The new line is inserted at the top. CurrentCell is then moved onto it so that
                ' every CurrentCell.RowIndex write below targets that row.
                DataGridKalemler.Rows.Insert(0, 1)

                DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)

                DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = barkod_oneki

                DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
                DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value

                DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
                DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Turu", 0).Value

                DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = miktarDegeri
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox26.Text
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox64.Text

                ' Birim is filled from the stock record only when the cell is empty.
                If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                    DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                End If

                DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr

                ' Uses the same gross and net price derivation as in StokKoduAra.
                Try

                    Dim Vergi As Integer

                    If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        Vergi = 0
                    Else
                        Vergi = CInt(DataGridView4.Item("Kdv_Oran1", 0).Value)
                    End If

                    If fiyatturu = "1-1.Fiyat" Then
                        DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + Vergi) * 0.01)
                    End If
                    If fiyatturu = "2-2.Fiyat" Then
                        DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + Vergi) * 0.01)
                    End If
                    If fiyatturu = "3-3.Fiyat" Then
                        DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + Vergi) * 0.01)
                    End If
                    If fiyatturu = "4-4.Fiyat" Then
                        DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + Vergi) * 0.01)
                    End If

                    DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + Vergi) / 100)
                Catch ex As ArgumentOutOfRangeException
                End Try
                fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
                DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim_Puan", 0).Value
                DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Puan_Degeri", 0).Value
                ' Points are the unit points times the quantity, and point value is the unit value
                ' times those points. For example, Birim_Puan 2 and Miktar 3 give Puan 6; with
                ' Birim_Deger 0.5, Puan_Degeri is 3.
                DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = (DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value)
                DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = (DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value)

                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()
            Case Is > 1
                ' Reports several matches without changing the grid.
                MsgBox("Birden Fazla Urun Bulundu")
        End Select
        Satirtoplamlarial()
    End Sub

#End Region
#Region "Menuler-RightClick"

    Private Sub SatırEkleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        ' Inserts one empty row at the current cell's index, which pushes the current row down.
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

#End Region
#Region "TextBoxGotFocus"

    ''' <summary>
    ''' Marks txtcarikod as focused with a light yellow background and turns Label8 blue. Neither
    ''' handler shown here restores these colours.
    ''' </summary>
    Private Sub TextBox6_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Gives txtcariadi the same focus highlight, with Label7 as its caption.
    ''' </summary>
    Private Sub TextBox7_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub

#End Region

End Class

' Recalculates the sales screen's line amounts and totals and handles edits in the sales grid
' DataGridSatis. OtvHesapla fills the excise columns of the current row from the first row of
' DataGridView6. Satirtoplamal_Satis1 recomputes each line, applies discount rows to the item
' above them, and sums net, VAT and excise into the form-level total fields and toplamnet. It then
' writes the total to the serial display and rebuilds DataGridKurlar with the total in each
' quick-sale currency. The edit and click handlers gate edits by permission code and give an empty
' row type a default.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Net.Dns
Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Uses only row 0 of DataGridView6 as the source for the current sales row. Any failure, such
    ''' as a missing column or a non-numeric cell, is swallowed and leaves the row partly updated.
    ''' </summary>
    Public Sub OtvHesapla()

        Try

            If DataGridView6.Item("Otv", 0).Value = "2-Satıs" Then


                DataGridSatis.Item("OtvTipi", DataGridSatis.CurrentCell.RowIndex).Value = DataGridView6.Item("Otv_Tip", 0).Value


                'oransal
                If DataGridSatis.Item("OtvTipi", DataGridSatis.CurrentCell.RowIndex).Value = "Oran" Then

                    Dim kdvsiz As Double

                    ' The percentage applies to the amount after the row's discount. For example,
                    ' Tutar 200 with Indirim 10 gives kdvsiz 180.
                    kdvsiz = DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value - ((DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value * DataGridSatis.Item("Indirim", DataGridSatis.CurrentCell.RowIndex).Value) / 100)


                    DataGridSatis.Item("Otv", DataGridSatis.CurrentCell.RowIndex).Value = DataGridView6.Item("Otv_Deger", 0).Value
                    ' Continuing the example, an Otv rate of 5 gives OtvTutari 9. A FormatNumber
                    ' digit count of -1 uses the regional default number of decimals.
                    DataGridSatis.Item("OtvTutari", DataGridSatis.CurrentCell.RowIndex).Value = FormatNumber((kdvsiz * DataGridSatis.Item("Otv", DataGridSatis.CurrentCell.RowIndex).Value) / 100, -1)


                End If

                'tutarsal
                If DataGridSatis.Item("OtvTipi", DataGridSatis.CurrentCell.RowIndex).Value = "Tutar" Then

                    ' For a fixed-amount type, the configured value is both the rate shown and the
                    ' excise amount itself.
                    DataGridSatis.Item("Otv", DataGridSatis.CurrentCell.RowIndex).Value = FormatNumber(DataGridView6.Item("Otv_Deger", 0).Value, 2)
                    DataGridSatis.Item("OtvTutari", DataGridSatis.CurrentCell.RowIndex).Value = FormatNumber(DataGridSatis.Item("Otv", DataGridSatis.CurrentCell.RowIndex).Value, 2)

                End If

            Else
                ' Any type other than "2-Satıs" clears the excise columns, so a stale rate from an
                ' earlier product does not stay on the row.
                DataGridSatis.Item("Otv", DataGridSatis.CurrentCell.RowIndex).Value = "0"

                DataGridSatis.Item("OtvTipi", DataGridSatis.CurrentCell.RowIndex).Value = ""
                DataGridSatis.Item("OtvTutari", DataGridSatis.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
                'ÖTV YOKSA 0 OLSUN


            End If
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Rows are processed top to bottom, and a row whose Tur is "Indirim" discounts the nearest
    ''' non-discount row above it. The function reads the form-level totals only after both loops
    ''' finish.
    ''' </summary>
    Public Sub Satirtoplamal_Satis1()

        tutartoplam = 0
        kdvtoplam = 0
        ekvergitoplami = 0
        indirimtoplami = 0
        toplampuanmiktar = 0
        toplampuandeger = 0
        masraftutartoplam = 0
        indirimlitutar = 0
        tutartoplam = 0



        Dim i As Integer
        Dim indirimsiztutar As Double
        Dim indirimlitutarinskta As Double
        Dim indirimlitutartemp As Double
        Dim indirimlitutartemp2 As Double
        Dim intirimorani As Double
        ' Index of the last non-discount row. Discount rows write their result into that row's
        ' NetTutar and KdvTutari1.
        Dim indirimlisatirno As Integer


        For i = 0 To DataGridSatis.RowCount - 1

            If (Not IsDBNull(DataGridSatis.Item("Tutar", i).Value) And DataGridSatis.Item("Tur", i).Value <> "Promosyon") Then


                If Not IsDBNull(DataGridSatis.Item("Miktar", i).Value) And Not IsDBNull(DataGridSatis.Item("BirimFiyat", i).Value) Then

                    ' The unit price is rounded to 4 places before multiplying. For non-discount
                    ' rows this gives Tutar, which then becomes the base for the discount rows
                    ' that follow.
                    DataGridSatis.Item("Tutar", i).Value = (CDbl(DataGridSatis.Item("Miktar", i).Value) * Math.Round(CDbl(DataGridSatis.Item("BirimFiyat", i).Value), 4, MidpointRounding.AwayFromZero))

                    Select Case DataGridSatis.Item("Tur", i).Value
                        Case "Indirim"

                            DataGridSatis.Rows(i).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
                            DataGridSatis.Rows(i).DefaultCellStyle.BackColor = Color.LightGray
                            intirimorani = DataGridSatis.Item("Indirim", i).Value
                            ' Each discount row applies to what remains after earlier discounts,
                            ' so consecutive discounts compound. On a base of 100, a first 10%
                            ' discount takes 10 and leaves 90, and a second 10% discount takes 9
                            ' and leaves 81.
                            indirimlitutartemp = Math.Round(((indirimsiztutar - indirimlitutartemp2) * intirimorani) / 100, 4, MidpointRounding.AwayFromZero)
                            indirimlitutartemp2 = indirimlitutartemp2 + indirimlitutartemp
                            DataGridSatis.Item("Tutar", i).Value = indirimlitutartemp
                            ' The discounted remainder replaces the parent item's NetTutar, and
                            ' its VAT is recomputed from it.
                            DataGridSatis.Item("NetTutar", indirimlisatirno).Value = indirimsiztutar - indirimlitutartemp2
                            DataGridSatis.Item("KdvTutari1", indirimlisatirno).Value = Math.Round(((((CDbl(DataGridSatis.Item("NetTutar", indirimlisatirno).Value) * (CInt(DataGridSatis.Item("Kdv", indirimlisatirno).Value) / 100))))), 4, MidpointRounding.AwayFromZero)
                            DataGridSatis.Item("OtvTutari", i).Value = 0
                            indirimtoplami = indirimtoplami + indirimlitutartemp

                        Case Else

                            ' A new item row resets the discount accumulators, so following
                            ' discount rows start from this row's amount.
                            indirimsiztutar = DataGridSatis.Item("Tutar", i).Value
                            ' NetTutar multiplies by the unrounded unit price, unlike Tutar above.
                            ' VAT is then taken on NetTutar, with Kdv converted by CInt.
                            DataGridSatis.Item("NetTutar", i).Value = Math.Round(((DataGridSatis.Item("Miktar", i).Value * CDbl(DataGridSatis.Item("BirimFiyat", i).Value))), 4, MidpointRounding.AwayFromZero)
                            DataGridSatis.Item("KdvTutari1", i).Value = Math.Round(((DataGridSatis.Item("NetTutar", i).Value * (CInt(DataGridSatis.Item("Kdv", i).Value) / 100))), 4, MidpointRounding.AwayFromZero)
                            DataGridSatis.Item("OtvTutari", i).Value = 0
                            indirimlisatirno = i
                            indirimlitutartemp = 0
                            indirimlitutartemp2 = 0
                            intirimorani = 0

                    End Select


                End If

            End If

            ' Expense rows are also summed separately into masraftutartoplam.
            If (Not IsDBNull(DataGridSatis.Item("Tutar", i).Value) And DataGridSatis.Item("Tur", i).Value = "Masraf") Then

                masraftutartoplam = masraftutartoplam + CDbl(DataGridSatis.Item("NetTutar", i).Value)

            End If

        Next

        ' The second pass totals every row. Discount amounts count only through the parent rows'
        ' reduced NetTutar, because this pass does not set NetTutar on discount rows.
        For i = 0 To DataGridSatis.RowCount - 1

            kdvtoplam = kdvtoplam + CDbl(DataGridSatis.Item("KdvTutari1", i).Value)
            ekvergitoplami = ekvergitoplami + CDbl(DataGridSatis.Item("OtvTutari", i).Value)
            tutartoplam = tutartoplam + CDbl(DataGridSatis.Item("NetTutar", i).Value)

        Next

        ' For example, a net amount of 81 at 18% VAT with no excise gives 95.58.
        toplamnet = tutartoplam + ekvergitoplami + kdvtoplam


        Label11.Text = FormatNumber(toplamnet, 2)

        ikontemizle()
        rakamtemizle()


        ' This step only runs when the serial port is already open. It writes fixed control bytes,
        ' then the total with a dot as decimal separator, one character at a time, then a closing
        ' byte.
        If lcdport.IsOpen Then


            lcdport.Write(New Byte() {12}, 0, 1)


            lcdport.Write(New Byte() {27}, 0, 1)
            lcdport.Write(New Byte() {115}, 0, 1)
            lcdport.Write(New Byte() {50}, 0, 1)
            Dim şeyi As String = FormatNumber(toplamnet, 2).ToString.Replace(",", ".")
            Dim sondr As Char() = şeyi.ToCharArray
            lcdport.Write(New Byte() {27}, 0, 1)
            lcdport.Write(New Byte() {81}, 0, 1)
            lcdport.Write(New Byte() {65}, 0, 1)
            For j As Integer = 0 To sondr.Length - 1
                lcdport.Write(sondr(j) & "")
            Next
            lcdport.Write(New Byte() {13}, 0, 1)

        End If 'lcd



        Dim dtb As New DataTable
        Dim ds As New DataSet
        Dim tm As String
        ' Converts the total to a dot-decimal string for SQL. This assumes the culture formats
        ' with a comma, so "95,58" becomes "95.58".
        tm = toplamnet
        tm = tm.Replace(".", "")
        tm = tm.Replace(",", ".")

        ' Each quick-sale currency of the logged-in branch returns the total divided by that
        ' currency's Tur_1 rate.
        Dim komut As String = "Select Sembol , @tutar/Tur_1 as DovizTutar  from TBLDOVKUR where Hizli_Satis='True' And Sirket_Kodu=@subekodu"
        Dim sorgu As New SqlCommand(komut, baglanti)
        sorgu.Parameters.AddWithValue("@tutar", tm)
        sorgu.Parameters.AddWithValue("@subekodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlDataAdapter(sorgu)

        da.Fill(dtb)
        ' The grid is rebuilt from scratch on every recalculation, with one column per currency
        ' symbol.
        DataGridKurlar.Columns.Clear()
        DataGridKurlar.Rows.Clear()

        For Each satir As DataRow In dtb.Rows
            DataGridKurlar.Columns.Add(satir("Sembol").ToString, satir("Sembol").ToString)
            DataGridKurlar.Columns(satir("Sembol").ToString).Width = 150
            DataGridKurlar.Columns(satir("Sembol").ToString).DefaultCellStyle.Font = New Font("LCD", 25, FontStyle.Regular)
            DataGridKurlar.Columns(satir("Sembol").ToString).DefaultCellStyle.ForeColor = Color.Red
            DataGridKurlar.Columns(satir("Sembol").ToString).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            DataGridKurlar.ColumnHeadersDefaultCellStyle.Font = New Font("Tahoma", 15, FontStyle.Regular)
            DataGridKurlar.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        ' Only one display row is added, and it holds the converted amount under each symbol.
        DataGridKurlar.Rows.Insert(0, 1)
        DataGridKurlar.Rows(0).Height = 53
        For Each satir As DataRow In dtb.Rows
            DataGridKurlar.Item(satir("Sembol").ToString, 0).Value = FormatNumber(satir("DovizTutar").ToString, 2)
        Next

        DataGridKurlar.ClearSelection()
        DataGridKurlar.Refresh()

        TextBox2.Text = 1


    End Sub
    ''' <summary>
    ''' Runs the totals first, so Parabirimicevir is called after the totals have been refreshed.
    ''' </summary>
    Public Sub Satirtoplamlarial()

        Satirtoplamal_Satis1()
        Parabirimicevir()



    End Sub

    ''' <summary>
    ''' Yetki_Sorgula reports through bl whether the user holds the permission code. kdvli_fiyat and
    ''' kdvli_tutar require "817", and Miktar requires "818". A missing permission cancels the edit.
    ''' </summary>
    Private Sub DataGridSatis_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DataGridSatis.CellBeginEdit

        Dim bl As Boolean

        If DataGridSatis.CurrentCell.ColumnIndex = DataGridSatis.Columns("kdvli_fiyat").Index Then


            Call Yetki_Sorgula("817", bl)

            If bl = True Then
            Else
                e.Cancel = True
                Exit Sub
            End If

        End If

        If DataGridSatis.CurrentCell.ColumnIndex = DataGridSatis.Columns("Miktar").Index Then

            ' bl is reset before each check so that an earlier result cannot grant this one.
            bl = False
            Call Yetki_Sorgula("818", bl)

            If bl = True Then
            Else
                e.Cancel = True
                Exit Sub
            End If

        End If

        If DataGridSatis.CurrentCell.ColumnIndex = DataGridSatis.Columns("kdvli_tutar").Index Then

            bl = False
            Call Yetki_Sorgula("817", bl)

            If bl = True Then
            Else
                e.Cancel = True
            End If

        Else

        End If

    End Sub

    Private Sub DataGridSatis_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridSatis.CellClick
        ' An empty or unset type becomes "Malzeme", so the row is treated as an ordinary item in
        ' the totals. In VB, an unset (Nothing) value compares equal to "".
        If DataGridSatis.Item("Tur", DataGridSatis.CurrentCell.RowIndex).Value = "" Then DataGridSatis.Item("Tur", DataGridSatis.CurrentCell.RowIndex).Value = "Malzeme"
    End Sub

End Class

' Looks up stock records and writes them into the lines grid DataGridKalemler, using DataGridView4
' as a scratch grid that holds each query result so the code can read its first row. StokKoduAra
' fills the current line from its typed stock code. barkodkoduara parses a scanned barcode, merges
' it into an existing line or inserts a new line at the top, then calls Satirtoplamlarial. Both
' use the shared baglanti connection, the company code from FrmGiris.txtsubekodu, and the form
' fields kdvstr and fiyatturu, and both also set fiyatbirimi. The remaining handlers insert a
' blank line and highlight focused header fields.
Imports System.Data.SqlClient

Partial Public Class FrmSatisIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every write below targets DataGridKalemler.CurrentCell.RowIndex, so a current cell must
    ''' exist before this is called.
    ''' </summary>
    Public Sub StokKoduAra()
        Dim bs7 As New BindingSource, ds7 As New DataSet
        Dim sql7 As String = ("SELECT  Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Satis_Fiyati1,Satis_Fiyati2,Satis_Fiyati3,Satis_Fiyati4,Fiyat_Birimi  FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu")
        Dim cmd7 As New SqlClient.SqlCommand(sql7, baglanti)
        cmd7.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Convert.ToString turns an empty or DBNull cell into an empty string, so the parameter is
        ' never Nothing.
        cmd7.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        Dim da7 As New SqlClient.SqlDataAdapter(cmd7)
        da7.Fill(ds7, "TBLSTOKStokKodu")
        bs7.DataSource = ds7.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = bs7
        DataGridView4.Refresh()
        ' The line is filled only when the query returns exactly one row. With no match or several
        ' matches, the line is left untouched.
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Barkod", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value

            Dim sbtdepoadiA As Object

            ' The warehouse text is split on "-". For example, "01-Merkez" gives Depo_Kodu "01"
            ' and Depo_Adi "Merkez". The loop exits after one pass, so any parts after the second
            ' are ignored.
            sbtdepoadiA = Split(sbtdepoadi, "-", -1, CompareMethod.Text)
            Dim X1 As Integer
            For X1 = 0 To UBound(sbtdepoadiA)
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = sbtdepoadiA(X1)
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = sbtdepoadiA(X1 + 1)
                Exit For
            Next
            ' When kdvstr is "Hariç", the rate used below is 0. Both Birim_Fiyat2 and Birim_Fiyat
            ' then equal the raw sale price.
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            ' Only ArgumentOutOfRangeException is swallowed here. Any other exception raised while
            ' pricing propagates to the caller.
            Try
                Dim kdvoranip As Integer
                If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    kdvoranip = 0
                Else
                    kdvoranip = DataGridView4.Item("Kdv_Oran1", 0).Value
                End If

                ' Gross price = sale price × (100 + rate) × 0.01, e.g. 100 at 18% gives 118.
                ' The factor 0.01 is the same under every culture. If
                ' fiyatturu matches none of the four, Birim_Fiyat2 is left as it was.
                If fiyatturu = "1-1.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + kdvoranip) * 0.01)
                If fiyatturu = "2-2.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + kdvoranip) * 0.01)
                If fiyatturu = "3-3.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + kdvoranip) * 0.01)
                If fiyatturu = "4-4.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + kdvoranip) * 0.01)

                ' The net price divides the gross price by the same factor, which recovers the
                ' list price. For example, 118 / (118 / 100) = 100.
                DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdvoranip) / 100)
            Catch ex As ArgumentOutOfRangeException

            End Try

            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value

            ' The extra tax rate and tax amount are reset to 0 each time a line is filled from
            ' stock.
            DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
    End Sub

    ''' <summary>
    ''' The first two characters select a prefix row in tblbrkdayr, which gives Bolen and Aciklama.
    ''' Take "271234500250" with "Gramaj" and Bolen 1000: stock barcode CInt("12345") = "12345" and
    ''' quantity 250 / 1000 = 0.25. "Adet" multiplies the quantity instead, so Bolen 1 gives 250.
    ''' </summary>
    Public Sub barkodkoduara(ByVal barkod As String)
        Dim BolenBarkod As Double
        Dim BolenBarkod2 As Integer
        Dim Stok_Barkod As String
        Dim Stok_Aciklama As String
        ' If no prefix row exists, or its columns are null, Bolen stays 0 and Aciklama stays
        ' empty. An empty Aciklama selects the whole-barcode path below.
        BolenBarkod2 = 0
        Stok_Aciklama = ""
        Dim dtOnek As New DataTable
        Dim cmdOnek As New SqlClient.SqlCommand("Select Bolen, Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        cmdOnek.Parameters.AddWithValue("@Barkod_Oneki", Microsoft.VisualBasic.Left(barkod, 2))
        cmdOnek.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim daOnek As New SqlClient.SqlDataAdapter(cmdOnek)
        daOnek.Fill(dtOnek)
        If dtOnek.Rows.Count > 0 Then
            If Not IsDBNull(dtOnek.Rows(0)("Bolen")) Then BolenBarkod2 = CInt(dtOnek.Rows(0)("Bolen"))
            If Not IsDBNull(dtOnek.Rows(0)("Aciklama")) Then Stok_Aciklama = Convert.ToString(dtOnek.Rows(0)("Aciklama"))
        End If
        If Stok_Aciklama = "Gramaj" Then
            ' CInt drops leading zeros, so "00123" becomes "123". That shortened text is what is
            ' matched against TBLSTOK.Barkod.
            Stok_Barkod = CInt(Mid(barkod, 3, 5))
            BolenBarkod = CDbl(Mid(barkod, 8, 5)) / BolenBarkod2
        End If
        If Stok_Aciklama = "Adet" Then
            Stok_Barkod = CInt(Mid(barkod, 3, 5))
            BolenBarkod = CDbl(Mid(barkod, 8, 5)) * BolenBarkod2
        End If
        If Stok_Aciklama = "" Then
            Stok_Barkod = barkod
            ' The plain-barcode quantity comes from TextBox63, which is reset to 1 after every
            ' add, so a scan counts as 1 unless the user typed another number.
            BolenBarkod = TextBox63.Text
        End If
        Dim bs As New BindingSource, ds As New DataSet
        Dim sql As String = (" Select  *  FROM    TBLSTOK   WHERE     ( Barkod = @Barkod) AND ( Sirket_Kodu = @Sirket_Kodu) ")
        Dim cmd As New SqlClient.SqlCommand(sql, baglanti)
        ' If Aciklama is neither "Gramaj", "Adet" nor empty, Stok_Barkod stays Nothing and the
        ' query runs with an empty barcode.
        cmd.Parameters.AddWithValue("@Barkod", If(Stok_Barkod, ""))
        cmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlClient.SqlDataAdapter(cmd)
        da.Fill(ds, "TBLSTOKBarkod")
        bs.DataSource = ds.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = bs
        DataGridView4.Refresh()
        ' A count of zero falls through with no change and no message. Totals are still recomputed
        ' at the end.
        Select Case DataGridView4.RowCount
            Case 1
                ' Lines are matched on trimmed Barkod_Kodu, which stores the parsed barcode.
                ' Repeated weighed scans of the same item therefore merge, for example Miktar 2
                ' plus 0.25 gives 2.25. Exit Select on the first match skips the insert below.
                For Each drer As DataGridViewRow In DataGridKalemler.Rows
                    If Trim(drer.Cells("Barkod_Kodu").Value) = Trim(Stok_Barkod) Then
                        drer.Cells("Miktar").Value = drer.Cells("Miktar").Value + BolenBarkod

                        TextBox63.Text = 1
                        ' The text in TextBox62 is selected and focused so the next scan replaces
                        ' it.
                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        Exit Select
                    End If
                Next

                ' The new line goes to the top, and the current cell moves onto it so every
                ' CurrentCell-based write below fills row 0.
                DataGridKalemler.Rows.Insert(0, 1)
                Me.DataGridKalemler.CurrentCell = Me.DataGridKalemler.Rows(0).Cells(0)
                DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Stok_Barkod
                DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
                DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
                DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
                DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Turu", 0).Value
                DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = BolenBarkod
                ' The warehouse here comes from TextBox26 and TextBox64, not from splitting
                ' sbtdepoadi as StokKoduAra does.
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox26.Text
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox64.Text
                ' In VB, Nothing compares equal to "", so a freshly inserted line receives the
                ' stock's Fiyat_Birimi.
                If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
                ' Pricing is the same as in StokKoduAra: the gross price from the
                ' fiyatturu-selected sale price, then the net price divided back out.
                Try
                    Dim kdvoranip As Integer
                    If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        kdvoranip = 0
                    Else
                        kdvoranip = DataGridView4.Item("Kdv_Oran1", 0).Value
                    End If

                    If fiyatturu = "1-1.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + kdvoranip) * 0.01)
                    If fiyatturu = "2-2.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + kdvoranip) * 0.01)
                    If fiyatturu = "3-3.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + kdvoranip) * 0.01)
                    If fiyatturu = "4-4.Fiyat" Then DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + kdvoranip) * 0.01)

                    DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdvoranip) / 100)
                Catch ex As ArgumentOutOfRangeException

                End Try

                fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value

                DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0

                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()
            Case Is > 1
                MsgBox("Birden Fazla Urun Bulundu")
        End Select

        ' Line totals are recomputed after every scan, whether a line was merged, inserted, or
        ' nothing matched.
        Call Satirtoplamlarial()
    End Sub

    ''' <summary>
    ''' A blank line is inserted above the current line, pushing the current line down. This
    ''' requires a current cell.
    ''' </summary>
    Private Sub SatırEkleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SatırEkleToolStripMenuItem.Click
        DataGridKalemler.Rows.Insert(DataGridKalemler.CurrentCell.RowIndex, 1)
    End Sub

    ''' <summary>
    ''' Focusing txtcarikod tints it light yellow and turns Label8 blue. Nothing in this code
    ''' restores those colors.
    ''' </summary>
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub

    ''' <summary>
    ''' Focusing txtcariadi likewise tints it and turns Label7 blue.
    ''' </summary>
    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub

End Class

' Shows monthly net sales totals from TBL_SGFATURA for the company code in FrmGiris, optionally
' narrowed to one customer code, plus a grand total. Button2 opens the customer list form under
' the same MDI parent. Button1 picks a query from the two text boxes, runs it over the connection
' baglanti, and binds the result to DataGridToplamlar.
Imports System.Data.Common
Imports System.Data.SqlClient
Public Class FrmSatisRaporu

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' The shared default instance gets its title text before Temizle and Show, then its
        ' TextBox1 is cleared and focused.
        FrmCariListe.MdiParent = Me.MdiParent
        FrmCariListe.TextBox6.Text = "Cari Bazda Satıs Raporu"
        FrmCariListe.Temizle()
        FrmCariListe.Show()
        FrmCariListe.TextBox1.Clear()
        FrmCariListe.TextBox1.Focus()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim sorgu As String = ""

        ' Both boxes filled filters by company and customer; both empty filters by company only; a
        ' mixed case leaves sorgu empty, so the method exits with the grid and total unchanged.
        If TextBox1.Text <> "" And TextBox2.Text <> "" Then


            ' SET LANGUAGE Turkish makes MONTHNAME return Turkish names; grouping ignores the
            ' year, so January of two years sums into one row, ordered by month number.
            sorgu = " SET LANGUAGE Turkish   SELECT     { fn MONTHNAME(Tarih) } AS Ay, SUM(Net_Tutar) AS Toplam, MONTH(Tarih) AS Aysayi   FROM         dbo.TBL_SGFATURA   WHERE     (F = '0') " &
" AND Sirket_Kodu=@SirketKodu" &
" AND Cari_Kodu=@CariKodu" &
" " &
" GROUP BY  { fn MONTHNAME(Tarih) },MONTH(Tarih) ORDER BY Aysayi ASC "

            Dim nettutar As Double
            ' The total query doubles single quotes inside its concatenated values.
            Call dbldeger_al("SELECT SUM(Net_Tutar) as nettutar FROM TBL_SGFATURA WHERE F=0 AND Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'  AND Cari_Kodu='" & TextBox1.Text.Replace("'", "''") & "' ", "nettutar", 0, nettutar)
            TxtGenelToplam.Text = FormatNumber(nettutar, 2)

        End If


        If TextBox1.Text = "" And TextBox2.Text = "" Then

            sorgu = " SET LANGUAGE Turkish   SELECT     { fn MONTHNAME(Tarih) } AS Ay, SUM(Net_Tutar) AS Toplam, MONTH(Tarih) AS Aysayi   FROM         dbo.TBL_SGFATURA   WHERE     (F = '0') " &
" AND Sirket_Kodu=@SirketKodu" &
" " &
" GROUP BY  { fn MONTHNAME(Tarih) },MONTH(Tarih) ORDER BY Aysayi ASC "

            Dim nettutar As Double
            Call dbldeger_al("SELECT SUM(Net_Tutar) as nettutar FROM TBL_SGFATURA WHERE F=0 AND Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "nettutar", 0, nettutar)
            TxtGenelToplam.Text = FormatNumber(nettutar, 2)

        End If

        If sorgu = "" Then Exit Sub

        Dim BndSrc As New BindingSource

        Dim ds As New DataSet
        Dim command As New SqlCommand(sorgu, baglanti)
        command.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        ' @CariKodu is added even when the company-only query does not use it.
        command.Parameters.AddWithValue("@CariKodu", TextBox1.Text)
        Dim adapter As New SqlDataAdapter(command)

        adapter.Fill(ds, "fat")
        BndSrc.DataSource = ds.Tables("fat")

        DataGridToplamlar.DataSource = BndSrc

        ' Toplam and Aysayi are the query aliases; Aysayi is hidden since it only drives the
        ' ordering.
        DataGridToplamlar.Columns("Toplam").DefaultCellStyle.Format = "N2"
        DataGridToplamlar.Columns("Toplam").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DataGridToplamlar.Columns("Aysayi").Visible = False
        DataGridToplamlar.Refresh()

    End Sub
End Class

' Imports an incoming invoice: the menu action finds the selected row's invoice by uuid in
' Gelenicealınmayanft, fills FrmGelenFatura's line grid from its lines, then runs KodOku and shows
' that form. Row headers of the incoming-invoice grid are drawn with an "X", and a click on a row
' header calls Kaldir.
Imports System.ComponentModel
Imports Microsoft.Win32
Imports ExcelDataReader
Imports System.Drawing.Text

Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form


    Private Sub IceAktarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MenuItemIceAktar.Click
        ' First throws if no item in the list has the current row's uuid.
        Dim ft = (From c As GelenFatura.Item In Gelenicealınmayanft.items
                  Where c.uuid = DataGridGelenFaturalar.Item("uuid", DataGridGelenFaturalar.CurrentCell.RowIndex).Value
                  Select c).First
        FrmGelenFatura.txtuuid.Text = DataGridGelenFaturalar.Item("uuid", DataGridGelenFaturalar.CurrentCell.RowIndex).Value
        Dim Birim As String
        Dim iz As Integer
        Dim oran As String
        Dim tutar As Double
        FrmGelenFatura.DataGridKalemler.Rows.Clear()
        For kk = 0 To ft.lines.Count - 1
            FrmGelenFatura.DataGridKalemler.Rows.Insert(kk, 1)
            FrmGelenFatura.DataGridKalemler.Item("KayitliStokKodu", kk).Value = ""
            FrmGelenFatura.DataGridKalemler.Item("KayitliStokAdi", kk).Value = ""
            FrmGelenFatura.DataGridKalemler.Item("GelenUrunKodu", kk).Value = ft.lines(kk).sellers_id
            ' When sellers_id equals name, name adds nothing beyond the code, so description is
            ' shown as the product name.
            If ft.lines(kk).sellers_id = ft.lines(kk).name Then
                FrmGelenFatura.DataGridKalemler.Item("GelenUrunAdi", kk).Value = ft.lines(kk).description
            Else
                FrmGelenFatura.DataGridKalemler.Item("GelenUrunAdi", kk).Value = ft.lines(kk).name
            End If
            FrmGelenFatura.DataGridKalemler.Item("GelenBirimFiyat", kk).Value = ft.lines(kk).price
            ' Quotes in the unit code are doubled so the value stays inside the SQL string
            ' literal.
            strdeger_al("SELECT Birim FROM TBLSTBIRIM WHERE Birim_Kodu='" & Replace(ft.lines(kk).quantity_unit, "'", "''") & "' ", "Birim", "", Birim)
            FrmGelenFatura.DataGridKalemler.Item("GelenBirim", kk).Value = Birim
            FrmGelenFatura.DataGridKalemler.Item("GelenMiktar", kk).Value = ft.lines(kk).quantity
            If ft.lines(kk).allowances IsNot Nothing Then
                tutar = 0
                For iz = 0 To ft.lines(kk).allowances.Count - 1
                    ' A multiplier gives the rate directly, e.g. 0.1 becomes "10".
                    If ft.lines(kk).allowances(iz).multiplier > 0 Then
                        oran = oran & " " & ft.lines(kk).allowances(iz).multiplier * 100
                    ElseIf ft.lines(kk).allowances(iz).base_amount <> 0 Then
                        If iz > 0 Then
                            tutar += ft.lines(kk).allowances(iz - 1).amount
                        Else
                            tutar = 0
                        End If
                        oran = oran & " " & FormatNumber((ft.lines(kk).allowances(iz).amount / (ft.lines(kk).allowances(iz).base_amount - tutar)) * 100, 2)
                    End If
                Next
            End If
            ' Rates are space-joined, e.g. " 10 5"; oran is cleared afterwards so one line's rates
            ' do not carry into the next.
            FrmGelenFatura.DataGridKalemler.Item("Indirim", kk).Value = oran
            oran = ""
        Next
        FrmGelenFatura.KodOku()
        FrmGelenFatura.Show()

    End Sub

    Private Sub DataGridGelenFaturalar_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridGelenFaturalar.CellPainting
        ' Only row headers (column -1) are drawn; the last row is left unmarked.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridGelenFaturalar.Rows.Count - 1 Then
            Dim caption = "X"
            Dim szf = e.Graphics.MeasureString(caption, DataGridGelenFaturalar.Font)

            ' Places the X 4 pixels from the header's right edge, centred vertically.
            Dim pf = New PointF(e.CellBounds.Width - (szf.Width + 4), e.CellBounds.Y + (e.CellBounds.Height / 2 - szf.Height / 2))

            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(caption, DataGridGelenFaturalar.Font, System.Drawing.Brushes.Black, pf)
            ' Handled stops the default painting from drawing over the X.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A click anywhere on the header, not only on the X, calls Kaldir.
    ''' </summary>
    Private Sub DataGridGelenFaturalar_RowHeaderMouseClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridGelenFaturalar.RowHeaderMouseClick
        Kaldir()
    End Sub

End Class

' Handles barcode-box keys on the sales form: it highlights the box on focus and routes each key
' press in TxtBarkod to one action. Function keys either set a mode field behind a Yetki_Sorgula
' check or run the payment buttons' handlers in sequence. Plus and minus change the quantity of
' the grid's current row and recompute that row's price columns before Satirtoplamlarial runs.
' Enter sends the typed text to barkodkoduara_satis1, and F12 or * stores a quantity in TextBox2
' first.
Imports System.IO.Ports
Imports System.Net.Mail
Imports RestSharp
Imports System.DateTime
Imports System.Web.Script.Serialization
Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TxtBarkod.GotFocus

        ' Tints the box and selects its existing text (up to 100 characters), so the next scan or
        ' typed barcode overwrites the previous one instead of appending to it.
        TxtBarkod.BackColor = Color.LightYellow
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100

    End Sub

    ''' <summary>
    ''' Each key is tested in its own If, but a key press has one KeyCode, so at most one
    ''' function-key or grid branch runs. The Add and Subtract branches clear TxtBarkod, so the
    ''' barcode block at the end is then skipped.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TxtBarkod.KeyDown
        Dim sayi As Integer
        Dim gelen_deger As Boolean
        If e.KeyCode = Keys.F8 Then
            ' The mode change below happens only when gelen_deger is True after Yetki_Sorgula with
            ' code 804. Otherwise a critical message box shows the executable path and TextBox13
            ' keeps its value.
            Call Yetki_Sorgula("804", gelen_deger)
            If gelen_deger = True Then

                TextBox13.Text = "I"

            Else
                MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." &
                Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) &
                "Gecerli Modul : Yönetim\Yetkilendirme",
                MsgBoxStyle.Critical + vbHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            ' F9 mirrors F8 but uses code 803, the same code the Enter branch checks before a
            ' barcode lookup.
            Call Yetki_Sorgula("803", gelen_deger)
            If gelen_deger = True Then

                TextBox13.Text = "S"
            Else
                MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." &
                Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) &
                "Gecerli Modul : Yönetim\Yetkilendirme",
                MsgBoxStyle.Critical + vbHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F5 Then
            ' Runs the three button handlers in this fixed order, as if the buttons were clicked
            ' one after another. The sender is the Integer 1 and the KeyEventArgs is passed on, so
            ' any handler that casts sender or e to a control or mouse type would see these values
            ' instead.
            BtnOdemeAl_Click(1, e)
            BtnOdemeAl_Nakit_Click(1, e)
            BtnSatisiTamamla_Click(1, e)
        End If
        If e.KeyCode = Keys.F6 Then
            ' F6 follows the same sequence as F5 but calls the BtnOdemeAl_KK handler in the middle
            ' step instead of the cash one.
            BtnOdemeAl_Click(1, e)
            BtnOdemeAl_KK_Click(1, e)
            BtnSatisiTamamla_Click(1, e)
        End If
        If e.KeyCode = Keys.F1 Then
            ' F1 to F4 all use code 814 and differ only in the text they write to ToolStripLabel5.
            Call Yetki_Sorgula("814", gelen_deger)
            If gelen_deger = True Then

                ToolStripLabel5.Text = "F1"

            Else
                MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." &
                Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) &
                "Gecerli Modul : Yönetim\Yetkilendirme",
                MsgBoxStyle.Critical + vbHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F2 Then
            Call Yetki_Sorgula("814", gelen_deger)
            If gelen_deger = True Then

                ToolStripLabel5.Text = "F2"

            Else
                MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." &
                Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) &
                "Gecerli Modul : Yönetim\Yetkilendirme",
                MsgBoxStyle.Critical + vbHelp, "© Cyletix Yazılım")
            End If

        End If
        If e.KeyCode = Keys.F3 Then
            Call Yetki_Sorgula("814", gelen_deger)
            If gelen_deger = True Then

                ToolStripLabel5.Text = "F3"

            Else
                MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." &
                Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) &
                "Gecerli Modul : Yönetim\Yetkilendirme",
                MsgBoxStyle.Critical + vbHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F4 Then
            Call Yetki_Sorgula("814", gelen_deger)
            If gelen_deger = True Then

                ToolStripLabel5.Text = "F4"

            Else
                MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." &
                Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) &
                "Gecerli Modul : Yönetim\Yetkilendirme",
                MsgBoxStyle.Critical + vbHelp, "© Cyletix Yazılım")
            End If

        End If
        ' Raises the current row's quantity by 1 and rebuilds its totals from kdvli_fiyat and Kdv.
        ' Example: kdvli_fiyat 118, Kdv 18, Miktar 1→2 gives Tutar round(118/1.18*2)=200,
        ' BirimFiyat 200/2=100, KdvTutari1 round((118-100)*2)=36, kdvli_tutar 236.
        If e.KeyCode = Keys.Add AndAlso DataGridSatis.CurrentCell IsNot Nothing Then
            Dim sayi1 As Double
            sayi1 = DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value
            TxtBarkod.Clear()
            ' SuppressKeyPress keeps the + character out of the just-cleared barcode box.
            e.SuppressKeyPress = True
            DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value = sayi1 + 1

            DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value =
              Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value / ((100 + DataGridSatis.Item("Kdv",
             DataGridSatis.CurrentCell.RowIndex).Value) / 100) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero)

            ' BirimFiyat is derived from the already rounded Tutar, so it must be computed after
            ' Tutar. KdvTutari1 reads BirimFiyat in turn, which makes the order of these
            ' assignments matter.
            DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(
             DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero) /
             DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value

            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value =
             Math.Round(Convert.ToDecimal((DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value - DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero)

            DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value =
             Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero)

            ' kdvli_fiyat is rounded to 2 places only after the other columns have used its
            ' unrounded value.
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value =
             Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero)

            ' Satirtoplamlarial runs after all row cells are updated, so it sees the new values.
            Satirtoplamlarial()

        End If
        If e.KeyCode = Keys.Subtract AndAlso DataGridSatis.CurrentCell IsNot Nothing Then
            Dim sayi1 As Double
            sayi1 = DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value
            TxtBarkod.Clear()
            e.SuppressKeyPress = True
            ' A decrement that would leave the quantity at 0 or below is refused. For example, 1
            ' stays 1 and 0.5 stays 0.5. The box has already been cleared and the key suppressed,
            ' so the minus sign still does not appear.
            If sayi1 - 1 <= 0 Then
                Exit Sub
            End If
            DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value = sayi1 - 1

            DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value =
               Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value / ((100 + DataGridSatis.Item("Kdv",
             DataGridSatis.CurrentCell.RowIndex).Value) / 100) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero)

            DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(
             DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero) /
             DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value

            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value =
             Math.Round(Convert.ToDecimal((DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value - DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero)

            DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value =
             Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero)

            ' Same recalculation as the Add branch, applied to the lowered quantity.
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value =
          Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value), 2, MidpointRounding.AwayFromZero)
            Satirtoplamlarial()

        End If
        If Not TxtBarkod.Text = "" Then
            ' F12 or * moves the typed quantity into TextBox2 and empties the box; text that is no
            ' number leaves the quantity as it was. The Enter check below cannot match on the
            ' same key press.
            If e.KeyCode = Keys.F12 Or e.KeyCode = Keys.Multiply Then

                If IsNumeric(TxtBarkod.Text) Then TextBox2.Text = TxtBarkod.Text
                TxtBarkod.Clear()
                e.SuppressKeyPress = True
            End If
            sayi = 0

            ' With permission code 803, the box text goes to barkodkoduara_satis1. Afterwards
            ' focus and a full selection go to txtstokadihk if Panel3 is visible at that point, or
            ' otherwise back to TxtBarkod for the next scan.
            If e.KeyCode = Keys.Enter Then
                Call Yetki_Sorgula("803", gelen_deger)
                If gelen_deger = True Then
                    barkodkoduara_satis1(TxtBarkod.Text)
                    If Panel3.Visible = True Then

                        txtstokadihk.SelectionStart = 0
                        txtstokadihk.SelectionLength = 100
                        txtstokadihk.Focus()
                    Else
                        TxtBarkod.SelectionStart = 0
                        TxtBarkod.SelectionLength = 100
                        TxtBarkod.Focus()
                    End If
                Else
                    MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." &
                        Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) &
                        "Gecerli Modul : Yönetim\Yetkilendirme",
                        MsgBoxStyle.Critical + vbHelp, "© Cyletix Yazılım")
                    ' When permission is refused, the barcode is left in the box but selected, so
                    ' the next scan replaces it.
                    TxtBarkod.SelectionStart = 0
                    TxtBarkod.SelectionLength = 100
                    TxtBarkod.Focus()
                End If
            End If

        End If

    End Sub
End Class

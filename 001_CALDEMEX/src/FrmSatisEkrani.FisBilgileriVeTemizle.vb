' Drives the sales grid of a quick-sale screen: it numbers row headers, clears the whole sale or
' deletes one line, loads a saved receipt into the grid, and maps function keys to actions. Clear
' and delete each check a permission code through Yetki_Sorgula, which sets a Boolean passed by
' reference, and may ask for confirmation depending on a company parameter. Both write a
' plain-text log of the removed lines to a Dosya folder under the startup path before changing the
' grid, then recompute totals with Satirtoplamlarial and return focus to the barcode box.
' Form-wide state such as bekleyenfis, the connection baglanti and the branch code on FrmGiris
' links these handlers to the rest of the form.
Imports System.Management
Imports ExcelDataReader
Imports System.Drawing
Imports Ionic.Zip
Imports System.IO
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Math
Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only on row header cells (ColumnIndex -1) of real rows and replaces their default look
    ''' with a 1-based row number, so row index 4 shows "5".
    ''' </summary>
    Private Sub DataGridSatis_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridSatis.CellPainting
        ' when the row header is painted, draw the row number
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridSatis.Rows.Count Then
            ' select what you want to draw and calculate its size and the point to draw it at
            Dim s As String = (e.RowIndex + 1).ToString
            ' The measured size places the text flush right in the header and vertically centred:
            ' with a header 22 high and text 14 high, the text starts 4 below the cell top.
            Dim stringSize As SizeF = e.Graphics.MeasureString(s, DataGridSatis.Font)
            Dim newPoint As PointF = New PointF(e.CellBounds.Width - stringSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - stringSize.Height / 2))
            ' let the cell clear its background first
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(s, DataGridSatis.Font, Brushes.Black, newPoint)
            ' Marking the event handled stops the grid from painting its default header over the
            ' number that was just drawn.
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Clears the whole sale under permission 807, asking first only when the "Temizle Sorulsun"
    ''' parameter is "1", and starts a fresh receipt number when a held receipt was open.
    ''' </summary>
    Private Sub BtnTemizle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTemizle.Click
        Dim izin As Boolean
        ' Yetki_Sorgula writes its answer into izin by reference; izin starts False.
        Call Yetki_Sorgula("807", izin)
        Dim len As String
        If izin = True Then
            ' strdeger_al fills len with the parameter value for this company; any value other
            ' than "1" skips the question.
            Call strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Temizle Sorulsun' AND Sirket_Kodu='" & sirketkodu & "'", "Parametre_Degeri", "", len)
            Dim mymsg As Integer
            If len = "1" Then
                mymsg = MsgBox("Uyarı : " & ControlChars.Cr & "TUM URUNLER SILINECEKTIR. DEVAM EDILSIN MI ?" & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Else
                ' Without the prompt the clear goes ahead as if confirmed.
                mymsg = vbYes
            End If

            If mymsg = vbYes Then
                ' The log name carries the time to the second. Opening the file comes before the
                ' grid is touched, so if the Dosya folder is missing and the writer throws, the
                ' sale stays as it was.
                Using writer As StreamWriter = New StreamWriter(Application.StartupPath & "\Dosya\" & "clr_" & Format(DateTime.Now, "dd_MM_yyyy_HH_mm_ss") & ".txt") ' Proje Dizini \Dosya
                    writer.WriteLine("Tarih : " & DateTime.Now)
                    writer.WriteLine("Islemno : " & Me.toollblislemno.Text & "    Fis No: " & Me.toolfisno.Text)
                    writer.WriteLine("")
                    Dim i As Integer
                    For i = 0 To DataGridSatis.RowCount - 1
                        ' Each log line holds name, quantity, the Kdv price to two decimals and
                        ' the Kdv line total, read from the rows before they are cleared.
                        writer.WriteLine(Me.DataGridSatis.Rows(i).Cells("StokAdi").Value & "             " & Me.DataGridSatis.Rows(i).Cells("Miktar").Value & " x " & FormatNumber(Me.DataGridSatis.Rows(i).Cells("kdvli_fiyat").Value, 2) & "=" & Me.DataGridSatis.Rows(i).Cells("kdvli_tutar").Value)
                    Next
                    writer.WriteLine("")
                    ' toplamnet still holds the sale total here, because totals are recomputed
                    ' only after the clear.
                    writer.WriteLine("Tutar : " & FormatNumber(Me.toplamnet, 2))
                End Using
                DataGridSatis.Rows.Clear()
                Txtnotlar.Clear()
                ' For a held receipt, a new number is fetched and saved for "HIZLI SATIS", joined
                ' into TextBox7, and a new process number is taken, so the next sale does not
                ' reuse the held one.
                If bekleyenfis = True Then
                    Call Numara_Getir("HIZLI SATIS", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                    Call Numara_Kaydet(seri, kod1, ayrac, kod2, "HIZLI SATIS", FrmGiris.txtsubekodu.Text)
                    Me.TextBox7.Text = seri & kod1 & ayrac & kod2
                    bekleyenfis = False
                    Me.toollblislemno.Text = IslemNoGetir()
                End If
                ikontemizle()
                rakamtemizle()
                ' Recomputing after the rows are gone brings the totals down to an empty sale.
                Call Satirtoplamlarial()
                TextBox16.Text = FormatNumber(0, 2)
                Call MusteriEkraninaYolla()
                ' Selecting up to 100 characters from the start highlights the whole barcode text,
                ' so the next scan replaces it.
                TxtBarkod.Focus()
                TxtBarkod.SelectionStart = 0
                TxtBarkod.SelectionLength = 100
            End If
        Else
            ' Without permission nothing is cleared or logged; only the warning shows and focus
            ' returns to the barcode box.
            Dim mymsg2 As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.Focus()
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
        End If
    End Sub

    ''' <summary>
    ''' Reports through izin whether the form may close: True only when the grid has no rows,
    ''' otherwise a warning is shown and izin is False.
    ''' </summary>
    Sub Kapat(ByRef izin As Boolean)
        If DataGridSatis.Rows.Count > 0 Then
            Dim mymsg As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "SATIS 1 de URUN VAR. KAPATAMAZSINIZ." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            izin = False
        Else
            izin = True
        End If
    End Sub
    ''' <summary>
    ''' Loads a receipt by process number: notes from TBL_HSGFIS, then its lines from TBL_HSDFIS,
    ''' both limited to F='0' and the branch code on FrmGiris. The grid is emptied first, so a
    ''' missing receipt leaves it empty.
    ''' </summary>
    Sub Fis_Bilgileri_Getir(ByVal IslemNo As String)
        Me.DataGridSatis.Rows.Clear()

        Me.toollblislemno.Text = IslemNo

        Dim notCmd As New SqlClient.SqlCommand("SELECT Notlar FROM TBL_HSGFIS WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@SirketKodu", baglanti)
        ' If turns a Nothing argument into an empty string, so the parameter always gets a value.
        notCmd.Parameters.AddWithValue("@IslemNo", If(IslemNo, ""))
        notCmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim notlar As Object = notCmd.ExecuteScalar()
        ' ExecuteScalar gives Nothing when no row matches and DBNull when the column is empty;
        ' both become an empty note.
        Txtnotlar.Text = If(notlar Is Nothing OrElse IsDBNull(notlar), "", notlar.ToString())
        TabControl1.SelectedIndex = TabNot.TabIndex

        Dim sorgu As String = "SELECT * FROM TBL_HSDFIS WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@SirketKodu"
        Dim cmd As New SqlClient.SqlCommand(sorgu, baglanti)
        cmd.Connection = baglanti
        cmd.CommandText = sorgu
        cmd.Parameters.AddWithValue("@IslemNo", If(IslemNo, ""))
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        ' The reader runs on the shared connection and is closed in both branches before any other
        ' command uses it.
        Dim dr10 As SqlClient.SqlDataReader = cmd.ExecuteReader
        If dr10.HasRows = True Then
            Do While dr10.Read
                ' The receipt number is written on every row, so the last row read decides what
                ' both boxes show.
                Me.toolfisno.Text = dr10("Fis_No").ToString
                Me.TextBox7.Text = dr10("Fis_No").ToString
                ' Inserting at Rows.Count appends one row; each following assignment targets that
                ' new last row.
                Me.DataGridSatis.Rows.Insert(DataGridSatis.Rows.Count, 1)
                Me.DataGridSatis.Item("Primary", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Primary_Key").ToString
                Me.DataGridSatis.Item("Tip", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Tip").ToString
                ' Lines of type "I" are painted lime green; F8 in the grid's key handler sets
                ' TextBox13 to "I", and F9 sets it to "S".
                If Me.DataGridSatis.Item("Tip", Me.DataGridSatis.Rows.Count - 1).Value = "I" Then Me.DataGridSatis.Rows(Me.DataGridSatis.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LimeGreen
                Me.DataGridSatis.Item("Tur", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Tur").ToString
                Me.DataGridSatis.Item("BarkodKodu", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Barkod_Kodu").ToString
                Me.DataGridSatis.Item("StokKodu", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Stok_Kodu").ToString
                Me.DataGridSatis.Item("StokAdi", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Stok_Adi").ToString
                Me.DataGridSatis.Item("Miktar", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Miktar").ToString
                Me.DataGridSatis.Item("Birim", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Birim").ToString
                Me.DataGridSatis.Item("BirimFiyat", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Birim_Fiyat").ToString
                Me.DataGridSatis.Item("DovizliBirimFiyat", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Dovizli_Birim_Fiyat").ToString
                Me.DataGridSatis.Item("DovizTuru", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Doviz_Turu").ToString
                Me.DataGridSatis.Item("Indirim", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Indirim").ToString
                Me.DataGridSatis.Item("Kdv", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Kdv").ToString
                Me.DataGridSatis.Item("Tutar", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Tutar").ToString
                Me.DataGridSatis.Item("DovizTutari", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Doviz_Tutari").ToString
                Me.DataGridSatis.Item("KdvTutari1", Me.DataGridSatis.Rows.Count - 1).Value = dr10("Kdv_Tutari").ToString
                ' The price with Kdv is Birim_Fiyat * (100 + Kdv) / 100, rounded to 2 places with
                ' midpoints away from zero. For example, 10.00 at Kdv 18 gives 11.80.
                Me.DataGridSatis.Item("kdvli_fiyat", Me.DataGridSatis.Rows.Count - 1).Value = Math.Round(Convert.ToDecimal(dr10("Birim_Fiyat") * ((100 + dr10("Kdv")) / 100)), 2, MidpointRounding.AwayFromZero)
                ' The line total is the rounded Kdv price times the quantity, rounded again: 11.80
                ' at quantity 3 gives 35.40, and at 2.5 gives 29.50.
                Me.DataGridSatis.Item("kdvli_tutar", Me.DataGridSatis.Rows.Count - 1).Value = Math.Round(Convert.ToDecimal(Me.DataGridSatis.Item("kdvli_fiyat", Me.DataGridSatis.Rows.Count - 1).Value * Me.DataGridSatis.Item("Miktar", Me.DataGridSatis.Rows.Count - 1).Value), 2, MidpointRounding.AwayFromZero)

                ' Totals are recomputed after every row, and the scroll keeps the newest row in
                ' view.
                Call Satirtoplamlarial()
                Me.DataGridSatis.FirstDisplayedScrollingRowIndex = Me.DataGridSatis.RowCount - 1
            Loop
            dr10.Close()

        Else
            dr10.Close()
            ' No lines were found. For a held receipt the user may drop it from the waiting list;
            ' in either case bekleyenfis is reset.
            If bekleyenfis = True Then
                Dim mymsg3 As Integer = MsgBox("Uyarı : " & ControlChars.Cr & Me.TextBox7.Text & " Numaralı Fis Bulunamadı.Bekletme Listesinden Kaldırılsın Mı" & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.YesNo, "© Cyletix Yazılım")
                If mymsg3 = vbYes Then
                    ' Setting F to '1' takes the entry off the waiting list; the process number
                    ' comes from the label set at the start of this method.
                    Dim a2 As String = " UPDATE TBLHSBLIST SET F='1' WHERE IslemNo=@IslemNo AND Sirket_Kodu=@SirketKodu "
                    Dim cmd_2 As New SqlClient.SqlCommand(a2, baglanti)
                    cmd_2.Parameters.AddWithValue("@IslemNo", Me.toollblislemno.Text)
                    cmd_2.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                    cmd_2.ExecuteNonQuery()
                End If
            Else
                Dim mymsg4 As Integer = MsgBox("Uyarı : " & ControlChars.Cr & Me.TextBox7.Text & " Numaralı Fis Bulunamadı." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
            bekleyenfis = False
        End If
    End Sub
    ''' <summary>
    ''' Maps keys pressed in the grid: Enter recomputes totals, F8 and F9 set the line type under
    ''' permissions 804 and 803, F5 and F6 run a cash or card sale, and F1 to F4 record the key
    ''' under permission 814.
    ''' </summary>
    Private Sub DataGridSatis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DataGridSatis.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Satirtoplamlarial()
        End If

        ' One izin serves every check; each Yetki_Sorgula call overwrites it before it is read.
        Dim izin As Boolean
        If e.KeyCode = Keys.F8 Then
            Call Yetki_Sorgula("804", izin)
            If izin Then
                Me.TextBox13.Text = "I"
                TxtBarkod.Focus()

            Else
                Dim mymsg As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F9 Then
            Call Yetki_Sorgula("803", izin)
            If izin Then
                Me.TextBox13.Text = "S"
                TxtBarkod.Focus()
            Else
                Dim mymsg As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F5 Then
            ' Order matters: the payment step opens, cash is chosen, then the sale is completed.
            ' The handlers are called directly with 1 as sender.
            BtnOdemeAl_Click(1, e)
            BtnOdemeAl_Nakit_Click(1, e)
            BtnSatisiTamamla_Click(1, e)
            TxtBarkod.Focus()
        End If
        If e.KeyCode = Keys.F6 Then
            BtnOdemeAl_Click(1, e)
            ' Same sequence as F5, with card payment in the middle step.
            BtnOdemeAl_KK_Click(1, e)
            BtnSatisiTamamla_Click(1, e)
            TxtBarkod.Focus()
        End If

        ' F1 to F4 share permission 814 and differ only in the key name written to
        ' ToolStripLabel5.
        If e.KeyCode = Keys.F1 Then
            Call Yetki_Sorgula("814", izin)
            If izin Then
                Me.ToolStripLabel5.Text = "F1"
                TxtBarkod.Focus()
            Else
                Dim mymsg As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F2 Then
            Call Yetki_Sorgula("814", izin)
            If izin Then
                Me.ToolStripLabel5.Text = "F2"
                TxtBarkod.Focus()
            Else
                Dim mymsg As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F3 Then
            Call Yetki_Sorgula("814", izin)
            If izin Then
                Me.ToolStripLabel5.Text = "F3"
                TxtBarkod.Focus()
            Else
                Dim mymsg As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If
        If e.KeyCode = Keys.F4 Then
            Call Yetki_Sorgula("814", izin)
            If izin Then
                Me.ToolStripLabel5.Text = "F4"
                TxtBarkod.Focus()
            Else
                Dim mymsg As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes the current grid row under permission 808, asking first only when the "Sil Sorulsun"
    ''' parameter is "1", and logs the row before removing it.
    ''' </summary>
    Private Sub BtnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click
        Dim izin As Boolean
        Call Yetki_Sorgula("808", izin)
        Dim len As String
        If izin = True Then
            Call strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Sil Sorulsun' AND Sirket_Kodu='" & sirketkodu & "'", "Parametre_Degeri", "", len)
            Dim mymsg As Integer
            If len = "1" Then
                mymsg = MsgBox("Uyarı : " & ControlChars.Cr & "SECILI URUN SILINECEKTIR. DEVAM EDILSIN MI ?" & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Hızlı Satıs\Hızlı Satıs", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            Else
                ' Without the prompt the delete goes ahead as if confirmed.
                mymsg = vbYes
            End If
            If mymsg = vbYes Then
                Try

                    Using writer As StreamWriter = New StreamWriter(Application.StartupPath & "\Dosya\" & "dlt_" & Format(DateTime.Now, "dd_MM_yyyy_HH_mm_ss") & ".txt") ' Proje Dizini \Dosya
                        writer.WriteLine("Tarih : " & DateTime.Now)
                        writer.WriteLine("Islemno : " & Me.toollblislemno.Text & "    Fis No: " & Me.toolfisno.Text)
                        writer.WriteLine("")
                        Dim i As Integer
                        ' With no current row this throws NullReferenceException, which is caught
                        ' below. By then the log file is already created with its header lines
                        ' only.
                        i = Me.DataGridSatis.CurrentRow.Index
                        writer.WriteLine(Me.DataGridSatis.Rows(i).Cells("StokAdi").Value & "             " & Me.DataGridSatis.Rows(i).Cells("Miktar").Value & " x " & FormatNumber(Me.DataGridSatis.Rows(i).Cells("kdvli_fiyat").Value, 2) & "=" & Me.DataGridSatis.Rows(i).Cells("kdvli_tutar").Value)
                    End Using
                    ' The row is removed only after the log is closed, so the log always reflects
                    ' the row as it was.
                    Me.DataGridSatis.Rows.Remove(Me.DataGridSatis.CurrentRow)
                Catch s As ArgumentNullException
                    MsgBox("Lütfen Silmek İstediğiniz Ürünü Seçiniz")
                Catch s2 As NullReferenceException
                    MsgBox("Lütfen Silmek İstediğiniz Ürünü Seçiniz")
                End Try
                ' Totals are recomputed even when nothing was removed.
                Call Satirtoplamlarial()
                ' Unlike a full clear, the customer screen is refreshed only when a
                ' FrmMusteriEkrani is open.
                Dim f As FrmMusteriEkrani = Application.OpenForms.OfType(Of FrmMusteriEkrani)().FirstOrDefault()
                If (f IsNot Nothing) Then
                    Call MusteriEkraninaYolla()
                Else
                End If
                TxtBarkod.Focus()
                TxtBarkod.SelectionStart = 0
                TxtBarkod.SelectionLength = 100
            End If
        Else
            ' Without permission nothing is deleted or logged; the barcode text is selected and
            ' focused for the next scan.
            Dim mymsg2 As Integer = MsgBox("Uyarı : " & ControlChars.Cr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & ControlChars.Cr & "Dizin : " & ControlChars.Cr & Application.ExecutablePath & ControlChars.Cr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
        End If
    End Sub
End Class

' Backs the sales screen's item grid. It reprices a row after a cell edit, normalises blank cells
' on every row when a cell is left, and checks each row's unit against TBLSTOK for the logged-in
' branch. It also hides tabs and rearranges the layout from per-company settings, adds items from
' product buttons and reloads held receipts. Database reads go through the shared connection
' Module1.baglanti and are filtered by FrmGiris.txtsubekodu.Text. After a row or receipt changes,
' the customer display is refreshed, but only while a FrmMusteriEkrani form is open.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Convert
Imports Microsoft.VisualBasic.DateAndTime
Imports FastReport
Imports FastReport.Barcode
Imports System.Drawing
Imports System.Drawing.Image
Imports System.Drawing.Printing
Imports System.Printing
Imports System.Web.Script.Serialization
Imports Tulpep.NotificationWindow
Imports System.Data.OleDb
Imports ExcelDataReader
Imports RestSharp
Imports System.Management
Imports FastReport.Utils

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

#Region "Genel Müşteri Değişkeni"
    ''' <summary>
    ''' Every step works on the row of the current cell, not on e.RowIndex. Blank cells are
    ''' defaulted first, totals and the unit check follow, and then only the branch for the edited
    ''' column recomputes the row's price fields.
    ''' </summary>
    Private Sub DataGridSatis_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridSatis.CellEndEdit
        ' Comparing a numeric cell with "" makes VB convert "" to a number, which throws a cast
        ' exception. The Try swallows it so the handler keeps going.
        Try
            If DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value = "" Then
                DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value = "0"
            End If
        Catch ex As Exception
        End Try
        ' FormatNumber returns text, so after this the cell holds a string such as 0.0000 (4
        ' decimals, current culture), not a number.
        If IsDBNull(DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value) Then
            DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = FormatNumber(0, 4)
        Else
            DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = FormatNumber(DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value, 4)
        End If


        ' Under late binding, an empty string also equals Nothing, so both an unset cell and an
        ' empty one get 0.00.
        If DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value = Nothing Then
            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value = FormatNumber(0, 2)
        Else
            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value = FormatNumber(DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value, 2)
        End If

        Try
            If DataGridSatis.Item("Kdv", DataGridSatis.CurrentCell.RowIndex).Value = "" Then
                DataGridSatis.Item("Kdv", DataGridSatis.CurrentCell.RowIndex).Value = 0
            End If
            If DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value = "" Then
                DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(0, 2)
            End If
        Catch ex As InvalidCastException
        End Try

        ' Totals are taken here and again after whichever column branch runs below, so they
        ' reflect the recomputed values.
        Satirtoplamlarial()


        ' Runs the same blank-cell pass over all rows that a normal CellLeave triggers. The sender
        ' value is not used by that handler.
        DataGridSatis_CellLeave(1, e)


        If DataGridSatis.Item("Birim", DataGridSatis.CurrentCell.RowIndex).Value <> "" Then

            ' The unit check runs only when Birim, StokAdi and StokKodu are all filled in.
            If DataGridSatis.Item("StokAdi", DataGridSatis.CurrentCell.RowIndex).Value <> "" And DataGridSatis.Item("StokKodu", DataGridSatis.CurrentCell.RowIndex).Value <> "" Then
                Dim StokSource As New BindingSource()
                Dim ds1 As New DataSet
                Dim StokFiyati As String
                StokFiyati = "SELECT * FROM TBLSTOK WHERE  Stok_Adi=@StokAdi AND Stok_Kodu=@StokKodu AND  Fiyat_Birimi=@FiyatBirimi AND Sirket_Kodu=@SirketKodu"
                Dim StokFiyati1 As SqlCommand
                StokFiyati1 = New SqlCommand(StokFiyati, Module1.baglanti)
                StokFiyati1.Parameters.AddWithValue("@StokAdi", DataGridSatis.Item("StokAdi", DataGridSatis.CurrentCell.RowIndex).Value)
                StokFiyati1.Parameters.AddWithValue("@StokKodu", DataGridSatis.Item("StokKodu", DataGridSatis.CurrentCell.RowIndex).Value)
                StokFiyati1.Parameters.AddWithValue("@FiyatBirimi", DataGridSatis.Item("Birim", DataGridSatis.CurrentCell.RowIndex).Value)
                StokFiyati1.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                Dim StokFiyatda As SqlDataAdapter = New SqlDataAdapter(StokFiyati1)
                StokFiyatda.Fill(ds1, "TBLSTOKbirim")
                StokSource.DataSource = ds1.Tables("TBLSTOKBirim")

                ' No stock row matches this name, code, unit and company, so the unit is rejected.
                ' Exiting here skips the repricing below and the customer-display refresh.
                If StokSource.Count < 1 Then
                    Dim SatirNo As Integer = DataGridSatis.CurrentCell.RowIndex
                    Dim Sonuc As Integer
                    Sonuc = MsgBox("Uyarı : " & vbCr & "Seçtiginiz Birim Bu Ürün Için Geçerli Değildir" _
                                    & vbCr & "Dizin : " & vbCr & Application.ExecutablePath _
        & vbCr & "Gecerli Modul : Fatura\Satış Faturası", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Örnek Firma")
                    Exit Sub
                End If
            End If
        End If

        ' The gross line total was edited, so everything is derived back from it. Example:
        ' kdvli_tutar 118, Kdv 18, Miktar 2 gives Tutar 118/1.18 = 100, KdvTutari1 18, kdvli_fiyat
        ' 59, BirimFiyat 50. Results are rounded to 4 places, halves away from zero.
        If DataGridSatis.CurrentCell.ColumnIndex = DataGridSatis.Columns("kdvli_tutar").Index Then
            DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value / ((100 + DataGridSatis.Item("Kdv", DataGridSatis.CurrentCell.RowIndex).Value) / 100)), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value - DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            ' The two per-unit prices are updated only when Miktar is not zero; with zero they
            ' keep their old values.
            If CDbl(DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value) <> 0 Then DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value / DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            If CDbl(DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value) <> 0 Then DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value / DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            Satirtoplamlarial()
        End If
        ' The gross unit price was edited. Example: kdvli_fiyat 59, Kdv 18, Miktar 2 gives Tutar
        ' 59/1.18*2 = 100, BirimFiyat 50, KdvTutari1 (59-50)*2 = 18, kdvli_tutar 118.
        If DataGridSatis.CurrentCell.ColumnIndex = DataGridSatis.Columns("kdvli_fiyat").Index Then
            DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value / ((100 + DataGridSatis.Item("Kdv", DataGridSatis.CurrentCell.RowIndex).Value) / 100) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            ' Here Tutar is rounded before the division, but the resulting BirimFiyat is not
            ' rounded.
            If CDbl(DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value) <> 0 Then DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = (Math.Round(Convert.ToDecimal(DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero) / DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value)
            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal((DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value - DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            Satirtoplamlarial()
        End If

        ' The quantity was edited, so the gross unit price kdvli_fiyat is held fixed and every
        ' total is rebuilt from it. The rounding wraps the whole product, so Tutar is rounded
        ' once, after the multiplication by Miktar.
        If DataGridSatis.CurrentCell.ColumnIndex = DataGridSatis.Columns("Miktar").Index Then
            DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value / ((100 + DataGridSatis.Item("Kdv", DataGridSatis.CurrentCell.RowIndex).Value) / 100)) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value, 4, MidpointRounding.AwayFromZero)
            If CDbl(DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value) <> 0 Then DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("Tutar", DataGridSatis.CurrentCell.RowIndex).Value / DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("KdvTutari1", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal((DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value - DataGridSatis.Item("BirimFiyat", DataGridSatis.CurrentCell.RowIndex).Value) * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("kdvli_tutar", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value * DataGridSatis.Item("Miktar", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value = Math.Round(Convert.ToDecimal(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.CurrentCell.RowIndex).Value), 4, MidpointRounding.AwayFromZero)
            Satirtoplamlarial()

        End If

        If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
            MusteriEkraninaYolla()
        Else
        End If
    End Sub

    ''' <summary>
    ''' Normalises every grid row, not just the current one, then calls OtvHesapla once after the
    ''' loop.
    ''' </summary>
    Sub celleave()

        Dim i As Integer
        For i = 0 To DataGridSatis.Rows.Count - 1
            ' Promotion rows are forced to a discount value of 100 on every pass, overwriting
            ' whatever was typed.
            If DataGridSatis.Item("Tur", i).Value = "Promosyon" Then
                DataGridSatis.Item("Indirim", i).Value = "100"
            End If

            ' If Miktar throws a cast error, the Try also skips the BirimFiyat line on the same
            ' row. Kdv and Indirim are handled in their own Try blocks, so they are still
            ' processed.
            Try : If DataGridSatis.Item("Miktar", i).Value = "" Then DataGridSatis.Item("Miktar", i).Value = "0"
                If DataGridSatis.Item("BirimFiyat", i).Value = "" Then DataGridSatis.Item("BirimFiyat", i).Value = FormatNumber(0, 4) Else DataGridSatis.Item("BirimFiyat", i).Value = FormatNumber(DataGridSatis.Item("BirimFiyat", i).Value, 4)
            Catch ex As Exception
            End Try
            ' These two Try blocks catch only InvalidCastException; any other exception is not
            ' caught here.
            Try : If DataGridSatis.Item("Kdv", i).Value = "" Then DataGridSatis.Item("Kdv", i).Value = 0
            Catch ex As InvalidCastException
            End Try
            Try : If DataGridSatis.Item("Indirim", i).Value = "" Then DataGridSatis.Item("Indirim", i).Value = 0
            Catch ex As InvalidCastException
            End Try
        Next

        OtvHesapla()

    End Sub

    ''' <summary>
    ''' Also reached directly from DataGridSatis_CellEndEdit, so the normalisation pass runs more
    ''' than once per edit.
    ''' </summary>
    Private Sub DataGridSatis_CellLeave(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridSatis.CellLeave
        celleave()
    End Sub

    Private Sub SatisEkrani_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' When both the payment and invoice buttons are disabled, the form closes without asking.
        ' Otherwise Kapat fills res, and False cancels the close.
        Dim res As Boolean
        If BtnOdemeAl.Enabled = False And BtnFatura.Enabled = False Then
        Else
            Call Kapat(res)
            If res = False Then
                e.Cancel = True
            Else
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each display setting is read from TBL_HSSABIT for the current company. A tab page is removed
    ''' when its setting is False, and the layout is compacted if no tabs remain.
    ''' </summary>
    Sub TabKontrol()
        Dim booldeger As Boolean = False
        Dim booldeger2 As Boolean = False
        Dim booldeger3 As Boolean = False
        Dim booldeger4 As Boolean = False
        ' booldeger is reused for several settings. That works because SabitAyarAl always assigns
        ' Deger, so no value carries over from an earlier read.
        SabitAyarAl("SikkullanilanlarGoster", booldeger)
        If booldeger = False Then TabControl1.TabPages.Remove(TabPage1)
        SabitAyarAl("TeraziGoster", booldeger2)
        ' With the scale button hidden, the close button moves up into the scale button's slot (y
        ' 346); otherwise the scale button takes 346 and close drops to 402.
        If booldeger2 = False Then
            BtnTerazi.Visible = False
            BtnKapat.Location = New System.Drawing.Point(78, 346)
        Else
            BtnTerazi.Visible = True
            BtnKapat.Location = New System.Drawing.Point(78, 402)
            BtnTerazi.Location = New System.Drawing.Point(78, 346)
        End If

        SabitAyarAl("UrunAraGoster", booldeger3)
        If booldeger3 = False Then TabControl1.TabPages.Remove(TabPage3)
        SabitAyarAl("BekletmeListesiGoster", booldeger)
        If booldeger = False Then TabControl1.TabPages.Remove(TabBekleyenler)
        SabitAyarAl("UrunAraListeGoster", booldeger4)
        If booldeger4 = False Then TabControl1.TabPages.Remove(TabUrunAramaListe)
        SabitAyarAl("UrunBilgisiGoster", booldeger)
        If booldeger = False Then TabControl1.TabPages.Remove(TabUrunBilgisi)
        SabitAyarAl("NotlarGoster", booldeger)
        If booldeger = False Then TabControl1.TabPages.Remove(TabNot)

        ' With every tab page removed, the cash and card buttons become compact icon-over-text
        ' buttons, and the freed menu width goes to the grid.
        If TabControl1.TabCount = 0 Then
            BtnNakit.Location = New System.Drawing.Point(400, 24)
            BtnNakit.Size = New System.Drawing.Size(70, 54)
            BtnNakit.TextAlign = ContentAlignment.BottomCenter
            BtnNakit.ImageAlign = ContentAlignment.TopCenter

            BtnKrediKart.Location = New System.Drawing.Point(475, 24)
            BtnKrediKart.Size = New System.Drawing.Size(70, 54)
            BtnKrediKart.TextAlign = ContentAlignment.BottomCenter
            BtnKrediKart.ImageAlign = ContentAlignment.TopCenter


            ' The menu panel width is captured before the splitter moves, and the stock-name
            ' column is widened by that amount afterwards.
            Dim genisligi As Integer = SContainerMenu.Panel2.Width
            SplitContainer1.SplitterDistance = Val(SplitContainer1.Panel1.Width) + Val(SContainerMenu.Panel2.Width) + 50
            SplitContainer1.IsSplitterFixed = True
            SContainerMenu.IsSplitterFixed = True

            DataGridSatis.Columns("StokAdi").Width = Val(DataGridSatis.Columns("StokAdi").Width) + genisligi
        End If



    End Sub

    ''' <summary>
    ''' The setting name is used both as the selected column and as the key for reading it back, so
    ''' it must match a TBL_HSSABIT column exactly. It goes into the SQL text because a column name
    ''' cannot be a parameter. A missing row or a NULL reads as False.
    ''' </summary>
    Private Sub SabitAyarAl(ByVal Alan As String, ByRef Deger As Boolean)
        Dim Sonuc As Object = TekAlanDegeriAl("Select " & Alan & " from TBL_HSSABIT WHERE Sirket_Kodu=@SirketKodu", Alan, New SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text))
        Deger = If(Sonuc Is Nothing, False, CBool(Sonuc))
    End Sub

    ''' <summary>
    ''' Runs the query on the shared connection and returns column Alan of the first row only.
    ''' Returns Nothing when there are no rows or the value is DBNull. Fill opens and closes the
    ''' connection itself if it was closed.
    ''' </summary>
    Private Function TekAlanDegeriAl(ByVal Sorgu As String, ByVal Alan As String, ByVal ParamArray Parametreler() As SqlParameter) As Object
        Dim dt As New DataTable
        Using komut As New SqlCommand(Sorgu, Module1.baglanti)
            komut.Parameters.AddRange(Parametreler)
            Using da As New SqlDataAdapter(komut)
                da.Fill(dt)
            End Using
        End Using
        If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(Alan)) Then Return Nothing
        Return dt.Rows(0)(Alan)
    End Function
#End Region
    ''' <summary>
    ''' Product-button handler that needs permission "805". The button's Tag holds the stock code,
    ''' TextBox2 the quantity to add and TextBox13 the line type.
    ''' </summary>
    Private Sub urunadibuton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tikladilanbuton As Windows.Forms.Button = DirectCast(sender, Windows.Forms.Button)
        Dim i As Integer
        Dim d2 As Integer
        Dim yetki As Boolean
        Module1.Yetki_Sorgula("805", yetki)
        If yetki = True Then
            ' The loop does not stop at the first match, so every row with the same code and type
            ' gets the quantity added. d2 records that at least one row matched.
            For i = 0 To DataGridSatis.Rows.Count - 1

                If DataGridSatis.Item("StokKodu", i).Value = tikladilanbuton.Tag And DataGridSatis.Item("Tip", i).Value = TextBox13.Text Then
                    DataGridSatis.Item("Miktar", i).Value = CDbl(DataGridSatis.Item("Miktar", i).Value) + CDbl(TextBox2.Text)
                    ' The gross line total is rebuilt from the new quantity, for example Miktar 3
                    ' and kdvli_fiyat 59.00 gives 177.
                    DataGridSatis.Item("kdvli_tutar", i).Value = DataGridSatis.Item("Miktar", i).Value * Math.Round(CDbl(DataGridSatis.Item("kdvli_fiyat", i).Value), 4, MidpointRounding.AwayFromZero)
                    celleave()
                    Satirtoplamlarial()
                    If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                        MusteriEkraninaYolla()
                    Else
                    End If
                    d2 = 1

                End If
            Next
            If d2 = 0 Then
                ' No matching row exists, so a blank row is appended and given the code and type.
                ' StokKoduAra(False) is called to fill in the rest of the row before the prices
                ' are derived from it.
                DataGridSatis.Rows.Insert(DataGridSatis.Rows.Count, 1)
                DataGridSatis.Item("StokKodu", DataGridSatis.Rows.Count - 1).Value = tikladilanbuton.Tag
                DataGridSatis.Item("Tip", DataGridSatis.Rows.Count - 1).Value = TextBox13.Text
                DataGridSatis.FirstDisplayedScrollingRowIndex = DataGridSatis.RowCount - 1
                StokKoduAra(False)
                ' The gross unit price comes from the net price plus VAT. Example: BirimFiyat 50,
                ' Kdv 18 gives 50*(118/100) = 59.
                DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value = Math.Round(CDbl(DataGridSatis.Item("BirimFiyat", DataGridSatis.Rows.Count - 1).Value), 4, MidpointRounding.AwayFromZero) * ((DataGridSatis.Item("Kdv", DataGridSatis.Rows.Count - 1).Value + 100) / 100)
                DataGridSatis.Item("kdvli_tutar", DataGridSatis.Rows.Count - 1).Value = DataGridSatis.Item("Miktar", DataGridSatis.Rows.Count - 1).Value * Math.Round(CDbl(DataGridSatis.Item("kdvli_fiyat", DataGridSatis.Rows.Count - 1).Value), 4, MidpointRounding.AwayFromZero)
                Satirtoplamlarial()

                If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
                    MusteriEkraninaYolla()
                Else
                End If
            End If
            ' The type resets to "S" on both paths. The barcode box's text is then selected so the
            ' next scan replaces it.
            TextBox13.Text = "S"
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
        Else
            Dim Sonuc As Integer
            Sonuc = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." _
                & vbCr & "Dizin : " & vbCr & Application.ExecutablePath _
    & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Örnek Firma")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
        End If



    End Sub

    ''' <summary>
    ''' The held-receipt button's Tag is its transaction number. The bekleyenfis flag is set before
    ''' Fis_Bilgileri_Getir loads the receipt.
    ''' </summary>
    Private Sub bekleyenbuton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim tikladilanbuton As Windows.Forms.Button = DirectCast(sender, Windows.Forms.Button)
        TextBox7.Text = tikladilanbuton.Tag
        bekleyenfis = True
        Call Fis_Bilgileri_Getir(tikladilanbuton.Tag)

        ' Name and code are fetched by separate queries. Convert.ToString turns a Nothing result
        ' into an empty string, so a receipt with no customer clears both boxes.
        TextBox3.Text = Convert.ToString(TekAlanDegeriAl("SELECT Cari_Adi FROM TBLHSBLIST  with(nolock) WHERE  IslemNo=@IslemNo AND Sirket_Kodu=@SirketKodu", "Cari_Adi", New SqlParameter("@IslemNo", Convert.ToString(tikladilanbuton.Tag)), New SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text)))
        TextBox4.Text = Convert.ToString(TekAlanDegeriAl("SELECT Cari_Kod FROM TBLHSBLIST  with(nolock) WHERE  IslemNo=@IslemNo AND Sirket_Kodu=@SirketKodu", "Cari_Kod", New SqlParameter("@IslemNo", Convert.ToString(tikladilanbuton.Tag)), New SqlParameter("@SirketKodu", FrmGiris.txtsubekodu.Text)))

        If Application.OpenForms.OfType(Of FrmMusteriEkrani).Any Then
            MusteriEkraninaYolla()
        Else
        End If
        ' Returns to the first tab and puts focus back on the barcode box with its text selected,
        ' ready for the next scan.
        TabControl1.SelectedIndex = 0
        TxtBarkod.SelectionStart = 0
        TxtBarkod.SelectionLength = 100
        TxtBarkod.Focus()

    End Sub
End Class

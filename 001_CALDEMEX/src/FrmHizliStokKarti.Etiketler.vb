' Handles the stock card form's background column-layout load, its permission-gated label printing
' and a few small UI events. The background worker calls Yenile on the UI thread and restores each
' grid column's visibility, order and width from a settings file. When reading that file fails, it
' creates the file from the current layout. It also records the elapsed time that Ctrl+T shows.
' Each label button checks a permission code and then calls one of three report builders, which
' query TBLSTOK over baglanti, register the rows as "Stok Bilgileri" in a new FastReport report,
' and either print without a dialog or open the designer.
Partial Public Class FrmHizliStokKarti
    Inherits System.Windows.Forms.Form

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        Dim sw = Stopwatch.StartNew()

        ' Yenile is only called when marshalling is required, and then it runs on the UI thread
        ' before the layout is read.
        If Me.InvokeRequired Then
            Me.Invoke(CType(Sub() Yenile(), MethodInvoker))
        End If
        Dim okunan As String
        Try
            ' Any failure reading the layout file, such as the file not existing yet, falls
            ' through to rebuilding the layout from the grid.
            okunan = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Ayarlar\DtStKart.dat")
        Catch ex As Exception
            Dim satir As String = ""
            For i As Integer = 0 To DataGridStoklar.Columns.Count - 1
                ' Each column becomes Name-Visible-DisplayIndex-Width, joined by commas, e.g. a
                ' visible Stok_Kodu at position 0 and 120 wide gives Stok_Kodu-True-0-120.
                satir = satir & DataGridStoklar.Columns(i).Name & "-" & DataGridStoklar.Columns(i).Visible & "-" & DataGridStoklar.Columns(i).DisplayIndex & "-" & DataGridStoklar.Columns(i).Width & ","
            Next
            satir = satir.Remove(satir.Length - 1, 1)
            ' The file is written with append on, and the same string is then parsed as if it had
            ' been read, so the current layout is simply reapplied.
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtStKart.dat", satir, True)
            okunan = satir
        End Try
        ' dt is a form-level table, emptied first so repeated runs do not stack rows from earlier
        ' layouts.
        dt.Rows.Clear()
        Dim dizi As String() = okunan.Split(",")
        For Each satir2 As String In dizi
            ' Fields are taken by position, so A-False-2-80 yields KolonAdi A, Gizli False, Sira 2
            ' and Genislik 80, with Gizli holding the Visible flag.
            Dim s = satir2.Split("-")
            Dim row As DataRow = dt.NewRow()
            row("KolonAdi") = s(0)
            row("Gizli") = s(1)
            row("Sira") = s(2)
            row("Genislik") = s(3)
            dt.Rows.Add(row)
        Next
        ' Grid columns must be changed on the UI thread, so the parsed rows are applied inside
        ' Invoke, which blocks the worker until they are done.
        Me.Invoke(CType(Sub()
                            For Each r As DataRow In dt.Rows
                                Dim result = r("KolonAdi")
                                ' Columns are looked up by name, and the stored strings convert
                                ' implicitly to the Boolean and integer properties.
                                DataGridStoklar.Columns(result).Visible = r("Gizli")
                                DataGridStoklar.Columns(result).DisplayIndex = r("Sira")
                                DataGridStoklar.Columns(result).Width = r("Genislik")
                            Next
                        End Sub, MethodInvoker))

        sw.Stop()
        sure = sw.ElapsedMilliseconds
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after the time-length work has completed.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ' The grid is revealed and the picture box hidden even after an error, once its message
        ' has been shown.
        If e.Error IsNot Nothing Then MsgBox(e.Error.Message)
        SplitContainer1.Visible = True
        PictureBox1.Visible = False
        PictureBox1.Dock = DockStyle.None
    End Sub

    Private Sub FrmHizliStokKarti_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.T Then
            MsgBox(sure)
        End If
    End Sub

    Private Sub DataGridStoklar_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridStoklar.CellClick
        BilgileriGetir()
    End Sub

    Private Sub CBoxOkcKisim_SelectedIndexChanged(sender As Object, e As EventArgs)
        Dim sonuc As Boolean = KisimKdvKontrol()
        If sonuc = False Then
            MsgBox("Kısım Kdv Oranı ile Ürün Kdv Oranı Uyumsuz")
        End If
    End Sub

    Private Sub FrmHizliStokKarti_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        DtSKT.Value = DtSKT.MaxDate
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' Any value other than "show" opens the currency shelf label in the FastReport designer
        ' instead of printing.
        DovizliRafEtiketi_Hazırla("design")
    End Sub

    Public Function KisimKdvKontrol() As Boolean
        Dim kisimkdv As Integer
        ' Reads the Kdv stored for the kısım named in CBoxOkcKisim, with single quotes doubled so
        ' the name stays inside the SQL literal.
        anadeger_al("SELECT Kdv FROM TBLOKCKISIM WHERE KisimAd='" & CBoxOkcKisim.Text.Replace("'", "''") & "'", "Kdv", "-1", kisimkdv)
        ' A kısım rate of 8 against a product rate of 18 returns False, and CBoxKdv must hold a
        ' whole number or CInt throws.
        If kisimkdv <> CInt(CBoxKdv.Text) Then Return False
        Return True
    End Function

    Private Sub BtnRafOnizleme_Click(sender As Object, e As EventArgs) Handles BtnRafOnizleme.Click
        Dim yetki As Boolean
        ' Permission 152 gates both shelf label buttons, and without it the user only gets the
        ' message below.
        Yetki_Sorgula("152", yetki)
        If yetki = True Then
            ' The "show" mode prints straight to the printer with no dialog.
            DovizliRafEtiketi_Hazırla("show")
            TxtBarkod.SelectAll()
            TxtBarkod.Focus()
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Örnek Firma")
        End If
    End Sub

    Private Sub BtnRafEtiketiYazdir_Click(sender As Object, e As EventArgs) Handles BtnRafEtiketiYazdir.Click
        Dim yetki As Boolean
        Yetki_Sorgula("152", yetki)
        If yetki = True Then
            RafEtiketi_Hazırla("show")
            TxtBarkod.SelectAll()
            TxtBarkod.Focus()
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Örnek Firma")
        End If
    End Sub

    Private Sub BtnUrunEtiketiYazdir_Click(sender As Object, e As EventArgs) Handles BtnUrunEtiketiYazdir.Click
        Dim yetki As Boolean
        Yetki_Sorgula("153", yetki)
        If yetki = True Then
            ' Cancelling the box returns an empty string, which is not a number, so nothing is printed.
            Dim kopya As Integer
            If Not Integer.TryParse(InputBox("Barkod Adedi :", "Barkod Sayısı", "1"), kopya) Then Exit Sub
            UrunEtiketi_Hazırla("show", kopya)
            TxtBarkod.SelectAll()
            TxtBarkod.Focus()
        Else
            MsgBox("Uyarı : " & Chr(13) & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Örnek Firma")
        End If
    End Sub

    ''' <summary>
    ''' Prints a shelf label with the price in each checked currency. "show" prints without a
    ''' dialog, and any other value opens the designer.
    ''' </summary>
    Public Sub DovizliRafEtiketi_Hazırla(goruntu As String)
        Dim i As Int32
        ' Both arrays hold one entry per checked currency. A checked item with empty text keeps a
        ' rate of 0.
        Dim dovizler(CheckedListBox1.CheckedItems.Count - 1) As Double
        Dim sembol(CheckedListBox1.CheckedItems.Count - 1) As String
        Dim i_char As String = ""
        ' Gross price is net times (100 + Kdv) / 100, so a net of 100 at Kdv 18 gives 118, and
        ' both text boxes must hold numbers.
        Dim FiyatEuro As Double = TxtSatisFiyati1.Text * ((100 + CBoxKdv.Text) / 100)
        For i = 0 To CheckedListBox1.CheckedItems.Count - 1
            If CheckedListBox1.CheckedItems(i).ToString <> "" Then
                dbldeger_al("SELECT Tur_1 FROM TBLDOVKUR WHERE Para_Adi='" & CheckedListBox1.CheckedItems(i).ToString.Replace("'", "''") & "'", "Tur_1", "0", dovizler(i))
                strdeger_al("SELECT Sembol FROM TBLDOVKUR WHERE Para_Adi='" & CheckedListBox1.CheckedItems(i).ToString.Replace("'", "''") & "'", "Sembol", "", sembol(i))
            End If
        Next
        Dim dovizMetinleri(dovizler.Length - 1) As String
        If dovizler.Length > 0 Then
            For i = 0 To dovizler.Length - 1
                Dim fiyatdoviz As Double
                ' Each currency price is the gross price divided by that currency's rate, rounded
                ' to two decimals, e.g. 118 / 32.5 gives 3.63.
                fiyatdoviz = Math.Round(FiyatEuro / dovizler(i), 2)
                dovizMetinleri(i) = fiyatdoviz & " " & Trim((sembol(i)))
                ' Adds one selected column per currency, named by its trimmed symbol with ]
                ' doubled, so index 0 with symbol $ adds , @Doviz0 as [$].
                i_char = i_char & ", @Doviz" & i & " as [" & Trim(sembol(i)).Replace("]", "]]") & "]"
            Next
        End If
        Try
            ' Unlike the other two label methods, this one selects the stock by the code in
            ' TxtStokKodu rather than by the grid row.
            SQLQuery = "SELECT * " & i_char & " FROM TBLSTOK WHERE Stok_Kodu=@StokKodu AND Sirket_Kodu=@SirketKodu"
        Catch ex As Exception
            SQLQuery = "SELECT TOP 1 * FROM TBLSTOK WHERE Sirket_Kodu=@SirketKodu"
        End Try
        Dim BindingSource1 As New BindingSource
        Dim ds As New DataSet
        Dim SqlQuery_1 As String = SQLQuery
        Dim komut As New SqlClient.SqlCommand(SqlQuery_1, baglanti)
        komut.Parameters.AddWithValue("@StokKodu", TxtStokKodu.Text)
        komut.Parameters.AddWithValue("@SirketKodu", sirketkodu & "")
        For i = 0 To dovizMetinleri.Length - 1
            ' Each @DovizN parameter carries the text built above, such as 3.63 $, so the report
            ' reads it as a column of the stock row.
            komut.Parameters.AddWithValue("@Doviz" & i, dovizMetinleri(i))
        Next
        Dim da As New SqlClient.SqlDataAdapter(komut)
        komut.ExecuteNonQuery()
        Dim dt As New DataTable
        da.Fill(dt)
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\DovizliRafEtiketi.frx")
        ' Only this label takes its printer from CBoxPrinter, and the other two leave the loaded
        ' report's printer setting as it is.
        report1.PrintSettings.Printer = CBoxPrinter.Text
        ' The report file reads its data through the name Stok Bilgileri, so that name must match
        ' and the source must be enabled.
        report1.RegisterData(dt, "Stok Bilgileri")
        report1.GetDataSource("Stok Bilgileri").Enabled = True
        If goruntu = "show" Then
            report1.Prepare()
            report1.PrintSettings.ShowDialog = False
            report1.Print()
        Else
            report1.Design()
        End If
    End Sub
    Public Sub RafEtiketi_Hazırla(goruntu As String)
        Dim stokKodu As Object = Nothing
        Try
            ' Takes the stock code from the grid's current row, and with no current cell the
            ' exception falls back to the company's first stock row.
            stokKodu = DataGridStoklar("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
            SQLQuery = "SELECT * FROM TBLSTOK  WHERE Stok_Kodu=@StokKodu AND Sirket_Kodu=@SirketKodu"
        Catch ex As Exception
            SQLQuery = "SELECT TOP 1 * FROM TBLSTOK WHERE Sirket_Kodu=@SirketKodu"
        End Try
        Dim BindingSource1 As New BindingSource
        Dim ds As New DataSet
        Dim SqlQuery_1 As String = SQLQuery
        Dim komut As New SqlClient.SqlCommand(SqlQuery_1, baglanti)
        ' Concatenating with an empty string turns a missing value into an empty code, and the
        ' fallback query never uses this parameter.
        komut.Parameters.AddWithValue("@StokKodu", stokKodu & "")
        komut.Parameters.AddWithValue("@SirketKodu", sirketkodu & "")
        Dim da As New SqlClient.SqlDataAdapter(komut)
        komut.ExecuteNonQuery()
        Dim dt As New DataTable
        da.Fill(dt)
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\RafEtiketi.frx")
        report1.RegisterData(dt, "Stok Bilgileri")
        report1.GetDataSource("Stok Bilgileri").Enabled = True
        If goruntu = "show" Then
            report1.Prepare()
            report1.PrintSettings.ShowDialog = False
            report1.Print()
        Else
            report1.Design()
        End If
    End Sub
    Public Sub UrunEtiketi_Hazırla(goruntu As String, kopyasayisi As Integer)
        ' Requires a current grid row. With no current cell nothing is printed.
        If DataGridStoklar.CurrentCell Is Nothing Then Exit Sub
        Dim stokKodu As Object = DataGridStoklar("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value
        SQLQuery = "SELECT * FROM TBLSTOK   WHERE Stok_Kodu=@StokKodu AND Sirket_Kodu=@SirketKodu"
        Dim BindingSource1 As New BindingSource
        Dim ds As New DataSet
        Dim SqlQuery_1 As String = SQLQuery
        Dim komut As New SqlClient.SqlCommand(SqlQuery_1, baglanti)
        komut.Parameters.AddWithValue("@StokKodu", stokKodu & "")
        komut.Parameters.AddWithValue("@SirketKodu", sirketkodu & "")
        Dim da As New SqlClient.SqlDataAdapter(komut)
        komut.ExecuteNonQuery()
        Dim dt As New DataTable
        da.Fill(dt)
        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\UrunEtiketi.frx")
        report1.RegisterData(dt, "Stok Bilgileri")
        report1.GetDataSource("Stok Bilgileri").Enabled = True
        ' The copy count comes from the number entered at the product label button.
        report1.PrintSettings.Copies = kopyasayisi
        If goruntu = "show" Then
            report1.Prepare()
            report1.PrintSettings.ShowDialog = False
            report1.Print()
        Else
            report1.Design()
        End If
    End Sub
End Class

' Keeps the company's currency-rate table TBLDOVKUR in step with the editable grid DataGridView5.
' On load, the rows stored for the branch code typed on FrmGiris are read into DataGridView3 and
' copied into DataGridView5. Button3 can instead refill the grid from a daily rates XML feed whose
' location comes from settings. Button1 replaces every stored row of that company with the grid's
' contents. Fetching, editing, deleting and saving each first ask Yetki_Sorgula with their own
' code (820 to 823) and are refused with a warning otherwise, and all queries share the connection
' baglanti.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Web.Script.Serialization
Imports System.Xml
Imports System.Xml.XPath
Imports RestSharp
Public Class FrmDovizKarti
    Dim uyari As Integer
    Private Sub FrmDovizKarti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The Kasa_Kodu list shows each cash box by its name, while the cell value is the code,
        ' and that code is what Button1 saves.
        Kasa_Kodu.DataSource = Kasalar()
        Kasa_Kodu.DisplayMember = "Kasa_Adi"
        Kasa_Kodu.ValueMember = "Kasa_Kodu"

        Döviz_Getir()

    End Sub

    ''' <summary>
    ''' Reads the stored rates through DataGridView3 and then copies them cell by cell into
    ''' DataGridView5, which is the grid the rest of the form edits and saves.
    ''' </summary>
    Sub Döviz_Getir()
        Dim dts As New DataSet
        Dim bds As New BindingSource
        Dim sqlst As String
        sqlst = "SELECT * FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim cmd As New SqlCommand(sqlst, baglanti)
        ' The branch code from the login form serves as Sirket_Kodu here and in Button1, so
        ' reading and saving always address the same company's rows.
        cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim dta As New SqlDataAdapter(cmd)
        dta.Fill(dts, "Kurlar")

        bds.DataSource = dts.Tables("Kurlar")
        DataGridView3.DataSource = bds
        DataGridView3.Refresh()

        If DataGridView3.RowCount > 0 Then
            For i = 0 To DataGridView3.Rows.Count - 1
                ' Rows are appended after whatever DataGridView5 already holds, so calling this
                ' twice lists each rate twice.
                DataGridView5.Rows.Insert(DataGridView5.Rows.Count)
                DataGridView5("Sembol", DataGridView5.Rows.Count - 1).Value = DataGridView3("Sembol", i).Value
                DataGridView5("ParaAdi", DataGridView5.Rows.Count - 1).Value = DataGridView3("Para_Adi", i).Value
                ' Column3 holds the rate formatted to 4 decimals, as many as the money column keeps,
                ' and Button1 saves that text, so a stored 32.1234 is saved back unchanged.
                DataGridView5("Column3", DataGridView5.Rows.Count - 1).Value = FormatNumber(DataGridView3("Tur_1", i).Value, 4)
                DataGridView5("Hizli_Satis", DataGridView5.Rows.Count - 1).Value = DataGridView3("Hizli_Satis", i).Value
                DataGridView5.Rows(DataGridView5.Rows.Count - 1).Cells("Kasa_Kodu").Value = DataGridView3("Kasa_Kodu", i).Value

            Next
        End If

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Sorgu_Yetki As Boolean


        ' Sorgu_Yetki starts as False, so the save goes ahead only if Yetki_Sorgula sets it to
        ' True for code 823.
        Yetki_Sorgula("823", Sorgu_Yetki)

        If Sorgu_Yetki = True Then

            Dim dts As New DataSet
            Dim bds As New BindingSource
            Dim sqlst As String
            ' All of this company's rows are deleted, then every grid row is inserted again.
            ' One transaction wraps these commands, so if one insert fails, the stored rows stay as
            ' they were. baglanti must already be open.
            sqlst = "DELETE FROM [TBLDOVKUR] WHERE Sirket_Kodu=@Sirket_Kodu"
            Dim cmd As New SqlCommand(sqlst, baglanti)
            cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            Dim dta As New SqlDataAdapter(cmd)
            ' The DELETE command and each INSERT must be given tran explicitly, because SqlClient
            ' rejects a command on a connection that has a pending local transaction unless the
            ' command carries that transaction.
            Dim tran As SqlTransaction = baglanti.BeginTransaction()
            Try
            cmd.Transaction = tran
            cmd.ExecuteNonQuery()

            For i = 0 To DataGridView5.Rows.Count - 1
                Dim sqlstring As String = "INSERT INTO [TBLDOVKUR] " &
                          "          ([Sembol]" &
                          "          ,[Para_Adi]" &
                          "         ,[Tur_1] " &
                          "    ,[Tarih] " &
                          "   ,[Sirket_Kodu],[Hizli_Satis],[Kasa_Kodu]) " &
                           " VALUES " &
                      "      (@Sembol " &
                      "     ,@Para_Adi " &
                       "    ,@Tur_1  " &
                       ",@Tarih " &
                       ",@Sirket_Kodu " &
                       ",@HizliSatis" &
                       ",@Kasa_Kodu)"
                Dim komut As New SqlCommand(sqlstring, baglanti)

                komut.Parameters.Add("@Sembol", SqlDbType.VarChar, 50).Value = DataGridView5("Sembol", i).Value
                komut.Parameters.Add("@Para_Adi", SqlDbType.VarChar, 50).Value = DataGridView5("ParaAdi", i).Value
                ' An empty rate cell is saved as 0 rather than failing the conversion to Money.
                If DataGridView5("Column3", i).Value = Nothing Then
                    komut.Parameters.Add("@Tur_1", SqlDbType.Money).Value = 0
                Else
                    komut.Parameters.Add("@Tur_1", SqlDbType.Money).Value = DataGridView5("Column3", i).Value
                End If
                ' Every saved row gets today's date as Tarih, whatever date the rates came from.
                komut.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now.Date, "yyyy-MM-dd")
                komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' Rows added by Kurlar leave Hizli_Satis and Kasa_Kodu empty, so they are saved as
                ' False and an empty code.
                If DataGridView5("Hizli_Satis", i).Value = Nothing Then
                    komut.Parameters.Add("@HizliSatis", SqlDbType.Bit).Value = False
                Else
                    komut.Parameters.Add("@HizliSatis", SqlDbType.Bit).Value = DataGridView5("Hizli_Satis", i).Value
                End If

                If DataGridView5.Rows(i).Cells("Kasa_Kodu").Value = Nothing Then
                    komut.Parameters.Add("@kasa_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    komut.Parameters.Add("@kasa_Kodu", SqlDbType.VarChar, 50).Value = DataGridView5.Rows(i).Cells("Kasa_Kodu").Value
                End If
                komut.CommandType = CommandType.Text

                komut.Transaction = tran
                komut.ExecuteNonQuery()
            Next
                tran.Commit()
            Catch
                ' tran.Connection becomes Nothing once the transaction has already ended, so
                ' Rollback is called only while it is still open. The rethrow then skips Me.Hide,
                ' and the form stays open with the user's edits.
                If tran.Connection IsNot Nothing Then tran.Rollback()
                Throw
            End Try
            ' The form is hidden rather than closed. Because Döviz_Getir runs only on Load,
            ' showing this same instance again does not reload the grid.
            Me.Hide()

        Else
            MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")

        End If
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs)
        Döviz_Getir()
    End Sub


    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills DataGridView5 from the XML at My.Settings.DovizKurlariAdresi: first a fixed TL row,
    ''' then one row for each currency name.
    ''' </summary>
    Private Function Kurlar() As DataTable

        Dim Path As String = My.Settings.DovizKurlariAdresi
        Dim XmlDoc As New XmlDocument()
        XmlDoc.Load(Path)


        Dim Tarih As XmlNode = XmlDoc.SelectSingleNode("/Tarih_Date/@Tarih")
        Dim xmlNodeList As XmlNodeList = XmlDoc.SelectNodes("/Tarih_Date/Currency")


        Dim Para_Adi As XmlNodeList = XmlDoc.SelectNodes("/Tarih_Date/Currency/Isim")
        Dim Para_Kodu As XmlNodeList = XmlDoc.SelectNodes("/Tarih_Date/Currency/@Kod")

        Dim Usd_Dolar_Efektif_Alış As XmlNodeList = XmlDoc.SelectNodes("/Tarih_Date/Currency/ForexBuying")
        Dim Usd_Dolar_Efektif_Satış As XmlNodeList = XmlDoc.SelectNodes("/Tarih_Date/Currency/ForexSelling")
        Dim Usd_Dolar_Serbest_Alış As XmlNodeList = XmlDoc.SelectNodes("/Tarih_Date/Currency/BanknoteBuying")
        Dim Usd_Dolar_Serbest_Satış As XmlNodeList = XmlDoc.SelectNodes("/Tarih_Date/Currency/BanknoteSelling")


        ' Turkish lira is the base currency, so it always takes row 0 with a rate of 1.
        DataGridView5.Rows.Insert(0, 1)
        DataGridView5("ParaAdi", 0).Value = "TURK LIRASI"
        DataGridView5("Sembol", 0).Value = "TL"
        DataGridView5("Column3", 0).Value = "1,00"
        'tcmb ile döviz güncelle
        For i = 0 To Para_Adi.Count - 1
            DataGridView5.Rows.Insert(i + 1, 1)
            DataGridView5("ParaAdi", i + 1).Value = Para_Adi.Item(i).InnerText.ToString
            DataGridView5("Sembol", i + 1).Value = Para_Kodu.Item(i).InnerText.ToString
            ' The feed uses a dot as its decimal mark and the grid uses a comma, so "12.3456" is
            ' stored as "12,3456".
            DataGridView5("Column3", i + 1).Value = Replace(Usd_Dolar_Efektif_Alış.Item(i).InnerText.ToString, ".", ",")

        Next

    End Function
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim Sorgu_Yetki As Boolean
        Dim vbx As Integer
        Dim ix As Integer
        Yetki_Sorgula("820", Sorgu_Yetki)

        If Sorgu_Yetki = True Then
            ' Answering Yes clears the grid first, which drops any unsaved edits and the loaded
            ' Hizli_Satis and Kasa_Kodu values, because Kurlar fills only the name, symbol and
            ' rate columns.
            vbx = MsgBox("Gunluk Doviz Kurları Alınsın Mı?", vbYesNo + vbQuestion, "Cyletix Yazılım")
            If vbx = vbYes Then
                DataGridView5.Rows.Clear()
                Kurlar()
            End If

        Else
            ix = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")
        End If

    End Sub

    ''' <summary>
    ''' Checks permission 821 each time a cell edit starts, and cancels the edit when that
    ''' permission is not granted.
    ''' </summary>
    Private Sub DataGridView5_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs)
        Dim Sorgu_Yetki As Boolean
        Dim ix As Integer
        Yetki_Sorgula("821", Sorgu_Yetki)

        If Sorgu_Yetki = True Then


        Else
            e.Cancel = True
            ix = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")

        End If
    End Sub

    Private Sub DataGridView5_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridView5.CellPainting
        ' Handles only row-header cells (column -1) of real rows. For example, the row at index 4
        ' gets "5", drawn flush right and centred vertically.
        If (e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView5.Rows.Count) Then
            Dim rowIdx As String = (e.RowIndex + 1).ToString()

            Dim textSize As SizeF = e.Graphics.MeasureString(rowIdx, DataGridView5.Font)
            Dim positions As New PointF(e.CellBounds.Width - textSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - textSize.Height / 2))


            ' The default header is painted first and the number is drawn over it. Setting Handled
            ' then stops the grid from painting the header again on top of the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(rowIdx, DataGridView5.Font, Brushes.Black, positions)
            e.Handled = True
        End If
    End Sub
    Private Sub DataGridView5_UserDeletingRow(sender As Object, e As DataGridViewRowCancelEventArgs) Handles DataGridView5.UserDeletingRow

        Dim Sorgu_Yetki As Boolean
        Dim ix As Integer
        Yetki_Sorgula("822", Sorgu_Yetki)

        If Sorgu_Yetki = True Then


        Else
            ' Cancelling keeps the row in the grid, so the next save in Button1 still writes it
            ' back.
            e.Cancel = True
            ix = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", vbCritical + vbMsgBoxHelp, "© Cyletix Yazılım")

        End If

    End Sub

    Private Sub FrmDovizKarti_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The edit check is attached here instead of through a Handles clause, so it starts
        ' working once the form is first shown. Shown fires only once for each form instance, so
        ' the handler is not added twice.
        AddHandler DataGridView5.CellBeginEdit, AddressOf DataGridView5_CellBeginEdit
    End Sub
End Class

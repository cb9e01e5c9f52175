' These members of the invoice form filter the two invoice grids by typed text and list incoming
' invoices fetched through Mim_GelenTransfer. They also let the user remove an incoming invoice
' with Mim_FaturaOkunduIsaretle, which is followed by a reload of that list, and build a
' FastReport invoice from five SQL result sets. The print menu runs Dizayn_Ac, which shows the
' company's saved 'Fatura' designs in GroupDizayn. Every query runs on the shared baglanti
' connection, which nothing here opens, so it must already be open.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Drawing

Partial Public Class FrmFaturalar
    Inherits System.Windows.Forms.Form

    Private Sub txtfiltre_TextChanged(sender As Object, e As EventArgs) Handles txtfiltre.TextChanged

        ' Tab 1 filters the binsafat list and tab 0 filters binalfat; only tab 0's concatenation
        ' includes Irsaliye_No. Doubling single quotes keeps a typed apostrophe from ending the
        ' LIKE literal.
        If TabControl1.SelectedIndex = 1 Then
            ' Clearing the previous filter first means each keystroke filters from the full list
            ' again instead of narrowing the last result.
            binsafat.RemoveFilter()
            binsafat.Filter = " (Fatura_No+Cari_Kodu+Cari_Adi+IslemNo) LIKE '%" & txtfiltre.Text.Replace("'", "''") & "%'"
        End If
        If TabControl1.SelectedIndex = 0 Then
            binalfat.RemoveFilter()
            binalfat.Filter = " (Fatura_No+Irsaliye_No+Cari_Kodu+Cari_Adi+IslemNo) LIKE '%" & txtfiltre.Text.Replace("'", "''") & "%'"
        End If

    End Sub
    Public Sub Kaldir()
        Dim cevap As Integer
        cevap = MsgBox("Seçili Fatura Kayıt Edilmeden Kaldırılacaktır.Devam Edilsin Mi?",
                       MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Örnek Program")
        If cevap = vbYes Then
            ' The uuid comes from the current row of DataGridGelenFaturalar, so a row must be
            ' selected; a Nothing result counts as success.
            Dim basarılımı = Mim_FaturaOkunduIsaretle(CStr(DataGridGelenFaturalar.Item("uuid", DataGridGelenFaturalar.CurrentCell.RowIndex).Value))
            If basarılımı = Nothing Then
                MsgBox("Fatura Basarıyla Kaldırıldı", , "Fatura Kaldır")
                ' Reloading afterwards refreshes the grid so it matches the service's list.
                Kaydedilecekler()

            Else
                MsgBox("Fatura Kaldırılamadı", , "Fatura Kaldır")

            End If

        End If

    End Sub
    Public Sub Kaydedilecekler()
        ' When the fetch returns Nothing, the grid keeps its current rows untouched.
        Gelenicealınmayanft = Mim_GelenTransfer()
        If Gelenicealınmayanft Is Nothing Then

        Else
            DataGridGelenFaturalar.Rows.Clear()
            For i = 0 To Gelenicealınmayanft.items.Count - 1
                ' Each item is inserted at row 0, so the grid ends up in reverse order: items A,
                ' B, C display as C, B, A.
                DataGridGelenFaturalar.Rows.Insert(0, 1)
                DataGridGelenFaturalar.Item("uuid", 0).Value = Gelenicealınmayanft.items(i).uuid.ToString()
                DataGridGelenFaturalar.Item("Tip", 0).Value = Gelenicealınmayanft.items(i).profile_id.ToString
                DataGridGelenFaturalar.Item("Fat_No", 0).Value = Gelenicealınmayanft.items(i).id.ToString
                DataGridGelenFaturalar.Item("Tarih", 0).Value = Gelenicealınmayanft.items(i).issue_date.ToString()
                ' issue_time can be Nothing, and calling ToString on it would throw, so an empty
                ' string is written instead.
                If Gelenicealınmayanft.items(i).issue_time Is Nothing Then
                    DataGridGelenFaturalar.Item("Zaman", 0).Value = ""

                Else
                    DataGridGelenFaturalar.Item("Zaman", 0).Value = Gelenicealınmayanft.items(i).issue_time.ToString()

                End If

                ' FormatNumber gives two decimals, so a payable of 1234.5 shows as 1,234.50 under
                ' the current culture.
                DataGridGelenFaturalar.Item("Tutar", 0).Value = FormatNumber(Gelenicealınmayanft.items(i).payable, 2)
                DataGridGelenFaturalar.Item("ParaBirimi", 0).Value = Gelenicealınmayanft.items(i).currency.ToString()
                DataGridGelenFaturalar.Item("GonVKN", 0).Value = Gelenicealınmayanft.items(i).sender.vkn_tckn.ToString
                DataGridGelenFaturalar.Item("Gonderen", 0).Value = Gelenicealınmayanft.items(i).sender.name.ToString
                ' Only a 10-character sender number is labelled Şirket; any other length, such as
                ' 11, is labelled Şahıs.
                If Gelenicealınmayanft.items(i).sender.vkn_tckn.ToString.Length = 10 Then
                    DataGridGelenFaturalar.Item("SahisIsletme", 0).Value = "Şirket"

                Else
                    DataGridGelenFaturalar.Item("SahisIsletme", 0).Value = "Şahıs"
                End If


            Next
        End If


    End Sub
    Public Sub Fatura_Hazırla(Dizayn_Adi As String, islem_No As String, Cari_Kod As String, cari_Adi As String, sirket_kodu As String, goruntu As String)


        ' SQLQuery to SQLQuery5 are assigned to shared variables and then read right away below.
        ' SQLQuery5 skips rows whose KDV is '0' and sums per Kdv and Fatura_No: two rows at Kdv 18
        ' with Tutar 100 and 50 become one row with Tutar 150.
        SQLQuery = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery2 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery3 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery4 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0' AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery5 = "SELECT Kdv, SUM(Kdv_Tutari) AS Kdv_Tutari, SUM(Tutar) AS Tutar, Fatura_No FROM TBL_SDFATURA where IslemNo=@IslemNo AND KDV<>'0' AND Sirket_Kodu=@Sirket_Kodu AND F='0' GROUP BY Kdv, Fatura_No"

        Dim binalfat As New BindingSource
        Dim Triggeralfat As New DataSet
        Dim SQLcalfat = SQLQuery
        Dim cmdalfat As New SqlCommand(SQLcalfat, baglanti)
        ' If(x, "") turns a Nothing argument into an empty string, so the parameter always has a
        ' value and no rows match.
        cmdalfat.Parameters.AddWithValue("@Cari_Kod", If(Cari_Kod, ""))
        cmdalfat.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        Dim daalfat As New SqlDataAdapter(cmdalfat)
        cmdalfat.ExecuteNonQuery()
        Dim dtalfat As New DataTable
        daalfat.Fill(dtalfat)

        Dim binsafat As New BindingSource
        Dim Triggersafat As New DataSet
        Dim SQLcsafat = SQLQuery2
        Dim cmdsafat As New SqlCommand(SQLcsafat, baglanti)
        cmdsafat.Parameters.AddWithValue("@IslemNo", If(islem_No, ""))
        cmdsafat.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        Dim dasafat As New SqlDataAdapter(cmdsafat)
        cmdsafat.ExecuteNonQuery()
        Dim dtsafat As New DataTable
        dasafat.Fill(dtsafat)

        Dim binsdfat As New BindingSource
        Dim Triggersdfat As New DataSet
        Dim SQLcsdfat = SQLQuery3
        Dim cmdsdfat As New SqlCommand(SQLcsdfat, baglanti)
        cmdsdfat.Parameters.AddWithValue("@IslemNo", If(islem_No, ""))
        cmdsdfat.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        Dim dasdfat As New SqlDataAdapter(cmdsdfat)
        cmdsdfat.ExecuteNonQuery()
        Dim dtsdfat As New DataTable
        dasdfat.Fill(dtsdfat)

        Dim binsgfat As New BindingSource
        Dim Triggersgfat As New DataSet
        Dim SQLcsgfat = SQLQuery4
        Dim cmdsgfat As New SqlCommand(SQLcsgfat, baglanti)
        cmdsgfat.Parameters.AddWithValue("@IslemNo", If(islem_No, ""))
        cmdsgfat.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        Dim dasgfat As New SqlDataAdapter(cmdsgfat)
        cmdsgfat.ExecuteNonQuery()
        Dim dtsgfat As New DataTable
        dasgfat.Fill(dtsgfat)

        Dim sdfatt As New BindingSource
        Dim Triggersdfatt As New DataSet
        Dim SQLcsdfatt = SQLQuery5
        Dim cmdsdfatt As New SqlCommand(SQLcsdfatt, baglanti)
        cmdsdfatt.Parameters.AddWithValue("@IslemNo", If(islem_No, ""))
        cmdsdfatt.Parameters.AddWithValue("@Sirket_Kodu", If(sirket_kodu, ""))
        Dim dasdfatt As New SqlDataAdapter(cmdsdfatt)
        cmdsdfatt.ExecuteNonQuery()
        Dim dtsdfatt As New DataTable
        dasdfatt.Fill(dtsdfatt)
        ' The design file is read from the raporlar folder under the executable, so Dizayn_Adi
        ' "A4" loads raporlar\A4.frx.
        report1 = New FastReport.Report()
        report1.Load(Application.StartupPath + "\raporlar\" + Dizayn_Adi + ".frx")

        ' These five names must match the data source names used inside the .frx design, or its
        ' bands find no data.
        report1.RegisterData(dtalfat, "Cari Bilgiler")
        report1.RegisterData(dtsafat, "Genel Fatura Bilgileri")
        report1.RegisterData(dtsdfat, "Detay Fatura Bilgileri")
        report1.RegisterData(dtsgfat, "Diger Fatura Bilgileri")
        report1.RegisterData(dtsdfatt, "Fatura Kdv Tutarları")
        ' Each registered source is explicitly enabled so the report engine loads it.
        DirectCast(report1.GetDataSource("Cari Bilgiler"), FastReport.Data.DataComponentBase).Enabled = True
        DirectCast(report1.GetDataSource("Genel Fatura Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        DirectCast(report1.GetDataSource("Detay Fatura Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        DirectCast(report1.GetDataSource("Diger Fatura Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        DirectCast(report1.GetDataSource("Fatura Kdv Tutarları"), FastReport.Data.DataComponentBase).Enabled = True

        ' Only the exact value "show" previews the report and closes this form; any other value
        ' opens the FastReport designer.
        If goruntu = "show" Then
            report1.Show()
            Me.Close()
        Else
            report1.Design()
        End If

    End Sub
    Public Sub Dizayn_Ac()
        Dim Query As String = ("SELECT * FROM TBLDZYN WHERE Dizayn_Modul='Fatura' AND Sirket_Kodu=@Sirket_Kodu")
        Dim Command As New SqlCommand(Query, baglanti)
        Command.Connection = baglanti
        Command.CommandText = Query
        ' The company filter comes from the login form's branch-code textbox, not from a
        ' parameter.
        Command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim okuyucu As SqlDataReader = Command.ExecuteReader
        ListView1.Items.Clear()
        While okuyucu.Read
            ListView1.Items.Add(okuyucu.Item("Dizayn_Adi").ToString, 0)
        End While
        ' The reader is closed before any other command can use baglanti, since an open reader
        ' would block further commands on that connection.
        okuyucu.Close()

        ' Centers the panel on the form: with a form width of 800 and a panel width of 300, x is
        ' 250.
        GroupDizayn.Location = New Point(CInt((Me.Width - GroupDizayn.Width) / 2), CInt((Me.Height - GroupDizayn.Height) / 2))
        GroupDizayn.Visible = True

    End Sub

    Private Sub YazdirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YazdirToolStripMenuItem.Click
        ' Printing only opens the design picker; the report itself is built later through
        ' Fatura_Hazırla.
        Dizayn_Ac()
    End Sub

End Class

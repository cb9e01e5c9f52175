' Sets up this invoice form for the selected account's electronic invoicing, and turns a saved
' report design into an invoice that is either previewed or opened for editing.
' Cari_Efatura_Kontrol may reread the account's type and tax number, passes the tax number to
' Mim_CheckRequest, and from the result switches the form between an archive layout, a plain
' layout and an e-invoice layout with an alias list. Dizayn_Ac lists the company's "Fatura"
' designs in a centred picker. Button15 and Button16 send the focused design to Fatura_Hazırla,
' which loads five tables for the transaction in TxtIslemNo and gives them to a FastReport report.
' All queries share the connection baglanti and the company code in FrmGiris.txtsubekodu.
Imports System.Data.SqlClient
Partial Public Class FrmVerilenHizmetFaturasi
    Inherits System.Windows.Forms.Form

    Public Sub Cari_Efatura_Kontrol()
        ' Yetki_Sorgula is called with the two module flags before any branch below tests them.
        Yetki_Sorgula("1100", efaturamodulaktif)
        Yetki_Sorgula("1200", earsivmodulaktif)

        ' The account is reread only when Label30 holds "1". Otherwise TextBox32 and TxtVdNo keep
        ' their current text, and the lookup below uses that tax number.
        If Label30.Text = "1" Then
            CariBilgiFormuTemizle()
            Dim dataset14 As New DataSet
            Dim bindingsource14 As New BindingSource
            Dim SqlQuery14 As String = "SELECT * From TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
            Dim sqlcommand14 As New SqlCommand(SqlQuery14, baglanti)
            sqlcommand14.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
            sqlcommand14.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim dataadapter14 As New SqlDataAdapter(sqlcommand14)
            dataadapter14.Fill(dataset14, "efatcari")
            bindingsource14.DataSource = dataset14.Tables("efatcari")
            DataGridView5.DataSource = bindingsource14
            DataGridView5.Refresh()

            ' With no matching account row, neither field is assigned here.
            If DataGridView5.Rows.Count > 0 Then
                TextBox32.Text = DataGridView5.Item("Cari_Tipi", 0).Value
                TxtVdNo.Text = DataGridView5.Item("Vergi_Kimlik_No", 0).Value
            End If
        End If

        If efaturamodulaktif = True Then
            Dim mimo As ResponseModel.Mim_CustomerCheckResponse()

            ' The whole response array is kept, because the alias loop below walks every entry.
            mimo = Mim_CheckRequest(TxtVdNo.Text)
            ComboEtiket.Items.Clear()

            ' Only the first entry's account_type picks the layout. Nothing leads to the archive
            ' or plain layout, and any value leads to the e-invoice layout.
            If mimo(0).account_type = Nothing Then
                If earsivmodulaktif = True Then
                    CBoxSenaryo.Items.Clear()
                    CBoxSenaryo.Items.Add("EARSIV FATURA")
                    Label12.Visible = False
                    ComboEtiket.Visible = False
                    Label57.Visible = True
                    txtfaturano.Enabled = True
                    Label50.Visible = True
                    CBoxSenaryo.Visible = True
                    CBoxSenaryo.Text = "EARSIV FATURA"
                    Picturefatura.Image = My.Resources.ears
                    Picturefatura.Visible = True
                    CBoxGonderimTipi.Visible = True
                    Checkirsaliyeyerinegecer.Visible = True
                    ' The number is prefilled as the invoice date's four-digit year followed by
                    ' nine zeros, 13 characters in all.
                    txtfaturano.Text = Dtfaturatarihi.Value.ToString("yyyy") + "000000000"
                    Lblettn.Visible = True
                    txtETTN.Visible = True

                    ' TextLength compared with Nothing means a length of 0. A new GUID is
                    ' generated only for an empty ETTN box, so an ETTN already entered is kept.
                    If txtETTN.TextLength = Nothing Then
                        txtETTN.Text = System.Guid.NewGuid.ToString()
                    End If
                    DataGridKalemler.Focus()
                Else
                    ' If archive invoicing is not enabled, the scenario and ETTN controls are
                    ' hidden and the number stays editable for manual entry.
                    Label50.Visible = False
                    CBoxSenaryo.Visible = False
                    Label4.Visible = True
                    TextBox2.Visible = True
                    txtfaturano.Enabled = True
                    txtfaturano.Focus()
                    Picturefatura.Visible = False
                    Lblettn.Visible = False
                    txtETTN.Visible = False
                End If
            Else
                CBoxSenaryo.Items.Clear()
                CBoxSenaryo.Items.Add("TEMEL FATURA")
                CBoxSenaryo.Items.Add("TICARI FATURA")
                Label12.Visible = True
                ComboEtiket.Visible = True
                ComboEtiket.Items.Clear()
                Label50.Visible = True
                CBoxSenaryo.Visible = True
                Label57.Visible = False
                CBoxGonderimTipi.Text = ""
                CBoxGonderimTipi.Visible = False
                Checkirsaliyeyerinegecer.Visible = False
                Label4.Visible = True
                TextBox2.Visible = True

                Dim senaryo_kontrol As String

                ' The account's stored Senaryo value preselects the scenario combo. Single quotes
                ' in both codes are doubled because the values are built into the SQL text, not
                ' passed as parameters.
                Call strdeger_al("Select Senaryo From TBLCARI WHERE Cari_Kod='" & Replace(txtcarikod.Text, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Senaryo", "", senaryo_kontrol)

                CBoxSenaryo.Text = Trim(senaryo_kontrol)

                Picturefatura.Image = My.Resources.efat
                Picturefatura.Visible = True
                txtfaturano.Text = Dtfaturatarihi.Value.ToString("yyyy") + "000000000"

                If txtETTN.TextLength = Nothing Then
                    txtETTN.Text = System.Guid.NewGuid.ToString()
                End If

                DataGridKalemler.Focus()
                Dim x As Integer


                ' Alias names are collected from every entry whose role is "PK" and whose document
                ' type is "Invoice". Other entries add nothing, and repeated names are added
                ' again.
                For x = 0 To mimo.Count - 1
                    If mimo(x).role = "PK" And mimo(x).document_type = "Invoice" Then
                        For etiket As Integer = 0 To mimo(x).aliases.Count - 1
                            ComboEtiket.Items.Add(mimo(x).aliases(etiket).name.ToString())
                        Next etiket
                    End If
                Next x

                ' Text is compared with the number 0, so the first alias is preselected only when
                ' the text converts to zero and an alias was found.
                If Label30.Text = 0 AndAlso ComboEtiket.Items.Count > 0 Then
                    ComboEtiket.SelectedIndex = 0
                End If
            End If
        End If
    End Sub
    Public Sub Dizayn_Ac()
        ' The design list goes through the grid DataGridView10, and ListView1 is then filled from
        ' that grid row by row.
        Dim dataset2 As New DataSet
        Dim bindingsource2 As New BindingSource
        Dim SqlQuery2 As String = "SELECT * FROM TBLDZYN" & " WHERE Dizayn_Modul='" & "Fatura" & "' AND Sirket_Kodu=@Sirket_Kodu"
        Dim sqlcommand2 As New SqlCommand(SqlQuery2, baglanti)
        sqlcommand2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim dataadapter2 As New SqlDataAdapter(sqlcommand2)
        dataadapter2.Fill(dataset2, "dizayn")
        bindingsource2.DataSource = dataset2.Tables("dizayn")
        DataGridView10.DataSource = bindingsource2
        DataGridView10.Refresh()
        ListView1.Items.Clear()
        Dim i As Integer

        For i = 0 To bindingsource2.Count - 1
            ' Each design name is added with image index 0. The loop bound comes from the binding
            ' source, which holds the same rows as the grid.
            ListView1.Items.Add(DataGridView10.Item("Dizayn_Adi", i).Value, 0)
        Next
        ' Centres the picker on the form. For example, a form 1000 wide and a box 400 wide give x
        ' = 300. An odd difference gives a fractional value that is rounded to an Integer for the
        ' Point.
        GroupBox13.Location = New Point((Me.Width - GroupBox13.Width) / 2, (Me.Height - GroupBox13.Height) / 2)
        GroupBox13.Visible = True
    End Sub
    Public Sub Fatura_Hazırla(ByVal Dizayn_Adi As String, ByVal Cari_Kod As String, ByVal cari_Adi As String, ByVal sirket_kodu As String, ByVal goruntu As String)
        ' The five shared query fields are reassigned on every call. SQLQuery2 and SQLQuery4 have
        ' the same text, so the general and other data sources receive the same header rows. Every
        ' query keeps only rows with F = '0'.
        SQLQuery = "SELECT * FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery2 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0'" & " AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery3 = "SELECT * FROM TBL_SDFATURA WHERE IslemNo=@IslemNo AND F='0'" & " AND Sirket_Kodu=@Sirket_Kodu"
        SQLQuery4 = "SELECT * FROM TBL_SGFATURA WHERE IslemNo=@IslemNo AND F='0'" & " AND Sirket_Kodu=@Sirket_Kodu"
        ' The detail lines are grouped by VAT rate, leaving out rate '0', and VAT amount and Tutar
        ' are summed per rate. For example, two lines at rate 18 with VAT 18 and 36 give one row
        ' with Kdv 18 and Kdv_Tutari 54.
        SQLQuery5 = "SELECT Kdv, SUM(Kdv_Tutari) AS Kdv_Tutari, SUM(Tutar) AS Tutar, IslemNo" & " FROM TBL_SDFATURA where IslemNo=@IslemNo AND KDV<>'0'" & " AND Sirket_Kodu=@Sirket_Kodu AND F='0' GROUP BY Kdv, IslemNo"
        Dim B_source As New BindingSource
        Dim Data_set As New DataSet
        Dim SQLQUERY_ As String

        SQLQUERY_ = SQLQuery
        Dim sqlcomm As New SqlCommand(SQLQUERY_, baglanti)
        sqlcomm.Parameters.AddWithValue("@Cari_Kod", Cari_Kod)
        sqlcomm.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim data_adapter As New SqlDataAdapter(sqlcomm)
        sqlcomm.ExecuteNonQuery()
        Dim _dataTABlE As New DataTable
        data_adapter.Fill(_dataTABlE)

        Dim B_source2 As New BindingSource
        Dim Data_set2 As New DataSet
        Dim SQLQUERY_2 As String

        SQLQUERY_2 = SQLQuery2
        Dim sqlcomm2 As New SqlCommand(SQLQUERY_2, baglanti)
        ' The transaction number is read from TxtIslemNo, not from a parameter, so the form must
        ' already hold the transaction that is being printed.
        sqlcomm2.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlcomm2.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim data_adapter2 As New SqlDataAdapter(sqlcomm2)
        sqlcomm2.ExecuteNonQuery()
        Dim _dataTABlE2 As New DataTable
        data_adapter2.Fill(_dataTABlE2)

        Dim B_source3 As New BindingSource
        Dim Data_set3 As New DataSet
        Dim SQLQUERY_3 As String

        SQLQUERY_3 = SQLQuery3
        Dim sqlcomm3 As New SqlCommand(SQLQUERY_3, baglanti)
        sqlcomm3.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlcomm3.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim data_adapter3 As New SqlDataAdapter(sqlcomm3)
        sqlcomm3.ExecuteNonQuery()
        Dim _dataTABlE3 As New DataTable
        data_adapter3.Fill(_dataTABlE3)

        Dim B_source4 As New BindingSource
        Dim Data_set4 As New DataSet
        Dim SQLQUERY_4 As String

        SQLQUERY_4 = SQLQuery4
        Dim sqlcomm4 As New SqlCommand(SQLQUERY_4, baglanti)
        sqlcomm4.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlcomm4.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim data_adapter4 As New SqlDataAdapter(sqlcomm4)
        sqlcomm4.ExecuteNonQuery()
        Dim _dataTABlE4 As New DataTable
        data_adapter4.Fill(_dataTABlE4)

        Dim B_source5 As New BindingSource
        Dim Data_set5 As New DataSet
        Dim SQLQUERY_5 As String

        SQLQUERY_5 = SQLQuery5
        Dim sqlcomm5 As New SqlCommand(SQLQUERY_5, baglanti)
        sqlcomm5.Parameters.AddWithValue("@IslemNo", TxtIslemNo.Text)
        sqlcomm5.Parameters.AddWithValue("@Sirket_Kodu", sirket_kodu)
        Dim data_adapter5 As New SqlDataAdapter(sqlcomm5)
        sqlcomm5.ExecuteNonQuery()
        Dim _dataTABlE5 As New DataTable
        data_adapter5.Fill(_dataTABlE5)
        report1 = New FastReport.Report
        ' The design is loaded from raporlar\<Dizayn_Adi>.frx under the startup folder. A missing
        ' file throws, and the button handlers catch that exception.
        report1.Load(Application.StartupPath & "\raporlar\" & Dizayn_Adi & ".frx")
        ' These registration names must match the data source names used inside the .frx design.
        ' Each source is enabled so the report can read it.
        report1.RegisterData(_dataTABlE, "Cari Bilgiler")
        report1.RegisterData(_dataTABlE2, "Genel Fatura Bilgileri")
        report1.RegisterData(_dataTABlE3, "Detay Fatura Bilgileri")
        report1.RegisterData(_dataTABlE4, "Diger Fatura Bilgileri")
        report1.RegisterData(_dataTABlE5, "Fatura Kdv Tutarları")
        report1.GetDataSource("Cari Bilgiler").Enabled = True
        report1.GetDataSource("Genel Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Detay Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Diger Fatura Bilgileri").Enabled = True
        report1.GetDataSource("Fatura Kdv Tutarları").Enabled = True

        ' "show" previews the report, refreshes FrmFaturalar and closes this form. Any other value
        ' opens the designer and leaves the form open.
        If goruntu = "show" Then
            report1.Show()
            FrmFaturalar.Yenile()
            Me.Close()
        Else
            report1.Design()
        End If
    End Sub
    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        ' Hides the design picker without producing an invoice.
        GroupBox13.Visible = False
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        Try
            ' Any exception here, such as having no focused item, gives the list focus and retries
            ' once. An exception on the retry is shown to the user.
            Fatura_Hazırla(ListView1.FocusedItem.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
        Catch ex As Exception
            ListView1.Select()
            Try
                Fatura_Hazırla(ListView1.FocusedItem.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "show")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        Try
            ' Uses the same focus-and-retry pattern as Button15, but opens the chosen design in
            ' the report designer.
            Fatura_Hazırla(ListView1.FocusedItem.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
        Catch ex As Exception
            ListView1.Select()
            Try
                Fatura_Hazırla(ListView1.FocusedItem.Text, txtcarikod.Text, txtcariadi.Text, FrmGiris.txtsubekodu.Text, "design")
            Catch ex2 As Exception
                MessageBox.Show(ex2.Message)
            End Try
        End Try
    End Sub
End Class

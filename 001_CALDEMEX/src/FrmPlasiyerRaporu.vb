''' <summary>
''' Lets the user pick a salesperson and a date range, then either lists that salesperson's invoices
''' in a grid or builds a FastReport from them. The combo box filled on load and the two date
''' pickers feed both Goster and Plasiyer_Hazırla, which repeat the same invoice query.
''' Plasiyer_Hazırla loads four tables from the shared connection baglanti, registers them in the
''' .frx layout and links invoices to their lines by Fatura_No. From a grid row, the context menu
''' opens the matching invoice form, chosen by Fatura_Turu, but only for users who pass permission
''' check 316.
''' </summary>
Public Class FrmPlasiyerRaporu

    Private Sub FrmPlasiyerRaporu_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Binds names for display and codes as values, so SelectedValue later yields
        ' Plasiyer_Kodu. Setting SelectedIndex to -1 starts with nothing selected; the queries
        ' then send an empty code instead of a null parameter.
        CBoxPlasiyer.DataSource = Plasiyerler()
        CBoxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CBoxPlasiyer.ValueMember = "Plasiyer_Kodu"
        CBoxPlasiyer.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Holds the report most recently built by Plasiyer_Hazırla; each call replaces it with a new
    ''' instance.
    ''' </summary>
    Dim report1 As FastReport.Report
    ''' <summary>
    ''' Dizayn_Adi names the .frx file under the raporlar folder next to the executable. The report
    ''' is shown as a preview when goruntu is "show"; any other value opens the designer.
    ''' </summary>
    Public Sub Plasiyer_Hazırla(Dizayn_Adi As String, goruntu As String)




        ' Formats both picker values as dd.MM.yyyy text and has SQL Server parse them with style
        ' 104, which uses that day-first order. The range starts at midnight of the first day and
        ' ends at 23:59:59 of the second, so both whole days are included.
        Dim TARIHSORGU As String = "SELECT * FROM TBL_SGFATURA  WHERE  Tarih BETWEEN convert(datetime,'" +
            DtTarih1.Value.ToString("dd.MM.yyyy 00:00:00.000") + "',104) AND convert(datetime,'" +
            DtTarih2.Value.ToString("dd.MM.yyyy 23:59:59.000") + "',104) AND 
 Plasiyer_Kodu=@Plasiyer_Kodu AND  Sirket_Kodu=@Sirket_Kodu and F=0"

        Dim FULLTARIHSORGU As String = TARIHSORGU

        Dim komut As New SqlClient.SqlCommand(FULLTARIHSORGU, baglanti)
        ' Salesperson and company are bound as parameters; the dates are part of the query text.
        komut.Parameters.AddWithValue("@Plasiyer_Kodu", CStr(If(CBoxPlasiyer.SelectedValue, "")))
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlClient.SqlDataAdapter(komut)
        komut.ExecuteNonQuery()
        Dim Ma As New DataTable
        da.Fill(Ma)

        ' Adds an UrunPrimi column to each invoice line: the stock item's Birim_Puan times
        ' Puan_Degeri, times the line's Miktar. For example, 2 × 5 with Miktar 3 gives 30; a line
        ' with no matching stock row gets 0 through ISNULL. Lines are not filtered by date or
        ' salesperson here; the Fatura_No relation below ties them to the selected invoices.
        Dim systemSubProductStr As String =
          " SELECT ISNULL((select Birim_Puan*Puan_Degeri from TBLSTOK where Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu=TBL_SDFATURA.Stok_Kodu ),0)*Miktar  
		As UrunPrimi  
       ,* FROM TBL_SDFATURA 
       WHERE Sirket_Kodu=@Sirket_Kodu AND F=0 "

        Dim CMDURUNPRIMI As New SqlClient.SqlCommand(systemSubProductStr, baglanti)
        CMDURUNPRIMI.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim daDENEME1 As New SqlClient.SqlDataAdapter(CMDURUNPRIMI)
        CMDURUNPRIMI.ExecuteNonQuery()
        Dim DTDENEME1 As New DataTable
        daDENEME1.Fill(DTDENEME1)

        ' Builds the header table: any TBLRZRV rows matched by the filter, followed by one row
        ' holding the two picked dates, so the report header always has the range at the end.
        Dim TARIHSORGU1 As String = "SELECT Baslangic_Saati as Baslangic_Tarihi,Bitis_Saati as Bitis_Tarihi FROM TBLRZRV  with(nolock) WHERE Primary_Key='' UNION ALL SELECT '" & DtTarih1.Value.Date & "','" & DtTarih2.Value.Date & "'"

        Dim komut1 As New SqlClient.SqlCommand(TARIHSORGU1, baglanti)
        Dim da1 As New SqlClient.SqlDataAdapter(komut1)
        komut1.ExecuteNonQuery()
        Dim Ma1 As New DataTable
        da1.Fill(Ma1)
        Dim systemSubCompanyStr = " SELECT * FROM TBLSRKT WHERE Sirket_Kodu=@Sirket_Kodu"

        Dim CMDFIRMABILGI As New SqlClient.SqlCommand(systemSubCompanyStr, baglanti)
        CMDFIRMABILGI.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim daFIRMABILGI As New SqlClient.SqlDataAdapter(CMDFIRMABILGI)
        CMDFIRMABILGI.ExecuteNonQuery()
        Dim DTFIRMABILGI As New DataTable
        daFIRMABILGI.Fill(DTFIRMABILGI)

        report1 = New FastReport.Report()
        report1.Load(Application.StartupPath + "\raporlar\" + Dizayn_Adi + ".frx")
        ' Each alias registered here must match a data source name used in the .frx layout,
        ' because GetDataSource looks it up by that name.
        report1.RegisterData(Ma1, "BaslikBilgileri")

        report1.RegisterData(Ma, "Faturalar")
        report1.RegisterData(DTFIRMABILGI, "SirketBilgileri")
        report1.RegisterData(DTDENEME1, "FaturaDetaylari")
        report1.GetDataSource("BaslikBilgileri").Enabled = True
        report1.GetDataSource("Faturalar").Enabled = True
        report1.GetDataSource("SirketBilgileri").Enabled = True
        report1.GetDataSource("FaturaDetaylari").Enabled = True
        ' Drops any relations saved in the layout, so that the Fatura_No link built next is the
        ' only relation.
        report1.Dictionary.Relations.Clear()
        ' Invoices are the parent and invoice lines are the child; both sides join on Fatura_No,
        ' so each invoice shows only its own lines.
        Dim dataParentB_urunler As FastReport.Data.DataSourceBase = report1.Dictionary.DataSources.FindByAlias("Faturalar")
        Dim dataChildB_urunler As FastReport.Data.DataSourceBase = report1.Dictionary.DataSources.FindByAlias("FaturaDetaylari")
        Dim relationB_urunler As New FastReport.Data.Relation()
        relationB_urunler.Name = "Faturalar"
        relationB_urunler.ParentDataSource = dataParentB_urunler
        relationB_urunler.ChildDataSource = dataChildB_urunler
        relationB_urunler.ParentColumns = New String() {"Fatura_No"}
        relationB_urunler.ChildColumns = New String() {"Fatura_No"}
        report1.Dictionary.Relations.Add(relationB_urunler)

        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If


    End Sub


    Private Sub BtnYazdir_Click(sender As Object, e As EventArgs) Handles BtnYazdir.Click


        ' Centres the hidden options panel on the form. For example, a form 800 wide and a panel
        ' 400 wide gives x = 200; heights are handled the same way.
        GroupPlasiyerRaporu.Location = New Point((Me.Width - GroupPlasiyerRaporu.Width) / 2, (Me.Height - GroupPlasiyerRaporu.Height) / 2)
        GroupPlasiyerRaporu.Visible = True
    End Sub

    Private Sub BtnKapatBankaKredileri_Click(sender As Object, e As EventArgs) Handles BtnKapatBankaKredileri.Click
        ' Only hides the options panel; the chosen dates and salesperson stay as they were.
        GroupPlasiyerRaporu.Visible = False
    End Sub

    Private Sub BtnOnizlemeBankaKredileri_Click(sender As Object, e As EventArgs) Handles BtnOnizlemeBankaKredileri.Click
        ' Both buttons build the same PlasiyerRpr layout; they differ only in preview or design
        ' mode.
        Plasiyer_Hazırla("PlasiyerRpr", "show")
    End Sub

    Private Sub BtnTasarimBankaKredileri_Click(sender As Object, e As EventArgs) Handles BtnTasarimBankaKredileri.Click
        Plasiyer_Hazırla("PlasiyerRpr", "design")
    End Sub

    ''' <summary>
    ''' Fills the grid with the same invoice query that Plasiyer_Hazırla uses, into a DataSet table
    ''' named TBLPLS that is bound through a BindingSource.
    ''' </summary>
    Sub Goster()

        Dim bindingSource1 As New BindingSource()
        Dim ds As New DataSet
        Dim st As String = "SELECT * FROM TBL_SGFATURA  WHERE  Tarih BETWEEN convert(datetime,'" +
            DtTarih1.Value.ToString("dd.MM.yyyy 00:00:00.000") + "',104) AND convert(datetime,'" +
            DtTarih2.Value.ToString("dd.MM.yyyy 23:59:59.000") + "',104) AND 
 Plasiyer_Kodu=@Plasiyer_Kodu AND  Sirket_Kodu=@Sirket_Kodu and F=0"
        Dim Komut As New SqlClient.SqlCommand(st, baglanti)
        Komut.Parameters.AddWithValue("@Plasiyer_Kodu", CStr(If(CBoxPlasiyer.SelectedValue, "")))
        Komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlClient.SqlDataAdapter(Komut)
        da.Fill(ds, "TBLPLS")
        bindingSource1.DataSource = ds.Tables("TBLPLS")
        DataGridListe.DataSource = bindingSource1
        ' These column lookups expect the query result to contain each named column; the grid
        ' fails here if a name is absent.
        DataGridListe.Columns("Plasiyer_Kodu").HeaderText = "Plasiyer Kodu"
        DataGridListe.Columns("Plasiyer_Adi").HeaderText = "Plasiyer Adı"
        DataGridListe.Columns("Primary_Key").Visible = False
        DataGridListe.Columns("Sirket_Kodu").Visible = False
        DataGridListe.Columns("F").Visible = False
        DataGridListe.Columns("Plasiyer_Kodu").Width = 100
        DataGridListe.Columns("Plasiyer_Adi").Width = 250

        DataGridListe.Refresh()
    End Sub

    Private Sub BtnYenile_Click(sender As Object, e As EventArgs) Handles BtnYenile.Click
        ' The grid is filled only on this button, so date or salesperson changes show up only
        ' after a refresh.
        Goster()
    End Sub

    Private Sub InceleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InceleToolStripMenuItem.Click
        Dim YetkiBelgesi1 As Boolean
        ' Yetki_Sorgula sets YetkiBelgesi1 for permission code 316; when it is not True, the
        ' handler does nothing.
        Yetki_Sorgula("316", YetkiBelgesi1)
        If YetkiBelgesi1 = True Then
            ' Leaves early when no row is selected, because every later step reads
            ' CurrentCell.RowIndex.
            If DataGridListe.CurrentCell Is Nothing Then Exit Sub
            ' Each block handles one Fatura_Turu value and runs only for rows whose F is "0". It
            ' opens the matching invoice form as a child of this form's MDI parent, puts the row's
            ' Fatura_No into the form's number box, then calls Fatura_Bul_Goster to load it. Show
            ' runs before the number is set and the load is called.
            If DataGridListe.Item("Fatura_Turu", DataGridListe.CurrentCell.RowIndex).Value = "02" And DataGridListe.Item("F", DataGridListe.CurrentCell.RowIndex).Value = "0" Then
                FrmSatisFaturasi.MdiParent = Me.MdiParent
                FrmSatisFaturasi.Show()
                FrmSatisFaturasi.txtfaturano.Text = DataGridListe.Item("Fatura_No", DataGridListe.CurrentCell.RowIndex).Value
                FrmSatisFaturasi.Fatura_Bul_Goster()
                FrmSatisFaturasi.txtfaturano.Focus()
            End If
            ' Same steps as above, for type "09".
            If DataGridListe.Item("Fatura_Turu", DataGridListe.CurrentCell.RowIndex).Value = "09" And DataGridListe.Item("F", DataGridListe.CurrentCell.RowIndex).Value = "0" Then
                FrmVerilenHizmetFaturasi.MdiParent = Me.MdiParent
                FrmVerilenHizmetFaturasi.Show()
                FrmVerilenHizmetFaturasi.txtfaturano.Text = DataGridListe.Item("Fatura_No", DataGridListe.CurrentCell.RowIndex).Value
                FrmVerilenHizmetFaturasi.Fatura_Bul_Goster()
                FrmVerilenHizmetFaturasi.txtfaturano.Focus()
            End If
            ' Same steps as above, for type "10".
            If DataGridListe.Item("Fatura_Turu", DataGridListe.CurrentCell.RowIndex).Value = "10" And DataGridListe.Item("F", DataGridListe.CurrentCell.RowIndex).Value = "0" Then
                FrmVerilenProformaFatura.MdiParent = Me.MdiParent
                FrmVerilenProformaFatura.Show()
                FrmVerilenProformaFatura.txtfaturano.Text = DataGridListe.Item("Fatura_No", DataGridListe.CurrentCell.RowIndex).Value
                FrmVerilenProformaFatura.Fatura_Bul_Goster()
                FrmVerilenProformaFatura.txtfaturano.Focus()
            End If
            ' Same steps as above, for type "06".
            If DataGridListe.Item("Fatura_Turu", DataGridListe.CurrentCell.RowIndex).Value = "06" And DataGridListe.Item("F", DataGridListe.CurrentCell.RowIndex).Value = "0" Then
                FrmVerilenIadeFaturasi.MdiParent = Me.MdiParent
                FrmVerilenIadeFaturasi.Show()
                FrmVerilenIadeFaturasi.txtfaturano.Text = DataGridListe.Item("Fatura_No", DataGridListe.CurrentCell.RowIndex).Value
                FrmVerilenIadeFaturasi.Fatura_Bul_Goster()
                FrmVerilenIadeFaturasi.txtfaturano.Focus()
            End If
            ' Same steps as above, for type "07".
            If DataGridListe.Item("Fatura_Turu", DataGridListe.CurrentCell.RowIndex).Value = "07" And DataGridListe.Item("F", DataGridListe.CurrentCell.RowIndex).Value = "0" Then
                FrmVerilenVadeFarkiFaturasi.MdiParent = Me.MdiParent
                FrmVerilenVadeFarkiFaturasi.Show()
                FrmVerilenVadeFarkiFaturasi.txtfaturano.Text = DataGridListe.Item("Fatura_No", DataGridListe.CurrentCell.RowIndex).Value
                FrmVerilenVadeFarkiFaturasi.Fatura_Bul_Goster()
                FrmVerilenVadeFarkiFaturasi.txtfaturano.Focus()
            End If
            ' Same steps as above, for type "14"; rows of any other type open nothing.
            If DataGridListe.Item("Fatura_Turu", DataGridListe.CurrentCell.RowIndex).Value = "14" And DataGridListe.Item("F", DataGridListe.CurrentCell.RowIndex).Value = "0" Then
                FrmVerilenFiyatFarkiFaturasi.MdiParent = Me.MdiParent
                FrmVerilenFiyatFarkiFaturasi.Show()
                FrmVerilenFiyatFarkiFaturasi.txtfaturano.Text = DataGridListe.Item("Fatura_No", DataGridListe.CurrentCell.RowIndex).Value
                FrmVerilenFiyatFarkiFaturasi.Fatura_Bul_Goster()
                FrmVerilenFiyatFarkiFaturasi.txtfaturano.Focus()
            End If
        End If
    End Sub
End Class

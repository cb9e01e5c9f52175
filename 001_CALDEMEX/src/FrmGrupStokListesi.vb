' Lists the stock items of one group, or of the "Sık Kullanılanlar" and "Terazi Ürünleri"
' pseudo-groups, in an unbound grid with VAT-inclusive prices, and lets the user edit them and
' write every row back. Choosing a group runs Getir_Hizala, which queries TBLSTOK, fills the grid
' row by row, then applies a column layout (visibility, order, width) read from a settings file
' that the header context menu can rewrite. The save button divides each shown price by the VAT
' factor and issues one UPDATE per row, so the add-VAT formula in the queries and the
' divide-by-VAT formula in the save must stay inverse. The label menu items check a permission,
' bind the current row's full TBLSTOK record to a FastReport template, and then print it or open
' the designer. The dt table carries the parsed layout from the file to the grid.
Imports FastReport

Public Class FrmGrupStokListesi

    ''' <summary>
    ''' Group list for CboxGrupAdi: the rows from GrupKodlari plus the two pseudo-groups with codes
    ''' -1 and -2 that Load appends.
    ''' </summary>
    Private gruplar As New DataTable
    ''' <summary>
    ''' Parsed column layout, one row per grid column; its schema is built once in Load, and its
    ''' rows are cleared and refilled on every Getir_Hizala.
    ''' </summary>
    Private dt As New DataTable
    Private SQLQuery As String
    ''' <summary>
    ''' Holds the last label report built, replaced on each print or design request.
    ''' </summary>
    Private report1 As Report

    ''' <summary>
    ''' Reloads the grid for the selected group and then reapplies the saved column layout; runs
    ''' from Load and on every change of the combo selection.
    ''' </summary>
    Sub Getir_Hizala()
        ' An empty combo text means nothing is selected, so the grid keeps its current contents.
        If CboxGrupAdi.Text = "" Then
        Else
            ' For the pseudo-groups this is -1 or -2; it is still bound as @Grup_Kodu, but neither
            ' of their queries mentions that parameter.
            Dim GrupKodu As String = CboxGrupAdi.SelectedValue.ToString



            ' The grid is unbound and rows are added by hand, so the old group's rows must be
            ' removed first or the new rows would be appended after them.
            DataGridStoklar.Rows.Clear()

            Dim QueryStr As String
            ' The branch is picked by display text, not by code, so these strings must match the
            ' rows Load adds and the checks after the fill.
            If CboxGrupAdi.Text = "Sık Kullanılanlar" Then
                ' Every price is returned with VAT added and aliased back to its own column name,
                ' so the reader lookups below keep working; e.g. Alis_Fiyati1 100 with Kdv_Oran1
                ' 18 gives 100 + (100*18)/100 = 118.
                QueryStr = " SELECT     dbo.TBLSTOK.Primary_Key,dbo.TBLSTOK.Sira,dbo.TBLSTOK.Plu_No,dbo.TBLSTOK.Barkod, " _
                  & "dbo.TBLSTOK.Stok_Kodu, dbo.TBLSTOK.Stok_Adi,    " _
                  & " dbo.TBLSTOK.Kdv_Oran1, dbo.TBLSTOK.Alis_Fiyati1+((dbo.TBLSTOK.Alis_Fiyati1*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati1, " _
                  & " dbo.TBLSTOK.Alis_Fiyati2+((dbo.TBLSTOK.Alis_Fiyati2*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati2, " _
                  & " dbo.TBLSTOK.Alis_Fiyati3+((dbo.TBLSTOK.Alis_Fiyati3*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati3,  " _
                  & " dbo.TBLSTOK.Alis_Fiyati4+((dbo.TBLSTOK.Alis_Fiyati4*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati4, " _
                  & " dbo.TBLSTOK.Satis_Fiyati1+((dbo.TBLSTOK.Satis_Fiyati1*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati1, " _
                  & " dbo.TBLSTOK.Satis_Fiyati2+((dbo.TBLSTOK.Satis_Fiyati2*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati2, " _
                  & " dbo.TBLSTOK.Satis_Fiyati3+((dbo.TBLSTOK.Satis_Fiyati3*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati3,  " _
                  & " dbo.TBLSTOK.Satis_Fiyati4+((dbo.TBLSTOK.Satis_Fiyati4*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati4,  " _
                  & " dbo.TBLSTOK.Sirket_Kodu,   dbo.TBLSTOK.Grup_Kodu, " _
                  & " dbo.TBLSTOK.OkcKisim " _
                  & " FROM       dbo.TBLSTOK WHERE     (dbo.TBLSTOK.Sirket_Kodu = @Sirket_Kodu)" _
                  & " AND (dbo.TBLSTOK.SKullanilan=1) "
            ElseIf CboxGrupAdi.Text = "Terazi Ürünleri" Then
                ' Same column list as the favourites query; only the filter differs, keeping items
                ' with Terazi=1.
                QueryStr = " SELECT     dbo.TBLSTOK.Primary_Key,dbo.TBLSTOK.Sira,dbo.TBLSTOK.Plu_No,dbo.TBLSTOK.Barkod, " _
                & "dbo.TBLSTOK.Stok_Kodu, dbo.TBLSTOK.Stok_Adi,    " _
                  & " dbo.TBLSTOK.Kdv_Oran1, dbo.TBLSTOK.Alis_Fiyati1+((dbo.TBLSTOK.Alis_Fiyati1*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati1, " _
                  & " dbo.TBLSTOK.Alis_Fiyati2+((dbo.TBLSTOK.Alis_Fiyati2*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati2, " _
                  & " dbo.TBLSTOK.Alis_Fiyati3+((dbo.TBLSTOK.Alis_Fiyati3*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati3,  " _
                  & " dbo.TBLSTOK.Alis_Fiyati4+((dbo.TBLSTOK.Alis_Fiyati4*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati4, " _
                  & " dbo.TBLSTOK.Satis_Fiyati1+((dbo.TBLSTOK.Satis_Fiyati1*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati1, " _
                  & " dbo.TBLSTOK.Satis_Fiyati2+((dbo.TBLSTOK.Satis_Fiyati2*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati2, " _
                  & " dbo.TBLSTOK.Satis_Fiyati3+((dbo.TBLSTOK.Satis_Fiyati3*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati3,  " _
                  & " dbo.TBLSTOK.Satis_Fiyati4+((dbo.TBLSTOK.Satis_Fiyati4*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati4,  " _
                  & " dbo.TBLSTOK.Sirket_Kodu,   dbo.TBLSTOK.Grup_Kodu, " _
                  & " dbo.TBLSTOK.OkcKisim " _
                  & " FROM        dbo.TBLSTOK   WHERE     " _
                  & " (dbo.TBLSTOK.Sirket_Kodu = @Sirket_Kodu) AND (dbo.TBLSTOK.Terazi=1) "
            Else
                ' Any real group: items of the logged-in company whose Grup_Kodu equals the
                ' selected code.
                QueryStr = " SELECT     dbo.TBLSTOK.Primary_Key,dbo.TBLSTOK.Sira,dbo.TBLSTOK.Plu_No,dbo.TBLSTOK.Barkod, " _
                 & "dbo.TBLSTOK.Stok_Kodu, dbo.TBLSTOK.Stok_Adi,    " _
                  & " dbo.TBLSTOK.Kdv_Oran1, dbo.TBLSTOK.Alis_Fiyati1+((dbo.TBLSTOK.Alis_Fiyati1*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati1, " _
                  & " dbo.TBLSTOK.Alis_Fiyati2+((dbo.TBLSTOK.Alis_Fiyati2*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati2, " _
                  & " dbo.TBLSTOK.Alis_Fiyati3+((dbo.TBLSTOK.Alis_Fiyati3*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati3,  " _
                  & " dbo.TBLSTOK.Alis_Fiyati4+((dbo.TBLSTOK.Alis_Fiyati4*dbo.TBLSTOK.Kdv_Oran1)/100) Alis_Fiyati4, " _
                  & " dbo.TBLSTOK.Satis_Fiyati1+((dbo.TBLSTOK.Satis_Fiyati1*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati1, " _
                  & " dbo.TBLSTOK.Satis_Fiyati2+((dbo.TBLSTOK.Satis_Fiyati2*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati2, " _
                  & " dbo.TBLSTOK.Satis_Fiyati3+((dbo.TBLSTOK.Satis_Fiyati3*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati3,  " _
                  & " dbo.TBLSTOK.Satis_Fiyati4+((dbo.TBLSTOK.Satis_Fiyati4*dbo.TBLSTOK.Kdv_Oran1)/100) Satis_Fiyati4,  " _
                  & " dbo.TBLSTOK.Sirket_Kodu,   dbo.TBLSTOK.Grup_Kodu, " _
                  & " dbo.TBLSTOK.OkcKisim " _
                  & " FROM     dbo.TBLSTOK   WHERE     " _
                  & " (dbo.TBLSTOK.Sirket_Kodu = @Sirket_Kodu) AND (dbo.TBLSTOK.Grup_Kodu = @Grup_Kodu) "
            End If
            ' The Kisim combo column is rebound to the section list on each reload; the raw
            ' OkcKisim values set later must exist among its KisimId values, otherwise the grid
            ' raises DataError, which the handler at the end of the class absorbs.
            Dim ds As New DataTable
            ds = OkcKisimlar()
            Kisim.DataSource = ds
            Kisim.ValueMember = "KisimId"
            Kisim.DisplayMember = "KisimAd"

            ' Same for the Grup_Kodu combo column, whose cells must hold codes present in the
            ' Grup_Kodu column of this table.
            Dim gruptablo As New DataTable
            gruptablo = GrupKodlari()
            Grup_Kodu.DataSource = gruptablo
            Grup_Kodu.ValueMember = "Grup_Kodu"
            Grup_Kodu.DisplayMember = "Grup_Adi"


            ' baglanti is used as it is, so it must already be open when the reload runs.
            Dim Cmdb As New SqlClient.SqlCommand(QueryStr, baglanti)
            Cmdb.Connection = baglanti
            Cmdb.CommandText = QueryStr
            ' The company filter comes from the login form's branch code box, the same value the
            ' save uses in its WHERE clause.
            Cmdb.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Cmdb.Parameters.AddWithValue("@Grup_Kodu", GrupKodu)
            Dim drb As SqlClient.SqlDataReader = Cmdb.ExecuteReader()
            If drb.HasRows Then
                Do While drb.Read()
                    ' Appends one empty row at the end; every assignment below then addresses it
                    ' as Rows.Count - 1.
                    DataGridStoklar.Rows.Insert(DataGridStoklar.Rows.Count, 1)
                    ' Values are stored as strings; the save relies on implicit conversion to turn
                    ' them back into numbers.
                    DataGridStoklar.Item("Primary_Key", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Primary_Key").ToString
                    DataGridStoklar.Item("Sira", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Sira").ToString
                    DataGridStoklar.Item("Plu_No", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Plu_No").ToString
                    DataGridStoklar.Item("Barkod", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Barkod").ToString
                    DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Stok_Kodu").ToString
                    DataGridStoklar.Item("Stok_Adi", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Stok_Adi").ToString
                    DataGridStoklar.Item("Kdv_Oran1", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Kdv_Oran1").ToString
                    DataGridStoklar.Item("Alis_Fiyati1", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Alis_Fiyati1").ToString
                    ' The stock card leaves purchase prices 2-4 NULL: they show as 0, so the save can divide them.
                    DataGridStoklar.Item("Alis_Fiyati2", DataGridStoklar.Rows.Count - 1).Value = If(IsDBNull(drb.Item("Alis_Fiyati2")), 0, drb.Item("Alis_Fiyati2")).ToString
                    DataGridStoklar.Item("Alis_Fiyati3", DataGridStoklar.Rows.Count - 1).Value = If(IsDBNull(drb.Item("Alis_Fiyati3")), 0, drb.Item("Alis_Fiyati3")).ToString
                    DataGridStoklar.Item("Alis_Fiyati4", DataGridStoklar.Rows.Count - 1).Value = If(IsDBNull(drb.Item("Alis_Fiyati4")), 0, drb.Item("Alis_Fiyati4")).ToString
                    DataGridStoklar.Item("Satis_Fiyati1", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Satis_Fiyati1").ToString
                    DataGridStoklar.Item("Satis_Fiyati2", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Satis_Fiyati2").ToString
                    DataGridStoklar.Item("Satis_Fiyati3", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Satis_Fiyati3").ToString
                    DataGridStoklar.Item("Satis_Fiyati4", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Satis_Fiyati4").ToString
                    DataGridStoklar.Item("Sirket_Kodu", DataGridStoklar.Rows.Count - 1).Value = drb.Item("Sirket_Kodu").ToString

                    ' The two combo cells get the raw values rather than strings so they can match
                    ' the ValueMember of their bound lists.
                    DataGridStoklar.Rows(DataGridStoklar.Rows.Count - 1).Cells("Kisim").Value = drb.Item("OkcKisim")
                    DataGridStoklar.Rows(DataGridStoklar.Rows.Count - 1).Cells("Grup_Kodu").Value = drb.Item("Grup_Kodu")
                Loop
            End If

            ' Scale items show Plu_No and hide Sira, favourites do the opposite; real groups keep
            ' whatever visibility the previous reload left.
            If CboxGrupAdi.Text = "Terazi Ürünleri" Then
                DataGridStoklar.Columns("Sira").Visible = False
                DataGridStoklar.Columns("Plu_No").Visible = True

            End If
            If CboxGrupAdi.Text = "Sık Kullanılanlar" Then
                DataGridStoklar.Columns("Plu_No").Visible = False
                DataGridStoklar.Columns("Sira").Visible = True
            End If

            ' Kdv_Oran1 is hidden but must stay in the grid, because the save divides every price
            ' by the VAT factor taken from it.
            DataGridStoklar.Columns("Primary_Key").Visible = False
            DataGridStoklar.Columns("Sirket_Kodu").Visible = False
            DataGridStoklar.Columns("Kdv_Oran1").Visible = False

            DataGridStoklar.Columns("Stok_Kodu").HeaderText = "Stok Kodu"
            DataGridStoklar.Columns("Stok_Adi").HeaderText = "Stok Adı"
            DataGridStoklar.Columns("Grup_Kodu").HeaderText = "Grup Kodu"
            DataGridStoklar.Columns("Alis_Fiyati1").HeaderText = "Alış Fiyatı 1"
            DataGridStoklar.Columns("Alis_Fiyati2").HeaderText = "Alış Fiyatı 2"
            DataGridStoklar.Columns("Alis_Fiyati3").HeaderText = "Alış Fiyatı 3"
            DataGridStoklar.Columns("Alis_Fiyati4").HeaderText = "Alış Fiyatı 4"
            DataGridStoklar.Columns("Satis_Fiyati1").HeaderText = "Satış Fiyatı 1"
            DataGridStoklar.Columns("Satis_Fiyati2").HeaderText = "Satış Fiyatı 2"
            DataGridStoklar.Columns("Satis_Fiyati3").HeaderText = "Satış Fiyatı 3"
            DataGridStoklar.Columns("Satis_Fiyati4").HeaderText = "Satış Fiyatı 4"

            ' Plu_No's header also names Sira, since only one of the two is shown for the
            ' pseudo-groups.
            DataGridStoklar.Columns("Plu_No").HeaderText = "Plu No / Sıra"

            ' Shows the eight price columns with two decimals.
            Try
                DataGridStoklar.Columns("Alis_Fiyati1").DefaultCellStyle.Format = "N2"
                DataGridStoklar.Columns("Alis_Fiyati2").DefaultCellStyle.Format = "N2"
                DataGridStoklar.Columns("Alis_Fiyati3").DefaultCellStyle.Format = "N2"
                DataGridStoklar.Columns("Alis_Fiyati4").DefaultCellStyle.Format = "N2"

                DataGridStoklar.Columns("Satis_Fiyati1").DefaultCellStyle.Format = "N2"
                DataGridStoklar.Columns("Satis_Fiyati2").DefaultCellStyle.Format = "N2"
                DataGridStoklar.Columns("Satis_Fiyati3").DefaultCellStyle.Format = "N2"
                DataGridStoklar.Columns("Satis_Fiyati4").DefaultCellStyle.Format = "N2"

            Catch ex As Exception
                'Hata Yakalandı
            End Try

            Dim menuozellikleri As String
            Try
                ' The saved layout is one line of comma-separated entries, each
                ' "Name-Visible-DisplayIndex-Width".
                menuozellikleri = My.Computer.FileSystem.ReadAllText(Application.StartupPath + "\Ayarlar\DtGrpBazlıSt.dat")
            Catch ex As Exception
                ' When the file cannot be read, the grid's current layout is built, written so
                ' later reloads find it, and used directly.
                Dim ayarlar As String = ""
                For c = 0 To DataGridStoklar.Columns.Count - 1
                    ' Example entry: "Stok_Adi-True-5-120,"; joining a Boolean into the string
                    ' writes True or False, which the Boolean Gizli column parses back.
                    ayarlar += DataGridStoklar.Columns.Item(c).Name & "-" & DataGridStoklar.Columns.Item(c).Visible & "-" & DataGridStoklar.Columns.Item(c).DisplayIndex & "-" & DataGridStoklar.Columns.Item(c).Width & ","
                Next
                ' Drops the trailing comma so the split below yields no empty entry.
                ayarlar = ayarlar.Remove(ayarlar.Length - 1, 1)
                My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Ayarlar\DtGrpBazlıSt.dat", ayarlar, True)
                menuozellikleri = ayarlar
            End Try

            dt.Rows.Clear()
            Dim dizi1 As String() = menuozellikleri.Split(","c)
            For Each satir As String In dizi1
                ' Fields are split on '-' and entries on ',', so column names must contain neither
                ' character.
                Dim dizi As String() = satir.Split("-"c)
                ' String fields are converted to the typed dt columns on assignment, e.g. "True"
                ' to Boolean and "5" to Integer.
                Dim dr As DataRow = dt.NewRow()
                dr("KolonAdi") = dizi(0)
                dr("Gizli") = dizi(1)
                dr("Sira") = dizi(2)
                dr("Genislik") = dizi(3)
                dt.Rows.Add(dr)
            Next
            ' Applied after the group-specific visibility above, so for every column listed in the
            ' file the saved Visible value wins.
            For Each row As DataRow In dt.Rows
                Dim kolon = row("KolonAdi")
                DataGridStoklar.Columns.Item(kolon).Visible = row("Gizli")
                DataGridStoklar.Columns.Item(kolon).DisplayIndex = row("Sira")
                DataGridStoklar.Columns.Item(kolon).Width = row("Genislik")
            Next

            DataGridStoklar.Refresh()
        End If


    End Sub

    ''' <summary>
    ''' After a Yes to the confirmation, every grid row, changed or not, is written back to TBLSTOK.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim sor As MsgBoxResult = MsgBox("Kayıtları Düzeltmek Istediginizden Emin Misiniz?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Toplu Kayıt Düzeltme")
        If sor = MsgBoxResult.Yes Then
            Dim ID As Integer
            For i = 0 To DataGridStoklar.Rows.Count - 1
                ' The hidden Primary_Key cell identifies the record; its string value is converted
                ' implicitly to Integer.
                ID = DataGridStoklar.Item("Primary_Key", i).Value
                ' Matching on Sirket_Kodu too means only records of the logged-in company can be
                ' updated.
                Dim updateKayit As String = "UPDATE [TBLSTOK] " _
                  & "SET [Stok_Adi] = @Stok_Adi " _
                  & ",[Alis_Fiyati1] = @Alis_Fiyati1 " _
                  & ",[Alis_Fiyati2] = @Alis_Fiyati2 " _
                  & ",[Alis_Fiyati3] = @Alis_Fiyati3 " _
                  & ",[Alis_Fiyati4] = @Alis_Fiyati4 " _
                  & ",[Satis_Fiyati1] = @Satis_Fiyati1 " _
                  & ",[Satis_Fiyati2] = @Satis_Fiyati2 " _
                  & ",[Satis_Fiyati3] = @Satis_Fiyati3 " _
                  & ",[Satis_Fiyati4] = @Satis_Fiyati4 " _
                  & ",[Sira] = @Sira " _
                  & ",[Plu_No] = @Plu_No " _
                   & ",[Kdv_Oran1] = @Kdv_Oran1 " _
                    & ",[Grup_Kodu] = @Grup_Kodu " _
                      & ",[OkcKisim] = @OkcKisim " _
                  & " WHERE Primary_Key=@Primary_Key AND Sirket_Kodu=@Sirket_Kodu"

                Dim cmd As New SqlClient.SqlCommand(updateKayit, baglanti)

                cmd.Parameters.Add("@Primary_Key", SqlDbType.Int).Value = ID
                cmd.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                cmd.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DataGridStoklar.Item("Stok_Adi", i).Value

                ' Reverses the VAT added by the query: a shown 118 with rate 18 is stored as 118 /
                ' ((100 + 18) / 100) = 118 / 1.18 = 100.
                cmd.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = DataGridStoklar.Item("Alis_Fiyati1", i).Value / ((100 + DataGridStoklar.Item("Kdv_Oran1", i).Value) / 100)
                cmd.Parameters.Add("@Alis_Fiyati2", SqlDbType.Money).Value = DataGridStoklar.Item("Alis_Fiyati2", i).Value / ((100 + DataGridStoklar.Item("Kdv_Oran1", i).Value) / 100)
                cmd.Parameters.Add("@Alis_Fiyati3", SqlDbType.Money).Value = DataGridStoklar.Item("Alis_Fiyati3", i).Value / ((100 + DataGridStoklar.Item("Kdv_Oran1", i).Value) / 100)
                cmd.Parameters.Add("@Alis_Fiyati4", SqlDbType.Money).Value = DataGridStoklar.Item("Alis_Fiyati4", i).Value / ((100 + DataGridStoklar.Item("Kdv_Oran1", i).Value) / 100)
                cmd.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = DataGridStoklar.Item("Satis_Fiyati1", i).Value / ((100 + DataGridStoklar.Item("Kdv_Oran1", i).Value) / 100)
                cmd.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = DataGridStoklar.Item("Satis_Fiyati2", i).Value / ((100 + DataGridStoklar.Item("Kdv_Oran1", i).Value) / 100)
                cmd.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = DataGridStoklar.Item("Satis_Fiyati3", i).Value / ((100 + DataGridStoklar.Item("Kdv_Oran1", i).Value) / 100)
                cmd.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = DataGridStoklar.Item("Satis_Fiyati4", i).Value / ((100 + DataGridStoklar.Item("Kdv_Oran1", i).Value) / 100)
                ' The VAT rate itself is written back as an integer, so a fractional rate in the
                ' cell would be rounded on save.
                cmd.Parameters.Add("@Kdv_Oran1", SqlDbType.Int).Value = DataGridStoklar.Item("Kdv_Oran1", i).Value
                ' The combo cells hold the selected group code and section id, which lets the user
                ' move an item to another group or section from this grid.
                cmd.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = DataGridStoklar.Rows(i).Cells("Grup_Kodu").Value
                cmd.Parameters.Add("@OkcKisim", SqlDbType.Int).Value = DataGridStoklar.Rows(i).Cells("Kisim").Value

                cmd.Parameters.Add("@Sira", SqlDbType.Int).Value = DataGridStoklar.Item("Sira", i).Value
                cmd.Parameters.Add("@Plu_No", SqlDbType.Int).Value = DataGridStoklar.Item("Plu_No", i).Value

                cmd.CommandType = CommandType.Text
                ' Each row is its own command, run in grid order; an exception ends the loop with
                ' the earlier rows already written.
                cmd.ExecuteNonQuery()
            Next

            ' Shown only after every row's UPDATE has run.
            Dim sonuc_uyari As Integer = MsgBox("Bilgi : " & vbCr & "Islemleriniz Basarıyla Kaydedilmistir." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Stok\Grup Bazlı Stok Listesi", MsgBoxStyle.Information + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        ' Closes the form without saving grid edits.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters: the layout table's schema must exist before the combo is bound, since binding
    ''' can already trigger a reload that fills dt.
    ''' </summary>
    Private Sub FrmGrupStokListesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Columns mirror the four fields of a layout entry; Id auto-increments from 1 and serves
        ' as primary key, so NewRow gets a unique key without one being set.
        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns.Add("KolonAdi", GetType(String))
        dt.Columns.Add("Gizli", GetType(Boolean))
        dt.Columns.Add("Sira", GetType(Integer))
        dt.Columns.Add("Genislik", GetType(Integer))
        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1
        dt.PrimaryKey = New DataColumn() {dt.Columns("Id")}

        gruplar = GrupKodlari()
        ' Rows.Add is positional, so the table from GrupKodlari must have the code as its first
        ' column and the name as its second.
        gruplar.Rows.Add(-1, "Sık Kullanılanlar")
        gruplar.Rows.Add(-2, "Terazi Ürünleri")
        ' Setting DataSource can raise SelectedIndexChanged and run Getir_Hizala before
        ' DisplayMember and ValueMember are set.
        CboxGrupAdi.DataSource = gruplar
        CboxGrupAdi.DisplayMember = "Grup_Adi"
        CboxGrupAdi.ValueMember = "Grup_Kodu"
        ' Called explicitly so the grid is filled for the initial selection once the combo is
        ' fully configured.
        Getir_Hizala()
    End Sub

    ''' <summary>
    ''' Draws 1-based row numbers in the row header cells.
    ''' </summary>
    Private Sub DataGridView12_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridStoklar.CellPainting
        ' Column index -1 is the row header; header-row cells and out-of-range rows are left to
        ' default painting.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridStoklar.Rows.Count Then
            Dim row_Index As String = (e.RowIndex + 1).ToString()
            Dim textSize As SizeF = e.Graphics.MeasureString(row_Index, DataGridStoklar.Font)
            ' Right-aligns and vertically centres the number: with a 22-pixel cell and 14-pixel
            ' text the baseline sits at Y + (11 - 7) = Y + 4.
            Dim headerLoc As PointF = New PointF((e.CellBounds.Width - textSize.Width), e.CellBounds.Y + (e.CellBounds.Height / 2 - (textSize.Height / 2)))
            ' The default header is painted first and the number drawn on top; Handled keeps the
            ' grid from painting over it again.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(row_Index, DataGridStoklar.Font, Brushes.Black, headerLoc)
            e.Handled = True
        End If
    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CboxGrupAdi.SelectedIndexChanged
        Getir_Hizala()
    End Sub


    ''' <summary>
    ''' Handles clicks on the column items of the header menu and toggles the matching column.
    ''' </summary>
    Private Sub Item_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim menu_ As System.Windows.Forms.MenuItem = CType(sender, System.Windows.Forms.MenuItem)
        ' Saves the layout when the clicked item is named TasarimKaydet, using the same entry
        ' format Getir_Hizala reads.
        If menu_.Name = "TasarimKaydet" Then
            menu_.Checked = False
            Dim ayarlar As String = ""
            For c = 0 To DataGridStoklar.Columns.Count - 1
                ayarlar += DataGridStoklar.Columns.Item(c).Name & "-" & DataGridStoklar.Columns.Item(c).Visible & "-" & DataGridStoklar.Columns.Item(c).DisplayIndex & "-" & DataGridStoklar.Columns.Item(c).Width & ","
            Next
            ayarlar = ayarlar.Remove(ayarlar.Length - 1, 1)
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Ayarlar\DtGrpBazlıSt.dat")
            My.Computer.FileSystem.WriteAllText((Application.StartupPath + "\Ayarlar\DtGrpBazlıSt.dat"), ayarlar, True)
        Else
            ' The item name is the column name; a checked (visible) column becomes hidden, and the
            ' check mark is then set from the result, e.g. Checked True gives Visible False and
            ' Checked False.
            DataGridStoklar.Columns.Item(menu_.Name).Visible = Not (menu_.Checked)
            menu_.Checked = DataGridStoklar.Columns.Item(menu_.Name).Visible
        End If
    End Sub
    ''' <summary>
    ''' Writes the grid's current column layout to the settings file in the
    ''' "Name-Visible-DisplayIndex-Width" format read by Getir_Hizala.
    ''' </summary>
    Private Sub TasarimKaydetToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ayarlar As String = ""
        For c = 0 To DataGridStoklar.Columns.Count - 1
            ayarlar += DataGridStoklar.Columns.Item(c).Name & "-" & DataGridStoklar.Columns.Item(c).Visible & "-" & DataGridStoklar.Columns.Item(c).DisplayIndex & "-" & DataGridStoklar.Columns.Item(c).Width & ","
        Next
        ayarlar = ayarlar.Remove(ayarlar.Length - 1, 1)
        ' A missing file is ignored here so the first save still succeeds.
        Try
            My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Ayarlar\DtGrpBazlıSt.dat")
        Catch ex As Exception

        End Try

        ' Writes in append mode, but after the delete the file holds only this layout.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Ayarlar\DtGrpBazlıSt.dat", ayarlar, True)
    End Sub

    Private Sub DataGridStoklar_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridStoklar.MouseClick
        ' A right click on a column header or the top-left corner opens the column menu; any other
        ' right click opens ContextMenu1.
        If e.Button = Windows.Forms.MouseButtons.Right And (DataGridStoklar.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.ColumnHeader OrElse DataGridStoklar.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader) Then

            ' The menu is rebuilt on each right click, so its check marks always reflect current
            ' column visibility.
            Dim baslikMenu As New Windows.Forms.ContextMenu
            Dim menu_ As New Windows.Forms.MenuItem
            menu_.Name = "TasarimKaydet"
            menu_.Text = "Tasarım Kaydet"
            ' The save item is wired to TasarimKaydetToolStripMenuItem_Click, not Item_Click.
            AddHandler menu_.Click, AddressOf TasarimKaydetToolStripMenuItem_Click
            baslikMenu.MenuItems.Add(menu_)

            For Each col As DataGridViewColumn In DataGridStoklar.Columns
                ' Birim_Fiyat is left out of the menu.
                If Not col.Name = "Birim_Fiyat" Then
                    Dim kolonMenu As New Windows.Forms.MenuItem
                    ' Naming each item after its column is what lets Item_Click find the column to
                    ' toggle.
                    kolonMenu.Name = col.Name
                    kolonMenu.Text = col.HeaderText
                    kolonMenu.Checked = col.Visible
                    AddHandler kolonMenu.Click, AddressOf Item_Click
                    baslikMenu.MenuItems.Add(kolonMenu)
                End If
            Next
            baslikMenu.Show(Me.DataGridStoklar, e.Location)
        Else
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ContextMenu1.Show(Me.DataGridStoklar, e.Location)

            End If
        End If
    End Sub

    Private Sub RafEtiketiYazdırToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RafEtiketiYazdırToolStripMenuItem1.Click
        Dim yetki As Boolean
        ' Shelf-label print and design both check code "152"; the result is read from yetki after
        ' the call.
        Yetki_Sorgula("152", yetki)
        If yetki = True Then
            RafEtiketi_Hazırla("show")
        Else
            Dim sonuc_uyari As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If

    End Sub

    Private Sub UrunEtiketiYazdırToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles UrunEtiketiYazdırToolStripMenuItem1.Click
        Dim yetki As Boolean
        Yetki_Sorgula("153", yetki)
        If yetki = True Then
            Dim kopyasayısı As Integer
            ' A cancelled box or non-integer input ends the request without printing.
            If Not Integer.TryParse(InputBox("Barkod Adedi :", "Barkod Sayısı", "1"), kopyasayısı) Then Exit Sub
            UrunEtiketi_Hazırla("show", kopyasayısı)
        Else
            Dim sonuc_uyari As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If

    End Sub

    Private Sub RafEtiketiTasarımToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RafEtiketiTasarımToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("152", yetki)
        If yetki = True Then
            RafEtiketi_Hazırla("design")
        Else
            Dim sonuc_uyari As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    Private Sub UrunEtiketiTasarimToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UrunEtiketiTasarimToolStripMenuItem.Click
        Dim yetki As Boolean
        Yetki_Sorgula("153", yetki)
        If yetki = True Then
            ' Design ignores copies and passes 1.
            UrunEtiketi_Hazırla("design", 1)
        Else
            Dim sonuc_uyari As Integer = MsgBox("Uyarı : " & vbCr & "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
        End If
    End Sub

    ''' <summary>
    ''' Loads the shelf-label template with the current row's TBLSTOK record, then prints it
    ''' ("show") or opens the designer (any other value).
    ''' </summary>
    Sub RafEtiketi_Hazırla(goruntu As String)
        Dim stokKodu As String = ""
        Try
            ' With no current cell the lookup throws, and the catch falls back to one arbitrary
            ' stock of the company, so the template still has a record to show.
            stokKodu = Convert.ToString(DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value)
            SQLQuery = "SELECT  * FROM TBLSTOK   WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"
        Catch ex As Exception
            SQLQuery = "SELECT TOP 1 * FROM TBLSTOK WHERE Sirket_Kodu=@Sirket_Kodu"
        End Try

        Dim SourceDTB As New BindingSource()
        Dim ds As DataSet = New DataSet()

        Dim sorgutabanlı As String = SQLQuery
        Dim sorgu As New SqlClient.SqlCommand(sorgutabanlı, baglanti)
        sorgu.Parameters.AddWithValue("@Stok_Kodu", stokKodu)
        ' The company code here comes from sirketkodu, not from the login form's text box used by
        ' the list and the save.
        sorgu.Parameters.AddWithValue("@Sirket_Kodu", sirketkodu & "")
        Dim da As New SqlClient.SqlDataAdapter(sorgu)
        sorgu.ExecuteNonQuery()

        Dim dtbloku As DataTable
        dtbloku = New DataTable
        da.Fill(dtbloku)

        report1 = New Report()
        report1.Load(Application.StartupPath + "\raporlar\RafEtiketi.frx")
        ' The name "Stok Bilgileri" must match the data source name used inside the .frx template.
        report1.RegisterData(dtbloku, "Stok Bilgileri")
        report1.GetDataSource("Stok Bilgileri").Enabled = True

        If goruntu = "show" Then
            report1.Print()
        Else
            report1.Design()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the shelf label but with the product-label template, and it prints kopyasayisi
    ''' copies.
    ''' </summary>
    Sub UrunEtiketi_Hazırla(goruntu As String, kopyasayisi As Integer)
        ' Product labels use the current row; with no current cell (an empty group) nothing is
        ' printed, as in the stock card's product label.
        If DataGridStoklar.CurrentCell Is Nothing Then Exit Sub
        Dim stokKodu As String = Convert.ToString(DataGridStoklar.Item("Stok_Kodu", DataGridStoklar.CurrentCell.RowIndex).Value)
        SQLQuery = "SELECT * FROM TBLSTOK  WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu"

        Dim SourceDTB As New BindingSource()
        Dim ds As DataSet = New DataSet()

        Dim sorgutabanlı As String = SQLQuery
        Dim sorgu As New SqlClient.SqlCommand(sorgutabanlı, baglanti)
        sorgu.Parameters.AddWithValue("@Stok_Kodu", stokKodu)
        sorgu.Parameters.AddWithValue("@Sirket_Kodu", sirketkodu & "")
        Dim da As New SqlClient.SqlDataAdapter(sorgu)
        sorgu.ExecuteNonQuery()

        Dim dtbloku As DataTable
        dtbloku = New DataTable
        da.Fill(dtbloku)

        report1 = New Report()
        report1.Load(Application.StartupPath + "\raporlar\UrunEtiketi.frx")
        report1.RegisterData(dtbloku, "Stok Bilgileri")
        report1.GetDataSource("Stok Bilgileri").Enabled = True
        ' Copy count comes from the input box; design requests pass 1.
        report1.PrintSettings.Copies = kopyasayisi
        If goruntu = "show" Then
            report1.Print()
        Else
            report1.Design()
        End If
    End Sub

    ''' <summary>
    ''' Having a handler suppresses the grid's default error dialog; because the If body is empty,
    ''' errors of every context are ignored, including combo cells whose value has no match in their
    ''' list.
    ''' </summary>
    Private Sub DataGridStoklar_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles DataGridStoklar.DataError
        If (e.Context = DataGridViewDataErrorContexts.CurrentCellChange) Then
            'Hata yakalanmıştır
        End If
    End Sub
End Class

' Prepares the return waybill form on load and fills item grid rows from stock records. On load it
' reads the user's saved list of visible item columns and hides the rest. It also loads the VAT
' mode, units, currencies and salespeople. TekDeger is the single-value query helper used both on
' load and during barcode lookup. StokKoduAra completes the current row after a stock code is
' entered. barkodkoduara resolves a scanned barcode, which may carry a weight or count, and either
' raises an existing row's quantity or inserts a new row at the top; both lookups price rows the
' same way from kdvstr and fiyatturu.
Imports VB = Microsoft.VisualBasic

Partial Public Class FrmAlinanIadeIrsaliyesi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' kdvstr is set here and read later by both stock lookups when they fill a row.
    ''' </summary>
    Private Sub FrmAlinanIadeIrsaliyesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim strList As String
        Dim i As Integer
        ' Reads the comma-separated column names saved for this user and company; a missing row or
        ' a NULL value gives "".
        strList = Convert.ToString(TekDeger("SELECT IrsaliyeAlanlari FROM TBLKLLNC WHERE Kullanici_kodu=@Kullanici_kodu AND Sirket_Kodu=@Sirket_Kodu", "IrsaliyeAlanlari", "",
                                            New SqlClient.SqlParameter("@Kullanici_kodu", Convert.ToString(FrmGiris.KullaniciKodu)),
                                            New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        ' cols ends up holding every grid column name, the full set that the saved list is
        ' compared against.
        cols.Items.Clear()
        For i = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(Me.DataGridKalemler.Columns(i).Name)
        Next
        ' With no saved field list, strList is empty and Split returns a single empty entry; no
        ' grid column is then hidden below.
        Dim SplitArray = Split(strList, ",", -1, CompareMethod.Text)
        For i = 0 To UBound(SplitArray)
            Me.SecilenList.Items.Add(SplitArray(i))
        Next
        ' A column is hidden only when a saved list exists and does not name it; each hidden name
        ' is also listed in KaldirilanList.
        For Each item As Object In cols.Items
            If strList <> "" AndAlso Not Me.SecilenList.Items.Contains(item) Then
                Me.KaldirilanList.Items.Add(item)
                Me.DataGridKalemler.Columns(item.ToString).Visible = False
            End If
        Next

        ' The net price column stays hidden whatever the saved list says; the lookups fill it from
        ' Birim_Fiyat2.
        DataGridKalemler.Columns.Item("Birim_Fiyat").Visible = False

        ' Purchase VAT mode, defaulting to "Dahil" when no parameter row exists; only "Hariç"
        ' changes pricing below.
        kdvstr = Convert.ToString(TekDeger("SELECT AL_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", "AL_Kdv_D_H", "Dahil",
                                           New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))

        DtDTarih.Value = Now()
        DtFSTarih.Value = Now()
        ' TextBox2 shows the time part of the document date.
        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")

        ' Units are read into the helper grid DataGridView5 and then copied one by one into the
        ' Birim list.
        Dim ds2 As New BindingSource
        Dim das2 As New DataSet
        Dim strsqlcom = "SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim com2 As New SqlClient.SqlCommand(strsqlcom, baglanti)
        com2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adtr2 As New SqlClient.SqlDataAdapter(com2)
        adtr2.Fill(das2, "TBLSTOKBarkod")
        ds2.DataSource = das2.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = ds2
        DataGridView5.Refresh()
        Birim.Items.Clear()
        For i = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5("Birim", i).Value)
        Next
        DataGridKalemler.Columns.Item("Stok_Adi").Width = 300
        DataGridKalemler.Columns.Item("Tur").Width = 85
        DataGridKalemler.Columns.Item("Barkod_Kodu").Width = 85
        DataGridKalemler.Columns.Item("Stok_Kodu").Width = 85
        DataGridKalemler.Columns.Item("Miktar").Width = 85
        DataGridKalemler.Columns.Item("Birim").Width = 85
        Dovizleri_Getir()
        ' The salesperson box is bound with no initial selection, so none is chosen until the user
        ' picks one.
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        CboxPlasiyer.SelectedIndex = -1
    End Sub
    ''' <summary>
    ''' Runs a parameterised query and returns field alan of the first row, or varsayilan when there
    ''' is no row or the field is NULL; extra rows are ignored. Example: a barcode prefix with no
    ''' matching row makes the Bolen lookup return 0.
    ''' </summary>
    Private Function TekDeger(ByVal sql As String, ByVal alan As String, ByVal varsayilan As Object, ParamArray parametreler() As SqlClient.SqlParameter) As Object
        Using com As New SqlClient.SqlCommand(sql, baglanti)
            com.Parameters.AddRange(parametreler)
            Dim dt As New DataTable
            Using adtr As New SqlClient.SqlDataAdapter(com)
                adtr.Fill(dt)
            End Using
            If dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(alan)) Then Return varsayilan
            Return dt.Rows(0)(alan)
        End Using
    End Function
    Sub Dovizleri_Getir()
        Me.CboxParaBirimi.DataSource = Dovizler()
        Me.CboxParaBirimi.DisplayMember = "Sembol"
        Me.CboxParaBirimi.ValueMember = "Tur_1"
    End Sub

    ''' <summary>
    ''' Fills the current item row from the stock record whose code is in its Stok_Kodu cell.
    ''' DataGridView4 acts as a scratch result grid, and the row is filled only when exactly one
    ''' record matches; otherwise it is left unchanged.
    ''' </summary>
    Sub StokKoduAra()
        Dim ds2 As New BindingSource
        Dim das2 As New DataSet
        Dim strsqlcom = "SELECT Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Satis_Fiyati1,Satis_Fiyati2,Satis_Fiyati3,Satis_Fiyati4,Fiyat_Birimi FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu"
        Dim com2 As New SqlClient.SqlCommand(strsqlcom, baglanti)
        com2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        com2.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value))
        Dim adtr2 As New SqlClient.SqlDataAdapter(com2)
        adtr2.Fill(das2, "TBLSTOKStokKodu")
        ds2.DataSource = das2.Tables("TBLSTOKStokKodu")
        Me.DataGridView4.DataSource = ds2
        Me.DataGridView4.Refresh()
        If Me.DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Barkod", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
            Dim i As Integer
            ' sbtdepoadi holds the depot as "code-name"; the loop runs once, reading element 0 as
            ' the depot code and element 1 as its name.
            Dim SplitArray = Split(sbtdepoadi, "-", -1, CompareMethod.Text)
            For i = 0 To UBound(SplitArray)
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = SplitArray(i)
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = SplitArray(i + 1)
                Exit For
            Next
            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            ' kdo is the stock's VAT rate when prices include VAT, otherwise 0. Birim_Fiyat2 is
            ' the chosen sale price times (100+kdo)/100, and Birim_Fiyat divides that factor back
            ' out, so it equals the list price. Example: price 50, rate 20, Dahil gives 60 and 50;
            ' with Hariç both are 50. kdo is an Integer, so a fractional rate is rounded.
            Try
                Dim kdo As Integer
                If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    kdo = 0
                Else
                    kdo = DataGridView4.Item("Kdv_Oran1", 0).Value
                End If
                ' fiyatturu picks one of the four sale prices; if it matches none, Birim_Fiyat2
                ' keeps its earlier value.
                If fiyatturu = "1-1.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + kdo) * 0.01)
                End If
                If fiyatturu = "2-2.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + kdo) * 0.01)
                End If
                If fiyatturu = "3-3.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + kdo) * 0.01)
                End If
                If fiyatturu = "4-4.Fiyat" Then
                    DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + kdo) * 0.01)
                End If
                DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdo) / 100)
            Catch ex As ArgumentOutOfRangeException
            End Try
            ' This runs even when the price steps stopped on an ArgumentOutOfRangeException. Tax
            ' rate and amount start at zero for each filled row.
            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Resolves a scanned barcode. Its first two characters are looked up in tblbrkdayr for the
    ''' divisor Bolen (0 when absent) and the description Aciklama ("" when absent).
    ''' </summary>
    Sub barkodkoduara(ByVal barkod As String)
        Dim oran As Double
        Dim RTRC As Integer
        RTRC = CInt(TekDeger("Select bolen from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", "Bolen", 0,
                             New SqlClient.SqlParameter("@Barkod_Oneki", VB.Left(barkod, 2)),
                             New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        Dim oransec As String
        oransec = Convert.ToString(TekDeger("Select Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", "Aciklama", "",
                                            New SqlClient.SqlParameter("@Barkod_Oneki", VB.Left(barkod, 2)),
                                            New SqlClient.SqlParameter("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)))
        Dim urncode As String

        ' Gramaj: characters 3–7 are the product code, and CInt drops its leading zeros;
        ' characters 8–12 divided by Bolen give the quantity. Example: "2700123015000" with Bolen
        ' 1000 gives code "123" and quantity 1500/1000 = 1.5.
        If oransec = "Gramaj" Then
            urncode = CInt(VB.Mid(barkod, 3, 5))
            oran = VB.Mid(barkod, 8, 5) / RTRC
        End If
        ' Adet: the code is read the same way, and the count is multiplied by Bolen; for example
        ' "00004" with Bolen 6 gives 24.
        If oransec = "Adet" Then
            urncode = CInt(VB.Mid(barkod, 3, 5))
            oran = VB.Mid(barkod, 8, 5) * RTRC
        End If
        ' With no prefix match, the whole barcode is the code and the quantity comes from
        ' TextBox63. Any other Aciklama leaves urncode Nothing, so the search runs with "" and
        ' oran stays 0.
        If oransec = "" Then
            urncode = barkod
            oran = TextBox63.Text
        End If
        Dim ds2 As New BindingSource
        Dim das2 As New DataSet
        Dim strsqlcom = " Select * FROM TBLSTOK  WHERE     (Barkod = @Barkod) AND (dbo.TBLSTOK.Sirket_Kodu = @Sirket_Kodu) "
        Dim com2 As New SqlClient.SqlCommand(strsqlcom, baglanti)
        com2.Parameters.AddWithValue("@Barkod", If(urncode, ""))
        com2.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim adtr2 As New SqlClient.SqlDataAdapter(com2)
        adtr2.Fill(das2, "TBLSTOKBarkod")
        ds2.DataSource = das2.Tables("TBLSTOKBarkod")
        Me.DataGridView4.DataSource = ds2
        Me.DataGridView4.Refresh()

        ' The match count decides the outcome: 1 updates the item grid, more than one shows a
        ' warning, and 0 changes nothing.
        Dim durum As Integer = DataGridView4.RowCount

        Select Case durum
            Case 1
                ' A row with the same trimmed barcode gets its quantity raised instead of a second
                ' row being added. Exit Select jumps to Satirtoplamlarial, so totals still
                ' refresh.
                For Each drow As DataGridViewRow In Me.DataGridKalemler.Rows
                    If Trim(drow.Cells("Barkod_Kodu").Value) = Trim(urncode) Then
                        drow.Cells("Miktar").Value = drow.Cells("Miktar").Value + oran
                        ' The quantity field resets to 1, and TextBox62's text is selected so the
                        ' next entry overwrites it.
                        TextBox63.Text = 1

                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        Exit Select
                    End If
                Next

                ' The new row is inserted at index 0 and made current, so every following
                ' CurrentCell.RowIndex write lands on it.
                DataGridKalemler.Rows.Insert(0, 1)
                DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)
                DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = urncode
                DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
                DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
                DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
                DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Turu", 0).Value
                DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = oran
                ' Here the depot comes from TextBox26 and TextBox64, not from sbtdepoadi as in
                ' StokKoduAra.
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox26.Text
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox64.Text

                ' The unit is taken from the stock record only when the cell is blank, so a unit
                ' already set is kept.
                If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                    DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                End If

                DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
                ' Same price calculation as in StokKoduAra: Birim_Fiyat2 includes VAT unless the
                ' mode is Hariç, and Birim_Fiyat returns the list price.
                Try
                    Dim kdo As Integer

                    If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        kdo = 0
                    Else
                        kdo = DataGridView4.Item("Kdv_Oran1", 0).Value
                    End If
                    If fiyatturu = "1-1.Fiyat" Then
                        DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati1", 0).Value * ((100 + kdo) * 0.01)
                    End If
                    If fiyatturu = "2-2.Fiyat" Then
                        DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati2", 0).Value * ((100 + kdo) * 0.01)
                    End If
                    If fiyatturu = "3-3.Fiyat" Then
                        DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati3", 0).Value * ((100 + kdo) * 0.01)
                    End If
                    If fiyatturu = "4-4.Fiyat" Then
                        DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Satis_Fiyati4", 0).Value * ((100 + kdo) * 0.01)
                    End If
                    DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdo) / 100)
                Catch ex As ArgumentOutOfRangeException
                End Try
                fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value

                DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0

                TextBox63.Text = 1


                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()
            Case Is > 1
                MsgBox("Birden Fazla Urun Bulundu")
        End Select

        ' Totals are recomputed after every scan, including no match and multiple matches.
        Satirtoplamlarial()
    End Sub
    ''' <summary>
    ''' The handler names differ from the controls, but Handles binds them to TxtCarikod and
    ''' Txtcariadi; on focus each highlights its box and label.
    ''' </summary>
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles TxtCarikod.GotFocus
        TxtCarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles Txtcariadi.GotFocus
        Txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub
End Class

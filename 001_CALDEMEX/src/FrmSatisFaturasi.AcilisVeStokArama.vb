' Sets up the sales invoice form and fills invoice item rows from stock records. On load it
' restores the item grid's column layout from a settings file, or builds that file from the grid's
' current layout when it can't be read. It then hides tabs, fills the lookup lists and reads the
' company's VAT setting into kdvstr. StokKoduAra and barkodkoduara each read one stock row over
' the shared connection baglanti. They write its name, unit, VAT rate and the price chosen by
' fiyatturu into the current grid row, and kdvstr decides whether that price is grossed up by the
' VAT rate. barkodkoduara also adds repeated scans to an existing row and then refreshes totals
' through Satirtoplamlarial.
Imports System.Data.SqlClient

Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub FrmSatisFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim str As String
        Dim ktp As Boolean

        Try
            ' The layout file holds comma-separated entries, each
            ' "Name-Visible-DisplayIndex-Width", for example "Stok_Adi-True-2-150".
            str = My.Computer.FileSystem.ReadAllText(Application.StartupPath & "\Ayarlar\DtSatisKlm.dat")
        Catch ex As Exception
            ' When the read fails for any reason, each grid column is written out in that same
            ' format and used as the layout. Concatenating onto the unassigned string starts from
            ' empty in VB.
            Dim strfarky As String
            For i As Integer = 0 To (Me.DataGridKalemler.Columns.Count - 1)
                strfarky = strfarky & DataGridKalemler.Columns(i).Name & "-" & DataGridKalemler.Columns(i).Visible & "-" & DataGridKalemler.Columns(i).DisplayIndex & "-" & DataGridKalemler.Columns(i).Width & ","
            Next
            ' Drops the trailing comma, which assumes the grid has at least one column.
            strfarky = strfarky.Remove(strfarky.Length - 1, 1)

            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtSatisKlm.dat", strfarky, True)

            str = strfarky
        End Try

        Me.TabControl1.TabPages.Remove(Me.TabOzelMatrah)
        Me.TabControl1.TabPages.Remove(Me.TabKamu)

        ' ktp is read right after this call, and the serial/lot tab is removed when it is False.
        Call Yetki_Sorgula("2600", ktp)

        If (ktp = False) Then Me.TabControl1.TabPages.Remove(Me.TabSeriLot)

        ' Id counts up from 1 as the primary key, so layout entries get ids 1, 2, 3… in file
        ' order.
        dt.Columns.Add("Id", GetType(Integer))
        dt.Columns.Add("KolonAdi", GetType(String))
        dt.Columns.Add("Gizli", GetType(Boolean))
        dt.Columns.Add("Sira", GetType(Integer))
        dt.Columns.Add("Genislik", GetType(Integer))

        dt.Columns("Id").AutoIncrement = True
        dt.Columns("Id").AutoIncrementSeed = 1
        dt.Columns("Id").AutoIncrementStep = 1
        dt.PrimaryKey = New DataColumn() {dt.Columns("Id")}

        ' Fields are split on "-", so a column name containing "-" would shift the visible, order
        ' and width values. The Gizli field holds the Visible flag as written, so True means
        ' shown.
        For Each strcol As String In str.Split(",")
            Dim vStrParcala = strcol.Split("-")
            Dim rowS As DataRow = dt.NewRow
            rowS("KolonAdi") = vStrParcala(0)
            rowS("Gizli") = vStrParcala(1)
            rowS("Sira") = vStrParcala(2)
            rowS("Genislik") = vStrParcala(3)
            dt.Rows.Add(rowS)
        Next

        For Each row As DataRow In dt.Rows
            ' Only the part of the name before "<" is used as the grid column key, and a name
            ' without "<" is used whole. Entries are applied in file order, so a later
            ' DisplayIndex can move a column placed earlier.
            Dim kolon_str() = row("KolonAdi").ToString.Split("<")

            DataGridKalemler.Columns.Item(kolon_str(0)).Visible = row("Gizli")
            DataGridKalemler.Columns.Item(kolon_str(0)).DisplayIndex = row("Sira")
            DataGridKalemler.Columns.Item(kolon_str(0)).Width = row("Genislik")
        Next


        CBoxDepo.DataSource = Depolar()
        CBoxDepo.ValueMember = "Depo_Kodu"
        CBoxDepo.DisplayMember = "Depo_Adi"

        ' ExecuteScalar gives Nothing when there is no row and DBNull for a null value, and both
        ' fall back to "Dahil". Any other stored text is kept as is, and only "Hariç" later turns
        ' off the VAT gross-up.
        Using kdvCmd As New SqlCommand("SELECT ST_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
            kdvCmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim kdvDeger As Object = kdvCmd.ExecuteScalar()
            kdvstr = If(kdvDeger Is Nothing OrElse IsDBNull(kdvDeger), "Dahil", kdvDeger.ToString())
        End Using
        DtFaturaTarihi.Value = Now
        DtIrsaliye.Value = Now
        DtOdemeTarihi.Value = Now
        DtTasimaTarihi.Value = Now
        DtSiparisTarihi.Value = Now
        ' Takes only the time part of the invoice date, for example 14:05:09.
        TxtDuzSaati.Text = Format(DtFaturaTarihi.Value, "HH:mm:ss")
        Dim bdgrid As New BindingSource
        Dim ds As New DataSet
        ' Units go through DataGridView5 and are copied into the Birim column's items before
        ' Dovizleri_Getir rebinds the same grid to currencies, so this block must run first.
        Dim sorgu As String = "SELECT Birim FROM TBLSTBIRIM "

        Dim cmd = New SqlCommand(sorgu, baglanti)
        Dim da = New SqlDataAdapter(cmd)

        da.Fill(ds, "TBLSTOKBarkod")
        bdgrid.DataSource = ds.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = bdgrid
        DataGridView5.Refresh()
        Birim.Items.Clear()
        For i As Integer = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5.Item("Birim", i).Value)
        Next

        Call Dovizleri_Getir()

        ' SelectedIndex -1 leaves no salesperson or cash register chosen until the user picks one.
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        CboxPlasiyer.SelectedIndex = -1

        CBoxKasa.DataSource = Kasalar()
        CBoxKasa.DisplayMember = "Kasa_Adi"
        CBoxKasa.ValueMember = "Kasa_Kodu"
        CBoxKasa.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Looks up the stock code typed in the current row's Stok_Kodu cell for the logged-in company.
    ''' It needs a current cell, and when no stock matches, the row is left unchanged.
    ''' </summary>
    Public Sub StokKoduAra()
        Dim sorgus As String = ("SELECT Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Satis_Fiyati1,Satis_Fiyati2,Satis_Fiyati3,Satis_Fiyati4,Fiyat_Birimi FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND Stok_Kodu = @Stok_Kodu")
        Dim sqlcmd = New SqlCommand(sorgus, baglanti)
        sqlcmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        sqlcmd.Parameters.AddWithValue("@Stok_Kodu", Convert.ToString(Me.DataGridKalemler.Item("Stok_Kodu", Me.DataGridKalemler.CurrentCell.RowIndex).Value))
        Dim sqldr As SqlDataReader
        sqldr = sqlcmd.ExecuteReader
        If sqldr.Read Then
            Me.DataGridKalemler.Item("Barkod_Kodu", Me.DataGridKalemler.CurrentCell.RowIndex).Value = sqldr.Item("Barkod").ToString()
            Me.DataGridKalemler.Item("Stok_Adi", Me.DataGridKalemler.CurrentCell.RowIndex).Value = sqldr.Item("Stok_Adi").ToString()
            Me.DataGridKalemler.Item("Birim", Me.DataGridKalemler.CurrentCell.RowIndex).Value = sqldr.Item("Fiyat_Birimi").ToString()
            Me.DataGridKalemler.Item("Kdv", Me.DataGridKalemler.CurrentCell.RowIndex).Value = sqldr.Item("Kdv_Oran1").ToString()
            Me.DataGridKalemler.Item("Kdv_D_H", Me.DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            ' Kat_Sayisi is 0 for "Hariç", otherwise the stock's VAT rate converted to Integer, so
            ' "18" becomes 18. Only ArgumentOutOfRangeException is swallowed, and other conversion
            ' errors still propagate.
            Try
                Dim Kat_Sayisi As Integer
                If Me.DataGridKalemler.Item("Kdv_D_H", Me.DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    Kat_Sayisi = 0
                Else : Kat_Sayisi = sqldr.Item("Kdv_Oran1").ToString() : End If
                ' Example: price 100 at 18% gives 100 * 118 * 0.01 = 118.00.
                If fiyatturu = "1-1.Fiyat" Then : Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber((sqldr.Item("Satis_Fiyati1").ToString() * ((100 + Kat_Sayisi) * 0.01)), 2) : End If
                ' When fiyatturu matches none of the four price choices, Birim_Fiyat2 keeps
                ' whatever value it already had.
                If fiyatturu = "2-2.Fiyat" Then : Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber((sqldr.Item("Satis_Fiyati2").ToString() * ((100 + Kat_Sayisi) * 0.01)), 2) : End If
                If fiyatturu = "3-3.Fiyat" Then : Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber((sqldr.Item("Satis_Fiyati3").ToString() * ((100 + Kat_Sayisi) * 0.01)), 2) : End If
                If fiyatturu = "4-4.Fiyat" Then : Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value = FormatNumber((sqldr.Item("Satis_Fiyati4").ToString() * ((100 + Kat_Sayisi) * 0.01)), 2) : End If
                ' Takes the gross price back to net, for example 118 / ((100 + 18) / 100) = 100.
                ' With "Hariç" the divisor is 1, so both price cells show the list price.
                Me.DataGridKalemler.Item("Birim_Fiyat", Me.DataGridKalemler.CurrentCell.RowIndex).Value = Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + Kat_Sayisi) / 100)
            Catch ex1 As System.ArgumentOutOfRangeException
            End Try
            fiyatbirimi = sqldr.Item("Fiyat_Birimi").ToString()
            ' Any other tax on the row is reset to zero each time a stock is looked up.
            Me.DataGridKalemler.Item("Vergi_Orani", Me.DataGridKalemler.CurrentCell.RowIndex).Value = 0
            Me.DataGridKalemler.Item("Vergi_Tutari", Me.DataGridKalemler.CurrentCell.RowIndex).Value = 0
        End If
        sqldr.Close()
    End Sub

    ''' <summary>
    ''' The first two barcode characters select a rule row with a divisor (Bolen) and a type
    ''' (Aciklama). With no rule row, Barkodbolen stays 0 and Barkodbirimadet stays empty.
    ''' </summary>
    Public Sub barkodkoduara(barkod As String)
        Dim nhBarkod As Double
        Dim Stokkodu As String
        Dim Barkodbirimadet As String
        Dim Barkodbolen As Integer
        Barkodbolen = 0
        Barkodbirimadet = ""
        Using onekCmd As New SqlCommand("Select bolen, Aciklama from tblbrkdayr where Barkod_Oneki=@Barkod_Oneki AND Sirket_Kodu=@Sirket_Kodu", baglanti)
            onekCmd.Parameters.AddWithValue("@Barkod_Oneki", Microsoft.VisualBasic.Left(barkod, 2))
            onekCmd.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Using onekDr As SqlDataReader = onekCmd.ExecuteReader
                If onekDr.Read Then
                    If Not IsDBNull(onekDr.Item("Bolen")) Then Barkodbolen = Convert.ToInt32(onekDr.Item("Bolen"))
                    If Not IsDBNull(onekDr.Item("Aciklama")) Then Barkodbirimadet = onekDr.Item("Aciklama").ToString()
                End If
            End Using
        End Using

        ' For a "Gramaj" barcode, characters 3–7 give the code and 8–12 the amount. For example,
        ' with "2712345012503" and Bolen 1000, the code is 12345 and the amount is 1250 / 1000 =
        ' 1.25. CInt drops leading zeros, so "01234" becomes "1234".
        If Barkodbirimadet = "Gramaj" Then
            Stokkodu = CInt(Mid(barkod, 3, 5))
            nhBarkod = CDbl(Mid(barkod, 8, 5)) / Barkodbolen

        End If
        ' For "Adet", the amount from characters 8–12 is multiplied by Bolen, so 00003 with Bolen
        ' 6 gives 6 * 3 = 18.
        If Barkodbirimadet = "Adet" Then
            Stokkodu = CInt(Mid(barkod, 3, 5))
            nhBarkod = CDbl(Mid(barkod, 8, 5)) * Barkodbolen
        End If
        ' With no prefix rule, the whole barcode is looked up and the quantity comes from
        ' TextBox63.
        If Barkodbirimadet = "" Then
            Stokkodu = barkod
            nhBarkod = CDbl(TextBox63.Text)
        End If

        ' The derived Stokkodu is matched against the stock's Barkod column.
        Dim sorgus As String = "SELECT " & vbCr & "st.Stok_Turu,st.Barkod,st.Stok_Kodu,st.Stok_Adi,st.Fiyat_Birimi,st.Kdv_Oran1 AS SatisKdv,st.Satis_Fiyati1,st.Satis_Fiyati2,st.Satis_Fiyati3,st.Satis_Fiyati4 " & vbCr & "FROM TBLSTOK st" & vbCr & "where st.Barkod=@Barkod "

        Dim cmd As New SqlCommand(sorgus, baglanti)
        cmd.Connection = baglanti
        cmd.CommandText = sorgus
        ' An empty string is sent when Stokkodu was never assigned.
        cmd.Parameters.AddWithValue("@Barkod", If(Stokkodu, ""))
        Dim dr As SqlDataReader = cmd.ExecuteReader
        If dr.Read Then


            ' If a row with the same trimmed barcode already exists, the scanned amount is added
            ' to its quantity instead of adding a new row. The input boxes are then reset, the
            ' reader is closed and totals are refreshed before returning.
            For Each var As DataGridViewRow In DataGridKalemler.Rows
                If Trim((var.Cells("Barkod_Kodu").Value)) = Trim(Stokkodu) Then
                    var.Cells("Miktar").Value = var.Cells("Miktar").Value + nhBarkod
                    Me.TextBox63.Text = 1
                    Me.TextBox62.SelectionStart = 0
                    Me.TextBox62.SelectionLength = 100
                    Me.TextBox62.Focus()
                    dr.Close()
                    Satirtoplamlarial()
                    Exit Sub
                End If
            Next


            ' The new row goes at the top and becomes current, because every Item(...,
            ' CurrentCell.RowIndex) call below writes to the current row.
            DataGridKalemler.Rows.Insert(0, 1)
            DataGridKalemler.CurrentCell = Me.DataGridKalemler.Rows(0).Cells(0)
            Me.DataGridKalemler.Item("Barkod_Kodu", Me.DataGridKalemler.CurrentCell.RowIndex).Value = Stokkodu
            Me.DataGridKalemler.Item("Stok_Kodu", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("Stok_kodu").ToString()
            Me.DataGridKalemler.Item("Stok_Adi", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("Stok_Adi").ToString()
            Me.DataGridKalemler.Item("Kdv", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("SatisKdv").ToString()
            Me.DataGridKalemler.Item("Tur", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("Stok_Turu").ToString()
            Me.DataGridKalemler.Item("Miktar", Me.DataGridKalemler.CurrentCell.RowIndex).Value = nhBarkod
            ' The stock's unit is filled in only when the new row's Birim cell is empty.
            If Me.DataGridKalemler.Item("Birim", Me.DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                Me.DataGridKalemler.Item("Birim", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("Fiyat_Birimi").ToString()
            End If
            Me.DataGridKalemler.Item("Kdv_D_H", Me.DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr
            ' Uses the same net and gross pricing as StokKoduAra, but without FormatNumber, so
            ' Birim_Fiyat2 keeps full precision.
            Try
                Dim Kat_Sayisi As Integer
                If Me.DataGridKalemler.Item("Kdv_D_H", Me.DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    Kat_Sayisi = 0
                Else
                    Kat_Sayisi = dr.Item("SatisKdv").ToString
                End If
                If fiyatturu = "1-1.Fiyat" Then : Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("SatisFiyati1").ToString() * ((100 + Kat_Sayisi) * 0.01) : End If
                If fiyatturu = "2-2.Fiyat" Then : Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("SatisFiyati2").ToString() * ((100 + Kat_Sayisi) * 0.01) : End If
                If fiyatturu = "3-3.Fiyat" Then : Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("SatisFiyati3").ToString() * ((100 + Kat_Sayisi) * 0.01) : End If
                If fiyatturu = "4-4.Fiyat" Then : Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value = dr.Item("SatisFiyati4").ToString() * ((100 + Kat_Sayisi) * 0.01) : End If
                Me.DataGridKalemler.Item("Birim_Fiyat", Me.DataGridKalemler.CurrentCell.RowIndex).Value = Me.DataGridKalemler.Item("Birim_Fiyat2", Me.DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + Kat_Sayisi) / 100)
            Catch ex1 As System.ArgumentOutOfRangeException
            End Try
            fiyatbirimi = dr.Item("Fiyat_Birimi").ToString()
            Me.DataGridKalemler.Item("Vergi_Orani", Me.DataGridKalemler.CurrentCell.RowIndex).Value = 0
            Me.DataGridKalemler.Item("Vergi_Tutari", Me.DataGridKalemler.CurrentCell.RowIndex).Value = 0
            ' Resets the quantity to 1 and selects the text in TextBox62, ready for the next scan.
            Me.TextBox63.Text = 1
            Me.TextBox62.SelectionStart = 0
            Me.TextBox62.SelectionLength = 100
            Me.TextBox62.Focus()
        End If
        ' Closes the reader and refreshes totals even when no stock row was found.
        dr.Close()
        Satirtoplamlarial()
    End Sub


    ''' <summary>
    ''' Loads currency symbols from TBLDOVKUR into ComboBox1 through DataGridView5. This rebinding
    ''' replaces the unit list that the load handler bound to that grid earlier.
    ''' </summary>
    Public Sub Dovizleri_Getir()
        Dim bdgrid As New BindingSource
        Dim ds As New DataSet
        Dim sorgu As String = "SELECT Sembol FROM TBLDOVKUR "
        Dim cmd = New SqlCommand(sorgu, baglanti)
        Dim da = New SqlDataAdapter(cmd)
        Dim i As Integer
        da.Fill(ds, "TBLilCARI")
        bdgrid.DataSource = ds.Tables("TBLilCARI")
        DataGridView5.DataSource = bdgrid
        DataGridView5.Refresh()
        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()
        For i = 0 To bdgrid.Count - 1
            ComboBox1.Items.Add(DataGridView5.Item("Sembol", i).Value)
        Next
        ' Index 0 is selected only when there is a currency row; on an empty list it throws.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' On focus, the current account code and name boxes turn light yellow and their labels turn
    ''' blue, marking the active field.
    ''' </summary>
    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue
    End Sub

    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue
    End Sub

End Class

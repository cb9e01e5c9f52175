' Sets up the purchase delivery note's line grid and fills its lines from the stock table. On load
' it hides the line columns missing from the user's saved list, and reads the company's
' VAT-inclusion mode into kdvstr. It also loads the unit, currency and salesperson lists.
' StokKoduAra fills the current row from its stock code, and barkodkoduara adds a line, or tops up
' an existing one, from a scanned barcode. Both lookups load their matches into DataGridView4 and
' write only when exactly one stock row comes back. They share kdvstr, fiyatturu and fiyatbirimi,
' so kdvstr must be loaded before a lookup runs.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FrmAlimIrsaliyesi
    Inherits System.Windows.Forms.Form

#Region "Irsaliye Kalemleri Bolumu"

    ''' <summary>
    ''' Shows only the line columns listed in the user's saved IrsaliyeAlanlari for this company,
    ''' and hides every other column; with no saved list every column stays visible.
    ''' </summary>
    Private Sub FrmAlimIrsaliyesi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Kolonlar As String
        ' The user and company codes are concatenated into the SQL, so each single quote is
        ' doubled to keep the value inside its string literal.
        strdeger_al("SELECT IrsaliyeAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "IrsaliyeAlanlari", "", Kolonlar)
        ' cols is refilled with every grid column name and serves as the master list that the
        ' saved names are checked against.
        cols.Items.Clear()

        Dim satir As Integer
        For satir = 0 To DataGridKalemler.Columns.Count - 1
            cols.Items.Add(DataGridKalemler.Columns(satir).Name)
        Next

        Dim IrsaliyeAlanlari As Object
        Dim IrsaliyeAlani As Object

        ' Split does not trim, so each saved name must match a column name exactly, with no spaces
        ' around the commas. An empty list gives one empty entry, and then no column is hidden.
        IrsaliyeAlanlari = Split(Kolonlar, ",", -1, CompareMethod.Text)
        For satir = 0 To UBound(IrsaliyeAlanlari)
            SecilenList.Items.Add((CType(IrsaliyeAlanlari, Object))(satir))
        Next

        For Each IrsaliyeAlani In cols.Items
            ' Items.Contains compares the strings by value and is case-sensitive.
            ' CompareMethod.Text in the Split above only affects how the comma delimiter is
            ' matched.
            If Kolonlar <> "" AndAlso Not SecilenList.Items.Contains(IrsaliyeAlani) = True Then
                ' KaldirilanList collects the names of the hidden columns.
                KaldirilanList.Items.Add(IrsaliyeAlani)
                DataGridKalemler.Columns(IrsaliyeAlani.ToString).Visible = False
            End If
        Next

        ' Birim_Fiyat is hidden whatever the saved list says. The lookups derive it from
        ' Birim_Fiyat2, so the user only sees and edits the gross price.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' "Dahil" is passed as the default. The lookups only test for "Hariç", so any other value
        ' is treated as VAT-inclusive.
        strdeger_al("SELECT AL_Kdv_D_H FROM TBLKDVPRM WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "AL_Kdv_D_H", "Dahil", kdvstr)

        DtDTarih.Value = Now
        DtFSTarih.Value = Now

        ' TextBox2 shows the time part of the delivery date just set.
        TextBox2.Text = Format(DtDTarih.Value, "HH:mm:ss")

        Dim BindingSource5 As New BindingSource
        Dim DataSet5 As New DataSet
        Dim Command5 As String = "SELECT * FROM TBLSTBIRIM WHERE Sirket_Kodu=@Sirket_Kodu"
        Dim SqlComm5 As New SqlCommand(Command5, baglanti)
        SqlComm5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DataAdapter5 As New SqlDataAdapter(SqlComm5)

        ' "TBLSTOKBarkod" is only the DataSet table name. The rows come from TBLSTBIRIM, the
        ' company's units.
        DataAdapter5.Fill(DataSet5, "TBLSTOKBarkod")
        BindingSource5.DataSource = DataSet5.Tables("TBLSTOKBarkod")
        DataGridView5.DataSource = BindingSource5
        DataGridView5.Refresh()

        Birim.Items.Clear()
        ' The unit grid is loaded only so that its Birim values can fill the Birim drop-down
        ' column.
        For satir = 0 To DataGridView5.RowCount - 1
            Birim.Items.Add(DataGridView5.Item("Birim", satir).Value)
        Next

        DataGridKalemler.Columns("Stok_Adi").Width = 300
        DataGridKalemler.Columns("Tur").Width = 85
        DataGridKalemler.Columns("Barkod_Kodu").Width = 85
        DataGridKalemler.Columns("Stok_Kodu").Width = 85
        DataGridKalemler.Columns("Miktar").Width = 85
        DataGridKalemler.Columns("Birim").Width = 85

        Dovizleri_Getir()
        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' Binding selects the first row automatically, so the index is reset to -1 and no
        ' salesperson is preselected.
        CboxPlasiyer.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' Binds the currency combo to Dovizler(), showing Sembol and returning Tur_1 as the selected
    ''' value.
    ''' </summary>
    Sub Dovizleri_Getir()
        CboxParaBirimi.DataSource = Dovizler()
        CboxParaBirimi.DisplayMember = "Sembol"
        CboxParaBirimi.ValueMember = "Tur_1"

    End Sub

    ''' <summary>
    ''' Fills the current grid row from the stock record whose code is in its Stok_Kodu cell. Every
    ''' write uses CurrentCell.RowIndex, so a current cell must be set before the call.
    ''' </summary>
    Public Sub StokKoduAra()

        Dim BindingSource3 As New BindingSource
        Dim DataSet3 As New DataSet
        Dim Command3 As String = "SELECT Barkod, Stok_Kodu,Stok_Adi,Fiyat_Birimi,Kdv_Oran1,Alis_Fiyati1,Alis_Fiyati2,Alis_Fiyati3,Alis_Fiyati4,Fiyat_Birimi" &
            " FROM TBLSTOK A WHERE Sirket_Kodu=@Sirket_Kodu AND" &
            " Stok_Kodu = @Stok_Kodu"
        Dim SqlComm3 As New SqlCommand(Command3, baglanti)
        SqlComm3.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        ' Concatenating with "" turns an empty cell (Nothing) into an empty string, so the
        ' parameter always has a value.
        SqlComm3.Parameters.AddWithValue("@Stok_Kodu", "" & DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value)
        Dim DataAdapter3 As New SqlDataAdapter(SqlComm3)
        DataAdapter3.Fill(DataSet3, "TBLSTOKStokKodu")
        BindingSource3.DataSource = DataSet3.Tables("TBLSTOKStokKodu")
        DataGridView4.DataSource = BindingSource3
        DataGridView4.Refresh()

        ' With zero or several matches the row is left unchanged.
        If DataGridView4.RowCount = 1 Then
            DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Barkod", 0).Value
            DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
            DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
            DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value

            Dim Depo As Object
            Dim Deposayisi As Integer

            ' sbtdepoadi is split on hyphens, and the loop exits after its first pass, so only the
            ' first two parts are used. Example: "01-Merkez" gives Depo_Kodu "01" and Depo_Adi
            ' "Merkez".
            Depo = Split(sbtdepoadi, "-", -1, CompareMethod.Text)
            For Deposayisi = 0 To UBound(Depo)
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Depo(Deposayisi)
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = Depo(Deposayisi + 1)
                Exit For
            Next

            DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr

            Try
                Dim kdvdegeri As Integer

                ' With "Hariç" the rate is forced to 0, so Birim_Fiyat2 is the list price
                ' unchanged. Otherwise the stock's Kdv_Oran1 is added on top.
                If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                    kdvdegeri = 0
                Else
                    kdvdegeri = DataGridView4.Item("Kdv_Oran1", 0).Value
                End If

                ' fiyatturu picks one of the four purchase prices. If no case matches,
                ' Birim_Fiyat2 is not written. Example: price 100 at 18%
                ' gives 100 * 118 * 0.01 = 118.
                If fiyatturu = "1-1.Fiyat" Then : DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + kdvdegeri) * 0.01) : End If
                If fiyatturu = "2-2.Fiyat" Then : DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + kdvdegeri) * 0.01) : End If
                If fiyatturu = "3-3.Fiyat" Then : DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + kdvdegeri) * 0.01) : End If
                If fiyatturu = "4-4.Fiyat" Then : DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + kdvdegeri) * 0.01) : End If

                ' The VAT is divided back out to get the net price, e.g. 118 / (118 / 100) = 100.
                ' With "Hariç" both price columns hold the same value.
                DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdvdegeri) / 100)

            Catch ex As ArgumentOutOfRangeException

            End Try

            ' fiyatbirimi is a form-level field and keeps the unit of the last stock found.
            fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value

            DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
            DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0

        End If

    End Sub

    ''' <summary>
    ''' The first two barcode characters are looked up in tblbrkdayr to get a divisor (Bolen) and a
    ''' kind (Aciklama). For "Gramaj" and "Adet", characters 3–7 are the stock barcode and
    ''' characters 8–12 encode the quantity.
    ''' </summary>
    Public Sub barkodkoduara(ByVal barkod As String)
        Dim miktar As Double
        Dim Prefiks As String
        Dim Prefiks_Adi As String
        Dim Prefiks_Bolen As Integer

        anadeger_al("Select bolen from tblbrkdayr where Barkod_Oneki='" & Replace(Microsoft.VisualBasic.Left(barkod, 2), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Bolen", 0, Prefiks_Bolen)
        strdeger_al("Select Aciklama from tblbrkdayr where Barkod_Oneki='" & Replace(Microsoft.VisualBasic.Left(barkod, 2), "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Aciklama", "", Prefiks_Adi)

        If Prefiks_Adi = "Gramaj" Then
            Prefiks = Mid(barkod, 3, 5)
            ' Example: "2712345015000" with divisor 1000 gives stock barcode "12345" and quantity
            ' "01500" / 1000 = 1.5.
            miktar = CDbl(Mid(barkod, 8, 5)) / Prefiks_Bolen
        End If

        If Prefiks_Adi = "Adet" Then
            Prefiks = Mid(barkod, 3, 5)
            ' For "Adet" the encoded count is multiplied by the divisor instead of divided.
            miktar = CDbl(Mid(barkod, 8, 5)) * Prefiks_Bolen
        End If

        ' Without a prefix entry, the whole scan is the stock barcode and the quantity comes from
        ' TextBox63.
        If Prefiks_Adi = "" Then
            Prefiks = barkod
            miktar = CDbl(TextBox63.Text)
        End If

        Dim BindingSource5 As New BindingSource
        Dim DataSet5 As New DataSet
        Dim Command5 As String = " Select *  FROM         TBLSTOK  WHERE     (Barkod = @Barkod) AND (dbo.TBLSTOK.Sirket_Kodu = @Sirket_Kodu) "
        Dim SqlComm5 As New SqlCommand(Command5, baglanti)
        ' If the kind matched none of the three cases, Prefiks is still Nothing, so an empty
        ' string is sent instead.
        SqlComm5.Parameters.AddWithValue("@Barkod", If(Prefiks, ""))
        SqlComm5.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim DataAdapter5 As New SqlDataAdapter(SqlComm5)
        DataAdapter5.Fill(DataSet5, "TBLSTOKBarkod")
        BindingSource5.DataSource = DataSet5.Tables("TBLSTOKBarkod")
        DataGridView4.DataSource = BindingSource5
        DataGridView4.Refresh()

        ' Exactly one match adds or merges a line. Several matches only show a message. No match
        ' skips straight to the totals.
        Select Case DataGridView4.RowCount
            Case Is = 1
                For Each row As DataGridViewRow In DataGridKalemler.Rows
                    ' A line already holding the same trimmed barcode gets the quantity added to
                    ' it, and no new row is created.
                    If Trim(row.Cells("Barkod_Kodu").Value) = Trim(Prefiks) Then
                        row.Cells("Miktar").Value = row.Cells("Miktar").Value + miktar
                        ' The manual quantity is reset to 1, and the scan box is focused with its
                        ' text selected so the next scan replaces it.
                        TextBox63.Text = 1

                        TextBox62.SelectionStart = 0
                        TextBox62.SelectionLength = 100
                        TextBox62.Focus()
                        GoTo Satir_Ekleme_Atla
                    End If
                Next
                'Yeni Satiri Ekle
                DataGridKalemler.Rows.Insert(0, 1)
                ' The new line is inserted at the top and made current, so every
                ' CurrentCell.RowIndex write below targets it.
                DataGridKalemler.CurrentCell = DataGridKalemler.Rows(0).Cells(0)
                ' Barkod_Kodu stores the decoded stock barcode, not the full scan, so a later scan
                ' of the same item merges into this line.
                DataGridKalemler.Item("Barkod_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Prefiks
                DataGridKalemler.Item("Stok_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Kodu", 0).Value
                DataGridKalemler.Item("Stok_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Adi", 0).Value
                DataGridKalemler.Item("Kdv", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Kdv_Oran1", 0).Value
                DataGridKalemler.Item("Tur", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Stok_Turu", 0).Value

                DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value = miktar

                ' Unlike StokKoduAra, the depot comes from the depot fields on the form.
                DataGridKalemler.Item("Depo_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox26.Text
                DataGridKalemler.Item("Depo_Adi", DataGridKalemler.CurrentCell.RowIndex).Value = TextBox64.Text

                ' A fresh cell holds Nothing, which compares equal to "" here, so the stock's
                ' price unit is filled in unless a unit was already chosen.
                If DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = "" Then
                    DataGridKalemler.Item("Birim", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Fiyat_Birimi", 0).Value
                End If

                DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = kdvstr

                Try
                    Dim kdvdegeri As Integer

                    If DataGridKalemler.Item("Kdv_D_H", DataGridKalemler.CurrentCell.RowIndex).Value = "Hariç" Then
                        kdvdegeri = 0
                    Else
                        kdvdegeri = DataGridView4.Item("Kdv_Oran1", 0).Value
                    End If

                    If fiyatturu = "1-1.Fiyat" Then : DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati1", 0).Value * ((100 + kdvdegeri) * 0.01) : End If
                    If fiyatturu = "2-2.Fiyat" Then : DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati2", 0).Value * ((100 + kdvdegeri) * 0.01) : End If
                    If fiyatturu = "3-3.Fiyat" Then : DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati3", 0).Value * ((100 + kdvdegeri) * 0.01) : End If
                    If fiyatturu = "4-4.Fiyat" Then : DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Alis_Fiyati4", 0).Value * ((100 + kdvdegeri) * 0.01) : End If

                    DataGridKalemler.Item("Birim_Fiyat", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Fiyat2", DataGridKalemler.CurrentCell.RowIndex).Value / ((100 + kdvdegeri) / 100)
                Catch ex As ArgumentOutOfRangeException

                End Try
                fiyatbirimi = DataGridView4.Item("Fiyat_Birimi", 0).Value

                DataGridKalemler.Item("Vergi_Orani", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Vergi_Tutari", DataGridKalemler.CurrentCell.RowIndex).Value = 0
                DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Birim_Puan", 0).Value
                DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridView4.Item("Puan_Degeri", 0).Value
                ' Points are per-unit points times quantity, and their value is per-point value
                ' times points. Example: 2 points × 1.5 = 3 points, and 3 × 0.5 = 1.5.
                DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Puan", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Miktar", DataGridKalemler.CurrentCell.RowIndex).Value
                DataGridKalemler.Item("Puan_Degeri", DataGridKalemler.CurrentCell.RowIndex).Value = DataGridKalemler.Item("Birim_Deger", DataGridKalemler.CurrentCell.RowIndex).Value * DataGridKalemler.Item("Puan", DataGridKalemler.CurrentCell.RowIndex).Value

                TextBox63.Text = 1
                TextBox62.SelectionStart = 0
                TextBox62.SelectionLength = 100
                TextBox62.Focus()

            Case Is > 1
                ' With several matches no line is added. The user sees only this message.
                MsgBox("Birden Fazla Urun Bulundu")
        End Select


Satir_Ekleme_Atla:
        ' Line totals are recalculated on every path: a new line, a merged line, or no match.
        Satirtoplamlarial()


    End Sub
#End Region

    ''' <summary>
    ''' Highlights the account-code box and its label while it has focus.
    ''' </summary>
    Private Sub TextBox6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtCarikod.GotFocus
        TxtCarikod.BackColor = Color.LightYellow
        Label8.ForeColor = Color.Blue

    End Sub

    ''' <summary>
    ''' Same highlight for the account-name box and its label.
    ''' </summary>
    Private Sub TextBox7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtcariadi.GotFocus
        Txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor = Color.Blue

    End Sub

End Class

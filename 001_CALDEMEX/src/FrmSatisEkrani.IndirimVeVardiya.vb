' Handles the sales screen's discount rows, shift opening, product lookup, transaction voiding,
' the weighing scale's serial feed and form shutdown. Every action works against the shared
' connection baglanti and is scoped by the company code read from FrmGiris.txtsubekodu. Most
' actions first call Yetki_Sorgula with a numeric permission code. A denial shows the same warning
' and hands focus back to TxtBarkod. Each change to DataGridSatis rows here is followed by
' Satirtoplamlarial. Scale lines read by readPort are raised as PortData and parsed by HandleData
' into TxtTeraziMiktar.
Imports System.ComponentModel
Imports System.Data.SqlClient

Partial Public Class FrmSatisEkrani
    Inherits Form

    ''' <summary>
    ''' Requires permission "841". It inserts a discount row directly below the current sale row.
    ''' The new row has Tur "Indirim", currency "TRY" and zero in every quantity, price and tax
    ''' cell, so only its Indirim percentage carries meaning.
    ''' </summary>
    Private Sub BtnIndirim_Click(sender As Object, e As EventArgs) Handles BtnIndirim.Click
        Dim yetkisi As Boolean
        Yetki_Sorgula("841", yetkisi)
        If yetkisi = True Then
            ' An empty discount box does nothing and shows no message.
            If Txtindirim.Text.Length > 0 Then
                Dim _indirim As Double
                ' Text containing "%" is taken as a percentage as is, so "10%" stores 10. Text
                ' that is not a number after "%" is removed makes CDbl throw.
                If Txtindirim.Text.Contains("%") Then
                    _indirim = CDbl(Txtindirim.Text.Replace("%", ""))
                    DataGridSatis.AllowUserToAddRows = True
                    ' Inserting below the current row leaves CurrentCell.RowIndex unchanged, so
                    ' RowIndex + 1 addresses the new row in each of the assignments that follow.
                    ' CurrentCell must not be Nothing.
                    DataGridSatis.Rows.Insert(DataGridSatis.CurrentCell.RowIndex + 1, 1)
                    DataGridSatis("Indirim", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = _indirim
                    DataGridSatis("Tur", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = "Indirim"
                    DataGridSatis("Kdv", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("DovizliBirimFiyat", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = FormatNumber(0, 2)
                    DataGridSatis("DovizTuru", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = "TRY"
                    DataGridSatis("OtvTipi", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = ""
                    DataGridSatis("Otv", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("DovizTutari", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("BirimFiyat", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("OtvTutari", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("KdvTutari1", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("Miktar", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis.AllowUserToAddRows = False
                    Txtindirim.Clear()
                    ' Totals are recalculated so they include the new discount row.
                    Satirtoplamlarial()
                Else
                    ' A plain amount is turned into a percentage of the current row's
                    ' VAT-inclusive total, NetTutar * (100 + Kdv) / 100. Example: NetTutar 100 and
                    ' Kdv 20 give 120, so entering 12 stores 12 / 120 * 100 = 10.
                    _indirim = ((CDbl(Txtindirim.Text) / ((DataGridSatis("NetTutar", DataGridSatis.CurrentCell.RowIndex).Value * (100 + CDbl(DataGridSatis("Kdv", DataGridSatis.CurrentCell.RowIndex).Value))) / 100)) * 100)
                    DataGridSatis.AllowUserToAddRows = True
                    DataGridSatis.Rows.Insert(DataGridSatis.CurrentCell.RowIndex + 1, 1)
                    DataGridSatis("Indirim", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = _indirim
                    DataGridSatis("Tur", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = "Indirim"
                    DataGridSatis("Kdv", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("DovizliBirimFiyat", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = FormatNumber(0, 2)
                    DataGridSatis("DovizTuru", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = "TRY"
                    DataGridSatis("OtvTipi", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = ""
                    DataGridSatis("Otv", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("DovizTutari", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("BirimFiyat", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("OtvTutari", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("KdvTutari1", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis("Miktar", Me.DataGridSatis.CurrentCell.RowIndex + 1).Value = 0
                    DataGridSatis.AllowUserToAddRows = False
                    Txtindirim.Clear()
                    Satirtoplamlarial()
                End If
            End If
        Else
            ' After a denial the whole barcode text is selected and focused so scanning can
            ' resume. A SelectionLength longer than the text is limited by the TextBox.
            Dim sonuc2 As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Requires permission "841". After a yes/no confirmation it deletes every row whose Tur is
    ''' "Indirim" and recalculates the totals.
    ''' </summary>
    Private Sub BtnIndirimTemizle_Click(sender As Object, e As EventArgs) Handles BtnIndirimTemizle.Click
        Dim yetkisi As Boolean
        Yetki_Sorgula("841", yetkisi)
        If yetkisi = True Then
            Dim sonuc As Integer
            sonuc = MsgBox("Indirimler Temizlensin Mi?", vbYesNo, "Hızlı Satış")
            If sonuc = vbYes Then
                ' The loop walks from the last row to the first, so removing a row never shifts a
                ' row that is still to be checked.
                For sira As Integer = DataGridSatis.Rows.Count - 1 To 0 Step -1
                    Dim row As DataGridViewRow = DataGridSatis.Rows(sira)
                    ' Rows with an empty Tur cell compare unequal and are kept.
                    If row.Cells("Tur").Value = "Indirim" Then
                        DataGridSatis.Rows.Remove(row)
                    End If
                Next
                Txtindirim.Clear()
                Satirtoplamlarial()
            End If
            ' The barcode box regains focus whether the user answered yes or no.
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = Len(TxtBarkod.Text)
            TxtBarkod.Focus()
        Else
            Dim sonuc2 As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Requires permission "809". After confirmation it reserves the next "VARDIYA" number for the
    ''' branch and writes it as the company's new current shift. It then shows the number in
    ''' ToolStripLabel4.
    ''' </summary>
    Private Sub BtnVardiya_Click(sender As Object, e As EventArgs) Handles BtnVardiya.Click
        Dim yetkisi As Boolean
        Yetki_Sorgula("809", yetkisi)
        If yetkisi = True Then
            Dim sonuc As Integer
            sonuc = MsgBox("Uyarı : " + vbCr + "Yeni Vardiya Oluşturulacaktır. Devam Edilsin Mi ?" + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Hızlı Satış\Vardiya", vbQuestion Or vbYesNoCancel Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            If sonuc = vbYes Then
                ' The number parts filled here are saved back with Numara_Kaydet before the shift
                ' row is written. They are then joined in the order seri, kod1, ayrac, kod2 to
                ' form vno.
                Numara_Getir("VARDIYA", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                Numara_Kaydet(seri, kod1, ayrac, kod2, "VARDIYA", FrmGiris.txtsubekodu.Text)
                vno = seri & kod1 & ayrac & kod2
                ' Both statements go in one batch. Every existing shift of the company is set to
                ' Focus 'False' first, so after the insert only the new row carries 'True'. There
                ' is no explicit transaction around the two statements.
                Dim Sql As String = "UPDATE [TBLVARD] SET [Focus]='False' WHERE Sirket_Kodu=@SirketKodu" & " " & _
                    " " & "INSERT INTO [TBLVARD] ([Vardiya_No],[Kasiyer_Ad_Soyad],[Tarih],[Modul],[Sirket_Kodu],[Focus]) VALUES (" & "@VardiyaNo" & "," & "@KasiyerAdSoyad" & "," & "@Tarih" & "," & "'HIZLI SATIS'" & "," & "@SirketKodu,@Focus" & ")"
                Dim cmd As New SqlCommand(Sql, baglanti)
                cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                cmd.Parameters.AddWithValue("@VardiyaNo", vno)
                ' Kasiyer_Ad_Soyad receives the shift number followed by the current time as
                ' dd-MM-yyyy HH:mm:ss, not a person's name.
                cmd.Parameters.AddWithValue("@KasiyerAdSoyad", vno & " - " & Format(Now, "dd-MM-yyyy HH:mm:ss"))
                ' Tarih is sent as text in yyyy-MM-dd HH:mm:ss form and left to SQL Server to
                ' convert.
                cmd.Parameters.AddWithValue("@Tarih", Format(Now, "yyyy-MM-dd HH:mm:ss"))
                ' CStr(True) yields the text "True", the counterpart of the literal 'False' used
                ' in the UPDATE.
                cmd.Parameters.AddWithValue("@Focus", CStr(True))
                cmd.ExecuteNonQuery()
                MsgBox("Yeni Vardiya İşlemi Tamamlandı.", MsgBoxStyle.OkOnly, "Cyletix Yazılım")
                ToolStripLabel4.Text = vno
            End If
        Else
            Dim sonuc2 As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Shows the current row's product name and its five prices on the product information tab.
    ''' Each price gets VAT added when its combo box reads "Kdv Dahil".
    ''' </summary>
    Private Sub BtnBilgi_Click(sender As Object, e As EventArgs) Handles BtnBilgi.Click
        If DataGridSatis.Rows.Count > 0 Then
            ' Looks up the stock code of the current grid row. A row with no matching stock leaves
            ' the labels as they were.
            Dim _bul = StoklariGetir(CStr(DataGridSatis("StokKodu", DataGridSatis.CurrentCell.RowIndex).Value)).Select
            If _bul.Count > 0 Then
                Label28.Text = _bul(0).Item("Stok_Adi")
                If ComboBox4.Text = "Kdv Dahil" Then
                    ' The VAT-inclusive price is price * (100 + Kdv_Oran1) / 100, so 50 at rate 18
                    ' shows 59.00. All four sale prices and the purchase price use Kdv_Oran1.
                    TxtSatisFiyati1.Text = FormatNumber(_bul(0).Item("Satis_Fiyati1") * ((100 + _bul(0).Item("Kdv_Oran1")) / 100), 2)
                Else
                    TxtSatisFiyati1.Text = FormatNumber(_bul(0).Item("Satis_Fiyati1"), 2)
                End If
                If ComboBox5.Text = "Kdv Dahil" Then
                    TxtSatisFiyati2.Text = FormatNumber(_bul(0).Item("Satis_Fiyati2") * ((100 + _bul(0).Item("Kdv_Oran1")) / 100), 2)
                Else
                    TxtSatisFiyati2.Text = FormatNumber(_bul(0).Item("Satis_Fiyati2"), 2)
                End If
                If ComboBox6.Text = "Kdv Dahil" Then
                    TxtSatisFiyati3.Text = FormatNumber(_bul(0).Item("Satis_Fiyati3") * ((100 + _bul(0).Item("Kdv_Oran1")) / 100), 2)
                Else
                    TxtSatisFiyati3.Text = FormatNumber(_bul(0).Item("Satis_Fiyati3"), 2)
                End If
                If ComboBox7.Text = "Kdv Dahil" Then
                    TxtSatisFiyati4.Text = FormatNumber(_bul(0).Item("Satis_Fiyati4") * ((100 + _bul(0).Item("Kdv_Oran1")) / 100), 2)
                Else
                    TxtSatisFiyati4.Text = FormatNumber(_bul(0).Item("Satis_Fiyati4"), 2)
                End If
                If ComboBox3.Text = "Kdv Dahil" Then
                    TxtAlisFiyati.Text = FormatNumber(_bul(0).Item("Alis_Fiyati1") * ((100 + _bul(0).Item("Kdv_Oran1")) / 100), 2)
                Else
                    TxtAlisFiyati.Text = FormatNumber(_bul(0).Item("Alis_Fiyati1"), 2)
                End If
            End If
            ' The tab switches even when no stock record was found.
            TabControl1.SelectedIndex = TabUrunBilgisi.TabIndex
        End If
    End Sub

    ''' <summary>
    ''' Voids a transaction by setting F to '1' in seven tables for the given transaction number and
    ''' the current company. Only rows that still have F = 0 are touched, so repeating the call
    ''' changes nothing. Tables that carry Kullanici and KayitTarihi also get the current user and
    ''' server time. A Nothing number is sent as "". TBLKASAISL matches on its Islem_No column. All
    ''' seven updates run as one batch with no explicit transaction.
    ''' </summary>
    Public Sub Kaldir(islemno As String)
        Dim Sql As String = " UPDATE TBL_HSGFIS SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0  AND Sirket_Kodu=@SirketKodu  " & _
            " " & "UPDATE TBL_HSDFIS SET F='1' WHERE IslemNo=@IslemNo AND F=0  AND Sirket_Kodu=@SirketKodu  " & _
            " " & "UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0  AND Sirket_Kodu=@SirketKodu   " & _
            " " & "UPDATE TBLHSBLIST SET F='1' WHERE IslemNo=@IslemNo AND F=0  AND Sirket_Kodu=@SirketKodu   " & _
            " " & "UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0  AND Sirket_Kodu=@SirketKodu " & _
            " " & "UPDATE TBLKASAISL SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0  AND Sirket_Kodu=@SirketKodu" & _
            " " & "UPDATE TBLNAKIT   SET F='1' WHERE IslemNo=@IslemNo AND F=0  AND Sirket_Kodu=@SirketKodu" & " "

        Dim cmd As New SqlCommand(Sql, baglanti)
        cmd.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
        cmd.Parameters.AddWithValue("@IslemNo", If(islemno, ""))
        cmd.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Requires permission "809". It searches stock by name and rebuilds the product button panel
    ''' with one button per match. A denial also clears the search box.
    ''' </summary>
    Private Sub PBoxStokAdiAra_Click(sender As Object, e As EventArgs) Handles PBoxStokAdiAra.Click

        Dim yetkisi As Boolean
        Yetki_Sorgula("809", yetkisi)
        If yetkisi = True Then

            Dim DTstoks As New DataTable
            ' The search text is wrapped in % on both sides, so an empty box returns all of the
            ' company's stock. Any % or _ typed by the user acts as a LIKE wildcard. The price is
            ' made VAT-inclusive and rounded to DECIMAL(10,2).
            Dim sql As String = " Select     Stok_Kodu, Stok_Adi, CONVERT(DECIMAL(10,2) ,Satis_Fiyati1+((Satis_Fiyati1*Kdv_Oran1)/100)) As Satis_Fiyati1  FROM TBLSTOK WHERE     (Stok_Adi like '%' + @StokAdi + '%') AND (Sirket_Kodu = @SirketKodu) "
            Dim komut As New SqlDataAdapter(sql, baglanti)
            komut.SelectCommand.Parameters.AddWithValue("@StokAdi", TextBox14.Text)
            komut.SelectCommand.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            komut.Fill(DTstoks)
            DataGridView7.DataSource = DTstoks
            DataGridView7.Refresh()

            ' The previous buttons are removed and disposed before the new set is added.
            UrunButonlariniTemizle()
            Dim sayac1 As Integer

            For sayac1 = 0 To DataGridView7.RowCount - 1
                ' The urunadibuton field is reused for each button. Each button keeps its own
                ' Click handler, and its Tag holds the stock code.
                urunadibuton = New Button
                urunadibuton.Text = DataGridView7("Stok_Adi", sayac1).Value & " | " & FormatCurrency(DataGridView7("Satis_Fiyati1", sayac1).Value, 2)
                urunadibuton.Tag = DataGridView7("Stok_Kodu", sayac1).Value
                urunadibuton.Height = 40
                urunadibuton.Width = 130
                ' Every button gets a Font instance of its own, which is disposed together with
                ' the button when the panel is cleared.
                urunadibuton.Font = New System.Drawing.Font("Tahoma", 8)
                urunadibuton.TextAlign = ContentAlignment.MiddleCenter
                FlowLayoutPanel1.Controls.Add(urunadibuton)
                AddHandler urunadibuton.Click, AddressOf urunadibuton_Click
            Next
        Else
            TextBox14.Clear()
            Dim sonuc2 As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
            TxtBarkod.SelectionStart = 0
            TxtBarkod.SelectionLength = 100
            TxtBarkod.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The controls are copied to an array before Controls.Clear, because Clear only detaches them.
    ''' Each detached control and its font are then disposed, except a font that is the panel's own
    ''' Font instance.
    ''' </summary>
    Private Sub UrunButonlariniTemizle()
        Dim eskiler As Control() = FlowLayoutPanel1.Controls.Cast(Of Control)().ToArray()
        FlowLayoutPanel1.Controls.Clear()
        For Each eski As Control In eskiler
            Dim yazitipi As System.Drawing.Font = eski.Font
            eski.Dispose()
            If yazitipi IsNot FlowLayoutPanel1.Font Then
                yazitipi.Dispose()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs the same name search as the search icon, but only when Enter is pressed. Other keys
    ''' pass through untouched.
    ''' </summary>
    Private Sub TextBox14_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox14.KeyDown
        Dim yetkisi As Boolean
        If e.KeyCode = Keys.Enter Then
            Yetki_Sorgula("809", yetkisi)
            If yetkisi = True Then
                Dim DTstoks As New DataTable
                Dim sql As String = " Select     Stok_Kodu, Stok_Adi, CONVERT(DECIMAL(10,2) ,Satis_Fiyati1+((Satis_Fiyati1*Kdv_Oran1)/100)) As Satis_Fiyati1  FROM TBLSTOK WHERE     (Stok_Adi like '%' + @StokAdi + '%') AND (Sirket_Kodu = @SirketKodu) "
                Dim komut As New SqlDataAdapter(sql, baglanti)
                komut.SelectCommand.Parameters.AddWithValue("@StokAdi", TextBox14.Text)
                komut.SelectCommand.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
                komut.Fill(DTstoks)
                DataGridView7.DataSource = DTstoks
                DataGridView7.Refresh()

                UrunButonlariniTemizle()
                Dim sayac1 As Integer

                For sayac1 = 0 To DataGridView7.RowCount - 1
                    urunadibuton = New Button
                    urunadibuton.Text = DataGridView7("Stok_Adi", sayac1).Value & " | " & FormatCurrency(DataGridView7("Satis_Fiyati1", sayac1).Value, 2)
                    urunadibuton.Tag = DataGridView7("Stok_Kodu", sayac1).Value
                    urunadibuton.Height = 40
                    urunadibuton.Width = 130
                    urunadibuton.Font = New System.Drawing.Font("Tahoma", 8)
                    urunadibuton.TextAlign = ContentAlignment.MiddleCenter
                    FlowLayoutPanel1.Controls.Add(urunadibuton)
                    AddHandler urunadibuton.Click, AddressOf urunadibuton_Click
                Next
            Else
                TextBox14.Clear()
                Dim sonuc2 As Integer = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                TxtBarkod.SelectionStart = 0
                TxtBarkod.SelectionLength = 100
                TxtBarkod.Focus()
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. e.Argument is the warehouse code, and Nothing becomes "". The
    ''' result goes to MiktarliStokListesi instead of e.Result, so it is complete only after the
    ''' worker finishes. It reads on a connection of its own, as the screen goes on using baglanti
    ''' meanwhile.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Dim depokodu As String = CStr(e.Argument)
        ' The new connection is not opened here. SqlDataAdapter.Fill opens a closed connection
        ' itself and closes it again after filling.
        Dim selectCommand As New SqlCommand("SELECT * FROM [dbo].[fn_HizliStokKartlari_Depo](@DepoKodu) order by Stok_Adi asc", New SqlConnection(baglanti.ConnectionString))
        selectCommand.Parameters.AddWithValue("@DepoKodu", If(depokodu, ""))
        Dim adapter As New SqlDataAdapter(selectCommand)
        Dim table As New DataTable
        adapter.Fill(table)
        MiktarliStokListesi = table
    End Sub

    ''' <summary>
    ''' Blocks on teraziport.ReadLine until a full line arrives and raises each line as PortData.
    ''' The first exception of any kind, such as the port being closed, ends the loop for good.
    ''' DoEvents pumps pending window messages between reads.
    ''' </summary>
    Private Sub readPort()

        While True
            Try
                Dim message As String = teraziport.ReadLine()

                RaiseEvent PortData(message)

                Threading.Thread.Sleep(0)
                My.Application.DoEvents()
            Catch ex As Exception

                Exit Sub

            End Try
        End While
    End Sub
    ''' <summary>
    ''' Acts only while the scale panel is visible and the brand is "TEM". For "EGE-M" the whole
    ''' line becomes the weight. For "EGE-LED" the line is split on spaces. A token that is exactly
    ''' "+" or "-" sets tpozitifmi, and the token containing "kg" becomes the weight. In both cases
    ''' the decimal point is turned into a comma.
    ''' </summary>
    Private Sub HandleData(ByVal message As String) Handles Me.PortData
        If SContainerTerazi.Visible = True Then
            If termarka = "TEM" Then
                If termodel = "EGE-LED" Then
                    Dim array() As Char = {" "c}
                    Dim parts() As String = message.Split(array)
                    Dim sayac As Integer
                    For sayac = 0 To parts.Length - 1
                        ' parts.Contains checks for a whole token in the array, not a substring.
                        ' Example: "+ 1.250kg" splits into "+" and "1.250kg", giving tpozitifmi
                        ' True and weight "1,250". A line with no separate sign token writes
                        ' nothing.
                        If parts.Contains("+") Or parts.Contains("-") Then
                            If parts.Contains("+") Then
                                tpozitifmi = True
                            ElseIf parts.Contains("-") Then
                                tpozitifmi = False
                            End If
                            If parts(sayac).Contains("kg") Then

                                TxtTeraziMiktar.Text = parts(sayac).Replace(".", ",").Replace("kg", "")

                            End If
                        End If
                    Next

                End If
                If termodel = "EGE-M" Then
                    TxtTeraziMiktar.Text = message.Replace(".", ",")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' When both BtnOdemeAl and BtnFatura are disabled, the flag is set directly. Otherwise Kapat
    ''' is called with it. When the flag ends up True, the form releases the cash register device,
    ''' both serial ports and the customer screen.
    ''' </summary>
    Private Sub Window_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Dim satisacik As Boolean = False

        If BtnOdemeAl.Enabled = False And BtnFatura.Enabled = False Then
            satisacik = True
        Else
            Kapat(satisacik)
        End If

        If satisacik = True Then
            If Yetki_Okc = True Then
                ' Timer1 is stopped before the cash register device is logged out and closed.
                Timer1.Enabled = False

                Okc_Inpos.Kasiyer_Cikis()
                Okc_Inpos.Okc_Kapat()

            End If
            ' Finally disposes each port even if Close throws. The exception still leaves this
            ' handler, and the remaining cleanup is skipped.
            Try
                If teraziport.IsOpen = True Then
                    teraziport.Close()
                End If

            Finally

                teraziport.Dispose()
            End Try

            Try
                If lcdport.IsOpen = True Then
                    lcdport.Close()
                End If

            Finally
                lcdport.Dispose()
            End Try

            ' The customer screen is closed only if a form of that type is open, checked through
            ' Application.OpenForms.
            If Application.OpenForms.OfType(Of FrmMusteriEkrani)().Any Then
                FrmMusteriEkrani.Close()
            Else
            End If

        End If


    End Sub

End Class

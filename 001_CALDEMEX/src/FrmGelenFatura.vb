' Matches the lines of an incoming e-invoice to stock records and copies the invoice into a
' purchase or return invoice form. KodOku and KodKaydet share urunler.txt in the startup folder,
' which holds one line of pairs in the form "|stockcode|incomingvalue|stockcode|incomingvalue".
' KodOku reads it to fill each grid row's saved stock code and name. KodKaydet appends the pairs
' not yet stored. On transfer, IceAktar fills the target form's header and lines, and only then
' does KodKaydet save new pairs.
Imports GelenFatura
Imports System.IO
Imports RestSharp
Imports System.Web.Script.Serialization
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel

Public Class FrmGelenFatura

    ''' <summary>
    ''' Fills KayitliStokKodu and KayitliStokAdi on every row from the saved pairs, and returns the
    ''' code found for the last row only, or "" if that row had no match.
    ''' </summary>
    Public Function KodOku()
        Dim objReader As System.IO.StreamReader
        ' Calling Urunlerikaydet with "" creates an empty file, so the reader below always has a
        ' file to open.
        If Not File.Exists(Application.StartupPath & "\urunler.txt") Then Urunlerikaydet("")
        objReader = My.Computer.FileSystem.OpenTextFileReader(Application.StartupPath & "\urunler.txt")
        ' Only the first line is read; Urunlerikaydet writes without line breaks, so every
        ' appended pair stays on that one line.
        Dim UrunListesi As String = If(objReader.ReadLine, "")

        Dim veri_urunadi As String = ""
        ' After trimming and splitting, even indexes hold stock codes and odd indexes hold
        ' incoming values. For example, "|S01|Vida|S02|Somun" becomes {S01, Vida, S02, Somun}.
        UrunListesi = UrunListesi.Trim("|")
        Dim UrunListesiArr() As String = UrunListesi.Split("|")
        Dim GelenAlanAdi As String
        ' GelenAlanAdi is used below as a grid column name, so the lookup must give the name of a
        ' column that exists in DataGridKalemler.
        strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Ice Aktarilan Fatura Kontrol Alani' AND Sirket_Kodu='" & Replace(sirketkodu, "'", "''") & "'", "Parametre_Degeri", "GelenUrunAdi", GelenAlanAdi)

        For j = 0 To DataGridKalemler.Rows.Count - 1
            veri_urunadi = ""
            ' Walks only the odd (incoming value) slots and takes the code just before each one.
            ' There is no early exit, so if a value is stored twice the later pair wins.
            For r = 1 To UrunListesiArr.Length - 1 Step 2
                If DataGridKalemler(GelenAlanAdi, j).Value IsNot Nothing Then
                    If Trim(UrunListesiArr(r)) = Trim(DataGridKalemler(GelenAlanAdi, j).Value) Then
                        veri_urunadi = UrunListesiArr(r - 1)
                    End If
                End If
            Next
            If veri_urunadi.Length > 0 Then
                DataGridKalemler("KayitliStokKodu", j).Value = veri_urunadi
                strdeger_al("SELECT Stok_Adi FROM TBLSTOK WHERE Stok_Kodu='" & Replace(veri_urunadi, "'", "''") & "' ", "Stok_Adi", "", DataGridKalemler("KayitliStokAdi", j).Value)
            Else
                ' Rows with no match are cleared, so stale codes from an earlier read do not
                ' remain.
                DataGridKalemler("KayitliStokKodu", j).Value = ""
                DataGridKalemler("KayitliStokAdi", j).Value = ""

            End If
        Next

        objReader.Close()
        Return veri_urunadi
    End Function
    ''' <summary>
    ''' Builds one string of new "|code|value" pairs from the grid and appends it to the file.
    ''' </summary>
    Public Sub KodKaydet()
        Dim objReader As System.IO.StreamReader
        If Not File.Exists(Application.StartupPath & "\urunler.txt") Then Urunlerikaydet("")
        objReader = My.Computer.FileSystem.OpenTextFileReader(Application.StartupPath & "\urunler.txt")
        Dim UrunListesi As String = If(objReader.ReadLine, "")
        Dim veritoplu As String = ""
        UrunListesi = UrunListesi.Trim("|")
        Dim UrunListesiArr() As String = UrunListesi.Split("|")
        Dim GelenAlanAdi As String
        strdeger_al("Select Parametre_Degeri FROM TBLPRMTR WHERE Parametre_Adi='Ice Aktarilan Fatura Kontrol Alani' AND Sirket_Kodu='" & Replace(sirketkodu, "'", "''") & "'", "Parametre_Degeri", "GelenUrunAdi", GelenAlanAdi)
        For j = 0 To DataGridKalemler.Rows.Count - 1
            ' Contains checks every slot, codes and values alike. With an empty file the array is
            ' {""}, so a row whose incoming value is empty or Nothing (CStr gives "") is skipped.
            If UrunListesiArr.Contains(CStr(DataGridKalemler(GelenAlanAdi, j).Value)) Then Continue For
            ' Rows without a saved stock code are not stored, so only rows that have a chosen
            ' stock item become mappings.
            If CStr(DataGridKalemler("KayitliStokKodu", j).Value) = "" Then Continue For
            veritoplu &= "|" & DataGridKalemler("KayitliStokKodu", j).Value & "|" & DataGridKalemler(GelenAlanAdi, j).Value
        Next

        objReader.Close()
        Urunlerikaydet(veritoplu)

    End Sub

    ''' <summary>
    ''' Opens in append mode, so each call adds to the existing pairs rather than replacing them. An
    ''' empty veri only makes sure the file exists.
    ''' </summary>
    Public Sub Urunlerikaydet(ByVal veri As String)
        Dim Filepath As String = Application.StartupPath & ("\urunler.txt")
        Using writer As StreamWriter = New StreamWriter(Filepath, True)

            writer.Write(veri)

        End Using

    End Sub
    ''' <summary>
    ''' Holds the list from the most recent Mim_GelenTransfer call; each IceAktar replaces it.
    ''' </summary>
    Dim Gelenicealınmayanft As GelenFatura.GelenFaturalar

    ''' <summary>
    ''' Finds the invoice with the given UUID in a freshly fetched list. First throws
    ''' InvalidOperationException if no item matches. CBoxFaturaTipi picks the target form; any text
    ''' other than "ALIM" or "IADE" fills nothing.
    ''' </summary>
    Public Sub IceAktar(ByVal UUID As String)
        Gelenicealınmayanft = Mim_GelenTransfer()

        Dim alınancikmaybelgesi = From c As GelenFatura.Item In Gelenicealınmayanft.items
                                  Where c.uuid = UUID Select c

        Dim itemm = alınancikmaybelgesi.First

        If CBoxFaturaTipi.Text = "ALIM" Then
            FrmAlimFaturasi.Show()

            FrmAlimFaturasi.TxtIslemNo.Text = IslemNoGetir()
            FrmAlimFaturasi.txtfaturano.Text = itemm.id
            FrmAlimFaturasi.DtFaturaTarihi.Value = itemm.issue_date
            FrmAlimFaturasi.DtSiparisTarihi.Value = itemm.issue_date
            FrmAlimFaturasi.TxtDuzSaati.Text = itemm.issue_time
            FrmAlimFaturasi.CBoxSenaryo.Text = itemm.profile_id
            FrmAlimFaturasi.txtETTN.Text = itemm.uuid
            FrmAlimFaturasi.Groupefatura.Visible = True


            ' Finds the current account by the sender's tax number through a parameter. A missing
            ' number is sent as "", so the lookup fails and the message below is shown.
            Dim sorgu = "SELECT top 1 * FROM TBLCARI WHERE Vergi_Kimlik_No=@VergiNo "
            Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Connection = baglanti
            komut.CommandText = sorgu
            komut.Parameters.AddWithValue("@VergiNo", If(itemm.sender.vkn_tckn, ""))
            Dim RSi As SqlClient.SqlDataReader = komut.ExecuteReader
            If RSi.Read = True Then
                'CariTipi
                FrmAlimFaturasi.txtcarikod.Text = RSi("Cari_Kod").ToString
                FrmAlimFaturasi.txtcariadi.Text = RSi("Cari_Adi").ToString
                FrmAlimFaturasi.TextBox32.Text = RSi("Cari_Tipi").ToString
                FrmAlimFaturasi.TextBox4.Text = RSi("TIG_Kodu").ToString

            Else
                MsgBox("Cari Kayıtlı Degil")
            End If
            ' The reader is closed before the line loop because the shared connection is used
            ' again by the calls below.
            RSi.Close()
            For r = 0 To DataGridKalemler.Rows.Count - 1
                Dim b As Integer
                ' b is taken before the insert. Inserting at Count-1 puts the new row at index b,
                ' ahead of the last row, so b addresses the row just added. For example, with 3
                ' rows, b=2 and the new row becomes row 2.
                b = FrmAlimFaturasi.DataGridKalemler.Rows.Count - 1
                FrmAlimFaturasi.DataGridKalemler.Rows.Insert(FrmAlimFaturasi.DataGridKalemler.Rows.Count - 1, 1)
                ' The current cell is moved to the new row before StokKoduAra runs on the stock
                ' code set just below.
                FrmAlimFaturasi.DataGridKalemler.CurrentCell = FrmAlimFaturasi.DataGridKalemler.Rows(b).Cells(0)
                FrmAlimFaturasi.DataGridKalemler("Tur", b).Value = "Malzeme"
                FrmAlimFaturasi.DataGridKalemler("Stok_Kodu", b).Value = DataGridKalemler("KayitliStokKodu", r).Value
                FrmAlimFaturasi.StokKoduAra()
                FrmAlimFaturasi.DataGridKalemler("Birim_Fiyat", b).Value = DataGridKalemler("GelenBirimFiyat", r).Value
                FrmAlimFaturasi.DataGridKalemler("Birim_Fiyat2", b).Value = DataGridKalemler("GelenBirimFiyat", r).Value
                FrmAlimFaturasi.DataGridKalemler("Miktar", b).Value = DataGridKalemler("GelenMiktar", r).Value
                FrmAlimFaturasi.DataGridKalemler("Kdv_D_H", b).Value = "Hariç"

                ' The discount cell is split on spaces, and each non-empty token becomes its own
                ' "Indirim" row after the item. For example, "5  10" splits to {"5","","10"} and
                ' yields two rows.
                If DataGridKalemler("Indirim", r).Value <> Nothing Then
                    Dim Indirimler_dizi() As String = DataGridKalemler("Indirim", r).Value.ToString.Split(" ")
                    For H = 0 To Indirimler_dizi.Count - 1
                        If Indirimler_dizi(H) <> "" Then
                            b = FrmAlimFaturasi.DataGridKalemler.Rows.Count - 1
                            FrmAlimFaturasi.DataGridKalemler.Rows.Insert(FrmAlimFaturasi.DataGridKalemler.Rows.Count - 1, 1)
                            FrmAlimFaturasi.DataGridKalemler("Tur", b).Value = "Indirim"
                            ' Discount rows here get zero KDV, amount and rate; the return branch
                            ' below leaves those cells unset.
                            FrmAlimFaturasi.DataGridKalemler("Kdv_Tutari", b).Value = 0
                            FrmAlimFaturasi.DataGridKalemler("Tutar", b).Value = 0
                            FrmAlimFaturasi.DataGridKalemler("Kdv", b).Value = 0
                            FrmAlimFaturasi.DataGridKalemler("Indirim", b).Value = Indirimler_dizi(H)
                        End If

                    Next

                End If

            Next
            ' Totals are recalculated once, after all item and discount rows exist.
            FrmAlimFaturasi.Satirtoplamlarial()
        End If

        ' The return form gets only the invoice number and date from the header; the order date,
        ' time, scenario and ETTN are filled only in the purchase branch.
        If CBoxFaturaTipi.Text = "IADE" Then
            FrmAlinanIadeFaturasi.Show()

            FrmAlinanIadeFaturasi.TxtIslemNo.Text = IslemNoGetir()
            FrmAlinanIadeFaturasi.txtfaturano.Text = itemm.id
            FrmAlinanIadeFaturasi.DtFaturaTarihi.Value = itemm.issue_date

            Dim sorgu = "SELECT top 1 * FROM TBLCARI WHERE Vergi_Kimlik_No=@VergiNo "
            Dim komut As New SqlClient.SqlCommand(sorgu, baglanti)
            komut.Connection = baglanti
            komut.CommandText = sorgu
            komut.Parameters.AddWithValue("@VergiNo", If(itemm.sender.vkn_tckn, ""))
            Dim RSi As SqlClient.SqlDataReader = komut.ExecuteReader
            If RSi.Read = True Then
                'CariTipi
                FrmAlinanIadeFaturasi.txtcarikod.Text = RSi("Cari_Kod").ToString
                FrmAlinanIadeFaturasi.txtcariadi.Text = RSi("Cari_Adi").ToString
                FrmAlinanIadeFaturasi.TextBox32.Text = RSi("Cari_Tipi").ToString
                FrmAlinanIadeFaturasi.TextBox4.Text = RSi("TIG_Kodu").ToString

            Else
                MsgBox("Cari Kayıtlı Degil")
            End If


            RSi.Close()
            For r = 0 To DataGridKalemler.Rows.Count - 1
                Dim b As Integer
                ' Same row placement as in the purchase branch: b becomes the index of the
                ' inserted row.
                b = FrmAlinanIadeFaturasi.DataGridKalemler.Rows.Count - 1
                FrmAlinanIadeFaturasi.DataGridKalemler.Rows.Insert(FrmAlinanIadeFaturasi.DataGridKalemler.Rows.Count - 1, 1)
                FrmAlinanIadeFaturasi.DataGridKalemler.CurrentCell = FrmAlinanIadeFaturasi.DataGridKalemler.Rows(b).Cells(0)
                FrmAlinanIadeFaturasi.DataGridKalemler("Tur", b).Value = "Malzeme"
                FrmAlinanIadeFaturasi.DataGridKalemler("Stok_Kodu", b).Value = DataGridKalemler("KayitliStokKodu", r).Value
                FrmAlinanIadeFaturasi.StokKoduAra()
                FrmAlinanIadeFaturasi.DataGridKalemler("Birim_Fiyat", b).Value = DataGridKalemler("GelenBirimFiyat", r).Value
                FrmAlinanIadeFaturasi.DataGridKalemler("Birim_Fiyat2", b).Value = DataGridKalemler("GelenBirimFiyat", r).Value
                FrmAlinanIadeFaturasi.DataGridKalemler("Miktar", b).Value = DataGridKalemler("GelenMiktar", r).Value
                FrmAlinanIadeFaturasi.DataGridKalemler("Kdv_D_H", b).Value = "Hariç"
                If DataGridKalemler("Indirim", r).Value <> Nothing Then
                    Dim Indirimler_dizi() As String = DataGridKalemler("Indirim", r).Value.ToString.Split(" ")
                    For H = 0 To Indirimler_dizi.Count - 1
                        If Indirimler_dizi(H) <> "" Then
                            b = FrmAlinanIadeFaturasi.DataGridKalemler.Rows.Count - 1
                            FrmAlinanIadeFaturasi.DataGridKalemler.Rows.Insert(FrmAlinanIadeFaturasi.DataGridKalemler.Rows.Count - 1, 1)
                            FrmAlinanIadeFaturasi.DataGridKalemler("Tur", b).Value = "Indirim"
                            FrmAlinanIadeFaturasi.DataGridKalemler("Indirim", b).Value = Indirimler_dizi(H)
                        End If
                    Next
                End If

            Next
            FrmAlinanIadeFaturasi.Satirtoplamlarial()
        End If

    End Sub


    ''' <summary>
    ''' Saving the pairs comes after the transfer, so if IceAktar throws, no new pairs are written.
    ''' </summary>
    Private Sub BtnAktar_Click(sender As Object, e As EventArgs) Handles BtnAktar.Click
        IceAktar(txtuuid.Text)
        KodKaydet()
    End Sub

    Private Sub DataGridKalemler_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellContentClick
        Dim senderGrid = DirectCast(sender, DataGridView)

        ' Reacts only to clicks on button columns and ignores the header row (RowIndex -1).
        If TypeOf senderGrid.Columns(e.ColumnIndex) Is DataGridViewButtonColumn AndAlso e.RowIndex >= 0 Then

            FrmStokListesi.Show()
            FrmStokListesi.TextBox6.Text = "Gelen Fatura"

            FrmStokListesi.DataGridStoklar.Focus()

        End If
    End Sub
End Class

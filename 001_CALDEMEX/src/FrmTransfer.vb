' Imports stock records from an Excel sheet into the stock, warehouse, group and stock movement
' tables, and separately updates stock prices from a second Excel sheet. On each tab a button
' opens a workbook into a DataTableCollection, lists its sheets in a combo box and fills a mapping
' grid with field names. Next to those names the user types 1-based sheet column numbers, which
' Sutun_Sorgula and Sutun_SorgulaFiyat turn into zero-based indexes, or -1 for an unmapped field.
' The import button runs Excel_Oku, which writes several database rows per sheet row through
' baglanti. For prices, Excel_FiyatOku first fills DataGridStoklar by looking each barcode up in
' TBLSTOK, and BtnFiyatBaslat then writes that grid's prices back, so the file must be opened,
' mapped and fetched before the update runs.
Imports System.Data.SqlClient
Imports System.IO
Imports ExcelDataReader
Imports System.Data
''' <summary>
''' Form with two workflows, stock import and price update, each keeping its own workbook sheets,
''' sheet combo box and mapping grid so that the two files never overwrite each other's state.
''' </summary>
Public Class FrmTransfer
    ''' <summary>
    ''' Sheets of the workbook opened on the import tab. The price tab keeps its own sheets in
    ''' tablesFiyat.
    ''' </summary>
    Dim tables As DataTableCollection
    Dim tablesFiyat As DataTableCollection
    ''' <summary>
    ''' The next four fields hold the parts of a generated stock code. Excel_Oku reads them back
    ''' after Numara_Getir and joins them in the order seri, kod1, ayrac, kod2, and the same four
    ''' values are then handed to Numara_Kaydet.
    ''' </summary>
    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String

''' <summary>
''' Walks every row of the selected import sheet and, for each row kept, may add a missing stock
''' group, then inserts one TBLSTDEPO row, one TBLSTOK row and one opening TBLSTHARK movement,
''' counting the products written. Column positions come from the mapping grid before anything else
''' runs, so the grid must be filled first. Barkod Kodu, Stok Adı, Fiyat Birimi, Depo Kodu and Depo
''' Adı are read without a -1 check, so they must be mapped.
''' </summary>
Public Sub Excel_Oku()
        'bu alanlar Dosyadaki verilerin denk geldiği alanları bulmak için kullanılıyor
        Dim Barkod As Integer = Sutun_Sorgula("Stok Kodu")
        Dim UrunAdi As Integer = Sutun_Sorgula("Stok Adı")
        Dim Risk As Integer = Sutun_Sorgula("Risk")
        Dim ZamanBirimi As Integer = Sutun_Sorgula("Zaman Birimi")
        Dim FiyatBirimi As Integer = Sutun_Sorgula("Fiyat Birimi")
        Dim KdvOran1 As Integer = Sutun_Sorgula("Kdv Oran1")
        Dim GrupKodu As Integer = Sutun_Sorgula("Grup Kodu")
        Dim AzamiMiktar As Integer = Sutun_Sorgula("Azami Miktar")
        Dim AsgariMiktar As Integer = Sutun_Sorgula("Asgari Miktar")
        Dim AlisFiyat1 As Integer = Sutun_Sorgula("Alış Fiyatı1")
        Dim SatisFiyat1 As Integer = Sutun_Sorgula("Satış Fiyatı1")
        Dim SatisFiyat2 As Integer = Sutun_Sorgula("Satış Fiyatı2")
        Dim SatisFiyat3 As Integer = Sutun_Sorgula("Satış Fiyatı3")
        Dim SatisFiyat4 As Integer = Sutun_Sorgula("Satış Fiyatı4")
        Dim BarkodKodu As Integer = Sutun_Sorgula("Barkod Kodu")
        Dim SikKullanilan As Integer = Sutun_Sorgula("Sık Kullanılan")
        Dim TETT As Integer = Sutun_Sorgula("TTET")
        Dim TeraziUrunu As Integer = Sutun_Sorgula("Terazi Ürünü")
        Dim YerliUretim As Integer = Sutun_Sorgula("Yerli Üretim")
        Dim PLUNumara As Integer = Sutun_Sorgula("PLU No")
        Dim PLUTipi As Integer = Sutun_Sorgula("Plu Tipi")
        Dim DepoKodu As Integer = Sutun_Sorgula("Depo Kodu")
        Dim DepoAdi As Integer = Sutun_Sorgula("Depo Adı")
        Dim Miktar As Integer = Sutun_Sorgula("Miktar")

        'tabloların sınır olan alanı belirlenir
        If tables Is Nothing OrElse Me.CboxCalismasayfasi.SelectedItem Is Nothing Then Exit Sub
        ' The selected combo item is the sheet name, so the sheet is looked up by name in the
        ' collection loaded by Button1_Click.
        Dim response As DataTable = tables(Me.CboxCalismasayfasi.SelectedItem)
        ' nRow counts products fully written; it feeds the final message.
        Dim nRow As Integer = 0

        Dim DATA As DataTable
        Dim StokKod As String
        DATA = response
        nRow = 0
        'kayıt edilen ürün sayısının tutulacağı değişkenin içi sıfırlanır
        Dim SatirSayisi As Integer
        ' An empty sheet does nothing at all: no rows, no message, and the file name and sheet
        ' list are left as they were.
        If DATA.Rows.Count > 0 Then
            For Row = 0 To DATA.Rows.Count - 1
                'excel tablosundaki kayıt baştan sona taranmaya başlanıyor
                'Asağıda Barkoda göre kayıtlı ürün sorgulaması yapılır.
                'Neden Böyle olması gerekir Çünkü aynı barkodda iki ürün yok fakat aynı stok kodunda iki ürün olabilir.
                Anadeger_Al("SELECT COUNT(*) AS Ksayi FROM TBLSTOK WHERE Barkod='" & DATA.Rows(Row)(BarkodKodu).ToString().Replace("'", "''") & "' AND  Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Ksayi", -1, SatirSayisi)

                ' With the duplicate check ticked, a barcode already present for this company
                ' skips the whole row, so no group, warehouse, stock or movement row is written
                ' and nRow does not grow. Unticked, the row is inserted again beside the existing
                ' one.
                If CheckKontrol.Checked = True And SatirSayisi > 0 Then
                    Continue For
                End If
                'Stok Kodu Alanı Yokmu ona bakılır
                If Barkod = -1 Then
                    Numara_Getir("STOK KODU", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                    Numara_Kaydet(seri, kod1, ayrac, kod2, "STOK KODU", FrmGiris.txtsubekodu.Text)
                    StokKod = seri & kod1 & ayrac & kod2
                Else
                    ' A number is fetched and passed to Numara_Kaydet for every row that reaches
                    ' this branch, even when the sheet supplies its own code, so a generated code
                    ' is ready if the cell turns out to be empty.
                    Numara_Getir("STOK KODU", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
                    Numara_Kaydet(seri, kod1, ayrac, kod2, "STOK KODU", FrmGiris.txtsubekodu.Text)
                    ' An empty stock code cell falls back to the generated code; any other value
                    ' is used as it stands after conversion to a string.
                    If DATA.Rows(Row)(Barkod).ToString.Length() = 0 Then
                        StokKod = seri & kod1 & ayrac & kod2
                    Else
                        StokKod = DATA.Rows(Row)(Barkod)
                    End If

                End If


                ' Groups are only handled when a group column is mapped. A group code not yet
                ' present for this company is inserted with the code also used as its name and a
                ' blank description, so later rows with the same code find it and skip the insert.
                If Not GrupKodu = -1 Then
                    Dim SatirSayisi1 As Integer
                    Anadeger_Al("SELECT COUNT(Grup_Kodu) as Sayi FROM TBLSTGRUP WHERE Grup_Kodu='" & DATA.Rows(Row)(GrupKodu).ToString().Replace("'", "''") & "' AND Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Sayi", 0, SatirSayisi1)
                    If SatirSayisi1 = 0 Then
                        Dim sql1 As String = ("INSERT INTO [TBLSTGRUP] ([Grup_Kodu],[Grup_Adi],[Aciklama],[Sirket_Kodu]) VALUES(@Grup_Kodu ,@Grup_Adi,'',@Sirket_Kodu)")
                        Dim cmd1 As New SqlCommand(sql1, baglanti)
                        cmd1.Parameters.AddWithValue("@Grup_Kodu", DATA.Rows(Row)(GrupKodu).ToString())
                        cmd1.Parameters.AddWithValue("@Grup_Adi", DATA.Rows(Row)(GrupKodu).ToString())
                        cmd1.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
                        Dim dad1 As New SqlDataAdapter(cmd1)
                        cmd1.ExecuteNonQuery()
                    End If
                End If

                ' The warehouse row links the stock code to the warehouse named in the sheet.
                ' Shelf numbers and quantity are written as 0 here; the sheet quantity is written
                ' to the movement row further down.
                Dim sql2 As String = "INSERT INTO [TBLSTDEPO] ([Depo_Kodu],[Depo_Adi],[Raf_Sutun_No],[Raf_No],[Sirket_Kodu],[Stok_Kodu],[Stok_Adi],[Miktar]) " &
                                " VALUES (@Depo_Kodu,@Depo_Adi,@Raf_Sutun_No,@Raf_No,@Sirket_Kodu,@Stok_Kodu,@Stok_Adi,@Miktar)"
                Dim command2 As New SqlCommand(sql2, baglanti)
                command2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text

                ' Both branches store StokKod, which already holds the generated code when no
                ' stock code column is mapped.
                If Barkod = -1 Then
                    command2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = StokKod
                Else
                    command2.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = StokKod

                End If
                ' Stok_Adi, Depo_Kodu and Depo_Adi come straight from the sheet, so an empty cell
                ' is stored as whatever the DataTable holds for it.
                command2.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DATA.Rows(Row)(UrunAdi)
                command2.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DATA.Rows(Row)(DepoKodu)
                command2.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 50).Value = DATA.Rows(Row)(DepoAdi)
                command2.Parameters.Add("@Raf_Sutun_No", SqlDbType.VarChar, 50).Value = 0
                command2.Parameters.Add("@Raf_No", SqlDbType.VarChar, 50).Value = 0
                command2.Parameters.Add("@Miktar", SqlDbType.Real).Value = 0
                command2.CommandType = CommandType.Text
                command2.ExecuteNonQuery()


                ' The VALUES list passes @Fiyat_Birimi twice, so the same unit text is stored in
                ' both Fiyat_Birimi and Birim1.
                Dim sql As String = "INSERT INTO [TBLSTOK] ([Sirket_Kodu]" &
            " ,[Stok_Turu]" &
            " ,[Stok_Kodu]" &
            " ,[Stok_Adi]" &
            " ,[Risk]" &
            " ,[Zaman_Birimi]" &
            " ,[Kdv_Oran1]" &
            " ,[Fiyat_Birimi],[Birim1]" &
            " ,[Grup_Kodu]" &
            " ,[Azami_Miktar]" &
            " ,[Asgari_Miktar]" &
            " ,[Alis_Fiyati1]" &
            " ,[Satis_Fiyati1]" &
            " ,[Satis_Fiyati2]" &
            " ,[Satis_Fiyati3]" &
            " ,[Satis_Fiyati4]" &
            " ,[Barkod]" &
            " ,[Terazi]" &
            " ,[SKullanilan]" &
            " ,[TETT]" &
            " ,[PLU_No]" &
            " ,[PLU_Tipi]" &
            " ,[OlusturulmaTarihi]" &
            " ,[Kullanici]" &
            " ,[KayitTarihi] " &
            " ,[YerliUretim]" &
            " ,[OkcKisim]" &
            " ,[MuafiyetKodu]" &
            " ,[Sira]) " &
            " VALUES (@Sirket_Kodu " &
            " ,@Stok_Turu " &
            " ,@Stok_Kodu " &
            " ,@Stok_Adi " &
            " ,@Risk " &
            " ,@Zaman_Birimi " &
            " ,@Kdv_Oran1 " &
            " ,@Fiyat_Birimi,@Fiyat_Birimi " &
            " ,@Grup_Kodu " &
            " ,@Azami_Miktar " &
            " ,@Asgari_Miktar " &
            " ,@Alis_Fiyati1 " &
            " ,@Satis_Fiyati1 " &
            " ,@Satis_Fiyati2 " &
            " ,@Satis_Fiyati3 " &
            " ,@Satis_Fiyati4 " &
            " ,@Barkod " &
            " ,@Terazi " &
            " ,@SKullanilan " &
            " ,@TETT " &
            " ,@PLU_No " &
            " ,@PLU_Tipi " &
            " ,@OlusturulmaTarihi " &
            " ,@Kullanici " &
            " ,@KayitTarihi " &
            " ,@YerliUretim" &
            " ,@OkcKisim " &
            " ,@MuafiyetKodu " &
            " ,@Sira)"

                Dim command As New SqlCommand(sql, baglanti)
                command.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                ' Every imported product gets the same fixed stock type string.
                command.Parameters.Add("@Stok_Turu", SqlDbType.VarChar, 50).Value = "Ticari Mal"
                ' Both branches give the same code: with no stock code column, the joined
                ' numbering parts are exactly what StokKod was set to above.
                If Barkod = -1 Then
                    command.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = seri & kod1 & ayrac & kod2
                Else
                    command.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = StokKod

                End If
                command.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DATA.Rows(Row)(UrunAdi)
                ' The optional numeric fields follow one pattern: an unmapped column stores 0, or
                ' an empty string for text fields, and a mapped column stores the cell value
                ' converted to the parameter type, so a cell that cannot convert stops the import.
                If Risk = -1 Then
                    command.Parameters.Add("@Risk", SqlDbType.Real).Value = 0
                Else
                    command.Parameters.Add("@Risk", SqlDbType.Real).Value = DATA.Rows(Row)(Risk)
                End If
                If ZamanBirimi = -1 Then
                    command.Parameters.Add("@Zaman_Birimi", SqlDbType.VarChar, 50).Value = ""
                Else
                    command.Parameters.Add("@Zaman_Birimi", SqlDbType.VarChar, 50).Value = DATA.Rows(Row)(ZamanBirimi)
                End If


                If KdvOran1 = -1 Then
                    command.Parameters.Add("@Kdv_Oran1", SqlDbType.Int).Value = 0
                Else
                    command.Parameters.Add("@Kdv_Oran1", SqlDbType.Int).Value = DATA.Rows(Row)(KdvOran1)
                End If

                ' Fiyat Birimi has no -1 check, so its column must be mapped.
                command.Parameters.Add("@Fiyat_Birimi", SqlDbType.VarChar, 50).Value = DATA.Rows(Row)(FiyatBirimi)
                If GrupKodu = -1 Then
                    command.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = ""
                Else
                    command.Parameters.Add("@Grup_Kodu", SqlDbType.VarChar, 50).Value = DATA.Rows(Row)(GrupKodu)
                End If

                If AzamiMiktar = -1 Then
                    command.Parameters.Add("@Azami_Miktar", SqlDbType.Int).Value = 0
                Else
                    command.Parameters.Add("@Azami_Miktar", SqlDbType.Int).Value = DATA.Rows(Row)(AzamiMiktar)
                End If

                If AsgariMiktar = -1 Then
                    command.Parameters.Add("@Asgari_Miktar", SqlDbType.Int).Value = 0
                Else
                    command.Parameters.Add("@Asgari_Miktar", SqlDbType.Int).Value = DATA.Rows(Row)(AsgariMiktar)
                End If
                'Burada sayfadaki alanlar kontrol edilir donguye alış fiyatı alanı varsa
                'Fiyatlar kdv dahilmi diye sorgulanır
                'Kdv dahil fiyat girildiğinde (fisyat*(100/(100+kdv))) işlemi gerçekleştirilir
                If AlisFiyat1 = -1 Then
                    command.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = 0
                Else
                    If Me.CheckKdvDahil.Checked = True Then
                        ' With prices entered including VAT, the VAT is taken off and the result
                        ' rounded to four decimals: a price of 118 at a rate of 18 gives 118 /
                        ' ((100 + 18) / 100) = 118 / 1.18 = 100.0000. This branch reads the Kdv
                        ' Oran1 column, so that column must be mapped whenever the box is ticked.
                        command.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = Math.Round(DATA.Rows(Row)(AlisFiyat1) / ((100 + DATA.Rows(Row)(KdvOran1)) / 100), 4)
                    Else
                        ' Without the VAT option the cell is only converted to Double and rounded
                        ' to four decimals, so 12.34567 becomes 12.3457.
                        command.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(DATA.Rows(Row)(AlisFiyat1)), 4)
                    End If
                End If

                If SatisFiyat1 = -1 Then
                    command.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = 0
                Else
                    If Me.CheckKdvDahil.Checked = True Then
                        ' The four sale prices use the same VAT removal and rounding as the
                        ' purchase price, each with the same row's rate.
                        command.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = Math.Round(DATA.Rows(Row)(SatisFiyat1) / ((100 + DATA.Rows(Row)(KdvOran1)) / 100), 4)
                    Else
                        command.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(DATA.Rows(Row)(SatisFiyat1)), 4)
                    End If
                End If

                If SatisFiyat2 = -1 Then
                    command.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = 0
                Else
                    If Me.CheckKdvDahil.Checked = True Then
                        command.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = Math.Round(DATA.Rows(Row)(SatisFiyat2) / ((100 + DATA.Rows(Row)(KdvOran1)) / 100), 4)
                    Else
                        command.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = Math.Round(CDbl(DATA.Rows(Row)(SatisFiyat2)), 4)
                    End If
                End If

                If SatisFiyat3 = -1 Then
                    command.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = 0
                Else
                    If Me.CheckKdvDahil.Checked = True Then
                        command.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = Math.Round(DATA.Rows(Row)(SatisFiyat3) / ((100 + DATA.Rows(Row)(KdvOran1)) / 100), 4)
                    Else
                        command.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = Math.Round(CDbl(DATA.Rows(Row)(SatisFiyat3)), 4)
                    End If
                End If

                If SatisFiyat4 = -1 Then
                    command.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = 0
                Else
                    If Me.CheckKdvDahil.Checked = True Then
                        command.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = Math.Round(DATA.Rows(Row)(SatisFiyat4) / ((100 + DATA.Rows(Row)(KdvOran1)) / 100), 4)
                    Else
                        command.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = Math.Round(CDbl(DATA.Rows(Row)(SatisFiyat4)), 4)
                    End If
                End If
                ' The barcode is copied from the sheet unchanged; the duplicate check at the top
                ' of the loop searched for this same value.
                command.Parameters.Add("@Barkod", SqlDbType.VarChar, 50).Value = DATA.Rows(Row)(BarkodKodu)

                If TeraziUrunu = -1 Then
                    command.Parameters.Add("@Terazi", SqlDbType.Bit).Value = 0
                Else
                    ' Bit columns take the cell value as given, so the sheet must hold something
                    ' that converts to a boolean, such as 1, 0, True or False.
                    command.Parameters.Add("@Terazi", SqlDbType.Bit).Value = DATA.Rows(Row)(TeraziUrunu)
                End If
                If SikKullanilan = -1 Then
                    command.Parameters.Add("@SKullanilan", SqlDbType.Bit).Value = 0
                Else
                    command.Parameters.Add("@SKullanilan", SqlDbType.Bit).Value = DATA.Rows(Row)(SikKullanilan)
                End If

                ' TETT always gets a fixed far-future date rather than a value from the sheet.
                command.Parameters.Add("@TETT", SqlDbType.DateTime).Value = New Date(9998, 12, 31)
                ' PLU number and type are Int parameters, so mapped cells must hold whole numbers.
                If PLUNumara = -1 Then
                    command.Parameters.Add("@PLU_No", SqlDbType.Int).Value = 0
                Else
                    command.Parameters.Add("@PLU_No", SqlDbType.Int).Value = DATA.Rows(Row)(PLUNumara)
                End If


                If PLUTipi = -1 Then
                    command.Parameters.Add("@PLU_Tipi", SqlDbType.Int).Value = 0
                Else
                    command.Parameters.Add("@PLU_Tipi", SqlDbType.Int).Value = DATA.Rows(Row)(PLUTipi)
                End If

                ' OkcKisim, Sira and MuafiyetKodu get the same constant values for every imported
                ' product.
                command.Parameters.Add("@OkcKisim", SqlDbType.Int).Value = -1
                command.Parameters.Add("@MuafiyetKodu", SqlDbType.VarChar, 50).Value = ""
                ' Creation and record times both come from Now, read in separate calls, and the
                ' user is read from the login form's user name box.
                command.Parameters.Add("@OlusturulmaTarihi", SqlDbType.DateTime).Value = Now
                command.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                command.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                If YerliUretim = -1 Then
                    command.Parameters.Add("@YerliUretim", SqlDbType.Bit).Value = 0
                Else
                    command.Parameters.Add("@YerliUretim", SqlDbType.Bit).Value = DATA.Rows(Row)(YerliUretim)
                End If
                command.Parameters.Add("@Sira", SqlDbType.Int).Value = -1
                command.CommandType = CommandType.Text
                command.ExecuteNonQuery()


                ' Every imported product gets an opening movement row with a fixed dash receipt
                ' number, a blank account and a zero balance, carrying the sheet quantity and the
                ' net purchase price.
                Dim sql01 As String = " INSERT INTO [TBLSTHARK] " &
            " ([Stok_Kodu]" &
            " ,[Stok_Adi]" &
            " ,[Tarih]" &
            " ,[Fis_No]" &
            " ,[Islem]" &
            " ,[Cari_Kodu]" &
            " ,[Cari_Adi]" &
            " ,[Fiyat] " &
            " ,[Birim]" &
            " ,[Giris_Miktari] " &
            " ,[Cikis_Miktari]" &
            " ,[Bakiye]" &
            " ,[Aciklama]" &
            " ,[Sirket_Kodu]" &
            " ,[Depo_Kodu]" &
            " ,[Depo_Adi]" &
            " ,[F]" &
            " ,[Alis_Fiyat]  " &
            " ,[Kullanici] " &
            " ,[KayitTarihi]  " &
            " ,[IslemNo])  " &
            " VALUES (@Stok_Kodu" &
            " ,@Stok_Adi" &
            " ,@Tarih" &
            " ,@Fis_No" &
            " ,@Islem" &
            " ,@Cari_Kodu" &
            " ,@Cari_Adi" &
            " ,@Fiyat " &
            " ,@Birim" &
            " ,@Giris_Miktari " &
            " ,@Cikis_Miktari" &
            " ,@Bakiye" &
            " ,@Aciklama" &
            " ,@Sirket_Kodu" &
            " ,@Depo_Kodu" &
            " ,@Depo_Adi" &
            " ,@F" &
            " ,@Alis_Fiyat  " &
            " ,@Kullanici  " &
            " ,@KayitTarihi  " &
            " ,@IslemNo )"
                Dim command01 As New SqlCommand(sql01, baglanti)

                ' The movement row uses StokKod, the same code written to TBLSTDEPO and TBLSTOK,
                ' which keeps the three rows linked.
                command01.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = StokKod
                command01.Parameters.Add("@Stok_Adi", SqlDbType.VarChar, 250).Value = DATA.Rows(Row)(UrunAdi)
                ' The date is formatted as year-month-day text, so only today's date reaches the
                ' DateTime column, at midnight.
                command01.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = Format(Now, "yyyy-MM-dd")
                command01.Parameters.Add("@Fis_No", SqlDbType.VarChar, 50).Value = "-"
                command01.Parameters.Add("@Islem", SqlDbType.VarChar, 50).Value = "Acılıs"
                command01.Parameters.Add("@Cari_Kodu", SqlDbType.VarChar, 50).Value = ""
                command01.Parameters.Add("@Cari_Adi", SqlDbType.VarChar, 250).Value = ""
                'Fiyat Girildiğinde kdv dahil girilirse kdv lı fiyattan kdv hariç fiyat bulunur.
                If AlisFiyat1 = -1 Then
                    command01.Parameters.Add("@Fiyat", SqlDbType.Money).Value = 0
                Else
                    If Me.CheckKdvDahil.Checked = True Then
                        command01.Parameters.Add("@Fiyat", SqlDbType.Money).Value = Math.Round(DATA.Rows(Row)(AlisFiyat1) / ((100 + DATA.Rows(Row)(KdvOran1)) / 100), 4)
                    Else
                        command01.Parameters.Add("@Fiyat", SqlDbType.Money).Value = Math.Round(CDbl(DATA.Rows(Row)(AlisFiyat1)), 4)
                    End If
                End If

                ' The movement unit is the same Fiyat Birimi cell used for the stock row.
                command01.Parameters.Add("@Birim", SqlDbType.VarChar, 50).Value = DATA.Rows(Row)(FiyatBirimi)
                ' A positive Miktar goes to Giris_Miktari. Zero or a negative value goes to
                ' Cikis_Miktari as its absolute value, so -5 is stored as a Cikis_Miktari of 5. The
                ' cell must convert to a number.
                If Miktar = -1 Then
                    command01.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0
                    command01.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
                Else
                    ' CDbl needs a cell that converts to a number; an empty or text cell throws
                    ' here.
                    If CDbl(DATA.Rows(Row)(Miktar)) > 0 Then
                        command01.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = DATA.Rows(Row)(Miktar)
                        command01.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = 0
                    Else
                        command01.Parameters.Add("@Giris_Miktari", SqlDbType.Real).Value = 0
                        command01.Parameters.Add("@Cikis_Miktari", SqlDbType.Real).Value = Math.Abs(CDbl(DATA.Rows(Row)(Miktar)))
                    End If
                End If

                command01.Parameters.Add("@Bakiye", SqlDbType.Real).Value = 0
                command01.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = "Acılıs Fisi"
                command01.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                command01.Parameters.Add("@Depo_Kodu", SqlDbType.VarChar, 50).Value = DATA.Rows(Row)(DepoKodu)
                command01.Parameters.Add("@Depo_Adi", SqlDbType.VarChar, 250).Value = DATA.Rows(Row)(DepoAdi)
                command01.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
                ' Alis_Fiyat repeats the Fiyat computation, so both columns of the movement row
                ' hold the same value.
                If AlisFiyat1 = -1 Then
                    command01.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = 0
                Else
                    If Me.CheckKdvDahil.Checked = True Then
                        command01.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = Math.Round(DATA.Rows(Row)(AlisFiyat1) / ((100 + DATA.Rows(Row)(KdvOran1)) / 100), 4)
                    Else
                        command01.Parameters.Add("@Alis_Fiyat", SqlDbType.Money).Value = Math.Round(CDbl(DATA.Rows(Row)(AlisFiyat1)), 4)
                    End If
                End If

                command01.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
                command01.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now
                ' IslemNoGetir is called once per product, so each opening movement gets its own
                ' value.
                command01.Parameters.Add("@IslemNo", SqlDbType.VarChar, 50).Value = IslemNoGetir()
                command01.CommandType = CommandType.Text
                ' Any failing insert raises an exception that ends the method. The inserts already
                ' run for earlier rows, and for the current row, stay in the database, since no
                ' transaction wraps them.
                command01.ExecuteNonQuery()
                ' Only rows that reached every insert are counted: a 10-row sheet with 3 barcodes
                ' skipped by the duplicate check reports 7.
                nRow = nRow + 1


            Next
            ' After the run, the file name boxes of both tabs and the import sheet list are
            ' cleared, so another import needs the workbook opened again.
            MsgBox(nRow & " Adet Ürün Başarıyla Kayıt Edilmiştir.")
            Me.txtdosyaadi.Clear()
            Me.CboxCalismasayfasi.Items.Clear()
            Me.CboxCalismasayfasi.Text = ""
            Me.txtdosyaadifiyat.Clear()
        End If


    End Sub


    ''' <summary>
    ''' Scans the import mapping grid for the row whose trimmed Ad text equals the trimmed field
    ''' name and turns its 1-based Sira entry into a zero-based column index: a Sira of 3 returns 2.
    ''' An empty Sira cell returns -1, which every caller treats as an unmapped field. A name with
    ''' no grid row reaches the end without a Return and yields 0, the first column.
    ''' </summary>
    Function Sutun_Sorgula(SutunAdi As String) As Integer
        For Each dsatir As DataGridViewRow In DataGridView1.Rows
            If Trim(dsatir.Cells("Ad").Value) = Trim(SutunAdi) Then
                If dsatir.Cells("Sira").Value = Nothing Then
                    Return -1
                Else
                    Return CInt(dsatir.Cells("Sira").Value) - 1
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Same lookup as Sutun_Sorgula, but over the price mapping grid with its AdFiyat and SiraFiyat
    ''' columns. Stok Kodu and Stok Adı are never added to this grid, so looking them up reaches the
    ''' end and yields 0.
    ''' </summary>
    Function Sutun_SorgulaFiyat(SutunAdi As String) As Integer
        For Each DSatir As DataGridViewRow In DataGridAlanlarFiyat.Rows
            If Trim(DSatir.Cells("AdFiyat").Value) = Trim(SutunAdi) Then
                If DSatir.Cells("SiraFiyat").Value = Nothing Then
                    Return -1
                Else
                    Return CInt(DSatir.Cells("SiraFiyat").Value) - 1
                End If
            End If
        Next
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The filter offers both the older .xls and the newer .xlsx workbook formats;
        ' ExcelReaderFactory picks the matching reader from the file itself.
        Using OpenFileDialog1 As New OpenFileDialog() With {.Filter = "Excel 97-2003 Excel Çalışma Kitabı|*.xls|Excel Çalışma Kitabı|*.xlsx"}
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txtdosyaadi.Text = OpenFileDialog1.FileName

                Using stream = File.Open(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
                    ' The reader and stream are disposed when the Using blocks end, but the
                    ' DataSet built by AsDataSet keeps the sheets in memory, so tables stays
                    ' usable afterwards.
                    Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                        Dim conf = New ExcelDataSetConfiguration() With {
                        .ConfigureDataTable = Function(tableReader) New ExcelDataTableConfiguration() With {
                        .UseHeaderRow = False
                        }
                        }
                        Dim result = reader.AsDataSet(conf)
                        tables = result.Tables
                        CboxCalismasayfasi.Items.Clear()
                        For Each table As DataTable In tables
                            CboxCalismasayfasi.Items.Add(table.TableName)
                        Next
                        ' The first sheet is selected right away, so Excel_Oku has a sheet even if
                        ' the user never touches the combo box.
                        If CboxCalismasayfasi.Items.Count > 0 Then
                            CboxCalismasayfasi.SelectedIndex = 0
                        End If
                    End Using
                End Using
            End If
        End Using

        ' The mapping grid is rebuilt even when the dialog is cancelled, so any column numbers
        ' already typed are cleared. Each Insert at Rows.Count appends one empty row, and the
        ' field name is then written into that last row.
        DataGridView1.Rows.Clear()
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        ' These names must match the strings Excel_Oku passes to Sutun_Sorgula after trimming, or
        ' the lookup will not find them.
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Barkod Kodu"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Stok Kodu"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Stok Adı"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Miktar"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Fiyat Birimi"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Kdv Oran1"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Alış Fiyatı1"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Satış Fiyatı1"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Depo Kodu"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Depo Adı"

        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Risk"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Zaman Birimi"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Grup Kodu"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Azami Miktar"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Asgari Miktar"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Satış Fiyatı2"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Satış Fiyatı3"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Satış Fiyatı4"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Stok Bilgisi"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Sık Kullanılan"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Terazi Ürünü"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Yerli Üretim"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "PLU No"
        DataGridView1.Rows.Insert(DataGridView1.Rows.Count, 1)
        DataGridView1("Ad", DataGridView1.Rows.Count - 1).Value = "Plu Tipi"
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim secim As Int32
        ' The import writes only after the user confirms with Yes; any other answer leaves the
        ' database untouched.
        secim = MsgBox("Stok Veri Transferi Başlatılsın Mı", MsgBoxStyle.YesNo, "Cyletix Yazılım")
        If secim = vbYes Then

            Excel_Oku()
        End If
    End Sub

    ''' <summary>
    ''' Loads the price workbook into tablesFiyat and its own sheet combo box, leaving the import
    ''' tab's state alone, then rebuilds the price mapping grid with the barcode and five price
    ''' fields and asks the user to type their column numbers.
    ''' </summary>
    Private Sub BtnDosyaacfiyat_Click(sender As Object, e As EventArgs) Handles BtnDosyaacfiyat.Click
        Using OpenFileDialog1 As New OpenFileDialog() With {.Filter = "Excel 97-2003 Excel Çalışma Kitabı|*.xls|Excel Çalışma Kitabı|*.xlsx"}
            If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Me.txtdosyaadifiyat.Text = OpenFileDialog1.FileName

                Using stream = File.Open(OpenFileDialog1.FileName, FileMode.Open, FileAccess.Read)
                    Using reader As IExcelDataReader = ExcelReaderFactory.CreateReader(stream)
                        ' The same headerless read as the import tab, so price columns are also
                        ' addressed by position.
                        Dim conf = New ExcelDataSetConfiguration() With {
                        .ConfigureDataTable = Function(tableReader) New ExcelDataTableConfiguration() With {
                        .UseHeaderRow = False
                        }
                        }
                        Dim result = reader.AsDataSet(conf)
                        tablesFiyat = result.Tables
                        CboxCalismaSayfasiFiyat.Items.Clear()
                        For Each table As DataTable In tablesFiyat
                            CboxCalismaSayfasiFiyat.Items.Add(table.TableName)
                        Next
                        If CboxCalismaSayfasiFiyat.Items.Count > 0 Then
                            CboxCalismaSayfasiFiyat.SelectedIndex = 0
                        End If
                    End Using
                End Using
            End If
        End Using
        ' As on the import tab, the price grid is rebuilt even if the dialog is cancelled.
        DataGridAlanlarFiyat.Rows.Clear()
        DataGridAlanlarFiyat.Rows.Insert(DataGridAlanlarFiyat.Rows.Count, 1)
        DataGridAlanlarFiyat("AdFiyat", DataGridAlanlarFiyat.Rows.Count - 1).Value = "Barkod Kodu"
        DataGridAlanlarFiyat.Rows.Insert(DataGridAlanlarFiyat.Rows.Count, 1)
        DataGridAlanlarFiyat("AdFiyat", DataGridAlanlarFiyat.Rows.Count - 1).Value = "Alış Fiyatı1"
        DataGridAlanlarFiyat.Rows.Insert(DataGridAlanlarFiyat.Rows.Count, 1)
        DataGridAlanlarFiyat("AdFiyat", DataGridAlanlarFiyat.Rows.Count - 1).Value = "Satış Fiyatı1"
        DataGridAlanlarFiyat.Rows.Insert(DataGridAlanlarFiyat.Rows.Count, 1)
        DataGridAlanlarFiyat("AdFiyat", DataGridAlanlarFiyat.Rows.Count - 1).Value = "Satış Fiyatı2"
        DataGridAlanlarFiyat.Rows.Insert(DataGridAlanlarFiyat.Rows.Count, 1)
        DataGridAlanlarFiyat("AdFiyat", DataGridAlanlarFiyat.Rows.Count - 1).Value = "Satış Fiyatı3"
        DataGridAlanlarFiyat.Rows.Insert(DataGridAlanlarFiyat.Rows.Count, 1)
        DataGridAlanlarFiyat("AdFiyat", DataGridAlanlarFiyat.Rows.Count - 1).Value = "Satış Fiyatı4"
        MsgBox("Lütfen Sag Kısımda Bulunan Alan Adlarının Karşısına Sutün Sıra Numarasını Giriniz", MsgBoxStyle.Information, "Cyletix Yazılım")
    End Sub

    ''' <summary>
    ''' Writes the five prices held in DataGridStoklar back to TBLSTOK, one UPDATE per grid row,
    ''' matched on stock code and company. The price mapping grid must still be filled, because a
    ''' price whose column number is empty is written as 0 instead of being left as it was.
    ''' </summary>
    Private Sub BtnFiyatBaslat_Click(sender As Object, e As EventArgs) Handles BtnFiyatBaslat.Click
        Dim secim As Int32
        Dim AlisFiyat1 As Integer
        Dim SatisFiyat1 As Integer
        Dim SatisFiyat2 As Integer
        Dim SatisFiyat3 As Integer
        Dim SatisFiyat4 As Integer
        secim = MsgBox("Fiyatlar Güncellenecektir.Devam Edilsin Mi?", MsgBoxStyle.YesNo, "Cyletix Yazılım")
        If secim = vbYes Then
            ' These indexes are only compared with -1 here; the prices themselves come from the
            ' DataGridStoklar cells that Excel_FiyatOku filled.
            AlisFiyat1 = Sutun_SorgulaFiyat("Alış Fiyatı1")
            SatisFiyat1 = Sutun_SorgulaFiyat("Satış Fiyatı1")
            SatisFiyat2 = Sutun_SorgulaFiyat("Satış Fiyatı2")
            SatisFiyat3 = Sutun_SorgulaFiyat("Satış Fiyatı3")
            SatisFiyat4 = Sutun_SorgulaFiyat("Satış Fiyatı4")

            For I = 0 To DataGridStoklar.Rows.Count - 1

                Dim sql As String = "  UPDATE [TBLSTOK] " &
                " SET [Alis_Fiyati1] = @Alis_Fiyati1 " &
                " ,[Satis_Fiyati1] = @Satis_Fiyati1 " &
                " ,[Satis_Fiyati2] = @Satis_Fiyati2 " &
                " ,[Satis_Fiyati3] = @Satis_Fiyati3 " &
                " ,[Satis_Fiyati4] = @Satis_Fiyati4 " &
                 " WHERE Stok_Kodu=@Stok_Kodu AND Sirket_Kodu=@Sirket_Kodu "

                Dim command As New SqlCommand(sql, baglanti)
                ' A grid row whose barcode matched no stock has an empty StokKodu cell, which
                ' Convert.ToString turns into an empty string, so its UPDATE only touches stock
                ' rows with an empty code.
                command.Parameters.Add("@Stok_Kodu", SqlDbType.VarChar, 50).Value = Convert.ToString(DataGridStoklar.Rows(I).Cells("StokKodu").Value)
                command.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                If AlisFiyat1 = -1 Then
                    command.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = 0
                Else
                    If Checkfiyatkdvdahil.Checked = True Then
                        ' The VAT rate comes from the KdvOran cell that Excel_FiyatOku copied from
                        ' TBLSTOK, not from the price sheet: a price of 236 at a rate of 18 is
                        ' stored as 236 / 1.18 = 200.0000.
                        command.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("AlisFiyati1").Value / ((100 + DataGridStoklar.Rows(I).Cells("KdvOran").Value) / 100)), 4)
                    Else
                        command.Parameters.Add("@Alis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("AlisFiyati1").Value), 4)
                    End If
                End If

                If SatisFiyat1 = -1 Then
                    command.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = 0
                Else
                    If Checkfiyatkdvdahil.Checked = True Then
                        ' Same VAT removal for the first sale price, with four-decimal rounding;
                        ' an empty price or rate cell fails the conversion and stops the update.
                        command.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = Math.Round(DataGridStoklar.Rows(I).Cells("SatisFiyati1").Value / ((100 + DataGridStoklar.Rows(I).Cells("KdvOran").Value) / 100), 4)
                    Else
                        command.Parameters.Add("@Satis_Fiyati1", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("SatisFiyati1").Value), 4)
                    End If
                End If

                ' Sale prices 2 to 4 convert each cell with CDbl before dividing, but the
                ' arithmetic matches the lines above.
                If SatisFiyat2 = -1 Then
                    command.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = 0
                Else
                    If Checkfiyatkdvdahil.Checked = True Then
                        command.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("SatisFiyati2").Value) / ((100 + CDbl(DataGridStoklar.Rows(I).Cells("KdvOran").Value)) / 100), 4)
                    Else
                        command.Parameters.Add("@Satis_Fiyati2", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("SatisFiyati2").Value), 4)
                    End If
                End If

                If SatisFiyat3 = -1 Then
                    command.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = 0
                Else
                    If Checkfiyatkdvdahil.Checked = True Then
                        command.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("SatisFiyati3").Value) / ((100 + CDbl(DataGridStoklar.Rows(I).Cells("KdvOran").Value)) / 100), 4)
                    Else
                        command.Parameters.Add("@Satis_Fiyati3", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("SatisFiyati3").Value), 4)
                    End If
                End If

                If SatisFiyat4 = -1 Then
                    command.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = 0
                Else
                    If Checkfiyatkdvdahil.Checked = True Then
                        command.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("SatisFiyati4").Value) / ((100 + CDbl(DataGridStoklar.Rows(I).Cells("KdvOran").Value)) / 100), 4)
                    Else
                        command.Parameters.Add("@Satis_Fiyati4", SqlDbType.Money).Value = Math.Round(CDbl(DataGridStoklar.Rows(I).Cells("SatisFiyati4").Value), 4)
                    End If
                End If


                command.CommandType = CommandType.Text
                ' Each grid row is sent as its own statement; if one fails, the rows already sent
                ' keep their new prices.
                command.ExecuteNonQuery()


            Next
            ' Once the update finishes, both the mapping grid and the fetched stock grid are
            ' cleared, so a new update starts again from opening a file.
            MsgBox("Güncelleme İşlemi Başarıyla Tamamlanmıştır", MsgBoxStyle.Information, "Cyletix Yazılım")
            DataGridAlanlarFiyat.Rows.Clear()
            DataGridStoklar.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Fills DataGridStoklar from the selected price sheet: one grid row per sheet row, with the
    ''' barcode and mapped prices from the sheet, plus the stock code, name and VAT rate found for
    ''' that barcode in TBLSTOK. The Barkod Kodu column must be mapped, since it is read without a
    ''' -1 check.
    ''' </summary>
    Sub Excel_FiyatOku()
        Dim Barkod As Integer = Sutun_SorgulaFiyat("Barkod Kodu")
        Dim StokKodu As Integer = Sutun_SorgulaFiyat("Stok Kodu")
        Dim UrunAdi As Integer = Sutun_SorgulaFiyat("Stok Adı")
        Dim AlisFiyat1 As Integer = Sutun_SorgulaFiyat("Alış Fiyatı1")
        Dim SatisFiyat1 As Integer = Sutun_SorgulaFiyat("Satış Fiyatı1")
        Dim SatisFiyat2 As Integer = Sutun_SorgulaFiyat("Satış Fiyatı2")
        Dim SatisFiyat3 As Integer = Sutun_SorgulaFiyat("Satış Fiyatı3")
        Dim SatisFiyat4 As Integer = Sutun_SorgulaFiyat("Satış Fiyatı4")
        ' Nothing happens until a price workbook has been opened and a sheet chosen.
        If tablesFiyat Is Nothing OrElse Me.CboxCalismaSayfasiFiyat.SelectedItem Is Nothing Then Exit Sub
        Dim response As DataTable = tablesFiyat(Me.CboxCalismaSayfasiFiyat.SelectedItem)
        Dim nRow As Integer = 0
        Dim DATA As DataTable
        Dim nRowSayisi As Integer = 0
        DATA = response
        nRow = 0

        If DATA.Rows.Count > 0 Then
            ' nRowSayisi is set only once, so every sheet row is inserted at this same index,
            ' pushing the rows inserted before it down. The cells written through nRowSayisi
            ' always belong to the row just inserted, and the grid ends up showing the sheet rows
            ' in reverse order below any rows it already held.
            nRowSayisi = DataGridStoklar.Rows.Count
            For Row = 0 To DATA.Rows.Count - 1

                DataGridStoklar.Rows.Insert(nRowSayisi, 1)
                DataGridStoklar.Rows(nRowSayisi).Cells("BarkodKodu").Value = DATA.Rows(Row)(Barkod)

                Dim sqls As String
                ' The barcode is matched as text within the current company, and only the first
                ' matching stock is read.
                sqls = "SELECT  * FROM TBLSTOK   WHERE Barkod=@Barkod AND Sirket_Kodu=@Sirket_Kodu"
                Dim commands As New SqlCommand(sqls, baglanti)

                commands.Connection = baglanti
                commands.CommandText = sqls
                commands.Parameters.Add("@Barkod", SqlDbType.VarChar, 50).Value = Convert.ToString(DATA.Rows(Row)(Barkod))
                commands.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
                Dim dr2 As SqlDataReader
                dr2 = commands.ExecuteReader
                ' With no match, the stock code, name and rate cells stay empty; only the barcode
                ' and prices are filled for that row.
                If dr2.Read() Then

                    DataGridStoklar.Rows.Item(nRowSayisi).Cells("StokKodu").Value = dr2("Stok_Kodu").ToString()
                    DataGridStoklar.Rows.Item(nRowSayisi).Cells("StokAdi").Value = dr2("Stok_Adi").ToString()
                    ' The VAT rate is stored as text, and BtnFiyatBaslat converts it back when it
                    ' removes VAT.
                    DataGridStoklar.Rows.Item(nRowSayisi).Cells("KdvOran").Value = dr2("Kdv_Oran1").ToString()

                End If
                ' The reader is closed before the next row runs a new query on the same
                ' connection.
                dr2.Close()

                ' A price column with no column number leaves its grid cell empty, and
                ' BtnFiyatBaslat then writes 0 for that price.
                If AlisFiyat1 <> -1 Then DataGridStoklar.Rows.Item(nRowSayisi).Cells("AlisFiyati1").Value = DATA.Rows(Row)(AlisFiyat1)
                If SatisFiyat1 <> -1 Then DataGridStoklar.Rows.Item(nRowSayisi).Cells("SatisFiyati1").Value = DATA.Rows(Row)(SatisFiyat1)
                If SatisFiyat2 <> -1 Then DataGridStoklar.Rows.Item(nRowSayisi).Cells("SatisFiyati2").Value = DATA.Rows(Row)(SatisFiyat2)
                If SatisFiyat3 <> -1 Then DataGridStoklar.Rows.Item(nRowSayisi).Cells("SatisFiyati3").Value = DATA.Rows(Row)(SatisFiyat3)
                If SatisFiyat4 <> -1 Then DataGridStoklar.Rows.Item(nRowSayisi).Cells("SatisFiyati4").Value = DATA.Rows(Row)(SatisFiyat4)

            Next
            ' Clears both file name boxes and the price sheet list but not the mapping grid, which
            ' BtnFiyatBaslat still needs to tell which prices were mapped.
            Me.txtdosyaadi.Clear()
            Me.CboxCalismaSayfasiFiyat.Items.Clear()
            Me.CboxCalismaSayfasiFiyat.Text = ""
            Me.txtdosyaadifiyat.Clear()
        End If
    End Sub

    Private Sub BtnGetir_Click(sender As Object, e As EventArgs) Handles BtnGetir.Click
        Dim secim As Int32
        secim = MsgBox("Dosyadan Fiyatlar Getirilsin Mi?", MsgBoxStyle.YesNo, "Cyletix Yazılım")
        ' Fetching only fills the grid; prices reach the database only through BtnFiyatBaslat.
        If secim = vbYes Then

            Excel_FiyatOku()
        End If
    End Sub


    ''' <summary>
    ''' Draws a 1-based row number in each row header of the fetched stock grid, so the row at index
    ''' 4 shows 5.
    ''' </summary>
    Private Sub DataGridStoklar_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridStoklar.CellPainting
        ' Column index -1 is the row header; the column header row, at index -1, is left to
        ' default painting.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridStoklar.Rows.Count Then
            Dim val As String = (e.RowIndex + 1).ToString()
            Dim rowNumberSize As SizeF = e.Graphics.MeasureString(val, DataGridStoklar.Font)
            ' The number is right-aligned by subtracting its measured width from the header width,
            ' and centred vertically within the cell.
            Dim location As PointF = New PointF(e.CellBounds.Width - rowNumberSize.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - rowNumberSize.Height / 2))
            ' The header background and borders are painted first so the number sits on top of
            ' them, and Handled stops the grid from painting the cell a second time.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(val, DataGridStoklar.Font, Brushes.Black, location)
            e.Handled = True
        End If
    End Sub

    Private Sub FrmTransfer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class

' Builds the permission list shown in DataGridYetkiler by prepending rows, each carrying a numeric
' code in the "Kod" column and a label in the "Aciklama" column. Every method inserts at index 0,
' so rows end up in the reverse of the order they are written, and each block's module header row,
' written last, lands on top. The header is the only row in a block that gets the bold Tahoma
' font. The grid is the only shared state, and its "Kod" and "Aciklama" columns must exist before
' any method runs. Because every method prepends, the block from whichever method is called last
' appears at the top of the grid.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepends the cash module block, codes 500 through 531, without clearing the grid first.
    ''' Calling it twice adds a second copy of the whole block above the first. When it finishes the
    ''' block reads 500, 501, 502 and so on down to 531, placed above any rows that were already
    ''' there.
    ''' </summary>
    Sub Kasa()
        ' Insert(0, 1) adds one empty row at the top and pushes every existing row down by one.
        ' The next lines fill it through row index 0. Swapping this line with the fills would
        ' overwrite whatever row was on top before.
        DataGridYetkiler.Rows.Insert(0, 1)
        ' Codes are stored as strings, not numbers. If the grid is sorted on this column, text
        ' comparison puts "1000" ahead of "500".
        DataGridYetkiler.Item("Kod", 0).Value = "531"
        ' Leading spaces in the label show the hierarchy. No space marks a module header, one
        ' space a sub-group, and two spaces an action under the sub-group above it.
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Sil"
        ' The colour is set on the row's DefaultCellStyle, so it applies to both the code cell and
        ' the label cell. Green marks every row that belongs to this module.
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "530"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Gider Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "529"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Gelir Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "528"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Tediye Makbuzu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "527"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Tahsilat Makbuzu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "526"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Alınan Serbest Meslek Makbuzu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "525"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Verilen Serbest Meslek Makbuzu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "524"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Kur Farkı (Alacak)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "523"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Kur Farkı (Borc)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "522"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Gider Pusulası"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "521"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Virman (Alacak)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "520"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Virman (Borc)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "519"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Açılış (Alacak)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "518"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Açılış (Borc)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "517"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Senet Ödemesi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "516"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Çek Ödemesi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "515"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Senet Tahsili"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "514"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Çek Tahsili"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "513"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Satış Faturası"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "512"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Verilen İade Faturası"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "511"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Alınan İade Faturası"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "510"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Alım Faturası"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "509"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Cari Hesap Ödemesi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "508"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  (Ekle) Cari Hesap Tahsilatı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' Action rows 502 to 506 are written after the "(Ekle)" rows, so they end up above them,
        ' directly under the " Kasalar" sub-group.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "506"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Ekstre"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "505"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Hesap Özeti"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "504"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  İşlemler"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "503"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  İncele"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "502"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' " Kasalar" is the only one-space sub-group in this block, so every two-space row from
        ' 502 to 531 reads as belonging to it.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "501"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Kasalar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' The header must be inserted last so that it ends at index 0, on top of its own block.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "500"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Kasa"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' Only the header row gets the bold font, because the earlier rows were styled while they
        ' sat at index 0 and have since moved down. A new Font object is created on every call.
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Prepends the cheque and promissory-note block, codes 600 to 608, using the same
    ''' top-insertion scheme as Kasa. It also adds a fresh copy each time it is called.
    ''' </summary>
    Sub Ceksenet()
        ' Row 608 is inserted first, so it ends up as the last row of the block. It is a one-space
        ' sub-group with no two-space actions beneath it.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "608"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Çek Senet Durum Raporu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "607"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  İncele"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' Sub-group 606 sits above row 607 in the final order, so the " İncele" in row 607 belongs
        ' to the card list. The " İncele" in row 604 belongs to " Bordrolar".
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "606"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Çek Senet Kartları"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "605"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Değiştir"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "604"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  İncele"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "603"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' Rows 602 to 605 end up directly below " Bordrolar" (601) in the order Ekle, Sil, İncele,
        ' Değiştir.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "602"
        DataGridYetkiler.Item("Aciklama", 0).Value = "  Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "601"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Bordrolar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' The module header goes in last so it tops the block, then it is made bold.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "600"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Çek-Senet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds a single header row, code 700, with no sub-rows. DarkCyan sets it apart from the green
    ''' blocks.
    ''' </summary>
    Sub Banka()
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "700"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Banka"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkCyan
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds one bold header row, code 1000. Like every single-row method here, each call adds
    ''' another copy.
    ''' </summary>
    Sub KobiYonetimi()
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1000"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Kobi Yönetimi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkSeaGreen
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds one bold header row, code 1100, in DarkOrange.
    ''' </summary>
    Sub E_Fatura()
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1100"
        DataGridYetkiler.Item("Aciklama", 0).Value = "E-Fatura"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOrange
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds one bold header row, code 1200, in DarkSlateGray.
    ''' </summary>
    Sub E_Arsiv()
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1200"
        DataGridYetkiler.Item("Aciklama", 0).Value = "E-Arşiv"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkSlateGray
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds one bold header row, code 1300, in DarkOrchid.
    ''' </summary>
    Sub E_Irsaliye()
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1300"
        DataGridYetkiler.Item("Aciklama", 0).Value = "E-Irsaliye"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkOrchid
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds one bold header row, code 1500, with BlanchedAlmond as its text colour.
    ''' </summary>
    Sub TEKLIF()
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1500"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Teklif"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.BlanchedAlmond
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds one bold header row, code 1800, in Chocolate.
    ''' </summary>
    Sub SERVIS()
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1800"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Servis"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Chocolate
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds one bold header row, code 1900. It uses the same Chocolate colour as SERVIS, so the two
    ''' rows differ only by code and label.
    ''' </summary>
    Sub URETIM()
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1900"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Uretim"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Chocolate
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

End Class

' Fills the permissions grid DataGridYetkiler with fixed rows of a code in the "Kod" column and a
' description in the "Aciklama" column, one section per method: invoices and dispatch notes,
' currency, takeaway, orders and restaurant management. Every row is added with Rows.Insert(0, 1),
' so each new row goes to the top and pushes earlier rows down. Within a method the blocks are
' therefore written in reverse of their on-screen order, and across methods the section filled
' last appears highest in the grid. None of the methods checks for rows already present, so
' calling one twice adds its rows twice. The "Kod" and "Aciklama" columns must already exist on
' the grid before any of these methods runs.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the invoice section as 24 dark green rows. Codes do not run in numeric order on
    ''' screen: reading bottom-up from the last insert, the grid shows 300, 301, 302, 303, 310, 311,
    ''' 312, 313, 322, 314, 315, 316, 323 to 326, 317, 327 to 329, 318, 319, 320, 321. To move an
    ''' entry, move its block rather than renumber it.
    ''' </summary>
    Sub Fatura()
        ' The Insert(Integer, Integer) overload adds one empty row at index 0, so the following
        ' lines always address row 0 as the new row. On a data-bound grid DataGridView refuses
        ' Insert with an InvalidOperationException, so this grid must hold unbound rows.
        DataGridYetkiler.Rows.Insert(0, 1)
        ' Cells are found by column name, so renaming the "Kod" or "Aciklama" column without
        ' updating every line here throws at run time. Codes are stored as strings, not numbers,
        ' so any text comparison or sort on this column orders "2000" before "300".
        DataGridYetkiler.Item("Kod", 0).Value = "321"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Fatura Alan Sabit Bilgileri"
        ' The colour is set on the row's DefaultCellStyle, which applies to every cell in that
        ' row. The sections are told apart by colour: dark green for invoice, currency, takeaway
        ' and order rows, and dim gray for restaurant rows.
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "320"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Fatura Alan Bilgileri"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "319"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Faturalar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "318"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Fatura/İrsaliye İptal"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        ' Codes 329, 328 and 327 are inserted in that order, so they end up reading 327, 328, 329
        ' directly beneath 317 " İrsaliye Oluştur" and above 318. The leading space in the text
        ' indents them under that heading in the grid.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "329"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Fatura Indir"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "328"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Fatura No Al"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "327"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Durum Güncelle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "317"
        DataGridYetkiler.Item("Aciklama", 0).Value = " İrsaliye Oluştur"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "326"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Detayları Getir"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "325"
        DataGridYetkiler.Item("Aciklama", 0).Value = " E-Posta Gönder"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        ' Codes 326 down to 323 are inserted before 316, so on screen they follow 316 " İncele" as
        ' 323, 324, 325, 326, then 317.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "324"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Iptal Et"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "323"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Yanıtla"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "316"
        DataGridYetkiler.Item("Aciklama", 0).Value = " İncele"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "315"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        ' This heading reads "Faturalar", and so does 319 further down. The code is what tells the
        ' two rows apart, so anything that looks rows up by description would be ambiguous here.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "314"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Faturalar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        ' 322 is inserted after 314 and before 313, so it appears between 313 " Faturalandır" and
        ' the 314 "Faturalar" heading. Its place in the sequence fixes where it is shown, whatever
        ' its number says.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "322"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Irsaliye Kopyala"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "313"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Faturalandır"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "312"
        DataGridYetkiler.Item("Aciklama", 0).Value = " İncele"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "311"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        ' Entries without a leading space, such as 310 "İrsaliyeler" and 301 "Hizmet Listesi", act
        ' as sub-headings. The spaced entries that follow them on screen belong under them.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "310"
        DataGridYetkiler.Item("Aciklama", 0).Value = "İrsaliyeler"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "303"
        DataGridYetkiler.Item("Aciklama", 0).Value = " İncele"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "302"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "301"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Hizmet Listesi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        ' The section heading 300 "Fatura" is inserted last, so it ends up at index 0, at the top
        ' of the invoice block. Every row inserted earlier by this method now sits below it.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "300"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Fatura"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' Only the heading row gets the bold Tahoma 8 font. The other rows keep the grid's default
        ' font, which is how the section top stands out from its entries.
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Builds the six-row currency section, with nothing in bold. Reversed insertion puts it on
    ''' screen as 304 "Döviz Kartı", 305 Ekle, 306 Sil, 307 "Günlük Döviz Kurları", 308, 309. So 304
    ''' and 307 act as the two sub-headings, with the spaced rows below each.
    ''' </summary>
    Sub Doviz()

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "309"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Kaydet"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "308"
        DataGridYetkiler.Item("Aciklama", 0).Value = " TCMB Güncelle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "307"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Günlük Döviz Kurları"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "306"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Sil"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "305"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        ' 304 goes in last in this method, so it lands at index 0 and heads the currency rows. If
        ' another method runs after this one, its rows will sit above it.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "304"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Döviz Kartı"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

    End Sub

    ''' <summary>
    ''' Adds a single dark green row, code 2000 "Paket Servis". It has no child entries and no bold
    ''' font. Its code lies outside the 300 and 400 ranges used by its neighbours.
    ''' </summary>
    Sub PaketServis()

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "2000"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Paket Servis"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
    End Sub


    ''' <summary>
    ''' Builds the order section with three rows. On screen they read 400 "Sipariş" in bold, then
    ''' 401 " Ekle" and 402 " İncele" beneath it.
    ''' </summary>
    Sub Siparis()


        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "402"
        DataGridYetkiler.Item("Aciklama", 0).Value = " İncele"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "401"
        DataGridYetkiler.Item("Aciklama", 0).Value = " Ekle"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen

        ' The heading 400 is inserted after its two children, so it ends up above them. This
        ' follows the same heading-last pattern as 300 in the invoice section.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "400"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Sipariş"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DarkGreen
        ' As with 300, only this heading row is made bold, marking where the order section starts
        ' in the grid.
        DataGridYetkiler.Rows(0).DefaultCellStyle.Font = New Font("Tahoma", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Adds the restaurant rows 900 to 937 in dim gray. Unlike the other methods, this one inserts
    ''' codes in ascending order, so the grid shows them in descending order: 937 at the top down to
    ''' 900 at the bottom. There is no bold heading, and no description starts with a space, so
    ''' every row here is flat.
    ''' </summary>
    Sub RestoranYonetimi()

        ' 900 "Masalar" is inserted first and is pushed down by the 37 rows that follow. It ends
        ' up as the lowest row of this section, just above whatever was in the grid before the
        ' call.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "900"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Masalar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        ' 901 goes directly above 900. Each later block in this method moves every earlier
        ' restaurant row down by one index.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "901"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Açık Masalar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "902"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Müşteri Adisyonları"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "903"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Müşteriler"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "904"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Yeni Adisyon"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "905"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Miktar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "906"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Fiyat"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "907"
        DataGridYetkiler.Item("Aciklama", 0).Value = "İkram"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        ' Codes 908 and 932 describe two different delete permissions, one for orders not yet
        ' confirmed and one for confirmed orders. Because they are separate rows, each can be
        ' granted on its own.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "908"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Kesinleşmemiş Siparişleri Silsin"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "909"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Açıklama"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "910"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Siparis"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "911"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Indirim"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "912"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Hesap Al"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "913"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Masa Aktar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "914"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Yeni Ürün"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "915"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Rezervasyon"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "916"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Adisyon Böl"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "917"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Ad. Maliyeti"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "918"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Hızlı Hesap Al"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "919"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Garsonlar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "920"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Vardiya"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "921"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Kasa Ayarları"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "922"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Raporlar (Şablon)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "923"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Raporlar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "924"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Hatırlatma"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "925"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Yönetim"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "926"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Adisyonlar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "927"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Ürünler"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "928"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Bölümler (Ürünler)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        ' 929 repeats the description "Masalar" used by 900. As in the invoice section, only the
        ' code keeps the two rows apart.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "929"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Masalar"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "930"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Bölümler (Masa)"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "931"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Masa Birleştir"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "932"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Kesinleşen Siparişi Silsin"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "933"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Müşteri Seç"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "934"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Hesap Yaz"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "935"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Gün Sonu"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "936"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Vardiya-Adisyon Ayıklama "
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

        ' 937 "Döviz İşlemleri" is the last insert, so it sits at index 0 and is the top row of
        ' the restaurant section. Any rows added later by another method will appear above it.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "937"
        DataGridYetkiler.Item("Aciklama", 0).Value = "Döviz İşlemleri"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.DimGray

    End Sub
End Class

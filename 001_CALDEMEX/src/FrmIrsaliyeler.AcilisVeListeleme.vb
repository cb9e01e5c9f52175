' Lists the sales and purchase irsaliye records of the logged-in company in two grids, opens a
' selected row in the form for its type, moves the binding sources, and draws row numbers in the
' grid headers. The Load handler reads two permission flags and selects the start tab. Clicking a
' tab sets ComboBox1 and calls YeniLoad. YeniLoad reads the selected tab's caption, queries
' TBL_SGIRSALIYE or TBL_AGIRSALIYE by the company code typed on FrmGiris, binds the result to that
' tab's grid and styles its columns. The faturayabagliirsaliyeler flag narrows both queries to one
' account's records that have no active TBL_FATIRSHAR link, and eirsaliyemodulaktif decides which
' e-irsaliye columns and controls stay visible.
Imports System.Data.SqlClient

Partial Class FrmIrsaliyeler
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the grid by the selected tab's caption text, not its index, so a caption that
    ''' differs by even one character loads nothing. Each call creates a new BindingSource and
    ''' DataSet and rebinds the grid, so the grid shows a fresh snapshot and its earlier position
    ''' and sort are replaced.
    ''' </summary>
    Public Sub YeniLoad()

        If (TabControl1.SelectedTab.Text = "Satıs Irsaliyesi") Then

            Dim bigfatura As New BindingSource
            Dim primk As New DataSet
            Dim listele As String

            ' Default listing: every row of the company whose F is '0', each with the Fatura_No of
            ' its link row looked up separately.
            If faturayabagliirsaliyeler = False Then

                ' Tip has no ELSE, so Senaryo 'TEMELIRSALIYE' or 'HKSIRSALIYE' gives 'Eİ', an
                ' empty Senaryo gives 'Sİ', and any other value, NULL included, gives NULL. The
                ' Fatura_No subquery matches TBL_FATIRSHAR on Irs_IslemNo = IslemNo with F '0' in
                ' the same company; a record with no such row shows NULL.
                listele = "SELECT  CASE [Senaryo]      WHEN 'TEMELIRSALIYE' THEN 'Eİ'      WHEN 'HKSIRSALIYE' THEN 'Eİ'      WHEN '' THEN 'Sİ'       END AS 'Tip'," & vbCr &
                    "(SELECT FATURA_No FROM TBL_FATIRSHAR WHERE Irs_IslemNo=sg.IslemNo and F='0' AND Sirket_Kodu=@SirketKodu ) As Fatura_No" & vbCr &
                    ",[Irsaliye_Turu],[IslemNo],[Irsaliye_No],[D_Tarih],[F_Sevk_Tarihi],[Zaman],[Cari_Kodu],[Cari_Adi],[Matbu_No],[Matbu_Tarihi],[Odemeler],[Ticari_Islem_G],[T_Masraf],[T_Indirim],[T_Tutar],[T_Ek_Vergiler],[T_Kdv],[Net_Tutar],[T_Tevkifat],[Plasiyer_Kodu],[Plasiyer_Adi],[Primary_Key],[UUID],[Sirket_Kodu],[F], [Senaryo],[Irsaliye_Durum_Kodu],[Irsaliye_Durum_Aciklamasi],[Irsaliye_Durum_Aciklamasi_Detay],[Zarf_No],[Zarf_Tarihi],[Irsaliye_Cevap_Kodu],[Irsaliye_Cevap_Aciklamasi],[Irsaliye_Cevap_Tarihi],[Iptal],[Kullanici],[KayitTarihi]       FROM TBL_SGIRSALIYE sg  WHERE (Sirket_Kodu=@SirketKodu) AND (F='0')  ORDER BY D_Tarih DESC"
            Else

                ' Linked mode: only records of the account in @CariKodu for which NOT EXISTS finds
                ' no active TBL_FATIRSHAR row with the same IslemNo. This query has no Fatura_No
                ' column, which is why its styling below is guarded by the same flag.
                listele = vbTab & vbTab & vbTab & vbTab & vbTab & " SELECT  CASE sg.Senaryo  " & vbCr &
                    "                     WHEN 'TEMELIRSALIYE' THEN 'Eİ'  " & vbCr &
                    "                     WHEN 'HKSIRSALIYE' THEN 'Eİ'  " & vbCr &
                    "                     WHEN '' THEN 'Sİ'  " & vbCr &
                    "                      END AS 'Tip',sg.Irsaliye_Turu,sg.IslemNo,sg.Irsaliye_No,sg.D_Tarih,sg.F_Sevk_Tarihi,sg.Zaman,sg.Cari_Kodu,sg.Cari_Adi,sg.Matbu_No,sg.Matbu_Tarihi,sg.Odemeler,sg.Ticari_Islem_G,sg.T_Masraf,sg.T_Indirim,sg.T_Tutar,sg.T_Ek_Vergiler,sg.T_Kdv,sg.Net_Tutar,sg.T_Tevkifat,sg.Plasiyer_Kodu,sg.Plasiyer_Adi,sg.Primary_Key,sg.UUID,sg.Sirket_Kodu,sg.F, sg.Senaryo,sg.Irsaliye_Durum_Kodu,sg.Irsaliye_Durum_Aciklamasi,sg.Irsaliye_Durum_Aciklamasi_Detay,sg.Zarf_No,sg.Zarf_Tarihi,sg.Irsaliye_Cevap_Kodu,sg.Irsaliye_Cevap_Aciklamasi,sg.Irsaliye_Cevap_Tarihi,sg.Iptal,sg.Kullanici,sg.KayitTarihi  " & vbCr &
                    "                      FROM TBL_SGIRSALIYE sg " & vbCr &
                    "                      WHERE  " & vbCr &
                    "                      NOT EXISTS ( SELECT * FROM TBL_FATIRSHAR ft WHERE sg.IslemNo=ft.Irs_IslemNo And ft.F=0 and ft.Sirket_Kodu=@SirketKodu) " & vbCr &
                    "                       and                       (sg.Sirket_Kodu=@SirketKodu) AND (sg.F='0')   and Cari_Kodu=@CariKodu " & vbCr &
                    "                      ORDER BY D_Tarih DESC "

            End If

            ' Both parameters are always added, even when the query text does not use @CariKodu.
            ' The company code comes from the login form's text box, so every row shown belongs to
            ' that code.
            Dim konumtablo As New SqlCommand(listele, baglanti)
            konumtablo.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            ' If() puts an empty string in place of a Nothing gond_carikod, so the parameter
            ' always has a value; in linked mode that matches only rows whose Cari_Kodu is empty.
            konumtablo.Parameters.AddWithValue("@CariKodu", If(gond_carikod, ""))
            Dim adaptorsiparis As New SqlDataAdapter(konumtablo)
            ' Fill opens baglanti for the query when it is closed and closes it again afterwards.
            ' When it is already open, it leaves it open.
            adaptorsiparis.Fill(primk, "primk")
            bigfatura.DataSource = primk.Tables("primk")
            DataGridSatisIrsaliyeler.DataSource = bigfatura


            ' Every column name used from here on must be in the SELECT list. For an unknown name
            ' the indexer returns Nothing, and setting a property on it throws.
            DataGridSatisIrsaliyeler.Columns("Primary_Key").Visible = False

            ' Only the default query returns Fatura_No, so this block must stay behind the same
            ' flag test as the query choice.
            If faturayabagliirsaliyeler = False Then
                DataGridSatisIrsaliyeler.Columns("Fatura_No").Width = 110
                DataGridSatisIrsaliyeler.Columns("Fatura_No").HeaderText = "Fatura No"
            Else

            End If
            DataGridSatisIrsaliyeler.Columns("Irsaliye_No").Width = 110
            DataGridSatisIrsaliyeler.Columns("Cari_Adi").Width = 300


            DataGridSatisIrsaliyeler.Columns("Irsaliye_Turu").Width = 30

            DataGridSatisIrsaliyeler.Columns("F").Visible = False
            DataGridSatisIrsaliyeler.Columns("Sirket_Kodu").Visible = False
            ' With the e-irsaliye module off, the status, reply, envelope, printed-number, UUID
            ' and Senaryo columns are hidden. Their captions are still set below, so they show
            ' correctly when the flag is on.
            If eirsaliyemodulaktif = False Then
                DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Kodu").Visible = False
                DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Aciklamasi").Visible = False
                DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Tarihi").Visible = False
                DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Kodu").Visible = False
                DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Aciklamasi").Visible = False
                DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Aciklamasi_Detay").Visible = False
                DataGridSatisIrsaliyeler.Columns("Zarf_No").Visible = False
                DataGridSatisIrsaliyeler.Columns("Zarf_Tarihi").Visible = False
                DataGridSatisIrsaliyeler.Columns("Matbu_No").Visible = False
                DataGridSatisIrsaliyeler.Columns("Matbu_Tarihi").Visible = False
                DataGridSatisIrsaliyeler.Columns("UUID").Visible = False
                DataGridSatisIrsaliyeler.Columns("Senaryo").Visible = False

            End If

            DataGridSatisIrsaliyeler.Columns("Kullanici").Width = 100
            DataGridSatisIrsaliyeler.Columns("Kullanici").HeaderText = "Kullanıcı"
            DataGridSatisIrsaliyeler.Columns("KayitTarihi").Width = 150
            DataGridSatisIrsaliyeler.Columns("KayitTarihi").HeaderText = "Kayıt Tarihi"
            DataGridSatisIrsaliyeler.Columns("Iptal").Visible = False
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Kodu").HeaderText = "Irsaliye Cevabı"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Aciklamasi").HeaderText = "Cevap Notu"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Tarihi").HeaderText = "Cevap Tarihi"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Kodu").HeaderText = "Irsaliye Durum Kodu"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Aciklamasi").HeaderText = "Irsaliye Durum Açıklaması"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Aciklamasi_Detay").HeaderText = "F.D.Açıklama Detay"
            DataGridSatisIrsaliyeler.Columns("Zarf_No").HeaderText = "Zarf No"
            DataGridSatisIrsaliyeler.Columns("Zarf_Tarihi").HeaderText = "Zarf Tarihi"
            DataGridSatisIrsaliyeler.Columns("Matbu_No").HeaderText = "Matbu No"
            DataGridSatisIrsaliyeler.Columns("Matbu_Tarihi").HeaderText = "Matbu Tarihi"
            DataGridSatisIrsaliyeler.Columns("Odemeler").Visible = False
            DataGridSatisIrsaliyeler.Columns("Ticari_Islem_G").Visible = False
            DataGridSatisIrsaliyeler.Columns("Plasiyer_Kodu").Visible = False
            DataGridSatisIrsaliyeler.Columns("Plasiyer_Adi").Visible = False

            ' N2 shows the amounts with two decimals and group separators in the current culture,
            ' for example 1234.5 as 1,234.50 under an English culture.
            DataGridSatisIrsaliyeler.Columns("T_Masraf").DefaultCellStyle.Format = "N2"
            DataGridSatisIrsaliyeler.Columns("T_Indirim").DefaultCellStyle.Format = "N2"
            DataGridSatisIrsaliyeler.Columns("T_Tutar").DefaultCellStyle.Format = "N2"
            DataGridSatisIrsaliyeler.Columns("T_Ek_Vergiler").DefaultCellStyle.Format = "N2"
            DataGridSatisIrsaliyeler.Columns("T_Kdv").DefaultCellStyle.Format = "N2"
            DataGridSatisIrsaliyeler.Columns("Net_Tutar").DefaultCellStyle.Format = "N2"
            DataGridSatisIrsaliyeler.Columns("T_Masraf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisIrsaliyeler.Columns("T_Indirim").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisIrsaliyeler.Columns("T_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisIrsaliyeler.Columns("T_Ek_Vergiler").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisIrsaliyeler.Columns("T_Kdv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridSatisIrsaliyeler.Columns("Net_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight




            DataGridSatisIrsaliyeler.Columns("T_Masraf").HeaderText = "Masraf"
            DataGridSatisIrsaliyeler.Columns("T_Indirim").HeaderText = "Indirim"
            DataGridSatisIrsaliyeler.Columns("T_Tutar").HeaderText = "Tutar"
            DataGridSatisIrsaliyeler.Columns("T_Ek_Vergiler").HeaderText = "Ek Vergiler"
            DataGridSatisIrsaliyeler.Columns("T_Kdv").HeaderText = "Kdv"
            DataGridSatisIrsaliyeler.Columns("Net_Tutar").HeaderText = "Net Tutar"
            DataGridSatisIrsaliyeler.Columns("T_Tevkifat").HeaderText = "Tevkifat"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            DataGridSatisIrsaliyeler.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            DataGridSatisIrsaliyeler.Columns("Cari_Adi").HeaderText = "Cari Adı"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Turu").HeaderText = "Tur"
            DataGridSatisIrsaliyeler.Columns("D_Tarih").HeaderText = "Düzenleme Tarihi"
            DataGridSatisIrsaliyeler.Columns("F_Sevk_Tarihi").HeaderText = "Fiili Sevk Tarihi"
            ' These captions overwrite those set a few lines above for the same status, envelope
            ' and reply columns, so these are the ones shown.
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Kodu").HeaderText = "Durum Kodu"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Aciklamasi").HeaderText = "Durum Açıklaması"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Durum_Aciklamasi_Detay").HeaderText = "Durum Detayı"
            DataGridSatisIrsaliyeler.Columns("Zarf_No").HeaderText = "Zarf No"
            DataGridSatisIrsaliyeler.Columns("Zarf_Tarihi").HeaderText = "Zarf Tarihi"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Kodu").HeaderText = "Cevap Kodu"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Aciklamasi").HeaderText = "Cevap Açıklaması"
            DataGridSatisIrsaliyeler.Columns("Irsaliye_Cevap_Tarihi").HeaderText = "Cevap Tarihi"

            If eirsaliyemodulaktif = True Then

            End If

            DataGridSatisIrsaliyeler.Refresh()
            DataGridSatisIrsaliyeler.Focus()

        End If


        If (TabControl1.SelectedTab.Text = "Alım Irsaliyesi") Then

            Dim bigfatura As New BindingSource
            Dim primk As New DataSet
            Dim listele As String

            ' The purchase query uses SELECT *, so the column names styled below depend on the
            ' columns of TBL_AGIRSALIYE itself.
            If faturayabagliirsaliyeler = False Then

                ' The Fatura_No subquery is put before *, so it is always the first column. It
                ' matches TBL_FATIRSHAR the same way as the sales query; a record with no active
                ' link row shows NULL.
                listele = " SELECT " & vbCr &
                    "(SELECT FATURA_No FROM TBL_FATIRSHAR WHERE Irs_IslemNo=ag.IslemNo and F='0' AND Sirket_Kodu=@SirketKodu ) As Fatura_No" & vbCr &
                    ",* FROM TBL_AGIRSALIYE ag " & vbCr &
                    " WHERE ag.F='0' AND ag.Sirket_Kodu=@SirketKodu " & vbCr &
                    " ORDER BY D_Tarih DESC "
            Else

                ' The literal '' as Fatura_No keeps the same column list as the default query.
                ' Because of it, the Fatura_No styling below needs no flag test, unlike the sales
                ' grid.
                listele = "SELECT   '' as Fatura_No,* FROM TBL_AGIRSALIYE ag " & vbCr &
                    "                      WHERE  " & vbCr &
                    "                      NOT EXISTS ( SELECT * FROM TBL_FATIRSHAR ft WHERE ag.IslemNo=ft.Irs_IslemNo And ft.F=0 and ft.Sirket_Kodu=@SirketKodu) " & vbCr &
                    "                       and                       (ag.Sirket_Kodu=@SirketKodu) AND (ag.F='0')   and Cari_Kodu=@CariKodu " & vbCr &
                    "                      ORDER BY D_Tarih DESC "

            End If

            Dim konumtablo As New SqlCommand(listele, baglanti)
            konumtablo.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            konumtablo.Parameters.AddWithValue("@CariKodu", If(gond_carikod, ""))
            Dim adaptorsiparis As New SqlDataAdapter(konumtablo)
            adaptorsiparis.Fill(primk, "primk")
            bigfatura.DataSource = primk.Tables("primk")
            DataGridAlimIrsaliyeler.DataSource = bigfatura

            DataGridAlimIrsaliyeler.Columns("Primary_Key").Visible = False

            If eirsaliyemodulaktif = False Then

                DataGridAlimIrsaliyeler.Columns("UUID").Visible = False
                DataGridAlimIrsaliyeler.Columns("Senaryo").Visible = False
                ' Irsaliye_Tipi, UUID and Senaryo come through SELECT *, so hiding them is valid
                ' only while TBL_AGIRSALIYE has those columns.
                DataGridAlimIrsaliyeler.Columns("Irsaliye_Tipi").Visible = False
            End If

            DataGridAlimIrsaliyeler.Columns("Primary_Key").Visible = False
            DataGridAlimIrsaliyeler.Columns("Fatura_No").Width = 110
            DataGridAlimIrsaliyeler.Columns("Irsaliye_No").Width = 110
            DataGridAlimIrsaliyeler.Columns("Cari_Adi").Width = 300


            DataGridAlimIrsaliyeler.Columns("Kullanici").Width = 100
            DataGridAlimIrsaliyeler.Columns("Kullanici").HeaderText = "Kullanıcı"
            DataGridAlimIrsaliyeler.Columns("KayitTarihi").Width = 150
            DataGridAlimIrsaliyeler.Columns("KayitTarihi").HeaderText = "Kayıt Tarihi"


            DataGridAlimIrsaliyeler.Columns("Irsaliye_Turu").Width = 30

            DataGridAlimIrsaliyeler.Columns("F").Visible = False
            DataGridAlimIrsaliyeler.Columns("Sirket_Kodu").Visible = False
            DataGridAlimIrsaliyeler.Columns("Odemeler").Visible = False
            DataGridAlimIrsaliyeler.Columns("Ticari_Islem_G").Visible = False
            DataGridAlimIrsaliyeler.Columns("Plasiyer_Kodu").Visible = False
            DataGridAlimIrsaliyeler.Columns("Plasiyer_Adi").Visible = False

            DataGridAlimIrsaliyeler.Columns("T_Masraf").DefaultCellStyle.Format = "N2"
            DataGridAlimIrsaliyeler.Columns("T_Indirim").DefaultCellStyle.Format = "N2"
            DataGridAlimIrsaliyeler.Columns("T_Tutar").DefaultCellStyle.Format = "N2"
            DataGridAlimIrsaliyeler.Columns("T_Ek_Vergiler").DefaultCellStyle.Format = "N2"
            DataGridAlimIrsaliyeler.Columns("T_Kdv").DefaultCellStyle.Format = "N2"
            DataGridAlimIrsaliyeler.Columns("Net_Tutar").DefaultCellStyle.Format = "N2"
            DataGridAlimIrsaliyeler.Columns("T_Masraf").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimIrsaliyeler.Columns("T_Indirim").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimIrsaliyeler.Columns("T_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimIrsaliyeler.Columns("T_Ek_Vergiler").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimIrsaliyeler.Columns("T_Kdv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridAlimIrsaliyeler.Columns("Net_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


            DataGridAlimIrsaliyeler.Columns("T_Masraf").HeaderText = "Masraf"
            DataGridAlimIrsaliyeler.Columns("T_Indirim").HeaderText = "Indirim"
            DataGridAlimIrsaliyeler.Columns("T_Tutar").HeaderText = "Tutar"
            DataGridAlimIrsaliyeler.Columns("T_Ek_Vergiler").HeaderText = "Ek Vergiler"
            DataGridAlimIrsaliyeler.Columns("T_Kdv").HeaderText = "Kdv"
            DataGridAlimIrsaliyeler.Columns("Net_Tutar").HeaderText = "Net Tutar"
            DataGridAlimIrsaliyeler.Columns("T_Tevkifat").HeaderText = "Tevkifat"

            DataGridAlimIrsaliyeler.Columns("Fatura_No").HeaderText = "Fatura No"
            DataGridAlimIrsaliyeler.Columns("Irsaliye_No").HeaderText = "Irsaliye No"
            DataGridAlimIrsaliyeler.Columns("Cari_Kodu").HeaderText = "Cari Kodu"
            DataGridAlimIrsaliyeler.Columns("Cari_Adi").HeaderText = "Cari Adı"
            ' The purchase grid captions this column "Tip", while the sales grid uses that name
            ' for its computed CASE column and captions Irsaliye_Turu "Tur".
            DataGridAlimIrsaliyeler.Columns("Irsaliye_Turu").HeaderText = "Tip"
            DataGridAlimIrsaliyeler.Columns("D_Tarih").HeaderText = "Düzenleme Tarihi"
            DataGridAlimIrsaliyeler.Columns("F_Sevk_Tarihi").HeaderText = "Fiili Sevk Tarihi"


            DataGridAlimIrsaliyeler.Refresh()
            DataGridAlimIrsaliyeler.Focus()


        End If


        If (TabControl1.SelectedIndex = 2) Then

        End If

    End Sub

    ''' <summary>
    ''' Sets the permission flags first, because YeniLoad, Incele and TabControl1_Click read
    ''' eirsaliyemodulaktif. Setting SelectedIndex in code does not raise the tab's Click event, so
    ''' this handler fills no grid by itself.
    ''' </summary>
    Private Sub FrmIrsaliyeler_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Permission code 1300 is passed with eirsaliyemodulaktif, and 1100 with yetki_efatura.
        Yetki_Sorgula("1300", eirsaliyemodulaktif)
        Yetki_Sorgula("1100", yetki_efatura)

        ' Index 1 with ComboBox1 at 0 is the same pairing that TabControl1_Click uses when the
        ' user clicks tab 1.
        TabControl1.SelectedIndex = 1
        ComboBox1.SelectedIndex = 0

        ' Without the e-irsaliye module, the TabKaydedilecekler page and the UUID box and dialog
        ' buttons are taken away. The removed page cannot be brought back without adding it to
        ' TabPages again.
        If eirsaliyemodulaktif = False Then
            TabControl1.TabPages.Remove(TabKaydedilecekler)
            TxtIrsaliyeUUid.Visible = False
            Btnshowdialog.Visible = False
            BtnAc.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Needs permission 312. Tab index 1 reads the sales grid and index 0 the purchase grid. A
    ''' row's Irsaliye_Turu picks the form: 16 and 23 on sales, 17 and 22 on purchases. Any other
    ''' value opens nothing.
    ''' </summary>
    Public Sub Incele()
        Dim yeniekle As Boolean
        Yetki_Sorgula("312", yeniekle)
        If yeniekle = True Then


            If TabControl1.SelectedIndex = 1 AndAlso DataGridSatisIrsaliyeler.CurrentCell IsNot Nothing Then
                ' This needs a current cell in the grid; with no rows CurrentCell is Nothing and
                ' nothing is opened.
                If DataGridSatisIrsaliyeler("Irsaliye_Turu", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value = "16" Then

                    ' Same order in every branch. The form is shown first, and TxtIslemNo is
                    ' filled before Irsaliye_Bul_Goster and Ft_No_Getir run, because these are
                    ' called after the IslemNo is placed in the text box. Changing this order
                    ' would run them before the number is there.
                    FrmSatisIrsaliyesi.MdiParent = MdiParent
                    FrmSatisIrsaliyesi.Show()
                    FrmSatisIrsaliyesi.TxtIslemNo.Text = DataGridSatisIrsaliyeler("IslemNo", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                    FrmSatisIrsaliyesi.Irsaliye_Bul_Goster()
                    FrmSatisIrsaliyesi.Ft_No_Getir()
                End If


                ' Tested separately from 16, so both tests run. A row can match at most one of
                ' them.
                If DataGridSatisIrsaliyeler("Irsaliye_Turu", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value = "23" Then

                    FrmVerilenIadeIrsaliyesi.MdiParent = MdiParent
                    FrmVerilenIadeIrsaliyesi.Show()
                    FrmVerilenIadeIrsaliyesi.TxtIslemNo.Text = DataGridSatisIrsaliyeler("IslemNo", DataGridSatisIrsaliyeler.CurrentCell.RowIndex).Value
                    FrmVerilenIadeIrsaliyesi.Irsaliye_Bul_Goster()
                    FrmVerilenIadeIrsaliyesi.Ft_No_Getir()
                End If

            End If
            ' Index 0 is the purchase tab in this method. YeniLoad finds the same grid by its
            ' caption instead.
            If TabControl1.SelectedIndex = 0 AndAlso DataGridAlimIrsaliyeler.CurrentCell IsNot Nothing Then
                If DataGridAlimIrsaliyeler("Irsaliye_Turu", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value = "17" Then

                    FrmAlimIrsaliyesi.MdiParent = MdiParent
                    FrmAlimIrsaliyesi.Show()
                    FrmAlimIrsaliyesi.TxtIslemNo.Text = DataGridAlimIrsaliyeler("IslemNo", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
                    FrmAlimIrsaliyesi.Irsaliye_Bul_Goster()
                    FrmAlimIrsaliyesi.Ft_No_Getir()
                End If
                ' Type 22 opens FrmAlinanIadeIrsaliyesi; the steps are the same as for type 17
                ' above.
                If DataGridAlimIrsaliyeler("Irsaliye_Turu", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value = "22" Then

                    FrmAlinanIadeIrsaliyesi.MdiParent = MdiParent
                    FrmAlinanIadeIrsaliyesi.Show()
                    FrmAlinanIadeIrsaliyesi.TxtIslemNo.Text = DataGridAlimIrsaliyeler("IslemNo", DataGridAlimIrsaliyeler.CurrentCell.RowIndex).Value
                    FrmAlinanIadeIrsaliyesi.Irsaliye_Bul_Goster()
                    FrmAlinanIadeIrsaliyesi.Ft_No_Getir()
                End If

            End If
        Else
            ' Shown when permission 312 is denied. It includes the executable path and names the
            ' authorization module.
            MsgBox("Uyarı : " & Chr(13) & _
                   "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." & Chr(13) & _
                   "Dizin : " & Chr(13) & Application.ExecutablePath & Chr(13) & _
                   "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.MsgBoxHelp + MsgBoxStyle.Critical, "© Cyletix Yazılım")
        End If


    End Sub
    ''' <summary>
    ''' This and the next three methods move binirs when tab index 0 is selected and binirsal when
    ''' index 1 is. On any other tab they do nothing. The BindingSource methods stop at the first or
    ''' last item, so repeated calls at an end change nothing.
    ''' </summary>
    Public Sub movefirst()
        If TabControl1.SelectedIndex = 0 Then
            binirs.MoveFirst()
        End If
        If TabControl1.SelectedIndex = 1 Then
            binirsal.MoveFirst()
        End If
    End Sub
    Public Sub movelast()
        If TabControl1.SelectedIndex = 0 Then
            binirs.MoveLast()
        End If
        If TabControl1.SelectedIndex = 1 Then
            binirsal.MoveLast()
        End If
    End Sub
    Public Sub movenext()
        If TabControl1.SelectedIndex = 0 Then
            binirs.MoveNext()
        End If
        If TabControl1.SelectedIndex = 1 Then
            binirsal.MoveNext()
        End If
    End Sub
    Public Sub moveprevious()
        If TabControl1.SelectedIndex = 0 Then
            binirs.MovePrevious()
        End If
        If TabControl1.SelectedIndex = 1 Then
            binirsal.MovePrevious()
        End If
    End Sub

    ''' <summary>
    ''' Each tab click reloads that tab's grid. Tab 0 first sets ComboBox1 to 1 and calls
    ''' AlimIrsaliyeleriFaturaNoGetir before YeniLoad. Tab 1 only sets ComboBox1 to 0 before
    ''' reloading.
    ''' </summary>
    Private Sub TabControl1_Click(sender As Object, e As EventArgs) Handles TabControl1.Click

        If TabControl1.SelectedIndex = 0 Then
            ComboBox1.SelectedIndex = 1
            AlimIrsaliyeleriFaturaNoGetir()
            YeniLoad()
        End If
        If TabControl1.SelectedIndex = 1 Then
            ComboBox1.SelectedIndex = 0
            YeniLoad()
        End If

        If TabControl1.SelectedIndex = 2 Then
            If eirsaliyemodulaktif = True Then

            End If

        End If
    End Sub

    ''' <summary>
    ''' Paints only row-header cells of real rows (ColumnIndex -1, RowIndex 0 or more), writing the
    ''' 1-based row number. Every other cell keeps default painting because e.Handled stays False.
    ''' </summary>
    Private Sub DataGridView2_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridSatisIrsaliyeler.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridSatisIrsaliyeler.Rows.Count Then
            ' RowIndex 4 shows "5".
            Dim strRowNumber As String = (e.RowIndex + 1).ToString
            Dim sizeRowNumber As SizeF = e.Graphics.MeasureString(strRowNumber, DataGridSatisIrsaliyeler.Font)
            ' X is the header width minus the text width, so the number ends at the header's right
            ' side. Y centres it: for a 22-pixel header and 14-pixel text, Y = top + (11 - 7) =
            ' top + 4.
            Dim pt As PointF = New PointF(e.CellBounds.Width - sizeRowNumber.Width, e.CellBounds.Y + (((e.CellBounds.Height / 2) - (sizeRowNumber.Height / 2))))
            ' Draws the default background, border and selection glyph first, so the number is
            ' drawn on top of them and does not replace them.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, DataGridSatisIrsaliyeler.Font, Brushes.Black, pt)
            ' Marking the event handled stops the grid from painting this cell again over the
            ' number.
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Same row-number painting for the purchase grid, measured with that grid's own font and row
    ''' count.
    ''' </summary>
    Private Sub DataGridView3_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles DataGridAlimIrsaliyeler.CellPainting
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridAlimIrsaliyeler.Rows.Count Then
            Dim strRowNumber As String = (e.RowIndex + 1).ToString
            Dim sizeRowNumber As SizeF = e.Graphics.MeasureString(strRowNumber, DataGridAlimIrsaliyeler.Font)
            Dim pt As PointF = New PointF(e.CellBounds.Width - sizeRowNumber.Width, e.CellBounds.Y + (((e.CellBounds.Height / 2) - (sizeRowNumber.Height / 2))))
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            e.Graphics.DrawString(strRowNumber, DataGridAlimIrsaliyeler.Font, Brushes.Black, pt)
            e.Handled = True
        End If
    End Sub

End Class

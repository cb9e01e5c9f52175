' Cancels invoices, dispatch notes and quick-sale slips by setting a flag on their rows instead of
' deleting them. The user picks a document kind with the radio buttons, types a number in TxtNo
' and presses BtnGoster. Ara then looks that number up among rows whose F is '0', fills
' DataGridView1 and enables BtnIptalEt if any rows came back. BtnIptalEt reads the type text and
' IslemNo from the current grid row and runs one multi-statement UPDATE batch that sets F to 1 on
' the rows with that IslemNo and company code. The type strings built by Ara's CASE expressions
' are the same literals the cancel handler matches, so the two must be changed together.
Imports System.Data.SqlClient


Public Class FrmIptal

    ''' <summary>
    ''' Adds the three parameters every cancel batch uses. The user name and company code come from
    ''' the login form's text boxes, and IslemNo comes from the row holding the grid's current cell.
    ''' Each batch filters every table on both IslemNo and company code, so a document is cancelled
    ''' only for the company the user logged in with.
    ''' </summary>
    Private Sub IptalParametreleriEkle(Komut As SqlCommand)
        Komut.Parameters.AddWithValue("@Kullanici", FrmGiris.TxtKullaniciAdi.Text)
        ' The current cell's row decides which document is cancelled, so DataGridView1 must have a
        ' current cell that comes from Ara's results. The value is converted to a string because
        ' the grid cell holds an Object.
        Komut.Parameters.AddWithValue("@IslemNo", Convert.ToString(DataGridView1.Item("IslemNo", DataGridView1.CurrentCell.RowIndex).Value))
        Komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
    End Sub

    ''' <summary>
    ''' Runs only after the user confirms. It checks each document-kind radio button in turn and
    ''' sends the batch whose Case matches the type text in the current row. The grid must have been
    ''' filled by Ara in the same mode, because the type column it reads (Fatura_Turu, Irsaliye_Turu
    ''' or Fis_Turu) exists only for that search.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles BtnIptalEt.Click

        Dim YanıT As Integer

        ' Any answer other than Yes skips the whole handler, and nothing is written.
        YanıT = MsgBox("Seçilen Kayıt İptal Edilsin Mi?", vbYesNo, "Iptal")
        If YanıT = vbYes Then

            'FATURA ISLEMLERI
            If RadioFatura.Checked = True Then
                ' The type text is the label Ara's CASE built from the stored code. For example, a
                ' TBL_SGFATURA row with code '02' is shown as 'SATIS FATURASI' and lands in this
                ' Case. A code with no WHEN arm comes back as NULL and matches neither Select.
                Select Case DataGridView1.Item("Fatura_Turu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "SATIS FATURASI", "VERILEN IADE FATURASI", "VERILEN VADE FARKI FATURASI", "VERILEN HIZMET FATURASI", "VERILEN PROFORMA FATURA", "VERILEN FIYAT FARKI FATURASI"
                        'Musterinin fatura kaydi Satis Faturasi
                        'Musterinin fatura kaydi Verilen Iade Faturasi
                        'Musterinin fatura kaydi Verilen Vade farki Faturasi
                        'Musterinin fatura kaydi Verilen Hizmet faturasi
                        'Musterinin fatura kaydi Verilen Proforma faturasi
                        'Musterinin fatura kaydi Verilen Fiyat farki faturasi
                        Dim FaturaSil1 As String = " UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                                       & " UPDATE TBL_SGFATURA SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                                       & " UPDATE TBL_SDFATURA SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu  " _
                                       & " UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu" _
                                       & " UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu "

                        ' The command runs on the shared baglanti connection, which nothing here
                        ' opens. ExecuteNonQuery requires an already open connection and sends all
                        ' five UPDATEs in one round trip.
                        Dim SatKom1 As New SqlCommand(FaturaSil1, baglanti)
                        IptalParametreleriEkle(SatKom1)
                        ' The affected-row count returned here is not read. The message below
                        ' appears whenever the batch runs without an exception.
                        SatKom1.ExecuteNonQuery()

                        MsgBox("Uyarı : " & vbCr & "Basarıyla Iptal Edilmistir.." & vbCr & "Dizin : " & vbCr & _
                               Application.ExecutablePath() & vbCr & "Gecerli Modul : " & "Fatura\Fatura Iptal", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                End Select

                ' A separate Select on the same cell. Its type list shares no entry with the one
                ' above, so at most one of the two invoice batches runs for a given row.
                Select Case DataGridView1.Item("Fatura_Turu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "ALIM FATURASI", "ALINAN IADE FATURASI", "ALINAN HIZMET FATURASI", "ALINAN PROFORMA FATURA", "ALINAN VADE FARKI FATURASI", "ALINAN FIYAT FARKI FATURASI"
                        'Alinan Fatura
                        'Alinan Iade Faturasi
                        'Alinan Hizmet Faturasi
                        'Alinan Proforma Fatura
                        'Alinan Vade farki Faturasi
                        'Alinan Fiyat farki Faturasi
                        Dim FaturaSil2 As String = " UPDATE TBLCARIHAR   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                                       & " UPDATE TBL_AGFATURA SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu  " _
                                       & " UPDATE TBL_ADFATURA SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                                       & " UPDATE TBLSTHARK    SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu" _
                                       & " UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu "

                        Dim SatKom2 As New SqlCommand(FaturaSil2, baglanti)
                        IptalParametreleriEkle(SatKom2)
                        SatKom2.ExecuteNonQuery()

                        MsgBox("Uyarı : " & vbCr & "Basarıyla Iptal Edilmistir.." & vbCr & "Dizin : " & vbCr & _
                               Application.ExecutablePath() & vbCr & "Gecerli Modul : " & "Fatura\Fatura Iptal", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                End Select
            End If

            'IRSALIYE ISLEMLERI
            If RadioIrsaliye.Checked = True Then

                ' The dispatch-note type texts come from Ara's CASE: codes '16' and '23' come from
                ' TBL_SGIRSALIYE, and '17' and '22' come from TBL_AGIRSALIYE. Each of the four
                ' Selects below handles exactly one of these texts.
                Select Case DataGridView1.Item("Irsaliye_Turu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "Satış Irsaliyesi"
                        'Satış Irsaliyesi Silme
                        'Yanında Kalemler var ise ana kalemlerideki siliyouz 
                        Dim irsaliyesil1 As String = " UPDATE TBL_SGIRSALIYE SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " UPDATE TBL_SDIRSALIYE SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " declare @izin bit " _
                        & " select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@SirketKodu) " _
                        & " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " select @izin=(select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@SirketKodu) " _
                        & " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0 AND  Sirket_Kodu=@SirketKodu  "


                        Dim irsaliyeSil11 As New SqlCommand(irsaliyesil1, baglanti)
                        IptalParametreleriEkle(irsaliyeSil11)
                        irsaliyeSil11.ExecuteNonQuery()

                        MsgBox("Uyarı : " & vbCr & "Basarıyla Iptal Edilmistir.." & vbCr & "Dizin : " & vbCr & _
                               Application.ExecutablePath() & vbCr & "Gecerli Modul : " & "Fatura\Irsaliye Iptal", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                   
                End Select

                ' The purchase dispatch note uses the AG/AD tables, with the same @izin gating on
                ' the ledger and stock updates.
                Select Case DataGridView1.Item("Irsaliye_Turu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "Alım Irsaliyesi"
                        'Alım Irsaliyesi Silme
                        'Yanında Kalemler var ise ana kalemlerideki siliyouz
                        Dim irsaliyesil2 As String = " UPDATE TBL_AGIRSALIYE SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " UPDATE TBL_ADIRSALIYE SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " declare @izin bit " _
                        & " select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@SirketKodu) " _
                        & " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " select @izin=(select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@SirketKodu) " _
                        & " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0 AND Sirket_Kodu=@SirketKodu  "

                        Dim irsaliyeSil12 As New SqlCommand(irsaliyesil2, baglanti)
                        IptalParametreleriEkle(irsaliyeSil12)
                        irsaliyeSil12.ExecuteNonQuery()

                        MsgBox("Uyarı : " & vbCr & "Basarıyla Iptal Edilmistir.." & vbCr & "Dizin : " & vbCr & _
                               Application.ExecutablePath() & vbCr & "Gecerli Modul : " & "Fatura\Irsaliye Iptal", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
              
                End Select

                ' A returned-to-us note ('Alınan Iade', code '22' in Ara) lives in the purchase
                ' tables, so its batch matches the 'Alım Irsaliyesi' one exactly.
                Select Case DataGridView1.Item("Irsaliye_Turu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "Alınan Iade Irsaliyesi"
                        'Alınan Iade Irsaliyesi Silme
                        'Yanında Kalemler var ise ana kalemlerideki siliyouz
                        Dim irsaliyesil3 As String = " UPDATE TBL_AGIRSALIYE SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " UPDATE TBL_ADIRSALIYE SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " declare @izin bit " _
                        & " select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@SirketKodu) " _
                        & " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " select @izin=(select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@SirketKodu) " _
                        & " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0 AND Sirket_Kodu=@SirketKodu  "

                        Dim irsaliyeSil13 As New SqlCommand(irsaliyesil3, baglanti)
                        IptalParametreleriEkle(irsaliyeSil13)
                        irsaliyeSil13.ExecuteNonQuery()

                        MsgBox("Uyarı : " & vbCr & "Basarıyla Iptal Edilmistir.." & vbCr & "Dizin : " & vbCr & _
                               Application.ExecutablePath() & vbCr & "Gecerli Modul : " & "Fatura\Irsaliye Iptal", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                  
                End Select

                Select Case DataGridView1.Item("Irsaliye_Turu", DataGridView1.CurrentCell.RowIndex).Value
                    ' A returned-by-us note ('Verilen Iade', code '23' in Ara) lives in the sales
                    ' tables, so its batch matches the 'Satış Irsaliyesi' one.
                    Case "Verilen Iade Irsaliyesi"
                        'Verilen Iade Irsaliyesi Silme
                        'Yanında Kalemler var ise ana kalemlerideki siliyouz
                        Dim irsaliyesil4 As String = " UPDATE TBL_SGIRSALIYE SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " UPDATE TBL_SDIRSALIYE SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " declare @izin bit " _
                        & " select @izin=(select Ch_Irs_Degeri from TBLSRKT where Sirket_Kodu=@SirketKodu) " _
                        & " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0 AND Sirket_Kodu=@SirketKodu " _
                        & " select @izin=(select IrsKalemleriDahil from TBLSRKT where Sirket_Kodu=@SirketKodu) " _
                        & " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND @izin=1 AND F=0 AND  Sirket_Kodu=@SirketKodu  "
                        Dim irsaliyeSil14 As New SqlCommand(irsaliyesil4, baglanti)
                        IptalParametreleriEkle(irsaliyeSil14)
                        irsaliyeSil14.ExecuteNonQuery()

                        MsgBox("Uyarı : " & vbCr & "Basarıyla Iptal Edilmistir.." & vbCr & "Dizin : " & vbCr & _
                               Application.ExecutablePath() & vbCr & "Gecerli Modul : " & "Fatura\Irsaliye Iptal", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")
                   
                End Select
            End If

            'Hizli Satis Fisi Iptal Islemleri
            If RadioHizliSatisFisi.Checked = True Then
                ' Ara gives every quick-sale row the fixed label 'Hızlı Satış Fişi', so any row
                ' from that search matches this Case.
                Select Case DataGridView1.Item("Fis_Turu", DataGridView1.CurrentCell.RowIndex).Value
                    Case "Hızlı Satış Fişi"
                        'Hizli Satis Fisi Silinme
                        Dim FaturaSil4 As String = " UPDATE TBL_HSGFIS SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu  " _
                                      & " UPDATE TBL_HSDFIS SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu  " _
                                      & " UPDATE TBLSTHARK SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu   " _
                                      & " UPDATE TBLHSBLIST SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu   " _
                                      & " UPDATE TBLCARIHAR SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu " _
                                      & " UPDATE TBLKASAISL SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu" _
                                       & " UPDATE TBLNAKIT   SET F='1' WHERE IslemNo=@IslemNo AND F=0 AND Sirket_Kodu=@SirketKodu"

                        Dim SatKom4 As New SqlCommand(FaturaSil4, baglanti)
                        IptalParametreleriEkle(SatKom4)
                        SatKom4.ExecuteNonQuery()

                        MsgBox("Uyarı : " & vbCr & "Basarıyla Iptal Edilmistir.." & vbCr & "Dizin : " & vbCr & _
                               Application.ExecutablePath() & vbCr & "Gecerli Modul : " & "Medikal\Muayene Fişi Iptal", MsgBoxStyle.Critical + MsgBoxStyle.Question + MsgBoxStyle.MsgBoxHelp, "© Cyletix Yazılım")

                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes a one-based row number into each row header, right-aligned and centred vertically.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(sender As Object, e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        ' Column index -1 is the row-header column. The upper bound excludes the grid's last row,
        ' so that row's header is painted normally without a number.
        If e.ColumnIndex = -1 AndAlso e.RowIndex > -1 AndAlso e.RowIndex < DataGridView1.Rows.Count - 1 Then
            ' Row index 4 is shown as "5". If the measured text is 12 wide and 13 high and the
            ' header cell is 41 wide and 22 high at Y=100, the text starts at x=41-12=29 and
            ' y=100+(11-6.5)=104.5.
            Dim RowIdx As String = (e.RowIndex + 1).ToString()
            ' System.Drawing.SizeF is a structure that stores an ordered pair of floating
            ' point values that define a Height and Width
            ' Here we want to know how big a piece of space the row number requires to
            ' be rendered in the specified font
            ' e.Graphics has a method to make this calculation: MeasureString() 
            Dim Corner As SizeF = e.Graphics.MeasureString(RowIdx, DataGridView1.Font)
            ' System.Drawing.PointF is a structure which stores a pair of X any Y
            ' coordinates
            Dim ret As New System.Drawing.PointF(e.CellBounds.Width - Corner.Width, e.CellBounds.Y + (e.CellBounds.Height / 2 - Corner.Height / 2))
            ' The default paint runs first so the text is drawn on top of it. Setting Handled
            ' afterwards stops the grid from painting the cell again over the number.
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
            ' This method of the DataGridViewPaintEvents object tells Windows Forms to
            ' handle painting this cell normally
            e.Graphics.DrawString(RowIdx, DataGridView1.Font, System.Drawing.Brushes.Black, ret)
            ' Commands the currently selected Graphics object to draw the String using 
            '   The Font from the DG
            '   The Brush from the System.Drawing.Brushes Enumeration
            '   The Location calculated as PointF ret
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Only re-runs the search. Ara also decides whether BtnIptalEt becomes usable.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles BtnGoster.Click

        Ara()

    End Sub

    ''' <summary>
    ''' Searches by document number for the kind chosen with the radio buttons and binds the result
    ''' to DataGridView1. Each branch builds a new DataSet and BindingSource, so the previous
    ''' results are replaced. Only rows with F='0' are returned, so documents already cancelled
    ''' never reach the cancel handler.
    ''' </summary>
    Sub Ara()

        'Hizli Satis Fisi Arama
        If RadioHizliSatisFisi.Checked = True Then

            Dim HizliSatisTablo As New DataSet
            Dim HizliSatisAdaTablo As New BindingSource
            ' The constant Fis_Turu column supplies the text the cancel handler's quick-sale Case
            ' matches. The search has no company-code filter, although the cancel batch has one.
            Dim HizliSatisKomut As String = " SELECT   'Hızlı Satış Fişi'  As Fis_Turu,IslemNo,Fis_No ,Net_Tutar,Tarih  FROM TBL_HSGFIS WHERE Fis_No=@No  AND F='0'"

            Dim SatKom5 As New SqlCommand(HizliSatisKomut, baglanti)
            ' The number is passed as the raw text of TxtNo, so it must match Fis_No exactly.
            SatKom5.Parameters.AddWithValue("@No", TxtNo.Text)
            Dim SatAdap5 As New SqlDataAdapter(SatKom5)

            ' The named table gives the BindingSource a specific DataTable. The column names set
            ' as headers below must match the SELECT aliases, or the Columns lookup fails.
            SatAdap5.Fill(HizliSatisTablo, "IptalEdilecekhiz")
            HizliSatisAdaTablo.DataSource = HizliSatisTablo.Tables("IptalEdilecekhiz")
            DataGridView1.DataSource = HizliSatisAdaTablo
            DataGridView1.Columns("Fis_Turu").HeaderText = "Fiş Türü"
            DataGridView1.Columns("Fis_No").HeaderText = "Fiş No"
            DataGridView1.Columns("Net_Tutar").HeaderText = "Net Tutar"
            ' N2 shows two decimals with group separators in the current culture's format.
            DataGridView1.Columns("Net_Tutar").DefaultCellStyle.Format = "N2"
            DataGridView1.Columns("Net_Tutar").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            DataGridView1.Refresh()

        End If

        'Siparis Arama
        If RadioSiparis.Checked = True Then

            Dim FaturaTablo As New DataSet
            Dim FaturaAdaTablo As New BindingSource
            ' Only codes '02' (TBL_AGSIpARIS) and '01' (TBL_VGSIpARIS) get a label; any other code
            ' shows NULL. The handler has no order Case, so order rows can be listed but not
            ' cancelled here.
            Dim FaturaKomut As String = " SELECT   CASE Siparis_Turu   WHEN '02' THEN 'Alınan Sipariş Fişi'  END Siparis_Turu,IslemNo,Siparis_No as Fis_No ,Tarih " & _
                                        " FROM TBL_AGSIpARIS WHERE Siparis_No=@No  AND F='0' " & _
                                        "UNION " & _
                                        "  SELECT    CASE Siparis_Turu  WHEN '01' THEN 'Verilen Sipariş Fişi'  END Siparis_Turu,IslemNo,Siparis_No as Fis_No ,Tarih   " & _
                                        " FROM TBL_VGSIpARIS WHERE Siparis_No=@No  AND F='0'"

            Dim SatKom As New SqlCommand(FaturaKomut, baglanti)
            SatKom.Parameters.AddWithValue("@No", TxtNo.Text)
            Dim SatAdap As New SqlDataAdapter(SatKom)

            SatAdap.Fill(FaturaTablo, "IptalEdileceksip")
            FaturaAdaTablo.DataSource = FaturaTablo.Tables("IptalEdileceksip")
            DataGridView1.DataSource = FaturaAdaTablo
            DataGridView1.Columns("Siparis_Turu").HeaderText = "Sipariş Türü"
            DataGridView1.Columns("Fis_No").HeaderText = "Sipariş No"
            DataGridView1.Refresh()

        End If

        'Irsaliye Arama
        If RadioIrsaliye.Checked = True Then
            Dim IrsaliyeTablo As New DataSet
            Dim IrsaliyeAdaTablo As New BindingSource
            ' Both tables are aliased to the same Fis_No and D_Tarih columns so that UNION can
            ' stack them. UNION also removes rows that are identical in every column.
            Dim IrsaliyeKomut As String = " SELECT   CASE Irsaliye_Turu   WHEN '16' THEN 'Satış Irsaliyesi'  WHEN '23' THEN 'Verilen Iade Irsaliyesi'  END Irsaliye_Turu,IslemNo,Irsaliye_No as Fis_No ,D_Tarih " & _
                                          " FROM TBL_SGIRSALIYE WHERE Irsaliye_No=@No  AND F='0' " & _
                                          "UNION " & _
                                          "  SELECT    CASE Irsaliye_Turu  WHEN '17' THEN 'Alım Irsaliyesi'  WHEN '22' THEN 'Alınan Iade Irsaliyesi'  END Irsaliye_Turu,IslemNo,Irsaliye_No as Fis_No ,D_Tarih   " & _
                                          " FROM TBL_AGIRSALIYE WHERE Irsaliye_No=@No  AND F='0'"

            Dim SatKom5 As New SqlCommand(IrsaliyeKomut, baglanti)
            SatKom5.Parameters.AddWithValue("@No", TxtNo.Text)
            Dim SatAdap5 As New SqlDataAdapter(SatKom5)

            SatAdap5.Fill(IrsaliyeTablo, "IptalEdilecekIrsaliyeler")
            IrsaliyeAdaTablo.DataSource = IrsaliyeTablo.Tables("IptalEdilecekIrsaliyeler")
            DataGridView1.DataSource = IrsaliyeAdaTablo
            DataGridView1.Columns("Irsaliye_Turu").HeaderText = "Irsaliye Türü"
            DataGridView1.Columns("Fis_No").HeaderText = "Irsaliye No"
            DataGridView1.Refresh()

        End If

        'Fatura Arama
        If RadioFatura.Checked = True Then

            Dim FaturaTablo As New DataSet
            Dim FaturaAdaTablo As New BindingSource
            ' The WHEN labels must stay identical to the Case lists in the cancel handler. A sales
            ' and a purchase invoice with the same number both appear, with their own IslemNo, and
            ' the user's choice of row decides which one is cancelled.
            Dim FaturaKomut As String = "SELECT   CASE Fatura_Turu  WHEN '02' THEN 'SATIS FATURASI' WHEN '06' THEN 'VERILEN IADE FATURASI' WHEN '07' THEN 'VERILEN VADE FARKI FATURASI' WHEN '09' THEN 'VERILEN HIZMET FATURASI' WHEN '10' THEN 'VERILEN PROFORMA FATURA' WHEN '14' THEN 'VERILEN FIYAT FARKI FATURASI' END Fatura_Turu,IslemNo,Fatura_No as Fis_No, Tarih " & _
                             "  FROM TBL_SGFATURA WHERE Fatura_No=@No AND F='0' " & _
                             "UNION " & _
                             " SELECT   CASE Fatura_Turu  WHEN '01' THEN 'ALIM FATURASI' WHEN '03' THEN 'ALINAN IADE FATURASI' WHEN '04' THEN 'ALINAN HIZMET FATURASI' WHEN '05' THEN 'ALINAN PROFORMA FATURA' WHEN '08' THEN 'ALINAN VADE FARKI FATURASI' WHEN '13' THEN 'ALINAN FIYAT FARKI FATURASI' END Fatura_Turu,IslemNo,Fatura_No as Fis_No , Tarih " & _
                             " FROM TBL_AGFATURA WHERE Fatura_No=@No AND F='0' "

            Dim SatKom4 As New SqlCommand(FaturaKomut, baglanti)
            SatKom4.Parameters.AddWithValue("@No", TxtNo.Text)
            Dim SatAdap4 As New SqlDataAdapter(SatKom4)

            SatAdap4.Fill(FaturaTablo, "IptalEdilecekFaturalar")
            FaturaAdaTablo.DataSource = FaturaTablo.Tables("IptalEdilecekFaturalar")
            DataGridView1.DataSource = FaturaAdaTablo
            DataGridView1.Columns("Fatura_Turu").HeaderText = "Fatura Türü"
            DataGridView1.Columns("Fis_No").HeaderText = "Fatura No"
            DataGridView1.Refresh()

        End If

        ' The cancel button is enabled only when the latest search returned at least one row,
        ' which makes a current row available to IptalParametreleriEkle.
        If DataGridView1.Rows.Count > 0 Then
            BtnIptalEt.Enabled = True
        Else
            BtnIptalEt.Enabled = False
        End If

    End Sub

    Private Sub FrmIptal_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

   
End Class

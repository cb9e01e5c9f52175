' Builds FastReport documents for this form: a sales summary for a date range and three label
' layouts (shelf, product, and shelf with currency prices). Each builder runs its SQL on the
' shared connection `baglanti` and fills DataTables. It then loads an .frx layout from the
' raporlar folder beside the executable and registers each table under the data-source name that
' layout expects. The same routine previews or prints when goruntu equals "show" and opens the
' designer otherwise. Every builder replaces the shared report1 field, and the label menu handlers
' reach the designer only after Yetki_Sorgula grants permission.
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Management
Imports System.Linq
Imports System.Web
Imports System.Text.RegularExpressions
Imports RestSharp
Imports Tulpep.NotificationWindow
Imports System.Security.Cryptography.X509Certificates
Imports FastReport
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Text.StringBuilder
Imports ExcelDataReader
Imports System.Web.Script.Serialization

Partial Public Class MDIAna
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills five tables for the range DtIlkTarih to DtSonTarih. The start is formatted with
    ''' 00:00:00.000 and the end with 23:59:59.000, so picking the same day in both pickers covers
    ''' that whole day. Queries filter on the branch code typed on the login form, not on the
    ''' sirketkodu field the label builders use.
    ''' </summary>
    Sub XRaporu_Hazırla(ByVal goruntu As String)
        Dim sorgumiz As String

        ' The batch reads the branch's credit-card till code. Cash is Borc*Kur on till rows
        ' without an invoice number on any other till. Card is the same sum on that till, and the
        ' invoice total covers rows that carry Fat_IslemNo. Open-account sums Borc_Bakiye of
        ' account movements whose IslemNo is not used as an invoice number. ISNULL keeps NULLs out
        ' of that NOT IN list, since one NULL would exclude every row. If the branch has no card
        ' till, @kkkasa is NULL and both till comparisons filter out all rows.
        sorgumiz = " declare @nakitkasa as varchar(50) " + vbCr +
            vbCr + " declare @kkkasa as varchar(50) " +
            vbCr + " declare @nakit as money " +
            vbCr + " declare @faturatoplami as money " +
            vbCr + " declare @kk as money " +
            vbCr + " declare @veresiye as money " +
            vbCr + " declare @indirim as money " +
            vbCr + " CREATE TABLE #Toplamlar (ID int,Tip varchar(50),Toplam money); " +
            vbCr + " set @kkkasa=(SELECT K_Karti_Kasa_Kodu FROM TBL_HSSABIT WHERE  Sirket_Kodu=@subekodu) " +
            vbCr + " set @nakit =(SELECT  SUM(Borc*Kur) As Nakit  " +
            vbCr + " FROM TBLKASAISL WHERE Fat_IslemNo IS NULL  AND Kasa_Kodu<>@kkkasa  AND (Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' )  AND Sirket_Kodu=@subekodu  AND F=0)  " +
            vbCr + " set @kk=( SELECT  SUM(Borc*Kur) As KK  " +
            vbCr + " FROM TBLKASAISL WHERE Fat_IslemNo IS NULL  AND Kasa_Kodu=@kkkasa  AND (Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' ) AND Sirket_Kodu=@subekodu  AND F=0) " +
            vbCr + " set @faturatoplami =(SELECT  SUM(Borc*Kur) As FaturaToplami  " +
            vbCr + " FROM TBLKASAISL WHERE Fat_IslemNo IS NOT NULL   AND (Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' ) AND Sirket_Kodu=@subekodu  AND F=0)  " +
            vbCr + " set @veresiye =(SELECT  SUM(Borc_Bakiye) As Veresiye FROM TBLCARIHAR WHERE  (Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' ) AND Sirket_Kodu=@subekodu AND F='0' " +
            vbCr + " AND IslemNo NOT IN (SELECT ISNULL(Fat_IslemNo,'') FROM TBLKASAISL WHERE Sirket_Kodu=@subekodu AND F='0' )) " +
            vbCr + " set @indirim=( Select SUM(round(hsd.Tutar * ((convert(float,100) + convert(float,hhh.kdv)) / 100),2)) As Indirimtp " +
            vbCr + " FROM TBL_HSDFIS hsd " +
            vbCr + " JOIN TBL_HSDFIS hhh ON hhh.ID = hsd.ID And hhh.Tur = 'Ticari Mal' " +
            vbCr + " WHERE (hsd.Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' )   " +
            vbCr + "   And hsd.Tur = 'Indirim'  " +
            vbCr + "  AND hsd.F = 0 AND hsd.Sirket_Kodu=@subekodu )" +
            vbCr + " SELECT * FROM #Toplamlar " +
            vbCr + " union select '0','Nakit Toplam :',round(@nakit,1) " +
            vbCr + " union select '1','Kredi Kartı Toplam :',round(@kk,1) " +
            vbCr + " union select '2','Veresiye Toplam :',round(@veresiye,1) " +
            vbCr + " union select '3','Indirim Toplam :',round(@indirim,1) " +
            vbCr + " union select '4','Fatura Toplam :',round(@faturatoplami,1) " +
            vbCr + " DROP TABLE #Toplamlar ;"
        Dim Komut1 As New SqlCommand(sorgumiz, baglanti)
        ' The branch code comes from the login form, and every query that filters on branch uses
        ' the same value.
        Komut1.Parameters.AddWithValue("@subekodu", FrmGiris.txtsubekodu.Text)
        Dim Da1 As New SqlDataAdapter(Komut1)
        ' ExecuteNonQuery throws unless `baglanti` is already open, so callers need an open
        ' connection before any builder runs.
        Komut1.ExecuteNonQuery()
        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)

        Dim sorgumiz2 As String

        ' Group totals gross up each goods line by its VAT rate and subtract the matching discount
        ' line, grossed up at the same rate. Tutar 100 at kdv 10 with a discount of 5 gives 110 -
        ' 5.5 = 104.5. The LEFT JOIN plus ISNULL keeps undiscounted lines at full value. The group
        ' comes from the stock's Grup_Kodu, and stocks with no matching group collapse into one
        ' row named ''.
        sorgumiz2 = " SELECT " +
            vbCr + "    ISNULL(dbo.TBLSTGRUP.Grup_Adi, '') AS Grup_Adi," +
            vbCr + "    ROUND(" +
            vbCr + "        SUM(" +
            vbCr + "            hhh.tutar * ((CONVERT(FLOAT,100) + CONVERT(FLOAT,hhh.kdv)) / 100) " +
            vbCr + "            - ISNULL(hsd.Tutar * ((CONVERT(FLOAT,100) + CONVERT(FLOAT,hhh.kdv)) / 100), 0)" +
            vbCr + "        ),2" +
            vbCr + "    ) AS Grup_Toplami" +
            vbCr + " FROM TBL_HSDFIS hhh" +
            vbCr + " LEFT JOIN TBL_HSDFIS hsd " +
            vbCr + "    ON hhh.ID = hsd.ID " +
            vbCr + "    AND hsd.Tur = 'Indirim'  " +
            vbCr + "    And (hsd.Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' )  " +
            vbCr + "    AND hsd.F = 0" +
            vbCr + " LEFT JOIN dbo.TBLSTGRUP " +
            vbCr + "    ON dbo.TBLSTGRUP.Grup_Kodu = (SELECT Grup_Kodu FROM TBLSTOK WHERE Stok_Kodu = hhh.Stok_Kodu AND Sirket_Kodu = hhh.Sirket_Kodu) AND dbo.TBLSTGRUP.Sirket_Kodu = hhh.Sirket_Kodu" +
            vbCr + " WHERE (hhh.Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' )   " +
            vbCr + " AND hhh.Tur = 'Ticari Mal' AND hhh.F = 0 AND hhh.Sirket_Kodu=@subekodu " +
            vbCr + " GROUP BY dbo.TBLSTGRUP.Grup_Adi"


        Dim Komut2 As New SqlCommand(sorgumiz2, baglanti)
        Komut2.Parameters.AddWithValue("@subekodu", FrmGiris.txtsubekodu.Text)
        Dim Da2 As New SqlDataAdapter(Komut2)
        Komut2.ExecuteNonQuery()
        Dim Dt2 As New DataTable
        Da2.Fill(Dt2)

        Dim sorgumiz3 As String

        ' Quantity per product per day. The day is text in style 103 (dd/mm/yyyy), so rows are
        ' grouped and sorted as strings, and the query does not filter on Tur.
        sorgumiz3 = " SELECT convert(varchar(10),Tarih,103) AS Gun , Stok_Adi , SUM (Miktar) AS SatilanMiktar " +
        " FROM TBL_HSDFIS WHERE (Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' ) AND Sirket_Kodu=@subekodu AND F=0 " +
        " GROUP BY convert(varchar(10),Tarih,103) , Stok_Adi "


        Dim Komut3 As New SqlCommand(sorgumiz3, baglanti)
        Komut3.Parameters.AddWithValue("@subekodu", FrmGiris.txtsubekodu.Text)
        Dim Da3 As New SqlDataAdapter(Komut3)
        Komut3.ExecuteNonQuery()
        Dim Dt3 As New DataTable
        Da3.Fill(Dt3)

        Dim sorgumiz9 As String
        ' MIN and MAX with no GROUP BY return exactly one row, which holds NULLs when the range
        ' has no sales.
        sorgumiz9 = "SELECT Min(Tarih) as ilktarih,Max(Tarih) as sontarih FROM TBL_HSGFIS WHERE (Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' ) AND f='0' AND Sirket_Kodu=@subekodu"

        Dim Komut9 As New SqlCommand(sorgumiz9, baglanti)
        Komut9.Parameters.AddWithValue("@subekodu", FrmGiris.txtsubekodu.Text)
        Dim Da9 As New SqlDataAdapter(Komut9)
        Komut9.ExecuteNonQuery()
        Dim Dt9 As New DataTable
        Da9.Fill(Dt9)

        Dim sorgumiz4 As String
        ' VAT breakdown per rate. Matrah sums goods amounts minus their matching discounts, and
        ' KdvTutari applies the rate to that sum. At rate 20, lines of 100 and 50 with a discount
        ' of 10 give Matrah 140 and KdvTutari 28. Amounts here are net, unlike the grossed-up
        ' group totals.
        sorgumiz4 = " SELECT hhh.kdv " + vbCr +
        "    ,ROUND(SUM(hhh.tutar - ISNULL(hsd.Tutar , 0)),2) AS Matrah " + vbCr +
        "    ,ROUND((SUM(hhh.tutar - ISNULL(hsd.Tutar , 0))*hhh.Kdv)/100,2) AS KdvTutari " + vbCr +
        " FROM TBL_HSDFIS hhh " + vbCr +
        " LEFT JOIN TBL_HSDFIS hsd  " + vbCr +
        "    ON hhh.ID = hsd.ID  " + vbCr +
        "    AND hsd.Tur = 'Indirim'   " + vbCr +
        "    And (hsd.Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' )   " + vbCr +
        "    AND hsd.F = 0 " + vbCr +
        " WHERE (hhh.Tarih BETWEEN '" & (Format(DtIlkTarih.Value, "yyyy-MM-dd 00:00:00.000")) & "' and '" & (Format(DtSonTarih.Value, "yyyy-MM-dd 23:59:59.000")) & "' )   " + vbCr +
        " AND hhh.Tur = 'Ticari Mal' AND hhh.F = 0 AND hhh.Sirket_Kodu=@subekodu " + vbCr +
        " GROUP BY hhh.kdv "
        Dim Komut4 As New SqlCommand(sorgumiz4, baglanti)
        Komut4.Parameters.AddWithValue("@subekodu", FrmGiris.txtsubekodu.Text)
        Dim Da4 As New SqlDataAdapter(Komut4)
        Komut4.ExecuteNonQuery()
        Dim Dt4 As New DataTable
        Da4.Fill(Dt4)


        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\HızlıSatisXRapor.frx")

        ' These names must match the data sources defined in HızlıSatisXRapor.frx. For a name the
        ' layout lacks, GetDataSource returns Nothing and setting Enabled below throws.
        report1.RegisterData(Dt3, "Urun Bilgileri")
        report1.RegisterData(Dt1, "Toplamlar")
        report1.RegisterData(Dt2, "Grup Bazlı Toplamlar")
        report1.RegisterData(Dt9, "Satıs Tarihleri")
        report1.RegisterData(Dt4, "Kdv Matrah Bilgileri")

        ' Enabled is set on each source so the layout's bands can bind to the registered tables.
        CType(report1.GetDataSource("Urun Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        CType(report1.GetDataSource("Toplamlar"), FastReport.Data.DataComponentBase).Enabled = True
        CType(report1.GetDataSource("Grup Bazlı Toplamlar"), FastReport.Data.DataComponentBase).Enabled = True
        CType(report1.GetDataSource("Satıs Tarihleri"), FastReport.Data.DataComponentBase).Enabled = True
        CType(report1.GetDataSource("Kdv Matrah Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True

        ' The comparison is exact and case-sensitive, so any other value, including "Show", opens
        ' the designer.
        If goruntu = "show" Then
            report1.Show()
        Else
            report1.Design()
        End If
    End Sub

    ''' <summary>
    ''' Each tick flips the day-count status label between black and red to make it blink. A colour
    ''' other than black always switches to black first.
    ''' </summary>
    Private Sub TimerGunUyari_Tick(sender As Object, e As EventArgs) Handles TimerGunUyari.Tick
        If ToolStripStatusGunSayisi.ForeColor = Color.Black Then
            ToolStripStatusGunSayisi.ForeColor = Color.Red
        Else
            ToolStripStatusGunSayisi.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' izin starts False, and the shelf label designer opens only when Yetki_Sorgula leaves it True
    ''' for code "152".
    ''' </summary>
    Private Sub RafEtiketiTasarımToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RafEtiketiTasarımToolStripMenuItem.Click
        Dim izin As Boolean
        Yetki_Sorgula("152", izin)

        If izin Then
            RafEtiketi_Hazırla("design")
        Else
            Dim Result = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Örnek Bilişim")
        End If
    End Sub

    ''' <summary>
    ''' Same permission pattern as the shelf label, but with code "153", and it opens the product
    ''' label designer with one copy.
    ''' </summary>
    Private Sub UrunEtiketiTasarimToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UrunEtiketiTasarimToolStripMenuItem.Click
        Dim izin As Boolean
        Yetki_Sorgula("153", izin)

        If izin Then
            UrunEtiketi_Hazırla("design", 1)
        Else
            Dim Result = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Örnek Bilişim")
        End If
    End Sub

    ''' <summary>
    ''' The query returns only stock rows with an empty code. The table therefore carries TBLSTOK's
    ''' full column set for the layout to bind to while holding few or no rows. SQLQuery is a shared
    ''' field, so this overwrites whatever another routine left there.
    ''' </summary>
    Sub RafEtiketi_Hazırla(ByVal goruntu As String)
        Try
            SQLQuery = "SELECT * FROM TBLSTOK  WHERE Stok_Kodu='' AND Sirket_Kodu=@sirketkodu"
        Catch ex As Exception
            SQLQuery = "SELECT TOP 1 * FROM TBLSTOK WHERE Sirket_Kodu=@sirketkodu"
        End Try

        Dim BindSource1 As New BindingSource
        Dim Ds1 As New DataSet
        Dim sorgumiz As String = SQLQuery
        Dim Komut1 As New SqlCommand(sorgumiz, baglanti)
        Komut1.Parameters.AddWithValue("@sirketkodu", sirketkodu)
        Dim Da1 As New SqlDataAdapter(Komut1)
        Komut1.ExecuteNonQuery()
        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)

        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\RafEtiketi.frx")
        report1.RegisterData(Dt1, "Stok Bilgileri")
        CType(report1.GetDataSource("Stok Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True

        ' Here "show" sends the label straight to Print rather than a preview.
        If goruntu = "show" Then
            report1.Print()
        Else
            report1.Design()
        End If

    End Sub

    ''' <summary>
    ''' Uses the same permission code "152" as the plain shelf label.
    ''' </summary>
    Private Sub DovizliRafEtiketiMenuItem_Click(sender As Object, e As EventArgs) Handles DovizliRafEtiketiMenuItem.Click
        Dim izin As Boolean
        Yetki_Sorgula("152", izin)

        If izin Then
            DovizliRafEtiketi_Hazırla("design")
        Else
            Dim Result = MsgBox("Uyarı : " + vbCr + "Yetkiniz Yoktur. Lütfen Yetkiliye Başvurunuz..." + vbCr + "Dizin : " + vbCr + Application.ExecutablePath + vbCr + "Gecerli Modul : Yönetim\Yetkilendirme", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxHelp, "© Örnek Bilişim")
        End If
    End Sub

    ''' <summary>
    ''' Public so callers can print labels directly. kopyasayisi becomes the print copy count, which
    ''' only the Print path uses.
    ''' </summary>
    Public Sub UrunEtiketi_Hazırla(ByVal goruntu As String, ByVal kopyasayisi As Integer)
        SQLQuery = "SELECT * FROM TBLSTOK   WHERE Stok_Kodu='' AND Sirket_Kodu=@sirketkodu"
        Dim BindSource1 As New BindingSource
        Dim Ds1 As New DataSet
        Dim sorgumiz As String = SQLQuery
        Dim Komut1 As New SqlCommand(sorgumiz, baglanti)
        Komut1.Parameters.AddWithValue("@sirketkodu", sirketkodu)
        Dim Da1 As New SqlDataAdapter(Komut1)
        Komut1.ExecuteNonQuery()
        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)

        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\UrunEtiketi.frx")
        report1.RegisterData(Dt1, "Stok Bilgileri")
        CType(report1.GetDataSource("Stok Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True
        report1.PrintSettings.Copies = kopyasayisi
        If goruntu = "show" Then
            report1.Print()
        Else
            report1.Design()
        End If

    End Sub

    ''' <summary>
    ''' Adds one constant text column per currency (EUR, USD) to the stock query so the layout can
    ''' bind currency price fields. Kur holds divisors and KurDoviz the matching column names, and
    ''' both arrays must stay the same length.
    ''' </summary>
    Sub DovizliRafEtiketi_Hazırla(ByVal goruntu As String)
        Dim Kur(1) As Double
        Dim KurDoviz(1) As String
        Dim KurSQL As String = ""
        Dim index As Integer
        Dim UsdToplam As Double = 0.0
        Dim SqlUSD As Double
        Kur(0) = 1
        KurDoviz(0) = "EUR"
        Kur(1) = 2
        KurDoviz(1) = "USD"

        If Kur.Length > 0 Then
            For index = 0 To Kur.Length - 1
                ' UsdToplam is 0.0, so index 0 gives 0/1 = 0 and index 1 gives 0/2 = 0, producing
                ' ", '0 EUR' as EUR, '0 USD' as USD". The number is converted with the current
                ' culture's decimal separator, but it sits inside quotes, so the SQL stays valid.
                SqlUSD = Math.Round(UsdToplam / Kur(index), 2)
                KurSQL = KurSQL & ", '" & SqlUSD & " " & Trim(KurDoviz(index)) & "' as " & Trim(KurDoviz(index))
            Next
        End If
        Try
            SQLQuery = "SELECT * " & KurSQL & " FROM TBLSTOK WHERE Stok_Kodu='' AND Sirket_Kodu=@sirketkodu"
        Catch ex As Exception
            SQLQuery = "SELECT TOP 1 * FROM TBLSTOK WHERE Sirket_Kodu=@sirketkodu"
        End Try

        Dim BindSource1 As New BindingSource
        Dim Ds1 As New DataSet
        Dim sorgumiz As String = SQLQuery
        Dim Komut1 As New SqlCommand(sorgumiz, baglanti)
        Komut1.Parameters.AddWithValue("@sirketkodu", sirketkodu)
        Dim Da1 As New SqlDataAdapter(Komut1)
        Komut1.ExecuteNonQuery()
        Dim Dt1 As New DataTable
        Da1.Fill(Dt1)


        report1 = New FastReport.Report
        report1.Load(Application.StartupPath & "\raporlar\DovizliRafEtiketi.frx")
        report1.RegisterData(Dt1, "Stok Bilgileri")
        CType(report1.GetDataSource("Stok Bilgileri"), FastReport.Data.DataComponentBase).Enabled = True

        If goruntu = "show" Then
            ' Prepare builds the pages before printing. ShowDialog = False skips the printer
            ' dialog, so labels go to the default printer with current settings.
            report1.Prepare()
            report1.PrintSettings.ShowDialog = False
            report1.Print()
        Else
            report1.Design()
        End If

    End Sub

End Class

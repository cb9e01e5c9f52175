' Sets up the program's SQL Server database in one of two ways: it creates a new database in a
' chosen folder, or it restores a .bak file over a named database. The OK handler opens the shared
' connection from the form's server, catalog and login boxes and runs the DDL. It then writes
' those values, space-separated, into Baglanti.txt beside the executable. On the create path, the
' creation batch must succeed before the table script and createfunctions run. The views and
' functions read tables that the table script makes. The browse button and the file dialog's
' FileOk event fill txtpath with a folder or a backup file, depending on which radio button is
' checked.
Imports System.Data.SqlClient
Public Class FrmVtKur
    Private Sub BtnTamam_Click(sender As Object, e As EventArgs) Handles BtnTamam.Click
        ' The catalog box is disabled and holds "master", so CREATE DATABASE and RESTORE run from
        ' master rather than from the target database.
        ' Opened from MDIAna the shared connection is still open, so it is closed first.
        Baglanti_Kapat()
        Baglanti_Ac(TxtDatasource.Text, txtinitialcatalog.Text, txtuserid.Text, txtpass.Text)

        ' The compatibility value is passed to anadeger_al, which reads master's compatibility
        ' level. It is then pasted into the sp_dbcmptlevel call so the new database gets the same
        ' level.
        Dim compatibility As Integer
        If Radionew.Checked = True Then

            ' dbname is a folder, not a database name. For example, txtpath "D:\Veri" and
            ' txtfilename "Stok" give folder D:\Veri\Stok, data file D:\Veri\Stok\Stok.mdf and log
            ' file D:\Veri\Stok\Stok_log.ldf.
            Dim dbname As String = txtpath.Text + "\" + txtfilename.Text
            ' vtadi doubles "]" so the name stays inside T-SQL [ ] identifiers; a name such as a]b
            ' becomes [a]]b]. vtdosya doubles "'" so the path stays inside the quoted FILENAME
            ' literals.
            Dim vtadi As String = txtfilename.Text.Replace("]", "]]")
            Dim vtdosya As String = (dbname + "\" + txtfilename.Text).Replace("'", "''")

            ' CREATE DATABASE cannot place files in a folder that does not exist. CreateDirectory
            ' also builds any missing parent folders and does nothing if the folder is already
            ' there.
            Dim di As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(dbname)
            anadeger_al("select compatibility_level from sys.databases where name ='master'", "compatibility_level", 0, compatibility)
            ' Everything runs as one batch from master. It creates the files (11264KB data growing
            ' by 1024KB, 26816KB log growing by 10%) with Turkish_CI_AS collation, sets the
            ' compatibility level, and turns off full-text only where it is installed. It then
            ' fixes each database option explicitly so the result does not depend on the server's
            ' model defaults.
            Dim vtolustur As String = "USE [master]" + " CREATE DATABASE [" + vtadi +
                "]" + " ON  PRIMARY " +
                "( NAME = [" + vtadi + "], FILENAME = '" + vtdosya + ".mdf' , SIZE = 11264KB , MAXSIZE = UNLIMITED, FILEGROWTH = 1024KB )" +
                " LOG ON" +
                " ( NAME = [" + vtadi + "_log], FILENAME = '" + vtdosya + "_log.ldf' , SIZE = 26816KB , MAXSIZE = 2048GB , FILEGROWTH = 10%)" +
                "COLLATE Turkish_CI_AS" +
                " EXEC  dbo.sp_dbcmptlevel @dbname='" + txtfilename.Text.Replace("'", "''") + "', @new_cmptlevel=" & compatibility &
                "IF (1 = FULLTEXTSERVICEPROPERTY('IsFullTextInstalled'))" +
                "begin" +
                " EXEC [" + vtadi + "].[dbo].[sp_fulltext_database] @action = 'disable' " +
                " End" +
                " ALTER DATABASE [" + vtadi + "] SET ANSI_NULL_DEFAULT OFF" +
                " ALTER DATABASE [" + vtadi + "] SET ANSI_NULLS OFF" +
                " ALTER DATABASE [" + vtadi + "] SET ANSI_PADDING OFF" +
                " ALTER DATABASE [" + vtadi + "] SET ANSI_WARNINGS OFF" +
                " ALTER DATABASE [" + vtadi + "] SET ARITHABORT OFF" +
                " ALTER DATABASE [" + vtadi + "] SET AUTO_CLOSE OFF" +
                " ALTER DATABASE [" + vtadi + "] SET AUTO_CREATE_STATISTICS ON" +
                " ALTER DATABASE [" + vtadi + "] SET AUTO_SHRINK OFF" +
                " ALTER DATABASE [" + vtadi + "] SET AUTO_UPDATE_STATISTICS ON" +
                " ALTER DATABASE [" + vtadi + "] SET CURSOR_CLOSE_ON_COMMIT OFF" +
                " ALTER DATABASE [" + vtadi + "] SET CURSOR_DEFAULT  GLOBAL" +
                " ALTER DATABASE [" + vtadi + "] SET CONCAT_NULL_YIELDS_NULL OFF" +
                " ALTER DATABASE [" + vtadi + "] SET NUMERIC_ROUNDABORT OFF" +
                " ALTER DATABASE [" + vtadi + "] SET QUOTED_IDENTIFIER OFF" +
                " ALTER DATABASE [" + vtadi + "] SET RECURSIVE_TRIGGERS OFF" +
                " ALTER DATABASE [" + vtadi + "] SET  DISABLE_BROKER" +
                " ALTER DATABASE [" + vtadi + "] SET AUTO_UPDATE_STATISTICS_ASYNC OFF" +
                " ALTER DATABASE [" + vtadi + "] SET DATE_CORRELATION_OPTIMIZATION OFF" +
                " ALTER DATABASE [" + vtadi + "] SET TRUSTWORTHY OFF" +
                " ALTER DATABASE [" + vtadi + "] SET ALLOW_SNAPSHOT_ISOLATION OFF" +
                " ALTER DATABASE [" + vtadi + "] SET PARAMETERIZATION SIMPLE" +
                " ALTER DATABASE [" + vtadi + "] SET  READ_WRITE" +
                " ALTER DATABASE [" + vtadi + "] SET RECOVERY FULL" +
                " ALTER DATABASE [" + vtadi + "] SET  MULTI_USER" +
                " ALTER DATABASE [" + vtadi + "] SET PAGE_VERIFY CHECKSUM " +
                " ALTER DATABASE [" + vtadi + "] SET DB_CHAINING OFF "
            ' If any statement in the batch fails, the message is shown and the handler returns.
            ' The tables, functions and Baglanti.txt are then never touched.
            Try
                Dim sqlcommand As New SqlCommand(vtolustur, baglanti)
                sqlcommand.ExecuteNonQuery()

            Catch ex As Exception
                MsgBox("Vt Olusturalamadı " + Chr(13) + ex.Message)
                Exit Sub
            End Try

            ' The resource script is prefixed with USE of the new database, so its tables are
            ' created there and not in master.
            Sorgu_Calistir("USE [" + vtadi + "] " + Chr(13) + My.Resources.createtables)
            ' createfunctions names no database in its statements, so its objects go into
            ' whichever database the connection is using. It has to run after the table script,
            ' because its views and functions read TBLSTHARK, TBLSTOK, Maliyet, TBLNO and the
            ' TBL_* document tables.
            createfunctions()

            ' The connection line holds five space-separated fields: server, database name, user,
            ' password and the literal True, for example "SRV1 Stok kullanici sifre True".
            Dim baglantiMetni As String = TxtDatasource.Text + " " + txtfilename.Text + " " + txtuserid.Text + " " + txtpass.Text + " True"

            Try
                ' The old file is deleted first, and a missing file's exception is swallowed.
                ' Because of that, the append in WriteAllText leaves only the new line in the
                ' file.
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Baglanti.txt")

            Catch ex1 As Exception

            End Try
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Baglanti.txt", baglantiMetni, True)
            MsgBox("Veritabanı Basarıyla Kuruldu.Lütfen Adımları Takip Ediniz. ")
            ' The connection is reopened with the new database as its catalog. That way the
            ' company and user setup form that follows works against the new database instead of
            ' master.
            Baglanti_Kapat()

            Baglanti_Ac(TxtDatasource.Text, txtfilename.Text, txtuserid.Text, txtpass.Text)
            ' The form is hidden rather than closed, and the default instance of
            ' FrmSirketKullaniciOlustur takes over.
            Me.Hide()
            FrmSirketKullaniciOlustur.Show()

        End If

        ' In restore mode, txtpath holds the .bak file chosen in the file dialog, and txtfilename
        ' is the name the database gets. WITH REPLACE overwrites an existing database of that
        ' name. Without MOVE, the files go to the paths recorded inside the backup.
        If Radiorestore.Checked = True Then
            ' Brackets in the name and quotes in the path are doubled, the same way as on the
            ' create path.
            Dim vttanimla As String = "RESTORE DATABASE [" + txtfilename.Text.Replace("]", "]]") + "] FROM DISK = N'" + txtpath.Text.Replace("'", "''") + "' WITH REPLACE"

            ' A failed restore shows its message and leaves the handler before
            ' Baglanti.txt is written.
            Try
                ' The Using block disposes the command whether the restore succeeds or throws.
                Using bakrestore As New SqlCommand(vttanimla, baglanti)
                    bakrestore.ExecuteNonQuery()
                End Using
            Catch ex As Exception
                MsgBox("Vt Yüklenemedi " + Chr(13) + ex.Message)
                Exit Sub
            End Try

            ' The same five-field format as on the create path, so Baglanti.txt points at the
            ' restored database.
            Dim baglantiMetni As String = TxtDatasource.Text + " " + txtfilename.Text + " " + txtuserid.Text + " " + txtpass.Text + " True"

            Try
                My.Computer.FileSystem.DeleteFile(Application.StartupPath + "\Baglanti.txt")

            Catch ex1 As Exception

            End Try
            My.Computer.FileSystem.WriteAllText(Application.StartupPath + "\Baglanti.txt", baglantiMetni, True)
            ' After this message, End stops the whole application at once, and the user is asked
            ' to start it again.
            MsgBox("Veritabanı Basarıyla Yüklendi.Lütfen Programı Yeniden Başlatınız ")
            End


        End If
    End Sub

    ''' <summary>
    ''' The browse button picks a folder in create mode and a .bak file in restore mode. With
    ''' neither radio button checked, it does nothing.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If Radionew.Checked = True Then
            If Me.FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtpath.Text = Me.FolderBrowserDialog1.SelectedPath
            End If
        End If
        If Radiorestore.Checked = True Then
            FileDialog.Filter = "Bak Dosyaları (*.bak)|*.bak"
            ' The dialog's result is not checked here. txtpath is set in FileOk, which fires only
            ' when a file is accepted, so Cancel leaves the box unchanged.
            FileDialog.ShowDialog()
        End If

    End Sub

    Private Sub FileDialog_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles FileDialog.FileOk
        txtpath.Text = FileDialog.FileName
    End Sub
    ''' <summary>
    ''' Each CREATE VIEW or CREATE FUNCTION must be the only statement in its batch, so each one is
    ''' sent through its own Sorgu_Calistir call. The two views come first because the later
    ''' functions select from them.
    ''' </summary>
    Sub createfunctions()

        ' This view gives stock on hand per item, company and unit: total receipts minus total
        ' issues over TBLSTHARK rows where F is 0. For example, rows with 10 in, 3 out and 5 in
        ' give a Miktar of 12.
        Sorgu_Calistir("CREATE VIEW [dbo].[vw_mevcutstok] " + Chr(13) +
"AS " + Chr(13) +
"SELECT     Stok_Kodu, Stok_Adi, SUM(Giris_Miktari) - SUM(Cikis_Miktari) As Miktar, Sirket_Kodu, Birim " + Chr(13) +
"FROM         dbo.TBLSTHARK " + Chr(13) +
"WHERE(F = 0) " + Chr(13) +
"GROUP BY Stok_Kodu, Stok_Adi, Sirket_Kodu, Birim")

        ' This is the same balance, also grouped by warehouse code and name, so the totals of one
        ' item across warehouses add up to its vw_mevcutstok figure.
        Sorgu_Calistir("CREATE VIEW [dbo].[vw_mevcutdepostok] " + Chr(13) +
"AS " + Chr(13) +
"SELECT     Depo_Kodu, Depo_Adi, Stok_Kodu, Stok_Adi, SUM(Giris_Miktari) - SUM(Cikis_Miktari) AS Miktar, Sirket_Kodu, Birim " + Chr(13) +
"FROM         dbo.TBLSTHARK " + Chr(13) +
"WHERE     (F = 0) " + Chr(13) +
"GROUP BY Depo_Kodu, Depo_Adi, Stok_Kodu, Stok_Adi, Sirket_Kodu, Birim")


        ' This function returns stock value rows for one company. It joins Maliyet to the stock
        ' card on item and company and multiplies quantity by both unit prices. For example, 4
        ' units at Birim_Fiyat 12.5 give a KdvliTutar of 50.
        Sorgu_Calistir("CREATE FUNCTION [dbo].[fn_Maliyet] " + Chr(13) +
        "( @sikodu      varchar(50)) " + Chr(13) +
        "RETURNS table  " + Chr(13) +
        "AS " + Chr(13) +
        "return " + Chr(13) +
        "Select dbo.Maliyet.Stok_Kodu As stokkodu ,dbo.Maliyet.Stok_Adi As stokadi , dbo.Maliyet.Depo_Kodu, dbo.Maliyet.Depo_Adi, dbo.Maliyet.miktar,dbo.Maliyet.Birim " + Chr(13) +
        ",dbo.Maliyet.Birim_Fiyat as KdvliBirimFiyat,Birim_FiyatKh as KdvsizBirimFiyat,Miktar*Birim_Fiyat As KdvliTutar,Miktar*Birim_FiyatKh As KdvsizTutar  " + Chr(13) +
        ",dbo.TBLSTOK.* " + Chr(13) +
        "FROM         dbo.Maliyet INNER JOIN " + Chr(13) +
        " dbo.TBLSTOK ON dbo.Maliyet.Stok_Kodu = dbo.TBLSTOK.Stok_Kodu And dbo.Maliyet.Sirket_Kodu = dbo.TBLSTOK.Sirket_Kodu                       " + Chr(13) +
        " where      dbo.Maliyet.Sirket_Kodu=  @sikodu")

        ' This returns items whose stock on hand is at or below Asgari_Miktar. The join matches on
        ' Stok_Kodu and Sirket_Kodu, and the company filter applies to the view side.
        Sorgu_Calistir("CREATE FUNCTION [dbo].[fn_KritikSeviyeKontrol] " + Chr(13) +
"(  @sikodu      varchar(50)) " + Chr(13) +
"RETURNS table  " + Chr(13) +
"AS " + Chr(13) +
"return " + Chr(13) +
"Select  dbo.vw_mevcutstok.Stok_Kodu As stokkodu,dbo.vw_mevcutstok.Stok_Adi As stokadi,  " + Chr(13) +
"   dbo.vw_mevcutstok.Miktar,dbo.vw_mevcutstok.Birim,TBLSTOK.Asgari_Miktar " + Chr(13) +
"--,dbo.TBLSTOK.*  " + Chr(13) +
" FROM       dbo.vw_mevcutstok " + Chr(13) +
" INNER Join " + Chr(13) +
" dbo.TBLSTOK ON dbo.vw_mevcutstok.Stok_Kodu = dbo.TBLSTOK.Stok_Kodu  " + Chr(13) +
"And dbo.vw_mevcutstok.Sirket_Kodu = dbo.TBLSTOK.Sirket_Kodu  " + Chr(13) +
" where      dbo.vw_mevcutstok.Sirket_Kodu=  @sikodu    AND TBLSTOK.Asgari_Miktar>=dbo.vw_mevcutstok.Miktar")


        ' The RIGHT OUTER JOIN keeps every stock card of the company, even one with no movement.
        ' For such a card Miktar and the view's Sirket_Kodu are NULL, which is why the IS NULL
        ' branch is in the filter.
        Sorgu_Calistir("CREATE FUNCTION [dbo].[fn_HizliStokKartlari_GenelDepo] " + Chr(13) +
"( " + Chr(13) +
"  @sikodu      varchar(50) " + Chr(13) +
") " + Chr(13) +
"RETURNS table " + Chr(13) +
"AS " + Chr(13) +
"return " + Chr(13) +
"SELECT   dbo.TBLSTOK.*, dbo.vw_mevcutstok.Miktar, dbo.vw_mevcutstok.Birim " + Chr(13) +
"FROM         dbo.vw_mevcutstok  " + Chr(13) +
"                      RIGHT OUTER JOIN " + Chr(13) +
"                      dbo.TBLSTOK ON dbo.vw_mevcutstok.Stok_Kodu = dbo.TBLSTOK.Stok_Kodu AND dbo.vw_mevcutstok.Sirket_Kodu = dbo.TBLSTOK.Sirket_Kodu " + Chr(13) +
" WHERE     (dbo.TBLSTOK.Sirket_Kodu = @sikodu and (dbo.vw_mevcutstok.Sirket_Kodu =@sikodu OR dbo.vw_mevcutstok.Sirket_Kodu IS NULL))")

        ' Unlike the general warehouse version, this filter requires the view's Sirket_Kodu to
        ' equal @sikodu. Cards with no warehouse movement, whose view columns are NULL, are
        ' therefore left out.
        Sorgu_Calistir("CREATE FUNCTION [dbo].[fn_HizliStokKartlari_Depo] " + Chr(13) +
"    (  @sikodu      varchar(50)) " + Chr(13) +
"RETURNS table  " + Chr(13) +
"AS " + Chr(13) +
"return " + Chr(13) +
"SELECT   dbo.vw_mevcutdepostok.Depo_Kodu, dbo.vw_mevcutdepostok.Depo_Adi, dbo.vw_mevcutdepostok.miktar,dbo.vw_mevcutdepostok.Birim " + Chr(13) +
", dbo.TBLSTOK.* " + Chr(13) +
"FROM         dbo.vw_mevcutdepostok  " + Chr(13) +
"                      RIGHT OUTER JOIN " + Chr(13) +
"                      dbo.TBLSTOK ON dbo.vw_mevcutdepostok.Stok_Kodu = dbo.TBLSTOK.Stok_Kodu AND dbo.vw_mevcutdepostok.Sirket_Kodu = dbo.TBLSTOK.Sirket_Kodu " + Chr(13) +
"WHERE     (dbo.TBLSTOK.Sirket_Kodu = @sikodu  and dbo.vw_mevcutdepostok.Sirket_Kodu =@sikodu)")


        ' The company filter is on the TBLSTOK side of this LEFT JOIN. Every stock card is
        ' returned, and Miktar is NULL where the item has no movement.
        Sorgu_Calistir("CREATE FUNCTION [dbo].[fn_StokKartlari] " + Chr(13) +
    "( @sikodu      varchar(50)) " + Chr(13) +
        "RETURNS table  " + Chr(13) +
        "AS " + Chr(13) +
        "return " + Chr(13) +
        "SELECT     dbo.TBLSTOK.*,  dbo.vw_mevcutstok.Miktar  " + Chr(13) +
        "FROM         dbo.TBLSTOK LEFT OUTER JOIN " + Chr(13) +
        "                      dbo.vw_mevcutstok ON dbo.TBLSTOK.Stok_Kodu = dbo.vw_mevcutstok.Stok_Kodu  " + Chr(13) +
        "                      AND dbo.TBLSTOK.Sirket_Kodu = dbo.vw_mevcutstok.Sirket_Kodu " + Chr(13) +
         "where            TBLSTOK.Sirket_Kodu=  @sikodu")

        ' This function matches the barcode exactly within one company and returns a fixed set of
        ' card columns. Two cards with the same barcode give two rows.
        Sorgu_Calistir("CREATE FUNCTION [dbo].[fn_BarkodAra] " + Chr(13) +
"( " + Chr(13) +
"  @sikodu      varchar(50) " + Chr(13) +
"  ,@barkod     varchar(50) " + Chr(13) +
") " + Chr(13) +
"RETURNS table " + Chr(13) +
"AS " + Chr(13) +
"return " + Chr(13) +
" Select     Barkod, Zaman_Birimi,  Risk, Stok_Adi, Stok_Kodu,Stok_Turu, Primary_Key, Sirket_Kodu,   Kdv_Oran1,  Fiyat_Birimi,  Grup_Kodu,  Asgari_Miktar, Alis_Fiyati1,  Satis_Fiyati1, Satis_Fiyati2, Satis_Fiyati3, Satis_Fiyati4  FROM dbo.TBLSTOK  WHERE     (Barkod = @barkod) AND (Sirket_Kodu =  @sikodu )")

        ' The function appends a delimiter so the last item also ends at one. The recursive CTE
        ' then steps from each delimiter position t to the next, and each item is the text between
        ' f and t. For example, 'a,b' becomes 'a,b,', which gives pairs (1,2) and (3,4) and the
        ' items 'a' and 'b'. Two delimiters in a row give an empty item. MAXRECURSION 0 removes
        ' the default limit of 100 levels so long lists split fully.
        Sorgu_Calistir("CREATE FUNCTION [dbo].[SimpleSplitFunction] " + Chr(13) +
    "( " + Chr(13) +
    "  @List      nvarchar(max), " + Chr(13) +
    "  @Delimiter nchar(1) " + Chr(13) +
    ") " + Chr(13) +
    "RETURNS @t table (Item nvarchar(max)) " + Chr(13) +
    "AS " + Chr(13) +
    "BEGIN " + Chr(13) +
    "  SET @List += @Delimiter; " + Chr(13) +
    "  ;WITH a(f,t) AS   " + Chr(13) +
    "  ( " + Chr(13) +
    "    SELECT CAST(1 AS bigint), CHARINDEX(@Delimiter, @List) " + Chr(13) +
    "    UNION ALL " + Chr(13) +
    "    SELECT t + 1, CHARINDEX(@Delimiter, @List, t + 1)  " + Chr(13) +
    "    FROM a WHERE CHARINDEX(@Delimiter, @List, t + 1) > 0 " + Chr(13) +
    "  )   " + Chr(13) +
    "  INSERT @t SELECT SUBSTRING(@List, f, t - f) FROM a OPTION (MAXRECURSION 0); " + Chr(13) +
    "  RETURN;   " + Chr(13) +
    "END")

        ' This function starts from the unit price of one non-discount row with the given ID. It
        ' then applies each 'Indirim' row's percentage in Primary_Key order, each on the already
        ' reduced price, so discounts compound. For example, 100 with 10 and then 5 gives 90 and
        ' then 85.5. The comma is replaced with a dot so text such as "10,5" converts to float.
        ' With no discount rows the price comes back unchanged; with no price row the result is
        ' NULL.
        Sorgu_Calistir("CREATE function [dbo].[fn_satirBirimFiyat_TBL_ADFATURA] " + Chr(13) +
"( " + Chr(13) +
"@uid as varchar(50) " + Chr(13) +
") " + Chr(13) +
"returns money " + Chr(13) +
"as " + Chr(13) +
"begin " + Chr(13) +
"DECLARE @birimfiyat as money " + Chr(13) +
"DECLARE @indirim as float " + Chr(13) +
"DECLARE @kdvDahilmi as varchar(50) " + Chr(13) +
"DECLARE @kdv as int " + Chr(13) +
"select top 1 @birimfiyat=birim_fiyat from TBL_ADFATURA  where ID=@uid and Tur<>'Indirim' " + Chr(13) +
"DECLARE CRS_satir CURSOR FOR " + Chr(13) +
"SELECT convert(float,replace(Indirim,',','.'))  from TBL_ADFATURA  where ID=@uid and Tur='Indirim' order by Primary_Key " + Chr(13) +
"OPEN CRS_satir " + Chr(13) +
"FETCH NEXT FROM CRS_satir INTO @indirim " + Chr(13) +
"WHILE @@FETCH_STATUS =0 " + Chr(13) +
"	BEGIN " + Chr(13) +
"	--(@birimfiyat/100) * (100-@indirim) " + Chr(13) +
"		set @birimfiyat =(select   @birimfiyat -((@birimfiyat *@indirim)/100)) " + Chr(13) +
"		FETCH NEXT FROM  CRS_satir INTO @indirim " + Chr(13) +
"	END" + Chr(13) +
"return @birimfiyat " + Chr(13) +
"end")


        ' This is the same compounding discount calculation, applied to the rows of
        ' TBL_ADIRSALIYE.
        Sorgu_Calistir("CREATE function [dbo].[fn_satirBirimFiyat_TBL_ADIRSALIYE] " + Chr(13) +
"( " + Chr(13) +
"@uid as varchar(50) " + Chr(13) +
") " + Chr(13) +
"returns money " + Chr(13) +
"as " + Chr(13) +
"begin " + Chr(13) +
"DECLARE @birimfiyat as money " + Chr(13) +
"DECLARE @indirim as float " + Chr(13) +
"DECLARE @kdvDahilmi as varchar(50) " + Chr(13) +
"DECLARE @kdv as int " + Chr(13) +
"select top 1 @birimfiyat=birim_fiyat from TBL_ADIRSALIYE  where ID=@uid and Tur<>'Indirim' " + Chr(13) +
"DECLARE CRS_satir CURSOR FOR " + Chr(13) +
"SELECT convert(float,replace(Indirim,',','.'))  from TBL_ADIRSALIYE  where ID=@uid and Tur='Indirim' order by Primary_Key " + Chr(13) +
"OPEN CRS_satir " + Chr(13) +
"FETCH NEXT FROM CRS_satir INTO @indirim " + Chr(13) +
"WHILE @@FETCH_STATUS = 0 " + Chr(13) +
"	BEGIN " + Chr(13) +
"	--(@birimfiyat/100) * (100-@indirim) " + Chr(13) +
"		set @birimfiyat=(select   @birimfiyat -((@birimfiyat *@indirim)/100)) " + Chr(13) +
"		FETCH NEXT FROM  CRS_satir INTO @indirim " + Chr(13) +
"	END " + Chr(13) +
"return @birimfiyat " + Chr(13) +
"end")


        ' This is the same compounding discount calculation, applied to the rows of TBL_SDFATURA.
        Sorgu_Calistir("CREATE function [dbo].[fn_satirBirimFiyat_TBL_SDFATURA] " + Chr(13) +
"( " + Chr(13) +
"@uid as varchar(50) " + Chr(13) +
") " + Chr(13) +
"returns money " + Chr(13) +
"as " + Chr(13) +
"begin " + Chr(13) +
"DECLARE @birimfiyat as money " + Chr(13) +
"DECLARE @indirim as float " + Chr(13) +
"DECLARE @kdvDahilmi as varchar(50) " + Chr(13) +
"DECLARE @kdv as int " + Chr(13) +
"select top 1 @birimfiyat=birim_fiyat from TBL_SDFATURA  where ID=@uid and Tur<>'Indirim' " + Chr(13) +
"DECLARE CRS_satir CURSOR FOR " + Chr(13) +
"SELECT convert(float,replace(Indirim,',','.'))  from TBL_SDFATURA  where ID=@uid and Tur='Indirim' order by Primary_Key " + Chr(13) +
"OPEN CRS_satir " + Chr(13) +
"FETCH NEXT FROM CRS_satir INTO @indirim " + Chr(13) +
"WHILE @@FETCH_STATUS =0 " + Chr(13) +
"	BEGIN " + Chr(13) +
"	--(@birimfiyat/100) * (100-@indirim) " + Chr(13) +
"		set @birimfiyat=(select   @birimfiyat -((@birimfiyat *@indirim)/100)) " + Chr(13) +
"		FETCH NEXT FROM CRS_satir INTO @indirim " + Chr(13) +
"		" + Chr(13) +
"			END " + Chr(13) +
"return @birimfiyat " + Chr(13) +
"end")

        ' This is the same compounding discount calculation, applied to the rows of
        ' TBL_SDIRSALIYE.
        Sorgu_Calistir("CREATE function [dbo].[fn_satirBirimFiyat_TBL_SDIRSALIYE] " + Chr(13) +
"( " + Chr(13) +
"@uid as varchar(50) " + Chr(13) +
") " + Chr(13) +
"returns money " + Chr(13) +
"as " + Chr(13) +
"begin " + Chr(13) +
"DECLARE @birimfiyat as money " + Chr(13) +
"DECLARE @indirim as float " + Chr(13) +
"DECLARE @kdvDahilmi as varchar(50) " + Chr(13) +
"DECLARE @kdv as int " + Chr(13) +
"select top 1 @birimfiyat=birim_fiyat from TBL_SDIRSALIYE  where ID=@uid and Tur<>'Indirim' " + Chr(13) +
"DECLARE CRS_satir CURSOR FOR " + Chr(13) +
"SELECT convert(float,replace(Indirim,',','.'))  from TBL_SDIRSALIYE  where ID=@uid and Tur='Indirim' order by Primary_Key " + Chr(13) +
"OPEN CRS_satir " + Chr(13) +
"FETCH NEXT FROM CRS_satir INTO @indirim " + Chr(13) +
"WHILE @@FETCH_STATUS =0 " + Chr(13) +
"	BEGIN " + Chr(13) +
"	--(@birimfiyat/100) * (100-@indirim) " + Chr(13) +
"		set @birimfiyat=(select   @birimfiyat -((@birimfiyat *@indirim)/100)) " + Chr(13) +
"		FETCH NEXT FROM CRS_satir INTO @indirim " + Chr(13) +
"	END " + Chr(13) +
"return @birimfiyat " + Chr(13) +
"end")

        ' The next transaction number of a module and company: one above the TBLNO counter, which
        ' the count posting then raises to it. With no counter row the result is NULL.
        Sorgu_Calistir("CREATE FUNCTION [dbo].[fn_islemnogetir] " + Chr(13) +
"( @Modul varchar(50), @Sirket_Kodu varchar(50)) " + Chr(13) +
"RETURNS varchar(50) " + Chr(13) +
"AS " + Chr(13) +
"BEGIN " + Chr(13) +
"RETURN (SELECT TOP 1 CONVERT(varchar(50), Kod2 + 1) FROM dbo.TBLNO WHERE Modul = @Modul AND Sirket_Kodu = @Sirket_Kodu) " + Chr(13) +
"END")

    End Sub
End Class

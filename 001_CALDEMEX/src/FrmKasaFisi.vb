' A cash voucher form that saves a voucher to TBLKASAISL and loads a saved one back for editing.
' Saving asks for confirmation, then opens a server-side transaction on baglanti. It retires the
' voucher's live rows and writes one row, or two for a transfer, chosen by the form caption. It
' commits only if live rows then exist, and finally closes the form and refreshes
' FrmKasaIslemleri. FisBul reads the live rows of a voucher number and maps the stored Borc or
' Alacak column back into the amount box for each transaction type. It uses the Alacak>0 and
' Borc>0 split the save path writes to tell a transfer's source cash box from its target. Company
' code and user name come from FrmGiris, and every command must use the shared connection baglanti
' so that it runs inside the open transaction.
Imports System.Data.SqlClient
''' <summary>
''' The form caption (Text) carries the transaction type. The save handler branches on it, writes it
''' into Islem_Turu and Aciklama for most types, and passes it to FrmKasalar. A caller must
''' therefore set the caption before the user saves.
''' </summary>
Public Class FrmKasaFisi



    Private uyari As Integer
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        Dim uyari As Integer
        ' The message shows the executable path and the current caption so the user can see which
        ' module will be written. Any answer other than Yes, including closing the box, leaves the
        ' handler before anything touches the database.
        uyari = MsgBox("Uyarı : " & vbCr & "Fis Kayıt Edilecektir. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Kasa\" & Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Fabrikam Soft")
        If uyari <> vbYes Then
            Exit Sub
        End If
        Dim SQL As String
        ' Before any new row is written, every live row (F=0) of this voucher number in the
        ' current company is flagged F='1' and stamped with the user and server time. A re-save
        ' therefore replaces the earlier version instead of adding to it. This must run before the
        ' INSERTs: run after them, it would flag the rows just written. The transaction begun
        ' here stays open across the INSERTs below and is committed only once new live rows exist.
        Dim F As New SqlCommand("SET XACT_ABORT ON BEGIN TRAN " & vbCr & " UPDATE TBLKASAISL   SET F='1',Kullanici=@Kullanici,KayitTarihi=GETDATE() WHERE Islem_No=@Islem_No AND F=0 AND Sirket_Kodu=@Sirket_Kodu", baglanti)
        ' The user name and the company code are read from FrmGiris's text boxes at save time.
        ' Whatever those boxes hold at that moment is what gets stamped on the retired rows and
        ' the new rows.
        F.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
        ' The voucher number is the key that ties the retired rows, the new rows and the final
        ' existence check together. If it is empty, the statement affects the rows whose Islem_No
        ' is empty.
        F.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
        F.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        ' The BEGIN TRAN inside this batch is not closed by it. The connection stays in an open
        ' transaction after this call returns, and that is why the plain INSERT commands below
        ' need no SqlTransaction object to be part of it.
        F.ExecuteNonQuery()
        Try
        ' The branch is picked by exact match on the form caption, including its Turkish letters
        ' and spacing. A caption that matches none of the branches writes no new row, and the
        ' UPDATE above is then rolled back.
        If Text = "Gelir" Then

            ' Every branch writes the same sixteen columns. Tutar is always 0 and F is always 0,
            ' which marks the new row as live. Only Borc or Alacak carries the amount, and the
            ' side chosen per type is what FisBul reads back.
            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
            CMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "Gelir"
            CMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            ' For Gelir, the amount goes into Borc and Alacak is 0. The text box string is handed
            ' to a Money parameter and converted when the command runs. Text that cannot convert,
            ' such as an empty box, throws inside the Try, which rolls everything back and leaves
            ' the form open.
            CMD.Parameters.Add("@Borc", SqlDbType.Money).Value = txttutar.Text
            CMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txtkaynakkasakodu.Text
            CMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txtkaynakkasaadi.Text
            CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            ' KayitTarihi takes the client clock (Now), while the retiring UPDATE above stamps the
            ' server clock (GETDATE()). The two times can therefore differ by the skew between the
            ' machines.
            CMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()

        End If
        ' The captions are distinct, so at most one of these independent If blocks matches even
        ' though none of them uses ElseIf.
        If Text = "Gider" Then

            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
            CMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            ' Gelir and Gider write a literal type and put the user's description in Aciklama. The
            ' other types below write the caption into both Islem_Turu and Aciklama and keep the
            ' description only in Islem_Aciklamasi.
            CMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = "Gider"
            CMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            CMD.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
            ' Gider is the mirror of Gelir: the amount goes into Alacak and Borc is 0. FisBul
            ' accordingly reads Alacak for this type.
            CMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = txttutar.Text
            CMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txtkaynakkasakodu.Text
            CMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txtkaynakkasaadi.Text
            CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()

        End If
        ' This is an opening entry on the debit side. The single row goes to the source cash box
        ' with the amount in Borc.
        If Text = "Acılıs (Borc)" Then
            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
            CMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Text
            ' Aciklama receives the caption here rather than txtaciklama. FisBul loads Aciklama
            ' into the description box, so a reloaded voucher of this type shows the caption
            ' there.
            CMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Text
            CMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            CMD.Parameters.Add("@Borc", SqlDbType.Money).Value = txttutar.Text
            CMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txtkaynakkasakodu.Text
            CMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txtkaynakkasaadi.Text
            CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()
        End If
        ' This is an opening entry on the credit side. It matches the debit opening except that
        ' the amount moves to Alacak.
        If Text = "Acılıs (Alacak)" Then
            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
            CMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Text
            CMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Text
            CMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            CMD.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = txttutar.Text
            CMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txtkaynakkasakodu.Text
            CMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txtkaynakkasaadi.Text
            CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()
        End If
        ' A transfer writes two rows under the same voucher number. The first is for the source
        ' cash box with the amount in Alacak; the second is for the target cash box with the
        ' amount in Borc. For example, moving 250.00 from box A to box B gives row A with
        ' Alacak=250, Borc=0 and row B with Borc=250, Alacak=0.
        If Text = "Virman (Borc)" Then

            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
            CMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Text
            CMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Text
            CMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            CMD.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
            ' The source row carries the amount on the Alacak side. FisBul's Alacak>0 filter
            ' depends on this to find the source box again.
            CMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = txttutar.Text
            CMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txtkaynakkasakodu.Text
            CMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txtkaynakkasaadi.Text
            CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()

            ' The second command is separate because the first has already been executed with the
            ' source box's values. It reuses the same SQL text but sets its own parameters for the
            ' target box.
            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD2 As New SqlClient.SqlCommand(SQL, baglanti)
            CMD2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD2.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD2.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD2.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Text
            CMD2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Text
            CMD2.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            ' On the target row the amount moves to Borc. FisBul's Borc>0 filter uses that to
            ' refill the target boxes. With an amount of 0, neither filter would match either row.
            CMD2.Parameters.Add("@Borc", SqlDbType.Money).Value = txttutar.Text
            CMD2.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            CMD2.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD2.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            ' Only this second row takes the target cash box fields, so the target box must be
            ' filled before a transfer is saved.
            CMD2.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txthedefkasakodu.Text
            CMD2.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txthedefkasaadi.Text
            CMD2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD2.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD2.CommandType = CommandType.Text
            CMD2.ExecuteNonQuery()
        End If
        ' This branch writes exactly the same pair of rows as Virman (Borc): source with Alacak,
        ' target with Borc. Only the caption stored in Islem_Turu and Aciklama differs, and FisBul
        ' handles both captions with the same filters.
        If Text = "Virman (Alacak)" Then
            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
            CMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Text
            CMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Text
            CMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            CMD.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = txttutar.Text
            CMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txtkaynakkasakodu.Text
            CMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txtkaynakkasaadi.Text
            CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()

            ' The target row of this transfer is built the same way as in the branch above, from
            ' the hedef boxes with the amount in Borc.
            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD2 As New SqlClient.SqlCommand(SQL, baglanti)
            CMD2.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD2.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD2.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD2.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Text
            CMD2.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Text
            CMD2.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            CMD2.Parameters.Add("@Borc", SqlDbType.Money).Value = txttutar.Text
            CMD2.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            CMD2.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD2.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD2.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txthedefkasakodu.Text
            CMD2.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txthedefkasaadi.Text
            CMD2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD2.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD2.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD2.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD2.CommandType = CommandType.Text
            CMD2.ExecuteNonQuery()
        End If
        ' This is an exchange-difference entry on the debit side: a single source-box row with the
        ' amount in Borc. K_Farki_D_Turu stays empty here even if the combo box holds a value.
        If Text = "Kur Farkı (Borc)" Then
            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
            CMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Text
            CMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Text
            CMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = ""
            CMD.Parameters.Add("@Borc", SqlDbType.Money).Value = txttutar.Text
            CMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txtkaynakkasakodu.Text
            CMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txtkaynakkasaadi.Text
            CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()
        End If
        ' This is an exchange-difference entry on the credit side, with the amount in Alacak. It
        ' is the only branch that stores the combo box's difference type, so FisBul's reload of
        ' K_Farki_D_Turu restores a value only for this type.
        If Text = "Kur Farkı (Alacak)" Then
            SQL = "INSERT INTO [TBLKASAISL]            ([Tarih]          ,[Islem_No]         ,[Belge_No]        ,[Islem_Turu]       ,[Aciklama]      ,[K_Farki_D_Turu]     ,[Borc]    ,[Alacak]   ,[Tutar]  ,[Islem_Aciklamasi]  ,[Kasa_Kodu]  ,[Kasa_Adi]  ,[Sirket_Kodu]  ,[F]  ,[Kullanici]  ,[KayitTarihi])   VALUES         (@Tarih       ,@Islem_No      ,@Belge_No     ,@Islem_Turu    ,@Aciklama   ,@K_Farki_D_Turu  ,@Borc         ,@Alacak        ,@Tutar       ,@Islem_Aciklamasi      ,@Kasa_Kodu     ,@Kasa_Adi    ,@Sirket_Kodu   ,@F ,@Kullanici  ,@KayitTarihi)  "
            Dim CMD As New SqlClient.SqlCommand(SQL, baglanti)
            CMD.Parameters.Add("@Tarih", SqlDbType.DateTime).Value = DtTarih.Value
            CMD.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
            CMD.Parameters.Add("@Belge_No", SqlDbType.VarChar, 50).Value = TxtBelgeNo.Text
            CMD.Parameters.Add("@Islem_Turu", SqlDbType.VarChar, 50).Value = Text
            CMD.Parameters.Add("@Aciklama", SqlDbType.VarChar, 250).Value = Text
            CMD.Parameters.Add("@K_Farki_D_Turu", SqlDbType.VarChar, 50).Value = CBoxKDF_Turu.Text
            CMD.Parameters.Add("@Borc", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Alacak", SqlDbType.Money).Value = txttutar.Text
            CMD.Parameters.Add("@Tutar", SqlDbType.Money).Value = 0
            CMD.Parameters.Add("@Islem_Aciklamasi", SqlDbType.VarChar, 250).Value = txtaciklama.Text
            CMD.Parameters.Add("@Kasa_Kodu", SqlDbType.VarChar, 50).Value = txtkaynakkasakodu.Text
            CMD.Parameters.Add("@Kasa_Adi", SqlDbType.VarChar, 250).Value = txtkaynakkasaadi.Text
            CMD.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
            CMD.Parameters.Add("@F", SqlDbType.TinyInt).Value = 0
            CMD.Parameters.Add("@Kullanici", SqlDbType.VarChar, 250).Value = FrmGiris.TxtKullaniciAdi.Text
            CMD.Parameters.Add("@KayitTarihi", SqlDbType.DateTime).Value = Now

            CMD.CommandType = CommandType.Text
            CMD.ExecuteNonQuery()
        End If
            ' F still holds its three parameters, and this text uses two of them. The transaction
            ' commits only if a live row now exists for the voucher. For Gelir that is the one new
            ' row; for a transfer it is both rows, so the retired old rows and the new rows become
            ' visible together.
            F.CommandText = "IF EXISTS (SELECT 1 FROM TBLKASAISL WHERE Islem_No=@Islem_No AND F=0 AND Sirket_Kodu=@Sirket_Kodu) COMMIT TRAN ELSE ROLLBACK TRAN"
            F.ExecuteNonQuery()
        Catch
            ' With XACT_ABORT ON, many server errors have already rolled the transaction back,
            ' leaving @@TRANCOUNT at 0. The check stops this cleanup from raising a second error
            ' when no transaction remains open.
            Dim geriAl As New SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK TRAN", baglanti)
            geriAl.ExecuteNonQuery()
            ' Rethrowing keeps the original exception and skips the close and refresh below, so
            ' the form stays open with the user's entries after a failed save.
            Throw
        End Try
        ' This point is reached only after the final COMMIT or ROLLBACK batch ran without an
        ' exception. Yenile is called afterwards so that the list form re-reads TBLKASAISL once
        ' this transaction has ended.
        Me.Close()
        FrmKasaIslemleri.Yenile()
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIslemNo.GotFocus
        ' The label beside the focused field turns blue and the field turns light yellow. The
        ' LostFocus handlers put back black and white; each of these pairs follows the same
        ' pattern.
        Label3.ForeColor = Color.Blue
        txtIslemNo.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIslemNo.LostFocus
        Label3.ForeColor = Color.Black
        txtIslemNo.BackColor = Color.White
    End Sub
    Private Sub DateTimePicker1_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtTarih.GotFocus
        Label4.ForeColor = Color.Blue
        DtTarih.BackColor = Color.LightYellow
    End Sub

    Private Sub DateTimePicker1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtTarih.LostFocus
        Label4.ForeColor = Color.Black
        DtTarih.BackColor = Color.White
    End Sub
    Private Sub TextBox2_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttutar.GotFocus
        Label5.ForeColor = Color.Blue
        txttutar.BackColor = Color.LightYellow

    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttutar.LostFocus
        Label5.ForeColor = Color.Black
        txttutar.BackColor = Color.White
        ' The amount is reformatted to two decimals only if it parses as a number; other text is
        ' left as typed. Under a culture with comma grouping, for example, 1500 becomes 1,500.00.
        ' That formatted string is what the save path later converts into the Money parameters.
        If IsNumeric(txttutar.Text) Then
            txttutar.Text = FormatNumber(txttutar.Text, 2)
        End If
    End Sub
    Private Sub TextBox3_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtaciklama.GotFocus
        Label6.ForeColor = Color.Blue
        txtaciklama.BackColor = Color.LightYellow

    End Sub

    Private Sub TextBox3_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtaciklama.LostFocus
        Label6.ForeColor = Color.Black
        txtaciklama.BackColor = Color.White
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The current caption is copied into FrmKasalar before it is shown, so that form receives
        ' the transaction type of this voucher. It opens as a child of the same MDI parent and
        ' takes focus.
        FrmKasalar.TextBox1.Text = Text
        FrmKasalar.MdiParent = MdiParent
        FrmKasalar.Show()
        FrmKasalar.Focus()
    End Sub
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIptal.Click
        Dim uyari As Integer
        ' Cancelling asks for the same kind of confirmation as saving. On Yes the form simply
        ' closes, and nothing is written to the database.
        uyari = MsgBox("Uyarı : " & vbCr & "Yaptığınız Değişiklikler Kaybolacaktır. Devam Edilsin Mi?" & vbCr & "Dizin : " & vbCr & Application.ExecutablePath & vbCr & "Gecerli Modul : " & "Kasa\" & Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxHelp, "© Fabrikam Soft")
        If uyari <> vbYes Then
            Exit Sub
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' FisBul fills the form from the live rows (F=0) of the given voucher number in the current
    ''' company. It does not set the caption, so the save path's branch still depends on the caption
    ''' the caller gave the form.
    ''' </summary>
    Public Sub FisBul(ByVal islemno As String)
        ' tutar starts at 0 and is passed to the numeric lookup of the matching branch. The
        ' formatted result of that lookup becomes the amount box text.
        Dim tutar As Double
        tutar = 0
        txtIslemNo.Text = islemno
        Dim SQL As String
        ' The first query is parameterised and reads whole rows. The later lookups below are built
        ' as plain SQL strings from the escaped copies.
        SQL = "SELECT * FROM TBLKASAISL WHERE Islem_No=@Islem_No AND Sirket_Kodu=@Sirket_Kodu AND F='0'"
        Dim komut As New SqlCommand(SQL, baglanti)
        komut.Connection = baglanti
        komut.CommandText = SQL
        komut.Parameters.Add("@Islem_No", SqlDbType.VarChar, 50).Value = txtIslemNo.Text
        komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = FrmGiris.txtsubekodu.Text
        Dim drm As SqlDataReader
        drm = komut.ExecuteReader

        ' Single quotes are doubled so each value stays one SQL string literal when it is spliced
        ' into the lookup queries. For example, a voucher number A'1 becomes A''1.
        Dim islemNoSql As String = txtIslemNo.Text.Replace("'", "''")
        Dim subeKoduSql As String = FrmGiris.txtsubekodu.Text.Replace("'", "''")

        ' Only the first live row is read. The fields taken from it (date, document number,
        ' description and difference type) are written identically on both rows of a transfer, so
        ' either row gives the same values. If no live row exists, only the voucher number box
        ' changes.
        If drm.Read Then
            DtTarih.Value = drm("Tarih")
            CBoxKDF_Turu.Text = drm("K_Farki_D_Turu").ToString
            TxtBelgeNo.Text = drm("Belge_No").ToString
            txtaciklama.Text = drm("Aciklama").ToString
            ' The branch is chosen by the Islem_Turu value stored on the row, not by the form
            ' caption. Each branch fills the source box fields and then the amount from whichever
            ' column the save path used for that type.
            If drm("Islem_Turu") = "Kur Farkı (Borc)" Then
                strdeger_al("Select Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txtkaynakkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txtkaynakkasaadi.Text)
                ' A debit exchange-difference row keeps its amount in Borc, so Borc is read back
                ' and formatted to two decimals for the amount box.
                dbldeger_al("SELECT Borc FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Borc", 0, tutar)
                txttutar.Text = FormatNumber(tutar, 2)

            End If
            ' A credit exchange-difference row keeps its amount in Alacak. The difference type for
            ' it was already loaded from K_Farki_D_Turu above.
            If drm("Islem_Turu") = "Kur Farkı (Alacak)" Then
                strdeger_al("Select Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txtkaynakkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txtkaynakkasaadi.Text)
                dbldeger_al("SELECT Alacak FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Alacak", 0, tutar)
                txttutar.Text = FormatNumber(tutar, 2)
            End If
            ' An opening debit entry has one row with the amount in Borc, so the unfiltered lookup
            ' finds that single row.
            If drm("Islem_Turu") = "Acılıs (Borc)" Then
                strdeger_al("Select Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txtkaynakkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txtkaynakkasaadi.Text)
                dbldeger_al("SELECT Borc FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Borc", 0, tutar)
                txttutar.Text = FormatNumber(tutar, 2)

            End If
            ' An opening credit entry reads its amount from Alacak, mirroring the column the save
            ' path wrote.
            If drm("Islem_Turu") = "Acılıs (Alacak)" Then
                strdeger_al("Select Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txtkaynakkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txtkaynakkasaadi.Text)
                dbldeger_al("SELECT Alacak FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Alacak", 0, tutar)
                txttutar.Text = FormatNumber(tutar, 2)
            End If
            ' Gelir was saved with the amount in Borc, so that column is read back here.
            If drm("Islem_Turu").ToString = "Gelir" Then
                strdeger_al("Select Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txtkaynakkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txtkaynakkasaadi.Text)
                dbldeger_al("SELECT Borc FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Borc", 0, tutar)
                txttutar.Text = FormatNumber(tutar, 2)
            End If
            ' Gider was saved with the amount in Alacak, so that column is read back here.
            If drm("Islem_Turu") = "Gider" Then
                strdeger_al("Select Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txtkaynakkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txtkaynakkasaadi.Text)
                dbldeger_al("SELECT Alacak FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0  AND Sirket_Kodu='" & subeKoduSql & "'", "Alacak", 0, tutar)
                txttutar.Text = FormatNumber(tutar, 2)
            End If
            ' A transfer has two live rows, so each lookup is narrowed by the side that holds the
            ' amount. Alacak>0 selects the source row and fills the source boxes; Borc>0 selects
            ' the target row and fills the hedef boxes.
            If drm("Islem_Turu") = "Virman (Alacak)" Then
                strdeger_al("Select Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Alacak>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txtkaynakkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Alacak>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txtkaynakkasaadi.Text)
                strdeger_al("SELECT Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Borc>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txthedefkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Borc>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txthedefkasaadi.Text)
                ' The amount is read from the source row's Alacak. Both rows hold the same amount
                ' on opposite sides, so either row would give the same figure.
                dbldeger_al("SELECT Alacak FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Alacak>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Alacak", 0, tutar)
                txttutar.Text = FormatNumber(tutar, 2)
            End If
            ' Virman (Borc) is read back exactly like Virman (Alacak), because the save path
            ' writes the same two rows for both captions.
            If drm("Islem_Turu") = "Virman (Borc)" Then
                strdeger_al("SELECT Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Alacak>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txtkaynakkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Alacak>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txtkaynakkasaadi.Text)
                strdeger_al("SELECT Kasa_Kodu FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Borc>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Kodu", "", txthedefkasakodu.Text)
                strdeger_al("SELECT Kasa_Adi FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Borc>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Kasa_Adi", "", txthedefkasaadi.Text)
                ' Here the amount is taken from the target row's Borc instead. It equals the
                ' source row's Alacak, because both rows are saved from the same amount box.
                dbldeger_al("SELECT Borc FROM TBLKASAISL WHERE Islem_No='" & islemNoSql & "' AND F=0 AND Borc>0 AND Sirket_Kodu='" & subeKoduSql & "'", "Borc", 0, tutar)
                txttutar.Text = FormatNumber(tutar, 2)
            End If




        End If

        ' The reader is closed only after all lookups have run, so it stays open on baglanti while
        ' those extra queries execute.
        drm.Close()

    End Sub


    Private Sub FrmKasaFisi_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub


End Class

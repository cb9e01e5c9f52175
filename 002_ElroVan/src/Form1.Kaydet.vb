Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Handles BtnKaydet.Click. It asks for confirmation, then runs three separate commands on
    ''' baglanti in a fixed order, in one transaction: the company row, the base currency, then one
    ''' large batch of defaults and the user copy.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        ' Runs before the prompt. This handler reads nothing back from it and goes on to the
        ' prompt unless it throws.
        Sirket_Kodukontrol()
        ' c is appended to most numbering series prefixes in sorgu2. With RowCount 4, c is 3. An
        ' empty grid gives RowCount 0, so c is -1 and prefixes become, for example, 'PRF-1'.
        Dim c As Integer = DataGridView1.RowCount - 1
        ' DefaultButton2 makes No the default button, so pressing Enter does not save. The
        ' MsgBoxResult is stored as its Integer value.
        Dim secim As Integer = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo, "Örnek Bilişim")
        ' No or closing the box skips all the
        ' inserts.
        If secim = vbYes Then


            ' komut6 writes the company row, komut5 the currency rows and komut the remaining
            ' defaults. Each command declares its own @Sirket_Kodu.
            Dim komut As SqlClient.SqlCommand
            ' Declared here and created only after komut6 has run, inside the Try. It gets its own
            ' @Sirket_Kodu parameter because a parameter belongs to one SqlCommand's collection,
            ' so nothing added to komut6 is visible to it. It must be bound to tran before it
            ' runs, because baglanti has a pending local transaction by then.
            Dim komut5 As SqlClient.SqlCommand
            ' Declared without New and assigned from sorgu further down. It is the first of the
            ' three commands to execute and the only one that reads the form's controls, one
            ' parameter per control, except for the company code that all three commands share.
            Dim komut6 As SqlClient.SqlCommand
            ' Holds only the TBLSRKT insert. The currency rows and the remaining defaults are
            ' built in sorgu5 and sorgu2, which are declared inside the Try. Each command
            ' therefore has its own text and its own parameter list, and a name clash between them
            ' does no harm.
            Dim sorgu As String

            ' The column list and the VALUES list must keep the same order and the same count of
            ' 33. Each @name needs a matching Parameters.Add on komut6, or execution fails with a
            ' SqlException.
            sorgu = "INSERT INTO [TBLSRKT] " & _
          "          ([Sirket_Kodu] " & _
          "          ,[Sirket_Adi] " & _
          "          ,[Ad] " & _
          "          ,[Soyad] " & _
          "          ,[Il] " & _
          "          ,[Ilce] " & _
          "          ,[Vergi_Dairesi] " & _
          "          ,[Vergi_D_No] " & _
          "          ,[Adres] " & _
          "          ,[Data_Adres] " & _
          "          ,[Telefon] " & _
          "          ,[Fax] " & _
          "          ,[E_Posta] " & _
          "          ,[Website] " & _
          "          ,[Calisma_Yili] " & _
          "          ,[Resim] " & _
          "          ,[Ch_Sip_Degeri] " & _
          "          ,[Ch_Irs_Degeri] " & _
          "          ,[Ch_OtoServ_Degeri] " & _
          "          ,[Ch_Muay_Degeri] " & _
          "          ,[KSUyarisi] " & _
          "          ,[TETTUyarisi] " & _
          "          ,[SpFisKalemleriDahil] " & _
          "          ,[IrsKalemleriDahil] " & _
          "          ,[OtoServFisKalemleriDahil] " & _
          "          ,[StokKoduGonder] " & _
          "          ,[YedekAdresi1] " & _
          "          ,[YedekAdresi2] " & _
          "          ,[FatKalemleriDahil] " & _
          "          ,[Ebelge_Limit] " & _
          "          ,Efatura_Tasarim " & _
          "          ,Earsiv_Tasarim " & _
          "          ,CariyeIrsaliyeleriDahilEt) " & _
          "    VALUES " & _
          "          (@Sirket_Kodu " & _
          "          ,@Sirket_Adi " & _
          "          ,@Ad " & _
          "          ,@Soyad " & _
          "          ,@Il " & _
          "          ,@Ilce " & _
          "          ,@Vergi_Dairesi " & _
          "          ,@Vergi_D_No " & _
          "          ,@Adres " & _
          "          ,@Data_Adres " & _
          "          ,@Telefon " & _
          "          ,@Fax " & _
          "          ,@E_Posta " & _
          "          ,@Website " & _
          "          ,@Calisma_Yili " & _
          "          ,@Resim " & _
          "          ,@Ch_Sip_Degeri " & _
          "          ,@Ch_Irs_Degeri " & _
          "          ,@Ch_OtoServ_Degeri " & _
          "          ,@Ch_Muay_Degeri " & _
          "          ,@KSUyarisi " & _
          "          ,@TETTUyarisi " & _
          "          ,@SpFisKalemleriDahil " & _
          "          ,@IrsKalemleriDahil " & _
          "          ,@OtoServFisKalemleriDahil " & _
          "          ,@StokKoduGonder " & _
          "          ,@YedekAdresi1  " & _
          "          ,@YedekAdresi2  " & _
          "          ,@FatKalemleriDahil " & _
          "          ,@Ebelge_Limit " & _
          "          ,@Efatura_Tasarim " & _
          "          ,@Earsiv_Tasarim " & _
          "          ,@CariyeIrsaliyeleriDahilEt) "

            ' baglanti must already be open. ExecuteNonQuery on a closed connection throws
            ' InvalidOperationException.
            komut6 = New SqlClient.SqlCommand(sorgu, baglanti)

            ' txtsirket_Kodu is the same control as TxtSirket_Kodu, which Sirket_Kodukontrol
            ' checks, because Visual Basic names are not case-sensitive. With Size 50, the three
            ' commands cut a longer code at the same length when it is sent, so the company row
            ' and every seeded row still carry identical text. For example, a 60-character code is
            ' stored as its first 50 characters in all of them.
            komut6.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = txtsirket_Kodu.Text()
            ' No size is given, so the parameter size follows the length of the text.
            komut6.Parameters.Add("@Sirket_Adi", SqlDbType.VarChar).Value = txtsirketadi.Text()
            ' An empty box is sent as an empty string, not as NULL, because TextBox.Text does not
            ' return Nothing. The same holds for every text parameter below. Size 50 matches @Ad
            ' in Btnduzelt_Click, so a name that fits here also fits when it is edited there.
            komut6.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = txtad.Text()
            ' DataGridView1_Click reads Soyad back without a DBNull check. This insert always
            ' sends a string for it, so a row created here gives that loader a value for this
            ' column and for the other text columns it reads directly.
            komut6.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = txtsoyad.Text()
            ' cboxil.Text is the combo's current text, not necessarily one of its items, so typed
            ' text that is not in the list is stored as typed. cboxil.SelectedIndexChanged looks
            ' up the districts in TBLIL by this same text.
            komut6.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = cboxil.Text()
            ' Only the combo's text is saved. It is not compared here with the districts that were
            ' loaded for @Il, so any text in cboxilce goes into Ilce unchanged.
            komut6.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = cboxilce.Text()
            ' Each text parameter here uses the same type and size as its counterpart in
            ' Btnduzelt_Click. Keeping the two handlers aligned means a value that saves through
            ' this insert also goes through the update unchanged.
            komut6.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = txtvergidairesi.Text()
            ' The tax number is sent as VarChar text, not as a number. A value such as 0123456789
            ' keeps its leading zero, and separators typed into the box are stored as they are.
            komut6.Parameters.Add("@Vergi_D_No", SqlDbType.VarChar, 50).Value = txtvergidno.Text()
            ' Like @Sirket_Adi, this has no explicit size, so the whole address is sent, and only
            ' the width of the Adres column in TBLSRKT limits it. A value longer than the column
            ' raises a server error, and the Catch then rolls back the whole save.
            komut6.Parameters.Add("@Adres", SqlDbType.VarChar).Value = txtadres.Text()
            ' Taken from the combo's text, also with no explicit size. DataGridView1_Click sets
            ' cboxdataadres.Text back from the Data_Adres column without a DBNull check, and this
            ' insert supplies a string for that column.
            komut6.Parameters.Add("@Data_Adres", SqlDbType.VarChar).Value = cboxdataadres.Text()
            ' Phone and fax are free text limited to 50 characters. No format is checked, so
            ' spaces, dashes and brackets are kept exactly as typed.
            komut6.Parameters.Add("@Telefon", SqlDbType.VarChar, 50).Value = txttelefon.Text()
            ' An empty fax box is saved as an empty string. DataGridView1_Click loads that back as
            ' empty text through its direct assignment.
            komut6.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = txtfax.Text()
            ' Size 100 is wider than the other contact fields and matches @E_Posta in
            ' Btnduzelt_Click. This insert sends an empty string rather than NULL, so the NULL
            ' branch that DataGridView1_Click keeps for E_Posta is not what handles an empty
            ' e-mail box saved here.
            komut6.Parameters.Add("@E_Posta", SqlDbType.VarChar, 100).Value = txteposta.Text()
            ' Size 150 is the widest of the contact fields. As with E_Posta, an empty box is
            ' stored as an empty string, which the Website branch of DataGridView1_Click then
            ' shows as blank text.
            komut6.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = txtwebsite.Text()
            ' The text is converted to Int when the command runs. Text that is not a whole number,
            ' including an empty box, makes ExecuteNonQuery throw, and because this is the first
            ' command, nothing is saved.
            komut6.Parameters.Add("@Calisma_Yili", SqlDbType.Int).Value = txtcalismayili.Text()
            ' Resim receives only the text of txtresim, up to 100 characters, as VarChar. Whatever
            ' that text refers to is neither read nor checked here.
            komut6.Parameters.Add("@Resim", SqlDbType.VarChar, 100).Value = txtresim.Text()
            ' Checked maps to the Bit column: True becomes 1 and False becomes 0. The same applies
            ' to the other check boxes below.
            komut6.Parameters.Add("@Ch_Sip_Degeri", SqlDbType.Bit).Value = CheckCh_Sip_Degeri.Checked
            ' Read back into CheckCh_Irs_Degeri by DataGridView1_Click from the column of the same
            ' name, so a saved row shows the same tick when it is selected again.
            komut6.Parameters.Add("@Ch_Irs_Degeri", SqlDbType.Bit).Value = CheckCh_Irs_Degeri.Checked
            ' The control name and the column name differ here: CheckCHOtoServisFisleri feeds
            ' Ch_OtoServ_Degeri. Btnduzelt_Click and DataGridView1_Click use the same pairing, so
            ' renaming the control or the column means changing all three places together.
            komut6.Parameters.Add("@Ch_OtoServ_Degeri", SqlDbType.Bit).Value = CheckCHOtoServisFisleri.Checked
            ' CheckCHMuayeneFisleri is paired with Ch_Muay_Degeri, the same pairing the update
            ' handler and the grid loader use.
            komut6.Parameters.Add("@Ch_Muay_Degeri", SqlDbType.Bit).Value = CheckCHMuayeneFisleri.Checked
            ' The column takes its name from KSUyarisi, and DataGridView1_Click loads it into
            ' CheckKSUyarisi by assigning the cell value straight to Checked, with no DBNull
            ' check. This insert always sends True or False for it.
            komut6.Parameters.Add("@KSUyarisi", SqlDbType.Bit).Value = CheckKSUyarisi.Checked
            ' Same pattern as @KSUyarisi. The flag is stored per company and loaded back into
            ' CheckTETTUyarisi when its grid row is clicked.
            komut6.Parameters.Add("@TETTUyarisi", SqlDbType.Bit).Value = CheckTETTUyarisi.Checked
            ' Checksipfiskalem feeds SpFisKalemleriDahil. DataGridView1_Click sets it after
            ' Checkirskalem, but each check box maps to its own column, so that order does not
            ' matter.
            komut6.Parameters.Add("@SpFisKalemleriDahil", SqlDbType.Bit).Value = Checksipfiskalem.Checked
            ' Checkirskalem feeds IrsKalemleriDahil. It is separate from the Ch_Irs_Degeri flag on
            ' CheckCh_Irs_Degeri above, although the two names are alike.
            komut6.Parameters.Add("@IrsKalemleriDahil", SqlDbType.Bit).Value = Checkirskalem.Checked
            ' CheckSHOtoServisFisleri feeds OtoServFisKalemleriDahil. Don't confuse it with
            ' CheckCHOtoServisFisleri, which goes to Ch_OtoServ_Degeri. The two check boxes differ
            ' only in their third and fourth letters.
            komut6.Parameters.Add("@OtoServFisKalemleriDahil", SqlDbType.Bit).Value = CheckSHOtoServisFisleri.Checked
            ' CheckStokKoduBilgisiGonderilsin maps to StokKoduGonder. The update handler and the
            ' grid loader use the same pairing.
            komut6.Parameters.Add("@StokKoduGonder", SqlDbType.Bit).Value = CheckStokKoduBilgisiGonderilsin.Checked
            ' Both backup address parameters allow up to 500 characters. Longer text is cut to
            ' that size when sent.
            komut6.Parameters.Add("@YedekAdresi1", SqlDbType.VarChar, 500).Value = TxtYedekAdresi1.Text()
            ' An empty box sends an empty string, not NULL. A row saved here with no second backup
            ' address therefore does not reach the NULL branch in DataGridView1_Click that asks
            ' the user to define one.
            komut6.Parameters.Add("@YedekAdresi2", SqlDbType.VarChar, 500).Value = TxtYedekAdresi2.Text()
            ' Checkstharfaturalar feeds FatKalemleriDahil. This is the last check box before
            ' @Ebelge_Limit, the only Money parameter, which Btnduzelt_Click and
            ' DataGridView1_Click also handle.
            komut6.Parameters.Add("@FatKalemleriDahil", SqlDbType.Bit).Value = Checkstharfaturalar.Checked
            ' The text is converted to a decimal when the command runs. Text that doesn't parse,
            ' including an empty box, throws before the company row is written.
            komut6.Parameters.Add("@Ebelge_Limit", SqlDbType.Money).Value = TxtEbelgeLimiti.Text()
            ' Text without parentheses reads the same property as Text() on the lines above. The
            ' design path is limited to 500 characters.
            komut6.Parameters.Add("@Efatura_Tasarim", SqlDbType.VarChar, 500).Value = txtefaturaxslt.Text
            ' This and @Efatura_Tasarim are the last parameters that Btnduzelt_Click and
            ' DataGridView1_Click also handle. Of these handlers, only this insert sets
            ' @CariyeIrsaliyeleriDahilEt, added next. DataGridView1_Click loads both design paths
            ' without a DBNull check, and this insert always sends text for them.
            komut6.Parameters.Add("@Earsiv_Tasarim", SqlDbType.VarChar, 500).Value = txtearsivxslt.Text
            ' This is the last of the 33 parameters. Its position in the column list must match
            ' the VALUES list in sorgu.
            komut6.Parameters.Add("@CariyeIrsaliyeleriDahilEt", SqlDbType.Bit).Value = chkcariyeirsaliyeler.Checked

            ' Text is already the default command type, so this line only restates it.
            komut6.CommandType = CommandType.Text
            ' From here until Commit or Rollback, baglanti has a pending local transaction. Any
            ' command run on it without Transaction set to tran makes SqlClient throw
            ' InvalidOperationException. That is why komut6, komut5 and komut each get
            ' .Transaction = tran before they execute. BeginTransaction itself throws if baglanti
            ' is closed. It also throws if the connection already has a transaction, and that
            ' exception is raised before the Try.
            Dim tran As SqlClient.SqlTransaction = baglanti.BeginTransaction()
            ' The three inserts and the Commit share one Try. A failure in any of them, including
            ' a parameter that fails to convert, reaches the Catch, and the rows that earlier
            ' commands wrote in this transaction are rolled back with the rest.
            Try
            ' The company row goes in before any default rows. If this throws, the handler stops
            ' here, and no currency, series or user rows are written.
            komut6.Transaction = tran
            ' The returned row count is ignored. A server error, such as a constraint on TBLSRKT
            ' if the table has one, raises SqlException here, which the Catch turns into a
            ' rollback and a rethrow.
            komut6.ExecuteNonQuery()

            ' Holds two INSERT statements in one string, so komut5 writes both currency rows in a
            ' single call. If the second statement fails, the first row exists only inside the
            ' transaction until the Catch rolls it back.
            Dim sorgu5 As String

            ' Adds TL with Tur_1 1.0000 and the other rates 0, stamped with the server's
            ' GETDATE(). The symbols 'TL  ' and 'TL   ' differ only in trailing spaces, which SQL
            ' Server ignores in = comparisons.
            sorgu5 = " INSERT [dbo].[TBLDOVKUR] ([Sembol], [Para_Adi], [Tur_1], [Tur_2], [Tur_3], [Tur_4], [Tarih], [Sirket_Kodu], [Hizli_Satis]) VALUES ('TL  ', 'TURK LIRASI', 1.0000, 0.0000, 0.0000, 0.0000, GETDATE(), @Sirket_Kodu, 1) " & _
                                                    " INSERT [dbo].[TBLDOV] ([Sembol], [Para_Adi], [Sirket_Kodu]) VALUES ('TL   ', 'TURK LIRASI', @Sirket_Kodu) "

            ' A new command on the same open connection. It has none of komut6's parameters, so
            ' the only parameter it declares is @Sirket_Kodu, the one name its two statements use.
            komut5 = New SqlClient.SqlCommand(sorgu5, baglanti)
            ' This must be the same text as @Sirket_Kodu in komut6, because the currency rows are
            ' linked to the company only through this value.
            komut5.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = txtsirket_Kodu.Text
            ' Runs only after the company row has been inserted.
            komut5.Transaction = tran
            ' If this throws, the company row from komut6 has been written only inside the open
            ' transaction. The Catch rolls that row back, so no company is left without its
            ' currency rows.
            komut5.ExecuteNonQuery()

            ' sorgu2 is sent as one batch in one round trip, and its statements run in the order
            ' written.
            Dim sorgu2 As String

            ' The new user code is the highest numeric code in TBLKLLNC plus one, so a code left
            ' free by a deleted user is not given twice: with codes 1, 2 and 5 in the table the
            ' code is 6.
            sorgu2 = "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ('STOK KODU', 'STK', '15', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'HIZLI SATIS', '', '0', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ('PORTFOY NO', 'PRF" & c & "', '100', '.', '6', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'CARI FIS NO', 'CFB" & c & "', '836', '.', '3', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'CARI KOD', 'CR" & c & "', '120', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'BANKA HESAPKODU', 'HS" & c & "', '1', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'BANKA KODU', 'B" & c & "', '0', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'BANKA ISLEMNO', 'J" & c & "', '1', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'URUN GRUP KODU', 'U" & c & "', '1', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'URETIM RECETE KODU', 'R" & c & "', '1', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'MASA KODU', 'M" & c & "', '1','.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'SALON KODU', 'S" & c & "', '1', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'EAN8', '', '5512350', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'EAN13', '', '123456789109', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'VARDIYA', 'V" & c & "', '40', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ('STOK GRUP KODU', 'STGRP" & c & "', '1', '.', '6', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'DEPO KODU', 'DP" & c & "', '100', '.', '6', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ('SAYIM FIS NO', 'SYM" & c & "', '200', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'TIG KODU', 'TIG" & c & "', '300', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'CARI HESAP HAREKETLERI FIS NO', 'CHF" & c & "', '500', '.', '3', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'HIZMET KODU', 'HZ" & c & "', '600', '.', '3', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'KASA KODU', 'KS" & c & "', '150', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'KASA ISLEM NO', 'KSL" & c & "', '250', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'SERVIS ISLEM NO', 'ISL" & c & "', '300', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'URETIM NO', 'URT" & c & "', '100', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'VARDIYA', 'V" & c & "', '0', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'SATIS FATURA NO', 'SFN" & c & "', '1', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'ALIM FATURA NO', 'AFN" & c & "', '1', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'STOK HAREKET FIS NO', 'SH" & c & "', '1', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'PLASIYER NO', 'PLS" & c & "', '100', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'CEK SENET BORDRO NO', 'BRD" & c & "', '100', '.', '2', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'ACENTA NO', 'ACT" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'IRSALIYE', '" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'ISLEM NO', '', '0', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'OTOSERVIS ARAC NO', 'OAN" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'MEDIKAL ISLEM NO', 'ISL" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'OTOSERVIS FIS NO', 'OSN" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'DOKTOR NO', 'DR" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'HASTA NO', 'HS" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'MUAYENE NO', 'M" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'HAKEDIS FIS NO', 'HHH" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'VERILEN SIPARIS NO', 'VSN" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'ALINAN SIPARIS NO', 'ASN" & c & "', '1', '', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'SERVIS FIS NO', 'SFN" & c & "', '1', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'BAKIM SOZLESME NO', 'BSN" & c & "', '1', '.', '1', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'VERILEN TEKLIF NO', 'VTN" & c & "', '200', '.', '0', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'ALINAN TEKLIF NO', 'VTN" & c & "', '100', '.', '0', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'YEDIEMIN FIS NO', 'YDMN" & c & "', '200', '.', '0', '6',@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLNO] ([Modul], [Seri], [Kod1], [Ayrac], [Kod2], [Kod2_Basamak_Sayisi], [Sirket_Kodu]) VALUES ( 'YEDIEMIN TARIFE NO', 'YTRF" & c & "', '100', '.', '0', '6',@Sirket_Kodu) " & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('FATURA','ypos','0','','345',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('FATURA','pix','0','','20',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('FATURA','pxl','0','','40',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('FATURA','count','0','','2',@Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'FATURA', 'Ust Font Adı', 0, 'Ms Sans Serif', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('FATURA', 'Ust Font Boyut', 10, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('FATURA', 'Alt Font Adı', 0, 'Ms Sans Serif', 0,@Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('FATURA', 'Alt Font Boyut', 9, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('FATURA', 'Cari Adı Karakter Sınırı', 40, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'FATURA','Adres Karakter Sınırı', 40, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'FATURA','Ust Font Stil', 0, 'Normal', 0,@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'FATURA','Alt Font Stil', 0, 'Normal', 0, @Sirket_Kodu) " & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('IRSALIYE','ypos','0','','345',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('IRSALIYE','pix','0','','20',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('IRSALIYE','pxl','0','','40',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('IRSALIYE','count','0','','2',@Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'IRSALIYE', 'Ust Font Adı', 0, 'Ms Sans Serif', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('IRSALIYE', 'Ust Font Boyut', 10, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('IRSALIYE', 'Alt Font Adı', 0, 'Ms Sans Serif', 0,@Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('IRSALIYE', 'Alt Font Boyut', 9, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('IRSALIYE', 'Cari Adı Karakter Sınırı', 40, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'IRSALIYE','Adres Karakter Sınırı', 40, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'IRSALIYE','Ust Font Stil', 0, 'Normal', 0,@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'IRSALIYE','Alt Font Stil', 0, 'Normal', 0, @Sirket_Kodu) " & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('SIPARIS FISI','ypos','0','','345',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('SIPARIS FISI','pix','0','','20',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('SIPARIS FISI','pxl','0','','40',@Sirket_Kodu)" & _
                     "INSERT INTO [TBLDZYNTXTSABIT] ([Dizayn_Turu],[Deger_Adi],[Degeri],[String_Deger],[Artis_Orani],[Sirket_Kodu]) VALUES('SIPARIS FISI','count','0','','2',@Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'SIPARIS FISI', 'Ust Font Adı', 0, 'Ms Sans Serif', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('SIPARIS FISI', 'Ust Font Boyut', 10, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('SIPARIS FISI', 'Alt Font Adı', 0, 'Ms Sans Serif', 0,@Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('SIPARIS FISI', 'Alt Font Boyut', 9, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ('SIPARIS FISI', 'Cari Adı Karakter Sınırı', 40, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'SIPARIS FISI','Adres Karakter Sınırı', 40, '', 0, @Sirket_Kodu)" & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'SIPARIS FISI','Ust Font Stil', 0, 'Normal', 0,@Sirket_Kodu) " & _
                     "INSERT [dbo].[TBLDZYNTXTSABIT] ( [Dizayn_Turu], [Deger_Adi], [Degeri], [String_Deger], [Artis_Orani], [Sirket_Kodu]) VALUES ( 'SIPARIS FISI','Alt Font Stil', 0, 'Normal', 0, @Sirket_Kodu) " & _
                     "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Cari Adı','50','150',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Cari Adı 2','30','175',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Adres','30','195',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Adres 2','30','215',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Adres (Il/Ilce)','30','228',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Adres 2 (Il/Ilce)','30','238',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Vergi Dairesi','50','273',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Düzenleme Tarihi','650','230',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Fiili Sevk Tarihi','650','251',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Düzenleme Saati','650','271',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Kdv Oranı','520','0',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Ürün Adı','120','0',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Miktar','420','0',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Birim','470','0',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Birim Fiyatı','600','0',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Tutar','700','0',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('FATURA','Cizgi','750','20',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'FATURA','Brüt Toplam (Etiket)', 560, 25,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'FATURA','Brüt Toplam', 700, 25,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'FATURA','Kdv Oranı (Alt)', 560, 70,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'FATURA','Matrah', 50, 21,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Yazıyla Tutar', 50, 40,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Genel Toplam (Etiket)', 560, 70,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Genel Toplam', 700, 70,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Kdv Tutarı (Alt)', 700, 70,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Vergi No', 230, 273,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Ürün Kodu', 27, 0,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Matrahlar Kdv % (Etiket)', 27, 25,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Matrahlar Kdv Tutarı (Etiket)', 127, 25,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Matrahlar Kdv Matrahı (Etiket)', 227, 25,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Matrahlar Kdv %', 27, 25,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Matrahlar Kdv Tutarı', 127, 25,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Matrahlar Kdv Matrahı', 227, 25,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Iskonto Toplam (Etiket)', 560, 40,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Iskonto Toplam ', 700, 40,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Ara Toplam (Etiket)', 560, 55,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Ara Toplam', 700, 55,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Tevkifat Tutarı', 700, 70,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Tevkifat Oranı (Etiket)', 560, 70,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Net Birim Fiyat', 8005, 0,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Net Tutar', 8005, 0,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','BirimFiyatIndirimliKdvHaric', 8005, 0,@Sirket_Kodu)" & _
                      " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Iskonto Oranı', 8005, 0,@Sirket_Kodu)" & _
                      "  INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('FATURA','Tevkifat Nedeni', 27, 25,@Sirket_Kodu) " & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Cari Adı','50','150',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Cari Adı 2','30','175',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Adres','30','195',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Adres 2','30','215',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Adres (Il/Ilce)','30','228',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Adres 2 (Il/Ilce)','30','238',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Vergi Dairesi','50','273',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Düzenleme Tarihi','650','230',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Fiili Sevk Tarihi','650','251',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Düzenleme Saati','650','271',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Kdv Oranı','520','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Ürün Adı','120','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Miktar','420','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Birim','470','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Birim Fiyatı','600','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Tutar','700','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('IRSALIYE','Cizgi','750','20',@Sirket_Kodu)" & _
                    "" & vbTab & "INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'IRSALIYE','Brüt Toplam (Etiket)', 560, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'IRSALIYE','Brüt Toplam', 700, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'IRSALIYE','Kdv Oranı (Alt)', 560, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'IRSALIYE','Matrah', 50, 21,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Yazıyla Tutar', 50, 40,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Genel Toplam (Etiket)', 560, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Genel Toplam', 700, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Kdv Tutarı (Alt)', 700, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Vergi No', 230, 273,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Ürün Kodu', 27, 0,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Matrahlar Kdv % (Etiket)', 27, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Matrahlar Kdv Tutarı (Etiket)', 127, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Matrahlar Kdv Matrahı (Etiket)', 227, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Matrahlar Kdv %', 27, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Matrahlar Kdv Tutarı', 127, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Matrahlar Kdv Matrahı', 227, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Iskonto Toplam (Etiket)', 560, 40,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Iskonto Toplam ', 700, 40,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Ara Toplam (Etiket)', 560, 55,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Ara Toplam', 700, 55,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Tevkifat Tutarı', 700, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Tevkifat Oranı (Etiket)', 560, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Net Birim Fiyat', 8005, 0,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Net Tutar', 8005, 0,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','BirimFiyatIndirimliKdvHaric', 8005, 0,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Iskonto Oranı', 8005, 0,@Sirket_Kodu)" & _
                    "  INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('IRSALIYE','Tevkifat Nedeni', 27, 25,@Sirket_Kodu) " & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Cari Adı','50','150',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Cari Adı 2','30','175',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Adres','30','195',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Adres 2','30','215',@Sirket_Kodu)" & _
                      "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Adres (Il/Ilce)','30','228',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Adres 2 (Il/Ilce)','30','238',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Vergi Dairesi','50','273',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Siparis Fis No','650','200',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Düzenleme Tarihi','650','230',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Fiili Sevk Tarihi','650','251',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Düzenleme Saati','650','271',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Kdv Oranı','520','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Ürün Adı','120','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Miktar','420','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Birim','470','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Birim Fiyatı','600','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Tutar','700','0',@Sirket_Kodu)" & _
                   "" & vbTab & "INSERT INTO [TBLDZYNTXT] ([Dizayn_Turu],[Alan_Adi],[X],[Y],[Sirket_Kodu]) VALUES('SIPARIS FISI','Cizgi','750','20',@Sirket_Kodu)" & _
                    "" & vbTab & "INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'SIPARIS FISI','Brüt Toplam (Etiket)', 560, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'SIPARIS FISI','Brüt Toplam', 700, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'SIPARIS FISI','Kdv Oranı (Alt)', 560, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ( 'SIPARIS FISI','Matrah', 50, 21,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Yazıyla Tutar', 50, 40,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Genel Toplam (Etiket)', 560, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Genel Toplam', 700, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Kdv Tutarı (Alt)', 700, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Vergi No', 230, 273,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Ürün Kodu', 27, 0,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Matrahlar Kdv % (Etiket)', 27, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Matrahlar Kdv Tutarı (Etiket)', 127, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Matrahlar Kdv Matrahı (Etiket)', 227, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Matrahlar Kdv %', 27, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Matrahlar Kdv Tutarı', 127, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Matrahlar Kdv Matrahı', 227, 25,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Iskonto Toplam (Etiket)', 560, 40,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Iskonto Toplam ', 700, 40,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Ara Toplam (Etiket)', 560, 55,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Ara Toplam', 700, 55,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Tevkifat Tutarı', 700, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Tevkifat Oranı (Etiket)', 560, 70,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Net Birim Fiyat', 8005, 0,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Net Tutar', 8005, 0,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','BirimFiyatIndirimliKdvHaric', 8005, 0,@Sirket_Kodu)" & _
                    " INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Iskonto Oranı', 8005, 0,@Sirket_Kodu)" & _
                    "  INSERT  INTO [TBLDZYNTXT] ( [Dizayn_Turu], [Alan_Adi], [X], [Y], [Sirket_Kodu]) VALUES ('SIPARIS FISI','Tevkifat Nedeni', 27, 25,@Sirket_Kodu) " & _
                    "INSERT [dbo].[TBLSTBIRIM] ([Birim], [Birim_Kodu], [Aciklama], [Sirket_Kodu]) VALUES ( 'KG', 'KGM', 'KG', @Sirket_Kodu) " & _
                     " INSERT [dbo].[TBLSTBIRIM] ([Birim], [Birim_Kodu], [Aciklama], [Sirket_Kodu]) VALUES ( 'ADET', 'C62', 'ADET', @Sirket_Kodu) " & _
                     " INSERT [dbo].[TBLSTBIRIM] ([Birim], [Birim_Kodu], [Aciklama], [Sirket_Kodu]) VALUES ( 'KOLI', 'BX', 'KOLI', @Sirket_Kodu) " & _
                     " INSERT [dbo].[TBLSTBIRIM] ([Birim], [Birim_Kodu], [Aciklama], [Sirket_Kodu]) VALUES ('DESTE', '', 'DESTE', @Sirket_Kodu) " & _
                     " INSERT [dbo].[TBLSTBIRIM] ([Birim], [Birim_Kodu], [Aciklama], [Sirket_Kodu]) VALUES ('PAKET', '', 'PAKET', @Sirket_Kodu) " & _
                     " INSERT [dbo].[TBLSTBIRIM] ([Birim], [Birim_Kodu], [Aciklama], [Sirket_Kodu]) VALUES ('CIFT', 'PR', 'CIFT', @Sirket_Kodu) " & _
                     " INSERT [dbo].[TBLSTBIRIM] ([Birim], [Birim_Kodu], [Aciklama], [Sirket_Kodu]) VALUES ('MR', 'MTR', 'METRE', @Sirket_Kodu) " & _
                       " INSERT [dbo].[TBLSTBIRIM] ([Birim], [Birim_Kodu], [Aciklama], [Sirket_Kodu]) VALUES ('LT', 'LTR', 'LITRE', @Sirket_Kodu) " & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('Fatura','','Fatura',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('Faturalar','','Fatura',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('Siparis','','Siparis',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('Irsaliye','','Irsaliye',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('HızlıSatisRprDetay','','Hızlı Satıs',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('HızlıSatisRprGenel','','Hızlı Satıs',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('HızlıSatisRprGunBazlı','','Hızlı Satıs',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('BankHesEks','','Banka',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('BankFisList','','Banka',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('BankKrediList','','Banka',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('BankKrediTakList','','Banka',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('CariEkstre','','Cari',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('CrYas - Borc','','Cari',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('CariHesaplar','','Cari',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('CrYas - Alacak','','Cari',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('DetayliCariEkstre','','Cari',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('CSDrm','','Ceksenetler',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KasaRpr','','Kasa',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KasaEkstre','','Kasa',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('Kasa','','Kasa',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('StokHarRpr','','Stok',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('StMlytRpr','','Stok',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KrRpr','','Stok',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KrRprFatura','','Stok',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('StokIcmal','','Stok',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('StMiktRpr','','Stok',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('CiroRaporuGun','','Hızlı Satıs',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KrRprTarih','','Stok',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KrRprVardiya','','Stok',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('SatilanlarAy','','Hızlı Satıs',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('SatilanlarGun','','Hızlı Satıs',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('SatilanlarYil','','Hızlı Satıs',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('VardiyaSatisRpr','','Hızlı Satıs',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                        " VALUES ('StkCariEkstre','','Cari',@Sirket_Kodu)" & _
                       "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('StokSatısRaporu','','Stok',@Sirket_Kodu) " & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('Teklif','','Teklif',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('FisListesi','','Servis',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('RandevuListesi','','Servis',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('BakımSozListesi','','Servis',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('UretimRaporu','','Uretim',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('MtbktFrm','','Cari',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('SvkytRpr','','Stok',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('TeraziUrnlr','','Stok',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('OtoServisRaporlari','','OtoServis',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('OtoServisKarRapor','','OtoServis',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('OtoServisRapor','','OtoServis',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('MuayeneRaporu','','Tip Merkezi',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('DetaylıMuayeneRaporu','','Tip Merkezi',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('MuayeneDurumRaporu','','Tip Merkezi',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('HakedisRaporu','','Tip Merkezi',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('AcentaRaporu','','Tip Merkezi',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KritikSvyStok','','Stok',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('TETTRpr','','Stok',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KrRprGrupTarih','','Stok',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('KrRprGrupVardiya','','Stok',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLDZYN] ([Dizayn_Adi],[Yazici],[Dizayn_Modul],[Sirket_Kodu]) " & _
                       " VALUES ('HastaGecmisi','','Tip Merkezi',@Sirket_Kodu)" & _
                      "INSERT INTO [TBLPRMTR] " & _
                      "           ([Parametre_Adi],[Parametre_Degeri],[Sirket_Kodu]) " & _
                      " VALUES ('Yaslandırma Gun Sınırı','30',@Sirket_Kodu)" & _
                      "INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'HIZMETNO', N'1', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'MUSTERINO', N'2', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'TESISATNO', N'3', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'TELEFONNO', N'4', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'DISTRIBUTORNO', N'5', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'TICARETSICILNO', N'6', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'TAPDKNO', N'7', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'BAYINO', N'8', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'ABONENO', N'9', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'SAYACNO', N'0', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'EPDKNO', N'10', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'SUBENO', N'11', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'PASAPORTNO', N'12', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'ARACIKURUMETIKET', N'13', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'ARACIKURUMVKN', N'14', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'CIFTCINO', N'15', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'IMALATCINO', N'16', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'DOSYANO', N'17', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'HASTANO', N'18', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'MERSISNO', N'19', @Sirket_Kodu) " & _
                      " INSERT [dbo].[TBLKODLAR] ( [KodAdi], [Degeri], [Sirket_Kodu]) VALUES ( N'URETICINO', N'20', @Sirket_Kodu) " & _
                      " INSERT INTO [dbo].[TBLKDVPRM] ([AL_Kdv_D_H],[ST_Kdv_D_H],[Sirket_Kodu]) VALUES ('Hariç','Hariç',@Sirket_Kodu) " & _
                       " INSERT INTO TBLYETKI " & _
                      " SELECT CAST((SELECT ISNULL(MAX(CASE WHEN Kullanici_kodu NOT LIKE '%[^0-9]%' THEN CAST(Kullanici_kodu as int) END),0) FROM TBLKLLNC) as int)+cast('1' as int) " & _
                      "      ,[Kullanici_Adi] " & _
                      "      ,[Kod] " & _
                      "      ,[Kod_C] " & _
                      "      ,[KodV]   " & _
                      "FROM [TBLYETKI] where Kullanici_Kodu=@Kullanici_Kodu" & _
                      " insert into TBLKLLNC " & _
                      "select  " & _
                      vbTab & vbTab & vbTab & "[Kullanici_Adi] " & _
                      "           ,[Adi_Soyadi] " & _
                      "           ,[E_Posta] " & _
                      "           ,[Parola] " & _
                      "           ,[Aciklama] " & _
                      "           ,[Kullanim_Disi] " & _
                      "           ,[K] " & _
                      "           ,@Sirket_Kodu " & _
                      "           ,[Sol_Tema] " & _
                      "           ,[Ust_Tema] " & _
                      "           ,CAST((SELECT ISNULL(MAX(CASE WHEN Kullanici_kodu NOT LIKE '%[^0-9]%' THEN CAST(Kullanici_kodu as int) END),0) FROM TBLKLLNC) as int)+cast('1' as int) " & _
                      "           ,[FaturaAlanlari] " & _
                      "           ,[StokKartiAlanlari] " & _
                      "           ,[StokListesiAlanlari] " & _
                      "           ,[HizliStokKartiAlanlari] " & _
                      "           ,[SiparisAlanlari] " & _
                      "           ,[IrsaliyeAlanlari] " & _
                      "           ,[YedieminAlanlari]  " & _
                      "from TBLKLLNC where Kullanici_kodu=@Kullanici_Kodu "

            ' The whole default batch runs as one command under the default command timeout of 30
            ' seconds.
            komut = New SqlClient.SqlCommand(sorgu2, baglanti)
            ' The same company code and size as in komut6 and komut5, so the seeded rows match the
            ' company row.
            komut.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = txtsirket_Kodu.Text
            ' If() turns a Nothing user code into an empty string, so the parameter always has a
            ' value.
            komut.Parameters.Add("@Kullanici_Kodu", SqlDbType.VarChar).Value = If(Form70.Kullanicikodu, "")
            ' Writes the series, layouts, units, report designs, parameter, code types, VAT
            ' settings, rights and user in one execution.
            komut.Transaction = tran
            ' Runs the whole default batch. The @Kullanici_Kodu user's TBLYETKI and TBLKLLNC rows
            ' are copied under one new code that the two statements compute the same way. The
            ' TBLYETKI insert runs first, and the subquery inside the TBLKLLNC insert reads the
            ' table before its own row is added, so with numeric codes 1, 2 and 5 both rows get 6.
            ' If no user matches @Kullanici_Kodu, both INSERT ... SELECT statements add zero rows
            ' without an error. A digits-only code too large for int makes the CAST fail, and the
            ' batch throws.
            komut.ExecuteNonQuery()
                ' Makes the rows from komut6, komut5 and komut permanent together. Until this call
                ' they are visible only inside the transaction. If Commit itself throws, control
                ' also passes to the Catch.
                tran.Commit()
            Catch
                ' tran.Connection returns Nothing once the transaction is no longer usable, for
                ' example after the server has already ended it. Calling Rollback at that point
                ' would throw InvalidOperationException and hide the original error, so the check
                ' skips Rollback in that case.
                If tran.Connection IsNot Nothing Then tran.Rollback()
                ' A bare Throw rethrows the same exception object with its original stack trace,
                ' so the failing command's SqlException or conversion error reaches the caller
                ' unchanged. The handler shows no message of its own.
                Throw
            End Try




            ' Reached only when all three commands completed without throwing.
            Goster()
        End If
    End Sub

End Class

Imports System.Data.SqlClient
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataGridYetkiler As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button

    ''' <summary>
    ''' Loads the users whose Sirket_Kodu matches the code on Form70 into DataGridView1 and styles
    ''' the columns. Each save, edit and delete handler calls it at the end so the list shows the
    ''' table again. The column lookups below depend on the column names in the SELECT, so renaming
    ''' a selected column means changing the matching Columns(...) lines as well.
    ''' </summary>
    Public Sub Goster()
        Dim bsource As New BindingSource() : Dim komut As SqlCommand : Dim adabit As SqlDataAdapter : Dim ds As New DataSet : Dim stok As String
        stok = "SELECT [Primary_Key],[Kullanici_kodu],[Kullanici_Adi],[Adi_Soyadi],[E_Posta],[Parola],[Aciklama] FROM TBLKLLNC WHERE Sirket_Kodu=@Sirket_Kodu "
        komut = New SqlCommand(stok, baglanti)
        ' The filter value is read from Form70's text box on every call, so the list follows
        ' whatever company code that form holds at that moment.
        komut.Parameters.AddWithValue("@Sirket_Kodu", Form70.txtsubekodu.Text)
        adabit = New SqlDataAdapter(komut) : adabit.Fill(ds, "TBLSTOK")
        ' Primary_Key stays in the bound data though hidden, because Button4 and Button3 read it
        ' from the current row to target their UPDATE and DELETE.
        bsource.DataSource = ds.Tables("TBLSTOK") : DataGridView1.DataSource = bsource : DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Kullanici_kodu").HeaderText = "Kullanıcı Kodu"
        DataGridView1.Columns("Kullanici_Adi").HeaderText = "Kullanıcı Adı" : DataGridView1.Columns("Kullanici_Adi").Width = 150
        DataGridView1.Columns("Adi_Soyadi").HeaderText = "Adı Soyadı" : DataGridView1.Columns("Adi_Soyadi").Width = 150
        DataGridView1.Columns("E_Posta").HeaderText = "E Posta" : DataGridView1.Columns("E_Posta").Width = 150
        DataGridView1.Columns("Aciklama").HeaderText = "Açıklama" : DataGridView1.Columns("Aciklama").Width = 150
        ' The password column is not hidden; only its text colour changes, so each user's Parola
        ' value is still present in the bound row and cell.
        DataGridView1.Columns("Parola").DefaultCellStyle.ForeColor = Color.White
        DataGridView1.Refresh()
        DataGridView1.Select()
    End Sub
    ''' <summary>
    ''' Filling the list on load lets a row be selected before Button4 or Button3 is used.
    ''' </summary>
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Goster()
    End Sub

    ''' <summary>
    ''' Resets the form for a new user. It clears the inputs, rebuilds DataGridYetkiler with Kod,
    ''' Aciklama and an Onay check box column, and seeds the permission rows. The rows and Onay
    ''' ticks left in that grid are what Button2 and Button4 later write to TBLYETKI.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim bsource As New BindingSource : Dim komut As SqlCommand : Dim adabit As SqlDataAdapter
        Dim ds As New DataSet : Dim kullanici As String
        ' This result is bound to DataGridView2 only until the TBLCRM query below rebinds the same
        ' grid; the loop further down reads only that second binding.
        kullanici = "SELECT * FROM TBLYETKI WHERE Kod='2' ORDER BY Kod ASC"
        Dim komut1 As SqlCommand = New SqlCommand(kullanici, baglanti) : Dim adabit1 As SqlDataAdapter = New SqlDataAdapter(komut1)
        adabit1.Fill(ds, "TBLSTOKBarkod") : bsource.DataSource = ds.Tables("TBLSTOKBarkod") : DataGridView2.DataSource = bsource
        DataGridView2.Refresh()
        ' Clearing both columns and rows makes each click start from an empty grid, so pressing
        ' the button twice does not stack duplicate columns or permission rows.
        DataGridYetkiler.Columns.Clear()
        DataGridYetkiler.Rows.Clear()
        Dim chk As New DataGridViewCheckBoxColumn()
        chk.HeaderText = "Onay"
        chk.Name = "Onay"
        DataGridYetkiler.Columns.Add("Kod", "Kod")
        DataGridYetkiler.Columns.Add("Aciklama", "Açıklama")
        DataGridYetkiler.Columns.Add(chk)
        ' As the save and edit handlers map them, TextBox1 is the user code, TextBox2 the user
        ' name, TextBox3 the password, TextBox4 the e-mail, TextBox5 the description and TextBox6
        ' the full name.
        CheckBox1.Checked = False
        TextBox1.Clear()
        TextBox2.Clear()
        TextBox3.Clear()
        TextBox4.Clear()
        TextBox5.Clear()
        TextBox6.Clear()
        ' Rows.Insert(0, 1) adds one empty row at the top and the next lines fill row 0, so each
        ' later insertion pushes earlier rows down; after both inserts "1" Yönetici sits above "0"
        ' Kullanıcı Girisi.
        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "0"

        DataGridYetkiler.Item("Aciklama", 0).Value = "Kullanıcı Girisi"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Red

        DataGridYetkiler.Rows.Insert(0, 1)
        DataGridYetkiler.Item("Kod", 0).Value = "1"

        DataGridYetkiler.Item("Aciklama", 0).Value = "Yönetici"
        DataGridYetkiler.Rows(0).DefaultCellStyle.ForeColor = Color.Red
        Dim Source As New BindingSource : Dim Komut2 As SqlCommand : Dim AdaBit2 As SqlDataAdapter
        Dim Ds2 As New DataSet : Dim Grid As String
        ' DataGridView2 now holds the TBLCRM rows for Kod '1M0', ordered by Primary_Key, and the
        ' loop below builds a string of code pairs from their Kod_C column.
        Grid = "SELECT * FROM TBLCRM WHERE Kod='1M0' ORDER BY Primary_Key ASC"
        Komut2 = New SqlCommand(Grid, baglanti) : AdaBit2 = New SqlDataAdapter(Komut2)
        AdaBit2.Fill(Ds2, "TBLS") : Source.DataSource = Ds2.Tables("TBLS") : DataGridView2.DataSource = Source
        DataGridView2.Refresh()

        Dim myString21 As String = ""
        ' The loop stops at RowCount - 2, leaving the grid's last row out; with RowCount 3 it
        ' reads rows 0 and 1 only.
        For i2 As Integer = 0 To DataGridView2.RowCount - 2
            ' Kod_C must hold a byte array; a DBNull or a value of another type in that cell fails
            ' this assignment with an exception.
            Dim utfByteArray As Byte() = DataGridView2.Item("Kod_C", i2).Value
            ' The bytes are decoded as ASCII text, and that text is passed to ChrW. Under implicit
            ' conversion ChrW turns the text into an Integer and appends the character with that
            ' code, so text that is not a number throws. For example, bytes spelling "48" append
            ' the character "0".
            myString21 = myString21 & ChrW(System.Text.Encoding.ASCII.GetString(utfByteArray))
        Next

        Dim sayac3 As Integer = Len(myString21) : Dim Grid3 As String
        ' Reads the built string two characters at a time from position 1; "0111" yields "01" then
        ' "11", calling STOK then Cari. With an odd length the final Mid returns one character,
        ' which matches no branch.
        For i3 As Integer = 1 To sayac3 Step 2

            Grid3 = Mid(myString21, i3, 2)
            ' Each matched pair calls the routine in its branch; a pair with no branch is skipped
            ' without notice, and the calls run in the order of the rows in DataGridView2.
            If Grid3 = "01" Then
                STOK()
            ElseIf Grid3 = "11" Then
                Cari()
            ElseIf Grid3 = "20" Then
                Fatura()
            ElseIf Grid3 = "34" Then
                Siparis()
            ElseIf Grid3 = "45" Then
                Ceksenet()
            ElseIf Grid3 = "59" Then
                Kasa()
            ElseIf Grid3 = "63" Then
                Banka()
            ElseIf Grid3 = "81" Then
                KobiYonetimi()
            ElseIf Grid3 = "96" Then
                RestoranYonetimi()


            ElseIf Grid3 = "14" Then
                E_Fatura()
            ElseIf Grid3 = "26" Then
                E_Arsiv()
            ElseIf Grid3 = "23" Then
                TEKLIF()
            ElseIf Grid3 = "74" Then
                SERVIS()
            ElseIf Grid3 = "70" Then
                URETIM()
            ElseIf Grid3 = "23" Then
                TEKLIF()
            ElseIf Grid3 = "74" Then
                SERVIS()
            ElseIf Grid3 = "70" Then
                URETIM()


            ElseIf Grid3 = "27" Then
                Doviz()
            ElseIf Grid3 = "88" Then
                PaketServis()
            ElseIf Grid3 = "72" Then
                HızlıSatıs()
            End If

        Next
    End Sub

    ''' <summary>
    ''' Creates a user after confirmation: it deletes the user's old permission rows, inserts the
    ''' TBLKLLNC record, writes one TBLYETKI row per permission grid row and reloads the list. Each
    ''' ExecuteNonQuery needs baglanti to be open already, unlike Fill, which opens a closed
    ''' connection itself. The statements run one by one with no transaction, so an exception
    ''' partway leaves the earlier ones applied.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim sonuc As Integer = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Kestrel Bilişim")
        If sonuc = vbYes Then


            Dim bsource As New BindingSource : Dim komut2 As SqlCommand : Dim adabit2 As SqlDataAdapter
            Dim ds2 As New DataSet
            Dim bsource1 As New BindingSource : Dim komut1 As SqlCommand : Dim adabit1 As SqlDataAdapter
            Dim ds1 As New DataSet : Dim kullanici As String
            ' Rows with Kod '2' or '3' survive this delete, so those permissions are kept across
            ' saves, while all others for this code and name pair are replaced by the loop below.
            kullanici = "DELETE FROM [TBLYETKI] WHERE Kod NOT IN ('3','2') AND  Kullanici_Kodu=@Kullanici_Kodu AND Kullanici_Adi=@Kullanici_Adi "
            komut1 = New SqlCommand(kullanici, baglanti)
            komut1.Parameters.AddWithValue("@Kullanici_Kodu", TextBox1.Text)
            komut1.Parameters.AddWithValue("@Kullanici_Adi", TextBox2.Text)
            adabit1 = New SqlDataAdapter(komut1) : komut1.ExecuteNonQuery()
            Dim bsource_sayac3 As New BindingSource
            Dim ds_sayac3 As New DataSet : Dim cari As String

            ' Kullanim_Disi, Sol_Tema and Ust_Tema are written as empty strings and K as '0';
            ' Sirket_Kodu comes from Form70, so the new user appears in the list that Goster
            ' filters by the same value.
            cari = "INSERT INTO [TBLKLLNC]  ([Kullanici_Adi],[Adi_Soyadi],[E_Posta],[Parola],[Aciklama],[Kullanim_Disi],[K],[Sirket_Kodu],[Sol_Tema],[Ust_Tema],[Kullanici_kodu])     VALUES  (@Kullanici_Adi,@Adi_Soyadi,@E_Posta,@Parola,@Aciklama,'','0',@Sirket_Kodu,'','',@Kullanici_Kodu)"
            komut2 = New SqlCommand(cari, baglanti)
            komut2.Parameters.AddWithValue("@Kullanici_Adi", TextBox2.Text)
            komut2.Parameters.AddWithValue("@Adi_Soyadi", TextBox6.Text)
            komut2.Parameters.AddWithValue("@E_Posta", TextBox4.Text)
            komut2.Parameters.AddWithValue("@Parola", TextBox3.Text)
            komut2.Parameters.AddWithValue("@Aciklama", TextBox5.Text)
            komut2.Parameters.AddWithValue("@Sirket_Kodu", Form70.txtsubekodu.Text)
            komut2.Parameters.AddWithValue("@Kullanici_Kodu", TextBox1.Text)
            adabit2 = New SqlDataAdapter(komut2) : komut2.ExecuteNonQuery()

            ''''''''''''''''''''''''''''''''''''''''''''''''''''yetkidagıtım'''''''''''''''''''''''''''''

            For I As Integer = 0 To DataGridYetkiler.Rows.Count - 1
                Dim ONAY As Integer
                ' An Onay cell that was never ticked holds Nothing, which compares as False here,
                ' so only explicitly ticked rows store KodV "1".
                If DataGridYetkiler.Rows(I).Cells("Onay").Value = True Then
                    ONAY = 1
                Else
                    ONAY = 0
                End If

                Dim bsource_sayac As New BindingSource
                Dim ds_sayac As New DataSet
                Dim stok_sayac As String

                stok_sayac = "INSERT INTO [TBLYETKI] ([Kullanici_Kodu] ,[Kullanici_Adi] ,[Kod],[KodV]) VALUES (@Kullanici_Kodu,@Kullanici_Adi,@Kod,@KodV)"
                Dim komut_sayac As SqlCommand = New SqlCommand(stok_sayac, baglanti)
                komut_sayac.Parameters.AddWithValue("@Kullanici_Kodu", TextBox1.Text)
                komut_sayac.Parameters.AddWithValue("@Kullanici_Adi", TextBox2.Text)
                ' Kod is taken as text from whatever the grid row holds, and every grid row
                ' produces one insert, ticked or not, with the tick carried only in KodV.
                komut_sayac.Parameters.AddWithValue("@Kod", Convert.ToString(DataGridYetkiler.Item("Kod", I).Value))
                komut_sayac.Parameters.AddWithValue("@KodV", ONAY.ToString())
                Dim adabit_sayac As SqlDataAdapter = New SqlDataAdapter(komut_sayac) : komut_sayac.ExecuteNonQuery()

            Next

            ' Goster re-queries TBLKLLNC so the new user and its Primary_Key are in DataGridView1
            ' for later edits and deletes.
            Goster()

        End If

    End Sub

    ''' <summary>
    ''' Edits the user selected in DataGridView1 using the text box values. The permission delete
    ''' uses the code and name still stored in the selected grid row, before the UPDATE can change
    ''' them. The re-insert loop then uses the new text box values, so the permissions follow a
    ''' renamed user. A current cell must exist in DataGridView1; otherwise CurrentCell is Nothing
    ''' and reading RowIndex throws.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim sonuc As Integer = MsgBox("Kayıt Düzeltilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Kestrel Bilişim")
        If sonuc = vbYes Then

            Dim bsource3 As New BindingSource : Dim komut3 As SqlCommand : Dim adabit3 As SqlDataAdapter
            Dim ds3 As New DataSet : Dim kullanici As String
            kullanici = "DELETE FROM [TBLYETKI] WHERE Kullanici_Kodu=@Kullanici_Kodu AND Kullanici_Adi=@Kullanici_Adi AND Kod NOT IN ('2','3') "
            Dim bsource_sayac3 As New BindingSource
            Dim ds_sayac3 As New DataSet
            Dim komut_sayac3 As SqlCommand = New SqlCommand(kullanici, baglanti)
            komut_sayac3.Parameters.AddWithValue("@Kullanici_Kodu", Convert.ToString(DataGridView1.Item("Kullanici_kodu", DataGridView1.CurrentCell.RowIndex).Value))
            komut_sayac3.Parameters.AddWithValue("@Kullanici_Adi", Convert.ToString(DataGridView1.Item("Kullanici_Adi", DataGridView1.CurrentCell.RowIndex).Value))
            Dim adabit_sayac3 As SqlDataAdapter = New SqlDataAdapter(komut_sayac3) : komut_sayac3.ExecuteNonQuery()

            Dim bsource1 As New BindingSource : Dim komut1 As SqlCommand : Dim adabit1 As SqlDataAdapter
            Dim ds1 As New DataSet : Dim cari As String
            ' The row is located by Primary_Key rather than by user code, so the code itself can
            ' be changed here; Sirket_Kodu is not in the SET list and keeps its stored value.
            cari = "UPDATE [TBLKLLNC]  SET [Kullanici_Adi] = @Kullanici_Adi " & " ,[Adi_Soyadi] = @Adi_Soyadi " & " ,[E_Posta] = @E_Posta " & " ,[Parola] = @Parola " & " ,[Aciklama] = @Aciklama " & " ,[Kullanici_kodu] =@Kullanici_Kodu " & " WHERE Primary_Key=@Primary_Key"
            komut1 = New SqlCommand(cari, baglanti)
            komut1.Parameters.AddWithValue("@Kullanici_Adi", TextBox2.Text)
            komut1.Parameters.AddWithValue("@Adi_Soyadi", TextBox6.Text)
            komut1.Parameters.AddWithValue("@E_Posta", TextBox4.Text)
            komut1.Parameters.AddWithValue("@Parola", TextBox3.Text)
            komut1.Parameters.AddWithValue("@Aciklama", TextBox5.Text)
            komut1.Parameters.AddWithValue("@Kullanici_Kodu", TextBox1.Text)
            ' Convert.ToString turns the key into text, and AddWithValue sends it as a string
            ' parameter for the comparison with Primary_Key.
            komut1.Parameters.AddWithValue("@Primary_Key", Convert.ToString(DataGridView1.Item("Primary_Key", DataGridView1.CurrentCell.RowIndex).Value))
            adabit1 = New SqlDataAdapter(komut1) : komut1.ExecuteNonQuery()



            ' The same per-row insert as in Button2: with the Kod '2' and '3' rows kept by the
            ' delete above, every grid row is written again, with KodV 1 for a ticked row and 0
            ' otherwise.
            For I As Integer = 0 To DataGridYetkiler.Rows.Count - 1
                Dim ONAY As Integer
                If DataGridYetkiler.Rows(I).Cells("Onay").Value = True Then
                    ONAY = 1
                Else
                    ONAY = 0
                End If

                Dim bsource_sayac As New BindingSource
                Dim ds_sayac As New DataSet
                Dim stok_sayac As String

                stok_sayac = "INSERT INTO [TBLYETKI] ([Kullanici_Kodu] ,[Kullanici_Adi] ,[Kod],[KodV]) VALUES (@Kullanici_Kodu,@Kullanici_Adi,@Kod,@KodV)"
                Dim komut_sayac As SqlCommand = New SqlCommand(stok_sayac, baglanti)
                komut_sayac.Parameters.AddWithValue("@Kullanici_Kodu", TextBox1.Text)
                komut_sayac.Parameters.AddWithValue("@Kullanici_Adi", TextBox2.Text)
                komut_sayac.Parameters.AddWithValue("@Kod", Convert.ToString(DataGridYetkiler.Item("Kod", I).Value))
                komut_sayac.Parameters.AddWithValue("@KodV", ONAY.ToString())
                Dim adabit_sayac As SqlDataAdapter = New SqlDataAdapter(komut_sayac) : komut_sayac.ExecuteNonQuery()


            Next

            ' Reloading picks up the edited values, since DataGridView1 otherwise still shows the
            ' data from the last Goster call.
            Goster()

        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected user after confirmation. It first removes the user's TBLYETKI rows
    ''' other than Kod '2' and '3', matched by the code and name in the selected grid row, then the
    ''' TBLKLLNC row by Primary_Key. Like Button4, it needs a current cell in DataGridView1.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim soru As Integer = MsgBox("Kullanıcı Silinecektir. Devam Edilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Kestrel Bilişim")
            If soru = vbYes Then
                Dim bsource1 As New BindingSource : Dim Komut1 As SqlCommand : Dim adabit1 As SqlDataAdapter
                Dim ds1 As New DataSet
                Dim bsource4 As New BindingSource : Dim Komut4 As SqlCommand : Dim adabit4 As SqlDataAdapter
                Dim ds4 As New DataSet : Dim kullanici, sorguk As String
                kullanici = "DELETE FROM [TBLYETKI] WHERE Kod NOT IN ('3','2') AND Kullanici_Kodu=@Kullanici_Kodu AND Kullanici_Adi=@Kullanici_Adi "
                Dim komut_sayac11 As SqlCommand = New SqlCommand(kullanici, baglanti)
                komut_sayac11.Parameters.AddWithValue("@Kullanici_Kodu", Convert.ToString(DataGridView1.Item("Kullanici_kodu", DataGridView1.CurrentCell.RowIndex).Value))
                komut_sayac11.Parameters.AddWithValue("@Kullanici_Adi", Convert.ToString(DataGridView1.Item("Kullanici_Adi", DataGridView1.CurrentCell.RowIndex).Value))
                Dim adabit_sayac11 As SqlDataAdapter = New SqlDataAdapter(komut_sayac11) : komut_sayac11.ExecuteNonQuery()
                ' The user row goes after its permission rows; both statements take their values
                ' from the same selected row, before anything reloads the grid.
                sorguk = "DELETE FROM TBLKLLNC WHERE Primary_Key=@Primary_Key"
                Komut4 = New SqlCommand(sorguk, baglanti)
                Komut4.Parameters.AddWithValue("@Primary_Key", Convert.ToString(DataGridView1.Item("Primary_Key", DataGridView1.CurrentCell.RowIndex).Value))
                adabit4 = New SqlDataAdapter(Komut4) : Komut4.ExecuteNonQuery()


            End If
            ' Goster runs whether or not the deletion was confirmed, so answering No still
            ' refreshes the list.
            Goster()
    End Sub
End Class

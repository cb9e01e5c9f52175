' Handles the company card on Form1. Clicking a grid row fills the edit controls. The edit button
' writes those controls back to that TBLSRKT row, and the delete button removes the row together
' with the rows carrying its company code in the listed tables. Both write actions ask for
' confirmation with No as the default and then call Goster. Choosing a province reloads the
' district list through DataGridView2, and leaving the company code box checks the code against
' stored ones, with the form field uyarildimi allowing one warning per edit.
Imports System.Data.SqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs only after a Yes answer. Both keys are read from the current grid row, so the deleted
    ''' company is the highlighted row, not whatever the edit boxes currently show.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click


        Dim msg As Integer = MsgBox("Sirket Bilgilerinin Silinmesi Önerilmez.Devam Edilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Örnek Yazılım")
        ' DefaultButton2 makes No the default, so pressing Enter on the
        ' prompt does not go ahead.
        If msg = vbYes AndAlso DataGridView1.CurrentRow IsNot Nothing Then
            Dim b As New BindingSource
            Dim sorgu As SqlCommand
            Dim da As SqlDataAdapter
            Dim ds As New DataSet
            Dim cmd As String
            ' This is one batch: the TBLSRKT row is removed by its grid primary key, and every
            ' other table is cleared by the company code of the same grid row. Both parameters
            ' are declared once and shared by all the statements.
            cmd = ("DELETE FROM [TBLSRKT]  WHERE Primary_Key=@Primary_Key" & " DELETE FROM tblno WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM tbldov WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM tbldovkur WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM TBLDZYNTXTSABIT WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM TBLDZYNTXT WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM TBLDZYN WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM TBLPRMTR WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM TBLKODLAR WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM TBLKDVPRM WHERE Sirket_Kodu=@Sirket_Kodu " & " DELETE FROM TBLKLLNC WHERE Sirket_Kodu=@Sirket_Kodu ")
            ' The command uses the shared baglanti connection without opening it, so that
            ' connection has to be open already or ExecuteNonQuery throws.
            sorgu = New SqlCommand(cmd, baglanti)
            ' A row must be current in DataGridView1. With an empty grid CurrentRow is Nothing and
            ' the batch is not run.
            sorgu.Parameters.Add("@Primary_Key", SqlDbType.Int).Value = DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value
            ' Sirket_Kodu comes from the grid cell, so the deletes match the stored code rather
            ' than any edited text in TxtSirket_Kodu.
            sorgu.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = DataGridView1.Item("Sirket_Kodu", DataGridView1.CurrentRow.Index).Value
            da = New SqlDataAdapter(sorgu)
            sorgu.ExecuteNonQuery()
            ' Goster is reached only after the whole batch returns; an exception from any
            ' statement leaves the method before this call.
            Goster()
        End If
    End Sub
    ''' <summary>
    ''' Writes every edit control back into the TBLSRKT row whose Primary_Key is in the current grid
    ''' row, including Sirket_Kodu itself. The other tables keyed by company code are not changed
    ''' here.
    ''' </summary>
    Private Sub Btnduzelt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDuzelt.Click
        Dim msg As Integer = MsgBox("Sirket Bilgilerinin Düzeltilmesi Önerilmez.Devam Edilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "Örnek Yazılım")
        If msg = vbYes Then

            Dim cmd As String
            cmd = "  UPDATE [TBLSRKT]  SET [Sirket_Kodu] = @Sirket_Kodu      ,[Sirket_Adi] = @Sirket_Adi      ,[Ad] = @Ad      ,[Soyad] = @Soyad      ,[Il] = @Il      ,[Ilce] = @Ilce      ,[Vergi_Dairesi] = @Vergi_Dairesi      ,[Vergi_D_No] = @Vergi_D_No      ,[Adres] = @Adres      ,[Data_Adres] = @Data_Adres      ,[Telefon] = @Telefon      ,[Fax] = @Fax      ,[E_Posta] = @E_Posta      ,[Website] = @Website      ,[Calisma_Yili] = @Calisma_Yili      ,[Resim] = @Resim      ,[Ch_Sip_Degeri] = @Ch_Sip_Degeri      ,[Ch_Irs_Degeri] = @Ch_Irs_Degeri      ,[Ch_OtoServ_Degeri] = @Ch_OtoServ_Degeri      ,[Ch_Muay_Degeri] = @Ch_Muay_Degeri      ,[KSUyarisi] = @KSUyarisi      ,[TETTUyarisi] = @TETTUyarisi      ,[SpFisKalemleriDahil] = @SpFisKalemleriDahil      ,[IrsKalemleriDahil] = @IrsKalemleriDahil      ,[OtoServFisKalemleriDahil] = @OtoServFisKalemleriDahil      ,[StokKoduGonder] = @StokKoduGonder      ,[YedekAdresi1] = @YedekAdresi1      ,[YedekAdresi2] = @YedekAdresi2      ,[FatKalemleriDahil] = @FatKalemleriDahil      ,[Ebelge_Limit] = @Ebelge_Limit      ,[Efatura_Tasarim] = @Efatura_Tasarim      ,[Earsiv_Tasarim] = @Earsiv_Tasarim  WHERE Primary_Key=@Primary_Key "

            Dim cmd2 As New SqlCommand(cmd, baglanti)

            ' Sized string parameters cap what is sent: with size 50, a 60-character entry goes
            ' out as its first 50 characters, while the unsized ones take the full text length.
            cmd2.Parameters.Add("@Sirket_Kodu", SqlDbType.VarChar, 50).Value = TxtSirket_Kodu.Text
            cmd2.Parameters.Add("@Sirket_Adi", SqlDbType.VarChar).Value = TxtSirketAdi.Text
            cmd2.Parameters.Add("@Ad", SqlDbType.VarChar, 50).Value = txtad.Text
            cmd2.Parameters.Add("@Soyad", SqlDbType.VarChar, 50).Value = txtsoyad.Text
            cmd2.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = cboxil.Text
            cmd2.Parameters.Add("@Ilce", SqlDbType.VarChar, 50).Value = cboxilce.Text
            cmd2.Parameters.Add("@Vergi_Dairesi", SqlDbType.VarChar, 50).Value = txtvergidairesi.Text
            cmd2.Parameters.Add("@Vergi_D_No", SqlDbType.VarChar, 50).Value = txtvergidno.Text
            cmd2.Parameters.Add("@Adres", SqlDbType.VarChar).Value = txtadres.Text
            cmd2.Parameters.Add("@Data_Adres", SqlDbType.VarChar).Value = cboxdataadres.Text
            cmd2.Parameters.Add("@Telefon", SqlDbType.VarChar, 50).Value = txttelefon.Text
            cmd2.Parameters.Add("@Fax", SqlDbType.VarChar, 50).Value = txtfax.Text
            cmd2.Parameters.Add("@E_Posta", SqlDbType.VarChar, 100).Value = txteposta.Text
            cmd2.Parameters.Add("@Website", SqlDbType.VarChar, 150).Value = txtwebsite.Text
            ' Raw text goes into an Int parameter and is converted only when the command runs, so
            ' text such as 12a makes ExecuteNonQuery throw and no column is updated.
            cmd2.Parameters.Add("@Calisma_Yili", SqlDbType.Int).Value = txtcalismayili.Text
            cmd2.Parameters.Add("@Resim", SqlDbType.VarChar, 100).Value = txtresim.Text
            ' Bit parameters take the Checked Boolean directly, storing True as 1 and False as 0.
            cmd2.Parameters.Add("@Ch_Sip_Degeri", SqlDbType.Bit).Value = CheckCh_Sip_Degeri.Checked
            cmd2.Parameters.Add("@Ch_Irs_Degeri", SqlDbType.Bit).Value = CheckCh_Irs_Degeri.Checked
            cmd2.Parameters.Add("@Ch_OtoServ_Degeri", SqlDbType.Bit).Value = CheckCHOtoServisFisleri.Checked
            cmd2.Parameters.Add("@Ch_Muay_Degeri", SqlDbType.Bit).Value = CheckCHMuayeneFisleri.Checked
            cmd2.Parameters.Add("@KSUyarisi", SqlDbType.Bit).Value = CheckKSUyarisi.Checked
            cmd2.Parameters.Add("@TETTUyarisi", SqlDbType.Bit).Value = CheckTETTUyarisi.Checked
            cmd2.Parameters.Add("@SpFisKalemleriDahil", SqlDbType.Bit).Value = Checksipfiskalem.Checked
            cmd2.Parameters.Add("@IrsKalemleriDahil", SqlDbType.Bit).Value = Checkirskalem.Checked
            cmd2.Parameters.Add("@OtoServFisKalemleriDahil", SqlDbType.Bit).Value = CheckSHOtoServisFisleri.Checked
            cmd2.Parameters.Add("@StokKoduGonder", SqlDbType.Bit).Value = CheckStokKoduBilgisiGonderilsin.Checked
            cmd2.Parameters.Add("@YedekAdresi1", SqlDbType.VarChar, 500).Value = TxtYedekAdresi1.Text
            cmd2.Parameters.Add("@YedekAdresi2", SqlDbType.VarChar, 500).Value = TxtYedekAdresi2.Text
            cmd2.Parameters.Add("@FatKalemleriDahil", SqlDbType.Bit).Value = Checkstharfaturalar.Checked
            ' TxtEbelgeLimiti normally holds the two-decimal text written by DataGridView1_Click.
            ' It is converted to Money only at execution, so non-numeric text fails the whole
            ' update.
            cmd2.Parameters.Add("@Ebelge_Limit", SqlDbType.Money).Value = TxtEbelgeLimiti.Text
            cmd2.Parameters.Add("@Efatura_Tasarim", SqlDbType.VarChar, 500).Value = txtefaturaxslt.Text
            cmd2.Parameters.Add("@Earsiv_Tasarim", SqlDbType.VarChar, 500).Value = txtearsivxslt.Text
            ' The target row is read from the grid when the button is clicked. If the selection
            ' moved after the boxes were filled, the values land on the newly selected row.
            cmd2.Parameters.Add("@Primary_Key", SqlDbType.Int).Value = DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value


            cmd2.CommandType = CommandType.Text

            cmd2.ExecuteNonQuery()
            Goster()


        End If
    End Sub

    ''' <summary>
    ''' Reloads cboxilce with the districts of the chosen province. TBLIL rows matching cboxil.Text
    ''' are bound to DataGridView2, then each row's Ilce cell is copied into the combo. A province
    ''' with no rows leaves the list empty.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboxil.SelectedIndexChanged
        Dim i As Integer
        Dim b As New BindingSource
        Dim sorgu As SqlCommand
        Dim da As SqlDataAdapter
        Dim ds As New DataSet
        Dim cmd As String
        cmd = ("SELECT Ilce FROM TBLIL WHERE Il=@Il")
        sorgu = New SqlCommand(cmd, baglanti)
        sorgu.Parameters.Add("@Il", SqlDbType.VarChar, 50).Value = cboxil.Text
        da = New SqlDataAdapter(sorgu)
        da.Fill(ds, "TBLilCe")
        b.DataSource = ds.Tables("TBLilCe")
        DataGridView2.DataSource = b
        DataGridView2.Refresh()
        ' Clearing first stops districts of the previous province from mixing in. b.Count is the
        ' filled row count, so three districts give indexes 0 to 2.
        cboxilce.Items.Clear()
        For i = 0 To b.Count - 1
            cboxilce.Items.Add(DataGridView2.Item("Ilce", i).Value)
        Next
    End Sub

    ''' <summary>
    ''' Copies the current grid row into the edit controls, guarded by RowCount so an empty grid
    ''' does nothing. Only Website, E_Posta and the two backup addresses are checked for NULL before
    ''' assignment.
    ''' </summary>
    Private Sub DataGridView1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.Click
        If DataGridView1.RowCount > 0 Then
            TxtSirket_Kodu.Text = DataGridView1.Item("Sirket_Kodu", DataGridView1.CurrentRow.Index).Value
            TxtSirketAdi.Text = DataGridView1.Item("Sirket_Adi", DataGridView1.CurrentRow.Index).Value
            txtad.Text = DataGridView1.Item("Ad", DataGridView1.CurrentRow.Index).Value
            txtsoyad.Text = DataGridView1.Item("Soyad", DataGridView1.CurrentRow.Index).Value
            txtvergidairesi.Text = DataGridView1.Item("Vergi_Dairesi", DataGridView1.CurrentRow.Index).Value
            txtvergidno.Text = DataGridView1.Item("Vergi_D_No", DataGridView1.CurrentRow.Index).Value
            txttelefon.Text = DataGridView1.Item("Telefon", DataGridView1.CurrentRow.Index).Value
            txtfax.Text = DataGridView1.Item("Fax", DataGridView1.CurrentRow.Index).Value
            txtadres.Text = DataGridView1.Item("Adres", DataGridView1.CurrentRow.Index).Value
            txtcalismayili.Text = DataGridView1.Item("Calisma_Yili", DataGridView1.CurrentRow.Index).Value
            txtresim.Text = DataGridView1.Item("Resim", DataGridView1.CurrentRow.Index).Value
            If Not IsDBNull(DataGridView1.Item("Website", DataGridView1.CurrentRow.Index).Value) Then
                txtwebsite.Text = DataGridView1.Item("Website", DataGridView1.CurrentRow.Index).Value
            Else
                txtwebsite.Text = ""
            End If
            If Not IsDBNull(DataGridView1.Item("E_Posta", DataGridView1.CurrentRow.Index).Value) Then
                txteposta.Text = DataGridView1.Item("E_Posta", DataGridView1.CurrentRow.Index).Value
            Else
                txteposta.Text = ""
            End If
            ' Il is set before Ilce, so if setting the province text fires the district reload,
            ' which clears cboxilce, the district text is written after that reload.
            cboxil.Text = DataGridView1.Item("Il", DataGridView1.CurrentRow.Index).Value
            cboxilce.Text = DataGridView1.Item("Ilce", DataGridView1.CurrentRow.Index).Value
            cboxdataadres.Text = DataGridView1.Item("Data_Adres", DataGridView1.CurrentRow.Index).Value
            CheckCh_Sip_Degeri.Checked = DataGridView1.Item("Ch_Sip_Degeri", DataGridView1.CurrentRow.Index).Value
            CheckCh_Irs_Degeri.Checked = DataGridView1.Item("Ch_Irs_Degeri", DataGridView1.CurrentRow.Index).Value
            CheckCHOtoServisFisleri.Checked = DataGridView1.Item("Ch_OtoServ_Degeri", DataGridView1.CurrentRow.Index).Value
            CheckCHMuayeneFisleri.Checked = DataGridView1.Item("Ch_Muay_Degeri", DataGridView1.CurrentRow.Index).Value
            CheckKSUyarisi.Checked = DataGridView1.Item("KSUyarisi", DataGridView1.CurrentRow.Index).Value
            CheckTETTUyarisi.Checked = DataGridView1.Item("TETTUyarisi", DataGridView1.CurrentRow.Index).Value
            Checkirskalem.Checked = DataGridView1.Item("IrsKalemleriDahil", DataGridView1.CurrentRow.Index).Value
            Checksipfiskalem.Checked = DataGridView1.Item("SpFisKalemleriDahil", DataGridView1.CurrentRow.Index).Value
            CheckSHOtoServisFisleri.Checked = DataGridView1.Item("OtoServFisKalemleriDahil", DataGridView1.CurrentRow.Index).Value
            CheckStokKoduBilgisiGonderilsin.Checked = DataGridView1.Item("StokKoduGonder", DataGridView1.CurrentRow.Index).Value
            ' When a backup address is NULL the box is cleared, and the user is asked to
            ' define one.
            If Not IsDBNull(DataGridView1.Item("YedekAdresi1", DataGridView1.CurrentRow.Index).Value) Then
                TxtYedekAdresi1.Text = DataGridView1.Item("YedekAdresi1", DataGridView1.CurrentRow.Index).Value
            Else
                TxtYedekAdresi1.Text = ""
                MsgBox("Yedek Adresi 1 Tanımlayınız", , "Sirket Kartı")
            End If
            If Not IsDBNull(DataGridView1.Item("YedekAdresi2", DataGridView1.CurrentRow.Index).Value) Then
                TxtYedekAdresi2.Text = DataGridView1.Item("YedekAdresi2", DataGridView1.CurrentRow.Index).Value
            Else
                TxtYedekAdresi2.Text = ""
                MsgBox("Yedek Adresi 2 Tanımlayınız", , "Sirket Kartı")
            End If
            Checkstharfaturalar.Checked = DataGridView1.Item("FatKalemleriDahil", DataGridView1.CurrentRow.Index).Value
            ' FormatNumber shows the limit with two decimals: 1500 becomes 1500.00, apart from any
            ' digit grouping the current culture adds.
            TxtEbelgeLimiti.Text = FormatNumber(DataGridView1.Item("Ebelge_Limit", DataGridView1.CurrentRow.Index).Value, 2)
            txtefaturaxslt.Text = DataGridView1.Item("Efatura_Tasarim", DataGridView1.CurrentRow.Index).Value
            txtearsivxslt.Text = DataGridView1.Item("Earsiv_Tasarim", DataGridView1.CurrentRow.Index).Value
        End If
    End Sub
    ''' <summary>
    ''' Leaving the box runs the duplicate check, which does nothing while uyarildimi is already
    ''' True.
    ''' </summary>
    Private Sub TxtSirket_Kodu_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSirket_Kodu.LostFocus

        Sirket_Kodukontrol()
    End Sub


    Private Sub TxtSirket_Kodu_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSirket_Kodu.TextChanged
        ' Any edit clears the warned flag, so the next LostFocus checks the new code again.
        uyarildimi = False

    End Sub
    ''' <summary>
    ''' Warns at most once per edit. For example, typing an existing code shows the message, paints
    ''' the box red and sets uyarildimi. Tabbing in and out again without editing skips the check,
    ''' and changing the text re-arms it. An empty box is never checked.
    ''' </summary>
    Public Sub Sirket_Kodukontrol()
        Dim uyari As String
        If Len(TxtSirket_Kodu.Text) > 0 And uyarildimi = False Then
            ' The typed code has its single quotes doubled before being placed in the SQL text.
            ' Both sides of the comparison drop trailing spaces on the stored column, so a stored
            ' AB followed by spaces still matches a typed AB.
            strdeger_al("Select RTRIM(Sirket_Kodu) AS Sirket_Kodu From TBLSRKT where RTRIM(Sirket_Kodu)='" & Replace(TxtSirket_Kodu.Text, "'", "''") & "' ", "Sirket_Kodu", "-1", uyari)
            ' The code counts as taken only when uyari comes back equal to the typed text. Any
            ' other value resets the colours to white and black.
            If TxtSirket_Kodu.Text = uyari Then
                MsgBox(TxtSirket_Kodu.Text & " NO DAHA ONCE KAYIT EDILMISTIR, LUTFEN DEGISTIRINIZ", MsgBoxStyle.Critical)
                TxtSirket_Kodu.BackColor = Color.Red
                TxtSirket_Kodu.ForeColor = Color.Black
                uyarildimi = True
            Else
                uyarildimi = False
                TxtSirket_Kodu.BackColor = Color.White
                TxtSirket_Kodu.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' The form is maximized on Shown, after it is first displayed.
    ''' </summary>
    Private Sub Form1_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.WindowState = FormWindowState.Maximized

    End Sub


End Class

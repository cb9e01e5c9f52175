Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reloads every TBLSRKT row into a new DataSet on each call, so unsaved grid edits are
    ''' dropped.
    ''' </summary>
    Sub Goster()
        Dim adp As SqlClient.SqlDataAdapter
        Dim ds As New DataSet
        Dim str As String
        Dim cmd As SqlClient.SqlCommand
        Dim bs As New BindingSource

        str = "SELECT * FROM TBLSRKT"
        ' baglanti is a connection shared at form level; Fill opens it if it is closed and leaves
        ' it as it found it.
        cmd = New SqlClient.SqlCommand(str, baglanti)
        adp = New SqlClient.SqlDataAdapter(cmd)
        adp.Fill(ds, "TBLSTOK") 'dataset'
        bs.DataSource = ds.Tables("TBLSTOK")
        ' Binding generates the grid's columns from the table, so the name lookups below only work
        ' after this line and each name must match a column that SELECT * returns.
        DataGridView1.DataSource = bs


        DataGridView1.Columns("Sirket_Kodu").HeaderText = "Şirket Kodu"
        DataGridView1.Columns("Sirket_Adi").HeaderText = "Şirket Adı"
        DataGridView1.Columns("Vergi_Dairesi").HeaderText = "Vergi Dairesi"
        DataGridView1.Columns("Vergi_D_No").HeaderText = "Vergi Numarası"
        DataGridView1.Columns("Data_Adres").HeaderText = "Data Adres"
        DataGridView1.Columns("Calisma_Yili").HeaderText = "Çalışma Yılı"
        ' Hidden columns stay in the bound table, so their values can still be read through the
        ' row data.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Ch_Sip_Degeri").Visible = False
        DataGridView1.Columns("Ch_Irs_Degeri").Visible = False
        DataGridView1.Columns("Ch_OtoServ_Degeri").Visible = False
        DataGridView1.Columns("Ch_Muay_Degeri").Visible = False
        DataGridView1.Columns("SpFisKalemleriDahil").Visible = False
        DataGridView1.Columns("IrsKalemleriDahil").Visible = False
        DataGridView1.Columns("FatKalemleriDahil").Visible = False
        DataGridView1.Columns("OtoServFisKalemleriDahil").Visible = False
        DataGridView1.Columns("KSUyarisi").Visible = False
        DataGridView1.Columns("TETTUyarisi").Visible = False

        ' These widths and header texts are set again on every call because each call rebinds the
        ' grid and rebuilds its columns.
        DataGridView1.Columns("Sirket_Adi").Width = 300
        DataGridView1.Columns("Adres").Width = 300

        DataGridView1.Refresh()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKapat.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Resets the entry fields for a new company record, then fills defaults taken from Form70 and
    ''' the current year.
    ''' </summary>
    Private Sub Btnyeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYeni.Click
        TxtSirket_Kodu.Clear()
        TxtSirketAdi.Clear()

        txtvergidairesi.Clear()
        txtvergidno.Clear()
        txttelefon.Clear()
        txtfax.Clear()
        txtadres.Clear()
        txtcalismayili.Clear()
        txtresim.Clear()
        txtwebsite.Clear()
        txteposta.Clear()
        cboxil.Text = ""
        cboxilce.Text = ""
        ' This clearing is overridden by the assignment from Form70 further down; only that later
        ' value remains.
        cboxdataadres.Text = ""

        ' The number is converted implicitly to the text "-1".
        TxtEbelgeLimiti.Text = -1
        CheckCh_Sip_Degeri.Checked = False
        CheckCh_Irs_Degeri.Checked = False
        CheckKSUyarisi.Checked = False
        CheckTETTUyarisi.Checked = False
        Checkirskalem.Checked = False
        Checksipfiskalem.Checked = False
        Checkstharfaturalar.Checked = False
        CheckCHMuayeneFisleri.Checked = False
        CheckCHOtoServisFisleri.Checked = False
        CheckSHOtoServisFisleri.Checked = False
        CheckStokKoduBilgisiGonderilsin.Checked = False

        txtefaturaxslt.Clear()
        txtearsivxslt.Clear()
        txtad.Clear()
        txtsoyad.Clear()

        cboxdataadres.Text = Form70.txtsirket.Text
        ' The year number is converted implicitly to text, so a new record defaults to the current
        ' year.
        txtcalismayili.Text = Now.Year

        ' Starts empty so the text box gets an empty string unless strdeger_al writes a value into
        ' it.
        Dim yedekadres As String = ""
        ' Doubling single quotes keeps a branch code that contains an apostrophe from ending the
        ' SQL literal. RTRIM lets stored codes with trailing spaces still match.
        strdeger_al("Select YedekAdresi1  From TBLSRKT where RTRIM(Sirket_Kodu)='" & Replace(Form70.txtsubekodu.Text, "'", "''") & "' ", "YedekAdresi1", Application.ExecutablePath, yedekadres)
        ' Copies whatever strdeger_al left in yedekadres into the backup-address box.
        TxtYedekAdresi1.Text = yedekadres
    End Sub


End Class

' Lets the user tick customer accounts of the current branch in a grid, collects their mobile
' numbers into a comma-separated list and sends one message to all of them through an SMS web
' service. The form loads the branch's SMS credentials and sender name from the database on load,
' and the send and balance calls reuse them. Ticking a checkbox commits the edit at once, which
' fires the end-edit handler that rebuilds the number list in the text box.
Imports System.Data.SqlClient
Public Class SMSGondermeFormu

    Dim smsservis As New OztekWebServis.OztekSmsWebService

    ''' <summary>
    ''' Credential fields are filled by SmsAyarlariniGetir during Load and read later by
    ''' gonder_Click.
    ''' </summary>
    Dim KNo As String
    Dim KAdi As String
    Dim Sifre As String
    Dim Orjinator As String
    ''' <summary>
    ''' Built with a comma before every number, for example ",5321112233,5441234567", and trimmed
    ''' before display.
    ''' </summary>
    Dim numaralar As String

    ''' <summary>
    ''' Passing "*" lists every account of the branch; any other value filters on that account code.
    ''' </summary>
    Public Sub Carileri_Getir(ByVal carikodu As String)
        Dim sorgu As String
        If carikodu = "*" Then
            sorgu = "SELECT Cari_Adi,Cep_Telefonu FROM TBLCARI WHERE   Sirket_Kodu=@Sirket_Kodu  ORDER BY Cari_Adi ASC"
        Else
            sorgu = "SELECT Cari_Adi,Cep_Telefonu FROM TBLCARI WHERE Cari_Kod=@Cari_Kod AND  Sirket_Kodu=@Sirket_Kodu  ORDER BY Cari_Adi ASC"
        End If

        ' Clearing first means a reload does not add a second checkbox column next to the one
        ' inserted below.
        DataGridView1.Columns.Clear()

        Dim tablo As New DataSet
        Dim benimSource As New BindingSource

        Dim komut As New SqlCommand(sorgu, baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        If carikodu <> "*" Then
            komut.Parameters.AddWithValue("@Cari_Kod", If(carikodu, ""))
        End If
        Dim benimAdaptor As New SqlDataAdapter(komut)
        benimAdaptor.Fill(tablo, "TBLCARI")
        benimSource.DataSource = tablo.Tables("TBLCARI")
        Me.DataGridView1.DataSource = benimSource
        Dim kolonId As New DataGridViewCheckBoxColumn
        With kolonId
            .HeaderText = ""
            .Name = "StIrsSec"
        End With
        DataGridView1.Columns.Insert(0, kolonId)

        DataGridView1.Columns("StIrsSec").Width = 50
        DataGridView1.Columns("Cari_Adi").HeaderText = "Cari Adı"
        DataGridView1.Columns("Cep_Telefonu").HeaderText = "Cep Telefonu"

        DataGridView1.Refresh()
    End Sub

    Private Sub DataGridView1_CurrentCellDirtyStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridView1.CurrentCellDirtyStateChanged
        ' Commits a checkbox click immediately, so CellEndEdit runs and NumaralariGetir sees the
        ' new tick without the user leaving the cell.
        If DataGridView1.IsCurrentCellDirty Then
            If TypeOf DataGridView1.CurrentCell Is DataGridViewCheckBoxCell Then
                DataGridView1.EndEdit()
            End If
        End If
    End Sub
    Public Sub NumaralariGetir()
        numaralar = ""
        Dim numara As String
        For i = 0 To DataGridView1.Rows.Count - 1

            If DataGridView1.Item("StIrsSec", i).Value = Boolean.TrueString Then
                ' Rows with a blank phone are skipped even when ticked.
                If Trim(Convert.ToString(DataGridView1.Item("Cep_Telefonu", i).Value)) <> "" Then
                    ' A leading zero is dropped and spaces removed, so "0532 111 22 33" becomes
                    ' "5321112233".
                    If Strings.Left(Trim(DataGridView1.Item("Cep_Telefonu", i).Value), 1) = "0" Then
                        numara = Trim(DataGridView1.Item("Cep_Telefonu", i).Value.ToString.Remove(0, 1).Replace(" ", ""))
                    Else
                        numara = Trim(DataGridView1.Item("Cep_Telefonu", i).Value.ToString.Replace(" ", ""))
                    End If

                    numaralar = numaralar & "," & numara
                End If

            End If
        Next
        Try
            ' Drops that first comma; with no numbers the string is empty and the box is
            ' cleared.
            txtnumaralar.Text = If(numaralar.Length > 0, numaralar.Remove(0, 1), "")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        Call NumaralariGetir()
    End Sub

    Private Sub gonder_Click(sender As Object, e As EventArgs) Handles gonder.Click
        Dim dil As String = "Normal"
        If turkce.Checked Then
            dil = "Turkce"
        End If
        ' The service's reply text is shown as is in the answer box.
        cevap.Text = smsservis.TekSmsiBirdenCokNumarayaGonder(KNo, KAdi, Sifre, txtOrjinator.Text, txtnumaralar.Text, mesaj.Text, "", "", dil)
    End Sub

    Private Sub SMSGondermeFormu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run first, because the balance query below needs the credentials it loads.
        Call SmsAyarlariniGetir()
        txtOrjinator.Text = Orjinator

        Dim Bakiye As String = smsservis.UyeBilgisiSorgula(KNo, KAdi, Sifre).Trim
        ' The service separates lines with "<br>", so these are turned into line breaks for the
        ' text box.
        txtBakiye.Text = Bakiye.Replace("<br>", Environment.NewLine)
    End Sub

    Private Sub SmsAyarlariniGetir()
        Dim komut As New SqlCommand("SELECT K_No,K_Adi,Sifre,Orjinator FROM TBLSMSAYR WHERE Sirket_Kodu=@Sirket_Kodu", baglanti)
        komut.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Dim ayarlar As New DataTable
        Dim adaptor As New SqlDataAdapter(komut)
        adaptor.Fill(ayarlar)
        ' Only the first settings row is used; with no row every credential becomes an empty
        ' string.
        If ayarlar.Rows.Count > 0 Then
            Dim satir As DataRow = ayarlar.Rows(0)
            KNo = Convert.ToString(satir("K_No"))
            KAdi = Convert.ToString(satir("K_Adi"))
            Sifre = Convert.ToString(satir("Sifre"))
            Orjinator = Convert.ToString(satir("Orjinator"))
        Else
            KNo = ""
            KAdi = ""
            Sifre = ""
            Orjinator = ""
        End If
    End Sub
End Class

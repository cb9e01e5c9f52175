' Lets the user assign an installed printer to a document type, stored as TBLPRNTR rows for the
' branch code held in Form70.txtsubekodu. On load it fills the printer combo and calls Goster to
' bind the branch's rows to the grid. Save, delete and edit each ask for confirmation, run one
' parameterized command on the shared baglanti connection, then call Goster again. Delete and edit
' find their row through the hidden Primary_Key column of the grid's current row, so Goster must
' have bound the grid first. ExecuteNonQuery needs baglanti to be open already, while Fill opens
' and closes a closed connection by itself.
Imports System.Data.SqlClient
Imports System.Drawing.Printing

Public Class FrmYazicilar
    Private Sub FrmYazicilar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lists the printer names installed on this machine.
        For Each printer As String In PrinterSettings.InstalledPrinters
            CBoxYazici.Items.Add(printer)
        Next
        Goster()
    End Sub


    Private Sub BtnYeni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYeni.Click
        ' Only clears the inputs and touches no record, so the next Save inserts whatever is
        ' entered afterwards.
        CBoxBelgeTur.Text = ""
        CBoxYazici.Text = ""

    End Sub

    Private Sub BtnKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKaydet.Click
        Dim cevap As Integer
        ' vbDefaultButton2 makes No the default button, so pressing Enter cancels the write.
        cevap = MsgBox("Kayıt Edilsin Mi?", vbQuestion + vbYesNo + vbDefaultButton2, "Örnek Bilişim")
        If cevap = vbYes Then
            Dim bilgi As New BindingSource
            Dim Komut As SqlCommand
            Dim VeriAdaptor As SqlDataAdapter
            Dim VeriSeti As New DataSet
            Dim Sorgu As String


            ' Sirket_Kodu comes from Form70, so the new row falls inside Goster's filter and shows
            ' up after the reload. No check for an existing entry with the same type is made here.
            Sorgu = "INSERT INTO [TBLPRNTR] ([Tur],[Yazıcı],[Sirket_Kodu]) VALUES (" _
                           & "@Tur," _
                           & "@Yazici," _
                           & "@Sirket_Kodu)"


            Komut = New SqlCommand(Sorgu, baglanti)
            Komut.Parameters.AddWithValue("@Tur", CBoxBelgeTur.Text)
            Komut.Parameters.AddWithValue("@Yazici", CBoxYazici.Text)
            Komut.Parameters.AddWithValue("@Sirket_Kodu", Form70.txtsubekodu.Text)
            VeriAdaptor = New SqlDataAdapter(Komut)
            Komut.ExecuteNonQuery()
            Goster()
        End If

    End Sub

    Private Sub BtnSil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSil.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim cevap As Integer
        cevap = MsgBox("Secili Kayıt Silinecektir.Devam Edilsin Mi?", vbQuestion + vbYesNo + vbDefaultButton2, "Örnek Bilişim")
        If cevap = vbYes Then
            Dim bilgi As New BindingSource
            Dim Komut As SqlCommand
            Dim VeriAdaptor As SqlDataAdapter
            Dim VeriSeti As New DataSet
            Dim Sorgu As String


            ' The key alone selects the row, and the grid only holds rows of the current branch.
            Sorgu = "DELETE FROM [TBLPRNTR] " & _
                                    " WHERE Primary_Key=@Primary_Key"


            Komut = New SqlCommand(Sorgu, baglanti)
            ' CurrentRow is Nothing when the grid has no rows, so the handler returns early unless a
            ' row is selected.
            Komut.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            VeriAdaptor = New SqlDataAdapter(Komut)
            Komut.ExecuteNonQuery()
            Goster()
        End If

    End Sub

    Private Sub BtnDuzelt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDuzelt.Click
        If DataGridView1.CurrentRow Is Nothing Then Exit Sub
        Dim cevap As Integer
        cevap = MsgBox("Secili Kayıt Duzeltilecektir.Devam Edilsin Mi?", vbQuestion + vbYesNo + vbDefaultButton2, "Örnek Bilişim")
        If cevap = vbYes Then
            Dim bilgi As New BindingSource
            Dim Komut As SqlCommand
            Dim VeriAdaptor As SqlDataAdapter
            Dim VeriSeti As New DataSet
            Dim Sorgu As String


            ' Sets type and printer from the current combo texts but leaves Sirket_Kodu as it is,
            ' so the row stays in the same branch's list.
            Sorgu = "UPDATE  [TBLPRNTR] " & _
                                    " SET [Tur] = @Tur," & _
                                    "[yazıcı] = @Yazici " & _
                                   " WHERE Primary_Key=@Primary_Key"

            Komut = New SqlCommand(Sorgu, baglanti)
            Komut.Parameters.AddWithValue("@Tur", CBoxBelgeTur.Text)
            Komut.Parameters.AddWithValue("@Yazici", CBoxYazici.Text)
            ' A hidden column still carries its value, so the key can be read by column name and
            ' row index.
            Komut.Parameters.AddWithValue("@Primary_Key", DataGridView1.Item("Primary_Key", DataGridView1.CurrentRow.Index).Value)
            VeriAdaptor = New SqlDataAdapter(Komut)
            Komut.ExecuteNonQuery()
            Goster()
        End If

    End Sub

    Private Sub BtnKapat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKapat.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Called at load and after each write, so the grid shows the saved entries.
    ''' </summary>
    Sub Goster()
        Dim bilgi As New BindingSource
        Dim Komut As SqlCommand
        Dim VeriAdaptor As SqlDataAdapter
        Dim VeriSeti As New DataSet
        Dim Sorgu As String

        Sorgu = "SELECT * FROM TBLPRNTR " & _
                "WHERE Sirket_Kodu=@Sirket_Kodu"

        Komut = New SqlCommand(Sorgu, baglanti)
        Komut.Parameters.AddWithValue("@Sirket_Kodu", Form70.txtsubekodu.Text)
        VeriAdaptor = New SqlDataAdapter(Komut)
        ' A new DataSet is built on each call, so the grid is rebound to fresh rows instead of
        ' gaining duplicates.
        VeriAdaptor.Fill(VeriSeti, "TBLPRNTR")
        bilgi.DataSource = VeriSeti.Tables("TBLPRNTR")
        DataGridView1.DataSource = bilgi
        ' These lookups rely on SELECT * returning columns with exactly these names.
        DataGridView1.Columns("Primary_Key").Visible = False
        DataGridView1.Columns("Sirket_Kodu").Visible = False

        ' Only Tur gets a custom header. The other visible columns keep their database names.
        DataGridView1.Columns("Tur").HeaderText = " Belge Türü"
        DataGridView1.Refresh()

    End Sub

End Class

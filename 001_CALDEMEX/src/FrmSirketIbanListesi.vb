''' <summary>
''' Lists the bank accounts of the company whose code is in FrmGiris.txtsubekodu and lets the user
''' pick one for the sales invoice form. Loading fills the grid from TBLSRKTBNK, hides the key and
''' company columns and sets the widths of the rest. A double-click copies the chosen account's
''' fields across and hides this form.
''' </summary>
Public Class FrmSirketIbanListesi
    Private Sub FrmSirketIbanListesi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim SQLQuery As String
        Dim BindingSource1 As New BindingSource
        Dim ds As New DataSet
        SQLQuery = "SELECT * FROM TBLSRKTBNK WHERE Sirket_kodu=@SirketKodu"
        Dim komut As New SqlClient.SqlCommand(SQLQuery, baglanti)
        komut.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim da As New SqlClient.SqlDataAdapter(komut)
        da.Fill(ds, "TBLSRKTBNK")
        BindingSource1.DataSource = ds.Tables("TBLSRKTBNK")
        DataGridIban.DataSource = BindingSource1
        DataGridIban.Columns("Primary_Key").Visible = False
        DataGridIban.Columns("Sirket_Kodu").Visible = False
        DataGridIban.Columns("Iban").Width = 250
        DataGridIban.Columns("Banka_Adi").Width = 170
        DataGridIban.Columns("Sube_Adi").Width = 170
        DataGridIban.Columns("Para_Birimi").Width = 120
        DataGridIban.Refresh()
    End Sub

    Private Sub DataGridIban_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridIban.CellDoubleClick
        ' All four values come from the current row and are written into the default
        ' FrmSatisFaturasi instance, and then this form is hidden rather than closed.
        FrmSatisFaturasi.txtIban.Text = DataGridIban("Iban", DataGridIban.CurrentCell.RowIndex).Value
        FrmSatisFaturasi.txtBankaAdi.Text = DataGridIban("Banka_Adi", DataGridIban.CurrentCell.RowIndex).Value
        FrmSatisFaturasi.txtSubeAdi.Text = DataGridIban("Sube_Adi", DataGridIban.CurrentCell.RowIndex).Value
        FrmSatisFaturasi.txtParaBirimi.Text = DataGridIban("Para_Birimi", DataGridIban.CurrentCell.RowIndex).Value
        Me.Hide()
    End Sub
End Class

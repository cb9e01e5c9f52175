' Sets up the form on load: every date picker shows the current time, a currency combo box is
' filled with the company's currency symbols, and the salesperson combo box is bound with nothing
' selected. The currency symbols reach ComboBox1 through DataGridView5, which is bound to the
' query result and then read cell by cell. The focus handlers highlight the account text boxes and
' their labels.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class FrmVerilenVadeFarkiFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub FrmVerilenVadeFarkiFaturasi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dtfaturatarihi.Value = Now
        DtIrsaliyeTarihi.Value = Now
        DtOdemeTarihi.Value = Now
        DtTasimaTarihi.Value = Now
        DtSiparisTarihi.Value = Now
        ' TextBox2 keeps only the time part of the invoice date that was just set.
        TextBox2.Text = Format(Dtfaturatarihi.Value, "HH:mm:ss")
        Dovizleri_Getir()

        CboxPlasiyer.DataSource = Plasiyerler()
        CboxPlasiyer.DisplayMember = "Plasiyer_Adi"
        CboxPlasiyer.ValueMember = "Plasiyer_Kodu"
        ' An index of -1 leaves no salesperson chosen until the user picks one.
        CboxPlasiyer.SelectedIndex = -1
    End Sub
    Sub Dovizleri_Getir()
        Dim ii As Integer
        Dim PaketSayisi As Integer
        Dim BindingSource1 As New BindingSource
        Dim DSet As New DataSet
        Dim Select_Command As SqlCommand
        Dim Data_Adt As SqlDataAdapter
        Dim Komut As String = "SELECT Sembol FROM TBLDOVKUR WHERE Sirket_Kodu=@Sirket_Kodu"
        Select_Command = New SqlCommand(Komut, baglanti)
        ' The company filter comes from the login form's branch code box.
        Select_Command.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
        Data_Adt = New SqlDataAdapter(Select_Command)
        Data_Adt.Fill(DSet, "TBLilCARI")
        BindingSource1.DataSource = DSet.Tables("TBLilCARI")
        DataGridView5.DataSource = BindingSource1
        Me.DataGridView5.Refresh()
        ComboBox1.Items.Clear()
        ComboBox1.Items.Clear()
        ' This is the last row index: with no rows it is -1, so the loop does not run.
        PaketSayisi = BindingSource1.Count - 1



        ' Symbols are read from the grid cells, so the grid must already be bound, as done above.
        For ii = 0 To PaketSayisi Step +1
            ComboBox1.Items.Add(DataGridView5.Item("Sembol", ii).Value)
        Next

        ' Index 0 is selected only when the company has a symbol; with no rows there is no index
        ' 0 and the assignment would throw.
        If ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0

    End Sub


    Private Sub TextBox6_GotFocus(sender As Object, e As EventArgs) Handles txtcarikod.GotFocus
        txtcarikod.BackColor = Color.LightYellow
        Label8.ForeColor() = Color.Blue
    End Sub

    Private Sub TextBox7_GotFocus(sender As Object, e As EventArgs) Handles txtcariadi.GotFocus
        txtcariadi.BackColor = Color.LightYellow
        Label7.ForeColor() = Color.Blue
    End Sub
End Class

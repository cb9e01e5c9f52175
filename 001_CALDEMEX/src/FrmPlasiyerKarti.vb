' Lists, adds, deletes and edits TBLPLSYR rows for the company code in FrmGiris.txtsubekodu, using
' a grid as the list and two text boxes as the editor. Goster reloads the grid and forgets the
' remembered row; it runs when the form is shown and after each save, delete and edit. A new
' record gets its code from Numara_Getir and is written by BtnKaydet. CellClick must run before
' BtnDuzelt, because the edit needs the old code and key that CellClick stores.
Imports System.Data.SqlClient

Public Class FrmPlasiyerKarti
    ''' <summary>
    ''' BtnYeni fills seri, kod1, ayrac and kod2 through Numara_Getir, then joins them into the code
    ''' and passes them on to Numara_Kaydet.
    ''' </summary>
    Dim seri As String
    Dim kod1 As String
    Dim ayrac As String
    Dim kod2 As String
    ''' <summary>
    ''' Holds the code the row had when it was clicked. The edit uses it to find dependent rows by
    ''' the old code after TxtPlasiyerKodu has been changed. Only the grid's CellClick sets it;
    ''' Goster clears it. eskipk holds the primary key of the same clicked row.
    ''' </summary>
    Dim eskiplskod As String
    Dim eskipk As Object
    ''' <summary>
    ''' Reloads the grid from the database and drops any remembered row, so BtnDuzelt does nothing
    ''' until a row is clicked again.
    ''' </summary>
    Public Sub Goster()

        eskipk = Nothing
        eskiplskod = Nothing
        Dim bindingsource As New BindingSource()
        Dim data As New DataSet()
        ' Only rows of the current company are listed; the same company code is written on insert
        ' and used to filter the dependent updates in BtnDuzelt.
        Dim sql As String = "SELECT * FROM TBLPLSYR WHERE Sirket_Kodu=@SirketKodu"

        Dim command As New SqlCommand(sql, baglanti)
        command.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
        Dim adapter As New SqlDataAdapter(command)
        adapter.Fill(data, "TBLPLS")

        bindingsource.DataSource = data.Tables("TBLPLS")

        DataGridListe.DataSource = bindingsource


        ' Columns are looked up by their database names, so renaming a column in TBLPLSYR makes
        ' these lookups return Nothing and the lines throw.
        DataGridListe.Columns("Plasiyer_Kodu").HeaderText = "Plasiyer Kodu"
        DataGridListe.Columns("Plasiyer_Adi").HeaderText = "Plasiyer Adı"

        DataGridListe.Columns("Primary_Key").Visible = False
        DataGridListe.Columns("Sirket_Kodu").Visible = False

        DataGridListe.Columns("Plasiyer_Kodu").Width = 100
        DataGridListe.Columns("Plasiyer_Adi").Width = 250

        DataGridListe.Refresh()

    End Sub

    Private Sub BtnKapat_Click(sender As Object, e As EventArgs) Handles BtnKapat.Click
        Me.Close()

    End Sub

    Private Sub BtnYeni_Click(sender As Object, e As EventArgs) Handles BtnYeni.Click
        ' Switches the form into new-record mode: only BtnKaydet stays usable, so the grid cannot
        ' change the text boxes while a code is being assigned.
        DataGridListe.Enabled = False
        BtnDuzelt.Enabled = False
        BtnKaydet.Enabled = True
        BtnYeni.Enabled = False
        BtnSil.Enabled = False

        TxtPlasiyerKodu.Clear()
        TxtPlasiyerAdi.Clear()


        Numara_Getir("PLASIYER NO", FrmGiris.txtsubekodu.Text, seri, kod1, ayrac, kod2)
        ' For example, seri "PL", kod1 "0", ayrac "-" and kod2 "15" give the code "PL0-15".
        TxtPlasiyerKodu.Text = seri & kod1 & ayrac & kod2
        ' This runs straight away, before the user confirms the save. If the save is declined,
        ' this call has still been made.
        Numara_Kaydet(seri, CLng(kod1), ayrac, CLng(kod2), "PLASIYER NO", FrmGiris.txtsubekodu.Text)
    End Sub

    Private Sub BtnKaydet_Click(sender As Object, e As EventArgs) Handles BtnKaydet.Click
        Dim dialog As Integer

        dialog = MsgBox("Kayıt Edilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Cyletix Yazılım")

        ' MsgBox returns a MsgBoxResult, and it is compared with DialogResult.Yes. The test works
        ' because both enums give Yes the value 6.
        If dialog = DialogResult.Yes Then

            Dim bindingsource As New BindingSource()
            Dim data As New DataSet()
            Dim sql As String = " INSERT INTO [TBLPLSYR] " & vbCr &
                               "           ([Plasiyer_Kodu] " & vbCr &
                               "           ,[Plasiyer_Adi] " & vbCr &
                               "           ,[Sirket_Kodu]) " & vbCr &
                               "     VALUES " & vbCr &
                               "           (@PlasiyerKodu " & vbCr &
                               "           ,@PlasiyerAdi " & vbCr &
                               "           ,@SirketKodu) "

            Dim command As New SqlCommand(sql, baglanti)
            command.Parameters.AddWithValue("@PlasiyerKodu", TxtPlasiyerKodu.Text)
            command.Parameters.AddWithValue("@PlasiyerAdi", TxtPlasiyerAdi.Text)
            command.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim adapter As New SqlDataAdapter(command)

            ' The insert sends the code, the name and the company code. The adapter above is never
            ' used to run it.
            command.ExecuteNonQuery()

            ' The buttons and the grid are restored only when the user answers Yes. After a No,
            ' the form stays in new-record mode with only BtnKaydet usable.
            BtnDuzelt.Enabled = True
            BtnKaydet.Enabled = False
            BtnYeni.Enabled = True
            BtnSil.Enabled = True
            DataGridListe.Enabled = True

            Goster()
        End If


    End Sub

    ''' <summary>
    ''' Deletes the grid's current row by its Primary_Key. It does not use eskipk, so it works on
    ''' whatever row is current, even one reached without a click.
    ''' </summary>
    Private Sub BtnSil_Click(sender As Object, e As EventArgs) Handles BtnSil.Click
        Dim dialog As Integer

        dialog = MsgBox("Secili Kayıt Silinecektir.Devam Edilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Cyletix Yazılım")

        If dialog = DialogResult.Yes Then

            Dim bindingsource As New BindingSource()
            Dim data As New DataSet()
            Dim sql As String = "DELETE FROM [TBLPLSYR] " & _
                                " WHERE Primary_Key=@PrimaryKey"


            Dim command As New SqlCommand(sql, baglanti)
            ' The command is built before this check, but nothing runs when no row is current.
            If DataGridListe.CurrentRow Is Nothing Then Exit Sub
            command.Parameters.AddWithValue("@PrimaryKey", DataGridListe.Item("Primary_Key", DataGridListe.CurrentRow.Index).Value)
            Dim adapter As New SqlDataAdapter(command)

            command.ExecuteNonQuery()

            Goster()
        End If
    End Sub

    Private Sub BtnDuzelt_Click(sender As Object, e As EventArgs) Handles BtnDuzelt.Click
        Dim dialog As Integer

        ' eskipk is Nothing until a row is clicked after the last Goster, so the edit stops
        ' quietly in that case.
        If eskipk Is Nothing Then Exit Sub
        dialog = MsgBox("Secili Kayıt Duzeltilecektir.Devam Edilsin Mi?", MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2 + MsgBoxStyle.Question, "Cyletix Yazılım")

        If dialog = DialogResult.Yes Then

            Dim bindingsource As New BindingSource()
            Dim data As New DataSet()

            ' With XACT_ABORT ON, a runtime error in any statement rolls back the whole batch. The
            ' master row and its dependent rows then stay in step. The master row is found by key
            ' alone. In the other tables, rows are matched by old code and company, and only where
            ' F=0; TBLCARI is matched without the F test. For example, if the clicked row had P001
            ' and the box now holds P002, every matching P001 row gets P002 and the new name.
            Dim sql As String = " SET XACT_ABORT ON BEGIN TRAN " &
                                vbCr &
                                " UPDATE [TBLPLSYR] SET [Plasiyer_Kodu] = @PlasiyerKodu,[Plasiyer_Adi] = @PlasiyerAdi  WHERE Primary_Key=@PrimaryKey " &
                                vbCr &
                                " UPDATE [TBL_SGFATURA] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu AND F=0 " &
                                vbCr &
                                " UPDATE [TBL_SDFATURA] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu AND F=0 " &
                                vbCr &
                                " UPDATE [TBL_SGIRSALIYE] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu AND F=0 " &
                                vbCr &
                                " UPDATE [TBL_SDIRSALIYE] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu AND F=0 " &
                                vbCr &
                                " UPDATE [TBL_AGFATURA] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu AND F=0 " &
                                vbCr &
                                " UPDATE [TBL_ADFATURA] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu AND F=0 " &
                                vbCr &
                                " UPDATE [TBLSTHARK] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu AND F=0 " &
                                vbCr &
                                " UPDATE [TBLCARIHAR] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu AND F=0 " &
                                vbCr &
                                " UPDATE [TBLCARI] " &
                                vbCr &
                                " SET   [Plasiyer_Kodu] = @PlasiyerKodu " &
                                vbCr &
                                "      ,[Plasiyer_Adi] = @PlasiyerAdi " &
                                vbCr &
                                " WHERE [Plasiyer_Kodu] = @EskiKod AND Sirket_Kodu=@SirketKodu " &
                                vbCr &
                                " COMMIT TRAN "
            Dim command As New SqlCommand(sql, baglanti)
            command.Parameters.AddWithValue("@PlasiyerKodu", TxtPlasiyerKodu.Text)
            command.Parameters.AddWithValue("@PlasiyerAdi", TxtPlasiyerAdi.Text)
            ' The primary key and the old code both come from the last clicked row.
            command.Parameters.AddWithValue("@PrimaryKey", eskipk)
            ' eskiplskod is Nothing when no row has been clicked, so If sends an empty string in
            ' its place.
            command.Parameters.AddWithValue("@EskiKod", If(eskiplskod, String.Empty))
            command.Parameters.AddWithValue("@SirketKodu", FrmGiris.txtsubekodu.Text)
            Dim adapter As New SqlDataAdapter(command)

            command.ExecuteNonQuery()

            ' The reload clears eskipk and eskiplskod. A second edit therefore needs another
            ' click, which re-reads the code that is now stored.
            Goster()
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row into the text boxes and remembers its code and key for BtnDuzelt. It
    ''' reads CurrentRow rather than e.RowIndex.
    ''' </summary>
    Private Sub DataGridListe_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridListe.CellClick
        ' An empty grid would leave CurrentRow as Nothing, so the copy is skipped when there are
        ' no rows.
        If DataGridListe.RowCount > 0 Then
            Dim selectedrowindex As Integer
            selectedrowindex = DataGridListe.CurrentRow.Index

            TxtPlasiyerKodu.Text = DataGridListe.Item("Plasiyer_Kodu", selectedrowindex).Value
            TxtPlasiyerAdi.Text = DataGridListe.Item("Plasiyer_Adi", selectedrowindex).Value

            eskiplskod = DataGridListe.Item("Plasiyer_Kodu", selectedrowindex).Value
            eskipk = DataGridListe.Item("Primary_Key", selectedrowindex).Value
        End If
    End Sub

    Private Sub FrmPlasiyerKarti_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' The grid is first filled here, on Shown; the Load handler above does nothing.
    ''' </summary>
    Private Sub FrmPlasiyerKarti_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Goster()
    End Sub
End Class

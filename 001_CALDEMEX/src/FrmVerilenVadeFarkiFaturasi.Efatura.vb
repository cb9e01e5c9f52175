' Sets up the e-invoice side of the given maturity-difference invoice form. The Vergi_Kodu column
' of DataGridKalemler opens FrmVergiListesi for picking a tax code, and leaving a row recalculates
' its totals. ComboBox6 shows or hides the withholding fields. Cari_Efatura_Kontrol first gets the
' two module flags from Yetki_Sorgula and may reload the customer from TBLCARI, which fills
' TxtVdNo. It then passes that tax ID to Mim_CheckRequest and sets up the form for an e-invoice,
' e-archive or plain invoice, so the customer must be loaded before the lookup.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Tulpep.NotificationWindow
Partial Public Class FrmVerilenVadeFarkiFaturasi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The three withholding controls show only for "TEVKIFAT", and Label17, TextBox16 and TextBox3
    ''' move down 24 pixels (from 103 to 127) so they sit below them. ComboBox6_TextChanged applies
    ''' the same layout, so typed text also triggers it.
    ''' </summary>
    Private Sub ComboBox6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox6.SelectedIndexChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            TextBox61.Visible = True
            TextBox60.Visible = True
            Label17.Location = New Drawing.Point(507, 127)
            TextBox16.Location = New Drawing.Point(609, 127)
            TextBox3.Location = New Drawing.Point(747, 127)
        Else
            Label66.Visible = False
            TextBox61.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Drawing.Point(507, 103)
            TextBox16.Location = New Drawing.Point(609, 103)
            TextBox3.Location = New Drawing.Point(747, 103)
        End If
    End Sub

    ''' <summary>
    ''' A double-click reopens the tax list only on a Vergi_Kodu cell that already has a value.
    ''' FrmVergiListesi.TextBox1 gets this form's invoice type text before the list is shown.
    ''' </summary>
    Private Sub DataGridView11_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellDoubleClick
        If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value <> "" Then
            If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
                FrmVergiListesi.TextBox1.Text = "Verilen Vade Farkı Faturası"
                DataGridKalemler.EndEdit() ' Mono: the double-click began an edit whose empty text would go over the pick
                FrmVergiListesi.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works with the double-click handler: entering a blank or unset Vergi_Kodu cell opens the tax
    ''' list at once, while a filled cell needs a double-click.
    ''' </summary>
    Private Sub DataGridView11_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.CellEnter
        If DataGridKalemler.CurrentCell.ColumnIndex = DataGridKalemler.Columns("Vergi_Kodu").Index Then
            If DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = "" Or DataGridKalemler.Item("Vergi_Kodu", DataGridKalemler.CurrentCell.RowIndex).Value = Nothing Then
                FrmVergiListesi.TextBox1.Text = "Verilen Vade Farkı Faturası"
                FrmVergiListesi.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each time the user leaves a grid row, Satirtoplamial recalculates the totals.
    ''' </summary>
    Private Sub DataGridView11_RowLeave(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridKalemler.RowLeave
        Satirtoplamial()
    End Sub


    ''' <summary>
    ''' Clears every customer e-invoice field and the scenario text, so nothing from the previously
    ''' loaded customer remains before a new one is read.
    ''' </summary>
    Sub CariBilgiFormuTemizle()
        TextBox32.Clear()
        CheckSahisSirketi.Checked = False
        TxtVdNo.Clear()
        TxtAd.Clear()
        TxtSoyad.Clear()
        TxtIl.Clear()
        TxtIlce.Clear()
        TxtUlke.Clear()
        TxtPostaKodu.Clear()
        TxtTelefon.Clear()
        TxtUnvan.Clear()
        TxtAdres.Clear()
        TxtFax.Clear()
        TxtEPosta.Clear()
        TxtWebsite.Clear()
        TxtVergiDairesi.Clear()
        CBoxSenaryo.Text = ""
    End Sub


    Sub Cari_Efatura_Kontrol()

        ' Yetki_Sorgula gets the two module flags with codes "1100" and "1200", and the checks
        ' below read them, so these calls must come first.
        Call Yetki_Sorgula("1100", efaturamodulaktif)
        Call Yetki_Sorgula("1200", earsivmodulaktif)


        ' The customer is reloaded only when Label30 reads "1". Otherwise the lookup below uses
        ' whatever TxtVdNo already holds.
        If Label30.Text = "1" Then
            Call CariBilgiFormuTemizle()
            Dim ds As New DataSet
            Dim veri As New BindingSource
            Dim cattb As String = "SELECT * From TBLCARI WHERE Cari_Kod=@Cari_Kod AND Sirket_Kodu=@Sirket_Kodu"
            Dim cmdtb As New SqlCommand(cattb, baglanti)
            cmdtb.Parameters.AddWithValue("@Cari_Kod", txtcarikod.Text)
            cmdtb.Parameters.AddWithValue("@Sirket_Kodu", FrmGiris.txtsubekodu.Text)
            Dim datatb As New SqlDataAdapter(cmdtb)
            datatb.Fill(ds, "efatcari")
            veri.DataSource = ds.Tables("efatcari")
            DataGridView5.DataSource = veri
            DataGridView5.Refresh()
            ' Only the first matching row is used. With no match, TextBox32 and TxtVdNo stay empty
            ' from the clearing above.
            If DataGridView5.Rows.Count > 0 Then
                TextBox32.Text = DataGridView5.Item("Cari_Tipi", 0).Value
                TxtVdNo.Text = DataGridView5.Item("Vergi_Kimlik_No", 0).Value
            End If
        End If


        If efaturamodulaktif = True Then

            ' The tax ID decides which registrations come back. The first entry's account_type
            ' then chooses between the e-invoice branch and the e-archive or plain branch.
            Dim Firmalar As ResponseModel.Mim_CustomerCheckResponse() = Mim_CheckRequest(TxtVdNo.Text)

            ComboEtiket.Items.Clear()

            ' A set account type marks the customer as an e-invoice user. The form then offers the
            ' TEMEL and TICARI scenarios plus an alias picker, and hides the send type and
            ' dispatch checkbox.
            If Firmalar(0).account_type <> Nothing Then
                Dim cardeg As String
                CBoxSenaryo.Items.Clear()
                CBoxSenaryo.Items.Add("TEMEL FATURA")
                CBoxSenaryo.Items.Add("TICARI FATURA")
                Label12.Visible = True
                ComboEtiket.Visible = True
                ComboEtiket.Items.Clear()

                Label50.Visible = True
                CBoxSenaryo.Visible = True
                Label57.Visible = False
                CBoxGonderimTipi.Text = ""
                CBoxGonderimTipi.Visible = False
                Checkirsaliyeyerinegecer.Visible = False
                Label4.Visible = True
                TextBox2.Visible = True

                ' This query is built as a string, so apostrophes are doubled: a code O'NE becomes
                ' 'O''NE'. The stored Senaryo, trimmed, then preselects the scenario.
                Call strdeger_al("Select Senaryo From TBLCARI WHERE Cari_Kod='" & txtcarikod.Text.Replace("'", "''") & "' AND Sirket_Kodu='" & FrmGiris.txtsubekodu.Text.Replace("'", "''") & "'", "Senaryo", "", cardeg)
                CBoxSenaryo.Text = Trim(cardeg)
                Picturefatura.Image = My.Resources.efat
                Picturefatura.Visible = True
                ' The placeholder number is the invoice date's four-digit year followed by nine
                ' zeros, 13 characters in all.
                txtfaturano.Text = Dtfaturatarihi.Value.ToString("yyyy") + "000000000"
                ' TextLength = Nothing compares against 0, so an existing ETTN is kept and a GUID
                ' is made only for an empty box.
                If txtETTN.TextLength = Nothing Then 'ETTN' na UUID gerek var
                    txtETTN.Text = Guid.NewGuid.ToString
                End If

                DataGridKalemler.Focus()

                ' Only registrations with role "PK" and document type "Invoice" add their alias
                ' names to ComboEtiket.
                For x As Integer = 0 To Firmalar.Count - 1
                    If Firmalar(x).role = "PK" And Firmalar(x).document_type = "Invoice" Then

                        For i As Integer = 0 To Firmalar(x).aliases.Count - 1
                            ComboEtiket.Items.Add(Firmalar(x).aliases(i).name.ToString)

                        Next

                    End If
                Next
                ' The first alias is picked automatically only when Label30 reads 0 and at least
                ' one alias was found.
                If Label30.Text = 0 AndAlso ComboEtiket.Items.Count > 0 Then
                    ComboEtiket.SelectedIndex = 0
                End If
            Else

                ' A customer without e-invoice registration gets e-archive when that module is
                ' active. This sets a single fixed scenario, hides the alias picker, shows the
                ' send type and dispatch option, and makes the ETTN visible.
                If earsivmodulaktif = True Then
                    CBoxSenaryo.Items.Clear()
                    CBoxSenaryo.Items.Add("EARSIV FATURA")
                    Label12.Visible = False
                    ComboEtiket.Visible = False
                    Label57.Visible = True
                    txtfaturano.Enabled = True
                    Label50.Visible = True
                    CBoxSenaryo.Visible = True
                    CBoxSenaryo.Text = "EARSIV FATURA"
                    Picturefatura.Image = My.Resources.ears
                    Picturefatura.Visible = True
                    CBoxGonderimTipi.Visible = True
                    Checkirsaliyeyerinegecer.Visible = True
                    txtfaturano.Text = Dtfaturatarihi.Value.ToString("yyyy") + "000000000"

                    Lblettn.Visible = True
                    txtETTN.Visible = True
                    If txtETTN.TextLength = Nothing Then 'ETTN' na UUID gerek var
                        txtETTN.Text = Guid.NewGuid.ToString
                    End If
                    DataGridKalemler.Focus()
                Else
                    ' With neither module active, the scenario and ETTN controls are hidden, and
                    ' focus moves to the invoice number for manual entry.
                    Label50.Visible = False
                    CBoxSenaryo.Visible = False
                    Label4.Visible = True
                    TextBox2.Visible = True
                    txtfaturano.Enabled = True
                    txtfaturano.Focus()
                    Picturefatura.Visible = False
                    Lblettn.Visible = False
                    txtETTN.Visible = False
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Repeats the SelectedIndexChanged layout so that text typed into ComboBox6 also toggles the
    ''' withholding fields.
    ''' </summary>
    Private Sub ComboBox6_TextChanged(sender As Object, e As EventArgs) Handles ComboBox6.TextChanged
        If ComboBox6.Text = "TEVKIFAT" Then
            Label66.Visible = True
            TextBox61.Visible = True
            TextBox60.Visible = True
            Label17.Location = New Point(507, 127)
            TextBox16.Location = New Point(609, 127)
            TextBox3.Location = New Drawing.Point(747, 127)
        Else
            Label66.Visible = False
            TextBox61.Visible = False
            TextBox60.Visible = False
            Label17.Location = New Point(507, 103)
            TextBox16.Location = New Point(609, 103)
            TextBox3.Location = New Point(747, 103)
        End If
    End Sub
End Class

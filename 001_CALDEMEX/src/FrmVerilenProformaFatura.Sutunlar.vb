' Drives three panels on the pro forma invoice form: barcode entry, opening the warehouse list,
' and column settings for the line-item grid DataGridKalemler. Clicking the grid's top-left header
' cell reads the user's saved column string from TBLKLLNC, puts those names in SecilenList and the
' other grid columns in KaldirilanList, then shows PanelKolon. The link labels move names between
' the two lists. Saving joins the chosen names with commas, sets column visibility from cols, and
' writes the string back for the current user and company code.
Option Compare Text

Imports Microsoft.Win32

Partial Public Class FrmVerilenProformaFatura
    Inherits System.Windows.Forms.Form

#Region "Fonksiyonlar"

#End Region


#Region "Butonlar"
    Private Sub BarkodGirisiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BarkodGirisiToolStripMenuItem.Click
        Dim vt As Integer
        ' The warehouse count for the login form's company code is compared with 1. Only a single
        ' warehouse fills TextBox26 and TextBox64 with its code and name; zero or several leave
        ' them unchanged.
        anadeger_al("SELECT COUNT(Depo_Kodu) AS ksayi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "ksayi", 0, vt)
        If vt = 1 Then
            strdeger_al("SELECT Depo_Kodu FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Kodu", "", TextBox26.Text)
            strdeger_al("SELECT Depo_Adi FROM TBLDPSABIT WHERE Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "Depo_Adi", "", TextBox64.Text)
        End If
        Panel3.Visible = True
        ' Centres the panel on the form. For a width of 800 and a panel width of 300, X is
        ' (800-300)/2 = 250; the Double result is converted to Integer for Point.
        Panel3.Location = New Point((Width - Panel3.Width) / 2, (Height - Panel3.Height) / 2)

        ' Highlighting from the start selects the previous barcode, so the next entry overwrites
        ' it.
        TextBox62.SelectionStart = 0
        TextBox62.SelectionLength = 100
        TextBox62.Focus()
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Panel3.Visible = False
    End Sub


#End Region

    Private Sub Button20_Click(sender As Object, e As EventArgs) Handles Button20.Click
        ' The label is set and the MDI parent shared before Show, so the list opens inside the
        ' same parent already titled for this form.
        FrmDepoListesi.Label1.Text = "Verilen Proforma Fatura"
        FrmDepoListesi.MdiParent = Me.MdiParent
        FrmDepoListesi.Show()
    End Sub

    Private Sub TextBox62_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox62.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Only Enter submits the typed barcode; other keys are ignored.
            barkodkoduara(TextBox62.Text)
        End If
    End Sub

    Private Sub LinkLblEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblEkle.LinkClicked
        ' An empty source list does nothing. Otherwise a selected item is required, and its text
        ' is copied before it is removed at its index.
        If KaldirilanList.Items.Count > 0 Then
            If KaldirilanList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", vbOKOnly, "Kolon Ayarları")
            Else
                SecilenList.Items.Add(KaldirilanList.SelectedItem.ToString)
                KaldirilanList.Items.RemoveAt(KaldirilanList.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub LinkLblHepsiniEkle_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            ' All items are copied after the existing entries before the source is cleared, so the
            ' order is kept.
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If

    End Sub

    Private Sub LinkLblHepsinicikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub

    Private Sub LinkLblCikart_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", vbOKOnly, "Kolon Ayarları")
            Else
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString)
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If
        End If

    End Sub

    Private Sub BtnKolonKaydet_Click(sender As Object, e As EventArgs) Handles BtnKolonKaydet.Click
        Dim alanlar As String
        If SecilenList.Items.Count > 0 Then
            For i = 0 To SecilenList.Items.Count - 1
                ' Each name is put after the previous ones, so the saved order is the order of
                ' the list. For A, B, C the loop builds "A,B,C," and the next step strips the
                ' trailing comma.
                alanlar = alanlar & SecilenList.Items(i).ToString & ","
            Next
            alanlar = alanlar.Remove(Len(alanlar) - 1, 1)
        Else
            ' An empty chosen list saves an empty string, which the header click later reads as no
            ' chosen columns.
            alanlar = ""
        End If

        ' Each name in cols is looked up as a grid column by name. It is shown exactly when it
        ' appears in the chosen list.
        For Each str As Object In cols.Items
            If Not SecilenList.Items.Contains(str) Then

                DataGridKalemler.Columns(str.ToString).Visible = False
            Else
                DataGridKalemler.Columns(str.ToString).Visible = True
            End If
        Next
        DataGridKalemler.ClearSelection()
        ' Set after the loop, so Birim_Fiyat stays hidden even when it was chosen.
        DataGridKalemler.Columns.Item("Birim_Fiyat").Visible = False


        ' Stored per user code and company code, with single quotes doubled inside the SQL
        ' literals.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [FaturaAlanlari] = '" & Replace(alanlar, "'", "''") & "' WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'")
        PanelKolon.Visible = False
    End Sub

    ''' <summary>
    ''' Moves made in the lists are not saved. They are discarded because the lists are rebuilt on
    ''' the next header click.
    ''' </summary>
    Private Sub BtnKolonIptal_Click(sender As Object, e As EventArgs) Handles BtnKolonIptal.Click


        DataGridKalemler.ClearSelection()

        PanelKolon.Visible = False
    End Sub

    Private Sub DataGridView11_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles DataGridKalemler.CurrentCellDirtyStateChanged
        ' A combo box choice is committed as soon as the cell turns dirty, so the new value
        ' reaches the grid before the cell is left.
        If DataGridKalemler.IsCurrentCellDirty AndAlso TypeOf DataGridKalemler.CurrentCell Is DataGridViewComboBoxCell Then
            DataGridKalemler.EndEdit()
        End If
    End Sub

    Private Sub DataGridView11_Paint(sender As Object, e As PaintEventArgs) Handles DataGridKalemler.Paint
        ' The information icon is redrawn at 10,5, 16 pixels square, on every paint of the grid.
        e.Graphics.DrawIcon(System.Drawing.SystemIcons.Information, New Rectangle(10, 5, 16, 16))
    End Sub

    Private Sub DataGridView12_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView12.CellContentClick

    End Sub

    Private Sub txtfaturano_TextChanged(sender As Object, e As EventArgs) Handles txtfaturano.TextChanged

    End Sub

    Private Sub DataGridView11_CellMouseDown(sender As Object, e As DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown

        ' Row and column both -1 means the top-left header cell; clicks anywhere else do nothing.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then

            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()

            Dim alanlar As String
            strdeger_al("SELECT FaturaAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "FaturaAlanlari", "", alanlar)
            ' This unshown ListBox only holds the grid's column names for the comparison below.
            Dim list As New ListBox
            For i = 0 To DataGridKalemler.Columns.Count - 1
                list.Items.Add(DataGridKalemler.Columns(i).Name)
            Next
            ' An empty saved value splits into one empty string, which is not added.
            Dim s = Split(alanlar, ",")

            For i As Integer = 0 To UBound(s)
                ' Saved names enter the chosen list in their stored order.
                If CStr(s(i)) <> "" Then SecilenList.Items.Add(s(i))
            Next

            ' A grid column goes to the removed list only when its name is absent from the saved
            ' list.
            For Each str As Object In list.Items
                If Not SecilenList.Items.Contains(str) Then
                    KaldirilanList.Items.Add(str)
                End If
            Next
            PanelKolon.Location = New Point((Width - PanelKolon.Width) / 2, (Height - PanelKolon.Height) / 2)
            PanelKolon.Visible = True
        End If
    End Sub

End Class

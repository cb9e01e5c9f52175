' Runs the column-chooser panel for the DataGridKalemler item grid. A click on the grid's top-left
' header corner loads the current user's saved column list from TBLKLLNC into SecilenList, puts
' the other grid column names into KaldirilanList, and shows PanelKolon centred on the form. The
' link labels move names between the two lists. Saving sets column visibility from SecilenList and
' writes the list back as one comma-joined string, while cancelling only hides the panel.
Option Compare Text

Imports System.Drawing.Printing
Imports System.Data.OleDb


Partial Public Class FrmSatisIrsaliyesi
        Inherits System.Windows.Forms.Form

#Region "Kolon Seçim Fonksiyonları"

    ''' <summary>
    ''' Moves every unchosen column into the chosen list in one step; nothing happens when
    ''' KaldirilanList is already empty.
    ''' </summary>
    Private Sub LinkLblHepsiniEkle_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblHepsiniEkle.LinkClicked
        If KaldirilanList.Items.Count > 0 Then
            SecilenList.Items.AddRange(KaldirilanList.Items)
            KaldirilanList.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Moves every chosen column back to the unchosen list, the reverse of adding them all.
    ''' </summary>
    Private Sub LinkLblHepsinicikart_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblHepsinicikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            KaldirilanList.Items.AddRange(SecilenList.Items)
            SecilenList.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Moves only the highlighted chosen column; an empty list does nothing, and a list with no
    ''' highlight shows a prompt instead.
    ''' </summary>
    Private Sub LinkLblCikart_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLblCikart.LinkClicked
        If SecilenList.Items.Count > 0 Then
            If SecilenList.SelectedItem Is Nothing Then
                MsgBox("Lütfen Alan Seçiniz", , "Kolon Ayarları")
            Else
                ' The text is added before the removal because removing first would change
                ' SelectedItem and SelectedIndex.
                KaldirilanList.Items.Add(SecilenList.SelectedItem.ToString)
                SecilenList.Items.RemoveAt(SecilenList.SelectedIndex)
            End If
        End If
    End Sub

    Private Sub BtnKolonKaydet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKolonKaydet.Click
        Dim SecilenAlanlar As String
        If SecilenList.Items.Count > 0 Then
            Dim u As Integer
            For u = 0 To SecilenList.Items.Count - 1
                ' Each name is put after the previous ones, so the saved order is the
                ' order of the list. For example, A, B, C builds "A,B,C,".
                SecilenAlanlar = SecilenAlanlar & SecilenList.Items(u).ToString & ","
            Next
            ' Drops the trailing comma, so "A,B,C," becomes "A,B,C".
            SecilenAlanlar = SecilenAlanlar.Remove(Len(SecilenAlanlar) - 1, 1)
        Else
            SecilenAlanlar = ""
        End If

        ' Visibility follows the names in cols, each shown only when it is also in SecilenList;
        ' for example, cols A, B, C with A and C chosen hides B.
        Dim i As Object
        For Each i In cols.Items
            If SecilenList.Items.Contains(i) = False Then
                DataGridKalemler.Columns(i.ToString).Visible = False
            Else
                DataGridKalemler.Columns(i.ToString).Visible = True
            End If
        Next
        DataGridKalemler.ClearSelection()
        ' Set after the loop, so Birim_Fiyat stays hidden even when it is in the chosen list.
        DataGridKalemler.Columns("Birim_Fiyat").Visible = False
        ' The row is keyed by user code and company code, and single quotes are doubled so a quote
        ' inside a value stays within its SQL string literal.
        Sorgu_Calistir("UPDATE [TBLKLLNC] SET [IrsaliyeAlanlari] = '" & Replace(SecilenAlanlar, "'", "''") & "' WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'")
        PanelKolon.Visible = False
    End Sub

    ''' <summary>
    ''' Discards the list changes: column visibility is left as it was and nothing is written.
    ''' </summary>
    Private Sub BtnKolonIptal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnKolonIptal.Click
        DataGridKalemler.ClearSelection()
        PanelKolon.Visible = False
    End Sub

#End Region


    Private Sub txtirsaliyeno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtirsaliyeno.TextChanged

    End Sub

    Private Sub DataGridKalemler_CellMouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridKalemler.CellMouseDown

        ' Both indexes are -1 only for the header corner cell, so clicks on other cells or headers
        ' do nothing here.
        If e.ColumnIndex = -1 And e.RowIndex = -1 Then
            SecilenList.Items.Clear()
            KaldirilanList.Items.Clear()
            Dim IrsaliyeAlanlari As String = Nothing
            strdeger_al("SELECT IrsaliyeAlanlari FROM TBLKLLNC WHERE Kullanici_kodu='" & Replace(FrmGiris.KullaniciKodu, "'", "''") & "' AND Sirket_Kodu='" & Replace(FrmGiris.txtsubekodu.Text, "'", "''") & "'", "IrsaliyeAlanlari", "", IrsaliyeAlanlari)

            ' This temporary list collects every grid column name, so any column missing from the
            ' saved list lands in KaldirilanList.
            Dim KaldiralanList As New ListBox

            Dim i As Integer
            For i = 0 To DataGridKalemler.Columns.Count - 1
                KaldiralanList.Items.Add(DataGridKalemler.Columns(i).Name)

            Next
            ' An empty stored value splits into one empty string, which is not listed.
            Dim items As Object = Split(IrsaliyeAlanlari, ",")
            For i = 0 To UBound(items)
                If CStr(items(i)) <> "" Then SecilenList.Items.Add(items(i))

            Next


            For Each itm As Object In KaldiralanList.Items
                If Not SecilenList.Items.Contains(itm) Then
                    KaldirilanList.Items.Add(itm)
                End If
            Next

            ' Centres the panel on the form; for example, a form 800 wide and a panel 300 wide
            ' give x = 250.
            Me.PanelKolon.Location = New System.Drawing.Point(((Me.Width - Me.PanelKolon.Width) / 2), ((Me.Height - Me.PanelKolon.Height) / 2))

            Me.PanelKolon.Visible = True
        End If

    End Sub

End Class

' Lets the user right-click the item grid's header to show or hide columns and to save the column
' layout. Each header right-click builds a fresh menu: a save entry handled by
' TasarimKaydetToolStripMenuItem_Click, then one checkable entry per column, skipping Birim_Fiyat,
' handled by Item_Click. Every entry is named after its column, and that name is how Item_Click
' finds the column. A saved layout is one text line of comma-separated records, each holding
' name-visible-displayindex-width.
Partial Public Class FrmAlinanIadeFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub Item_Click(sender As Object, e As System.EventArgs)
        Dim mitem As MenuItem = sender
        If mitem.Name <> "TasarimKaydet" Then
            ' The check mark mirrors the column's visibility when the menu is built, so negating
            ' it flips the column; the next line copies the result back to the check mark.
            DataGridKalemler.Columns(mitem.Name).Visible = Not mitem.Checked
            mitem.Checked = DataGridKalemler.Columns(mitem.Name).Visible
        Else
            mitem.Checked = False
            Dim kolonlar As String
            For i = 0 To DataGridKalemler.Columns.Count - 1
                kolonlar = kolonlar & DataGridKalemler.Columns.Item(i).Name & "-" & CStr(DataGridKalemler.Columns.Item(i).Visible) & "-" & CStr(DataGridKalemler.Columns.Item(i).DisplayIndex) & "-" & CStr(DataGridKalemler.Columns.Item(i).Width) & ","
            Next
            ' Drops the trailing comma, so two columns give text like
            ' "Kod-True-0-80,Adi-False-1-120".
            kolonlar = kolonlar.Remove(kolonlar.Length - 1, 1)
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Ayarlar\DtAliadeFat.dat")
            My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtAliadeFat.dat", kolonlar, True)
        End If

    End Sub


    Private Sub TasarimKaydetToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim kolonlar As String
        For i = 0 To DataGridKalemler.Columns.Count - 1
            kolonlar = kolonlar & DataGridKalemler.Columns.Item(i).Name & "-" & CStr(DataGridKalemler.Columns.Item(i).Visible) & "-" & CStr(DataGridKalemler.Columns.Item(i).DisplayIndex) & "-" & CStr(DataGridKalemler.Columns.Item(i).Width) & ","
        Next
        kolonlar = kolonlar.Remove(kolonlar.Length - 1, 1)
        Try
            ' A failed delete, such as when no layout was saved before, is ignored so that the
            ' write still runs.
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Ayarlar\DtAliadeFat.dat")
        Catch ex As Exception

        End Try

        ' WriteAllText appends here, so the earlier delete is what makes this write replace the
        ' old layout.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtAliadeFat.dat", kolonlar, True)
    End Sub

    Private Sub DataGridKalemler_MouseClick(sender As Object, e As MouseEventArgs) Handles DataGridKalemler.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right And (DataGridKalemler.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.ColumnHeader OrElse DataGridKalemler.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.TopLeftHeader) Then
            ' This local menu hides the form's ContextMenu1 field and is rebuilt on every click,
            ' so the check marks match the columns' current visibility.
            Dim ContextMenu1 As New ContextMenu
            Dim ItemTasarimKaydet As New MenuItem
            ItemTasarimKaydet.Name = "TasarimKaydet"
            ItemTasarimKaydet.Text = "Tasarım Kaydet"
            AddHandler ItemTasarimKaydet.Click, AddressOf TasarimKaydetToolStripMenuItem_Click
            ContextMenu1.MenuItems.Add(ItemTasarimKaydet)
            For Each Kolon As DataGridViewColumn In DataGridKalemler.Columns
                If Kolon.Name = "Birim_Fiyat" Then
                    Continue For
                End If
                Dim Item As New MenuItem
                Item.Name = Kolon.Name
                Item.Text = Kolon.HeaderText
                Item.Checked = Kolon.Visible
                AddHandler Item.Click, AddressOf Item_Click
                ContextMenu1.MenuItems.Add(Item)
            Next Kolon
            ContextMenu1.Show(Me.DataGridKalemler, e.Location)
        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
            ' Right-clicks outside the headers fall back to the form-level ContextMenu1.
            Me.ContextMenu1.Show(Me.DataGridKalemler, e.Location)
        End If
    End Sub

End Class

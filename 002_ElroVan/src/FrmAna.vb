''' <summary>
''' ElroVan's main window (MDI parent), opened by Form70 after the licence check: one menu item for
''' each ElroVan form. Closing it goes through Form64.Kapanmakta, which stores the closing date.
''' </summary>
Public Class FrmAna

    Private Sub SirketlerMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SirketlerMenuItem.Click
        ' Each handler sets MdiParent before Show, so the form opens inside this window. The form
        ' is reached through its default instance, so clicking the item again while it is open
        ' shows that same instance rather than a new one.
        Form1.MdiParent = Me
        Form1.Show()
    End Sub

    Private Sub KullanicilarMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KullanicilarMenuItem.Click
        Form2.MdiParent = Me
        Form2.Show()
    End Sub

    Private Sub EDonusumMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EDonusumMenuItem.Click
        Form8.MdiParent = Me
        Form8.Show()
    End Sub

    Private Sub EpostaMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EpostaMenuItem.Click
        EpostaAyarlari.MdiParent = Me
        EpostaAyarlari.Show()
    End Sub

    Private Sub EarsSeriMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EarsSeriMenuItem.Click
        FrmEarsSeri.MdiParent = Me
        FrmEarsSeri.Show()
    End Sub

    Private Sub SmmSeriMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SmmSeriMenuItem.Click
        FrmSmmSeri.MdiParent = Me
        FrmSmmSeri.Show()
    End Sub

    Private Sub IlIlceMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IlIlceMenuItem.Click
        FrmIlilce.MdiParent = Me
        FrmIlilce.Show()
    End Sub

    Private Sub ParametrelerMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ParametrelerMenuItem.Click
        FrmParametreler.MdiParent = Me
        FrmParametreler.Show()
    End Sub

    Private Sub YazicilarMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles YazicilarMenuItem.Click
        FrmYazicilar.MdiParent = Me
        FrmYazicilar.Show()
    End Sub

    Private Sub LisansMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LisansMenuItem.Click
        ' The label text and caption are set before Show because the same Form64 instance is also
        ' reached from the closing handler below.
        Form64.Label3.Text = "Bilgilendir"
        Form64.Text = "Lisans Bilgileri"
        Form64.Show()
    End Sub

    Private Sub FrmAna_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Form64.Kapanmakta()
        ' The close is always cancelled after Kapanmakta runs, so this event on its own never
        ' closes the window.
        e.Cancel = True
    End Sub
End Class

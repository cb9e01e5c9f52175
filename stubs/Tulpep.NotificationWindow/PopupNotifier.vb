' Stand-in for Tulpep.NotificationWindow's PopupNotifier, which no package registry serves:
' a small window with an image, a title and a text, shown in the
' lower right corner of the screen; it closes itself after Delay milliseconds or on a click.
Namespace Tulpep.NotificationWindow

    Public Class PopupNotifier
        Public Property Image As Image
        Public Property TitleText As String = ""
        Public Property ContentText As String = ""
        ''' <summary>How long the window stays open, in milliseconds.</summary>
        Public Property Delay As Integer = 3000

        Public Sub Popup()
            Dim f As New Form With {.Text = TitleText, .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ShowInTaskbar = False,
                                    .TopMost = True, .StartPosition = FormStartPosition.Manual, .Size = New Size(320, 120)}
            Dim ekran = Screen.PrimaryScreen.WorkingArea
            f.Location = New Point(ekran.Right - f.Width - 10, ekran.Bottom - f.Height - 10)
            Dim resim As New PictureBox With {.Image = Image, .SizeMode = PictureBoxSizeMode.Zoom, .Dock = DockStyle.Left, .Width = 48}
            Dim baslik As New Label With {.Text = TitleText, .Dock = DockStyle.Top, .Height = 22, .Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
            Dim icerik As New Label With {.Text = ContentText, .Dock = DockStyle.Fill}
            f.Controls.Add(icerik)
            f.Controls.Add(baslik)
            f.Controls.Add(resim)
            Dim zamanlayici As New Timer With {.Interval = Math.Max(1, Delay)}
            AddHandler zamanlayici.Tick, Sub()
                                             zamanlayici.Stop()
                                             f.Close()
                                         End Sub
            AddHandler f.FormClosed, Sub() zamanlayici.Dispose()
            AddHandler icerik.Click, Sub() f.Close()
            f.Show()
            zamanlayici.Start()
        End Sub
    End Class

End Namespace

Public Class FrmFaturaGidenKutusu
    Public Sub Yenile()
    End Sub
End Class

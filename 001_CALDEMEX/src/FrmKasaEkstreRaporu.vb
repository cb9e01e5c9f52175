Public Class FrmKasaEkstreRaporu
End Class

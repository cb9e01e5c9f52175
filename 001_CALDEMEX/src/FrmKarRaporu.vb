Public Class FrmKarRaporu
End Class

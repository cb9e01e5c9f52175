Public Class FrmStokMiktarRaporu
End Class

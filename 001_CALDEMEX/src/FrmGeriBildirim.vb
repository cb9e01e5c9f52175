Public Class FrmGeriBildirim
End Class

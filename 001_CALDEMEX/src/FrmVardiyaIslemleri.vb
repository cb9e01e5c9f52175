Public Class FrmVardiyaIslemleri
End Class

Public Class FrmHizliSatisFisleri
End Class

Public Class FrmStokHareketleri
    Public Sub StokHareketAra()
    End Sub
End Class

Public Class FrmCokluRafEtiketi
End Class

Public Class FrmKarRaporu2
End Class

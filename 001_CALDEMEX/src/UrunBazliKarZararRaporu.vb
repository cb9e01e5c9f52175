Public Class UrunBazliKarZararRaporu
End Class

''' <summary>
''' Plain data holders with no logic: the outer class carries two lists that both use the row class
''' below, and neither list is created here, so each stays Nothing until a caller assigns it.
''' </summary>
Public Class GelenFaturaOku

    Public Property Faturalar() As List(Of FaturaSatırı)

    Public Property Indirimler() As List(Of FaturaSatırı)

End Class
Public Class FaturaSatırı

    Public Property Tur() As String

    Public Property Sira() As String

    Public Property Urun_adi() As String

    Public Property Miktar() As Double

    Public Property Birim() As String

    ''' <summary>
    ''' BirimFiyat and Tutar are strings while Miktar and Indirim are Double, so callers must parse
    ''' these amounts themselves.
    ''' </summary>
    Public Property BirimFiyat() As String

    Public Property Tutar() As String

    Public Property KDV_Orani() As Integer

    Public Property VergiKodu() As String

    Public Property VergiOrani() As String

    Public Property ReasonCode() As String

    Public Property ParaBirimi() As String

    Public Property Indirim() As Double

End Class

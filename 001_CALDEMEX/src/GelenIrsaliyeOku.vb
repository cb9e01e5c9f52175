''' <summary>
''' Holds one list of rows, left Nothing until assigned; each row pairs a Double quantity with unit
''' text and a unit code.
''' </summary>
Public Class GelenIrsaliyeOku

    Public Property Irsaliyeler() As List(Of IrsaliyeSatırı)

End Class
Public Class IrsaliyeSatırı

    Public Property Urun_adi() As String

    Public Property Miktar() As Double

    Public Property Birim() As String

    Public Property BirimKodu() As String

End Class

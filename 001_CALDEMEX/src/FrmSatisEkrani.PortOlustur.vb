Imports System.IO.Ports

Partial Public Class FrmSatisEkrani
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The scale or pole-display port from the TBL_HSSABIT settings that TeraziPortBilgileriGetir
    ''' read. With no port set there, or settings no port can take, the port stays unopened: its
    ''' Open then fails inside the screen's own Try, as a missing device's does.
    ''' </summary>
    Private Shared Function PortOlustur(ByVal ad As String, ByVal hiz As Integer) As SerialPort
        Try
            Return New SerialPort(ad, hiz, parity, databits, stopbits)
        Catch ex As Exception
            Return New SerialPort()
        End Try
    End Function

End Class

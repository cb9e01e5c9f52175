' Stand-in server (stubs/WebServices) for the outside web services that CALDEMEX calls and that
' can't be reached here: the e-invoice integrator's REST API (Entegrator.vb), the SMS SOAP service
' (Sms.vb) and the central bank's daily exchange rates (today.xml, served from the data folder).
' It listens on 127.0.0.1 only. Usage: dotnet WebServices.dll <data folder> [port, default 8099]
Imports System.IO
Imports System.Net
Imports System.Text

Module Program

    Public VeriKlasoru As String
    Public ReadOnly Kilit As New Object

    Sub Main(args As String())
        VeriKlasoru = Path.GetFullPath(If(args.Length > 0, args(0), "webdata"))
        Directory.CreateDirectory(VeriKlasoru)
        Dim port = If(args.Length > 1, CInt(args(1)), 8099)
        Entegrator.Yukle()
        Sms.Yukle()
        Dim dinleyici As New HttpListener
        dinleyici.Prefixes.Add("http://127.0.0.1:" & port & "/")
        dinleyici.Start()
        Console.WriteLine("WebServices: http://127.0.0.1:" & port & "/ veri: " & VeriKlasoru)
        While True
            Dim ctx = dinleyici.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Isle(ctx))
        End While
    End Sub

    Private Sub Isle(ctx As HttpListenerContext)
        Try
            Dim govde As String
            Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                govde = r.ReadToEnd()
            End Using
            Dim yol = ctx.Request.Url.AbsolutePath
            Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.Url.PathAndQuery)
            Dim cevap As Cevap
            SyncLock Kilit
                If yol.EndsWith("/today.xml", StringComparison.OrdinalIgnoreCase) Then
                    cevap = Kurlar()
                ElseIf ctx.Request.HttpMethod = "POST" AndAlso (ctx.Request.Headers("SOAPAction") IsNot Nothing OrElse yol.EndsWith(".php")) Then
                    cevap = Sms.Isle(govde)
                Else
                    cevap = Entegrator.Isle(ctx.Request, govde)
                End If
            End SyncLock
            Yaz(ctx, cevap)
        Catch ex As Exception
            Console.WriteLine(ex.ToString())
            Try
                Yaz(ctx, New Cevap(500, "text/plain", ex.Message))
            Catch
            End Try
        End Try
    End Sub

    Private Sub Yaz(ctx As HttpListenerContext, c As Cevap)
        Dim bayt = Encoding.UTF8.GetBytes(If(c.Metin, ""))
        ctx.Response.StatusCode = c.Kod
        ctx.Response.ContentType = c.Tur & "; charset=utf-8"
        ctx.Response.ContentLength64 = bayt.Length
        ctx.Response.OutputStream.Write(bayt, 0, bayt.Length)
        ctx.Response.Close()
    End Sub

    ''' <summary>The central bank's daily rates: the today.xml that a run wrote into the data folder.</summary>
    Private Function Kurlar() As Cevap
        Dim dosya = Path.Combine(VeriKlasoru, "today.xml")
        If Not File.Exists(dosya) Then Return New Cevap(404, "text/plain", "today.xml yok")
        Return New Cevap(200, "application/xml", File.ReadAllText(dosya))
    End Function

End Module

Public Class Cevap
    Public Kod As Integer, Tur As String, Metin As String
    Public Sub New(kod As Integer, tur As String, metin As String)
        Me.Kod = kod : Me.Tur = tur : Me.Metin = metin
    End Sub
End Class

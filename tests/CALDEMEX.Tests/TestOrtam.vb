Imports System.Reflection

' Test helpers: answers the message boxes, input boxes and other modal dialogs that the forms
' show, so that a test never waits for a person.
'   Basla()            call first in a test: clears what was kept and starts answering
'   Mesajlar           the text of each message box shown
'   Cevaplar           answers for the next message boxes (default: the first button, Yes/OK)
'   Girdiler           texts for the next input boxes (default: the box's own text)
'   Diyaloglar         what to do with the next other modal forms (default: nothing)
'   Bekle(ms)          lets the forms work for a while
Public Module TestOrtam

    Public Mesajlar As New List(Of String)
    Public Cevaplar As New Queue(Of DialogResult)
    Public Girdiler As New Queue(Of String)
    Public Diyaloglar As New Queue(Of Action(Of Form))
    Private Saat As Timer

    Public Sub Basla()
        Mesajlar.Clear() : Cevaplar.Clear() : Girdiler.Clear() : Diyaloglar.Clear()
        If Saat Is Nothing Then
            Saat = New Timer With {.Interval = 50}
            AddHandler Saat.Tick, AddressOf Yanitla
        End If
        Saat.Start()
    End Sub

    Private Sub Yanitla(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse f.DialogResult <> DialogResult.None Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                Dim bayrak = BindingFlags.NonPublic Or BindingFlags.Instance
                Mesajlar.Add(CStr(f.GetType().GetField("msgbox_text", bayrak).GetValue(f)))
                Dim dugmeler = CType(f.GetType().GetField("buttons", bayrak).GetValue(f), Button())
                If Cevaplar.Count > 0 Then f.DialogResult = Cevaplar.Dequeue() Else dugmeler(0).PerformClick()
            ElseIf f.GetType() Is GetType(Form) AndAlso f.Controls.OfType(Of TextBox)().Count = 1 Then
                If Girdiler.Count > 0 Then f.Controls.OfType(Of TextBox)().First().Text = Girdiler.Dequeue()
                f.DialogResult = DialogResult.OK
            ElseIf Diyaloglar.Count > 0 Then
                Diyaloglar.Dequeue()(f)
            End If
        Next
    End Sub

    Public Sub Bekle(Optional ms As Integer = 200)
        Dim son = DateTime.Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While DateTime.Now < son
    End Sub

End Module

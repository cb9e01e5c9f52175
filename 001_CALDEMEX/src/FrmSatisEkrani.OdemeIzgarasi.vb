' When the payment-button column of the payments grid is clicked, the row's receipt type and
' amount are sent to the cash register on a worker task, and an accepted payment marks the row
' with a tick image.
Imports System.Threading
Imports Inpos

Partial Public Class FrmSatisEkrani
    Inherits Form

    Public Delegate Sub PortDataEventHandler(Message As String)

    Private Async Sub DataGridOdemeler_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridOdemeler.CellClick
        If e.ColumnIndex = DataGridOdemeler.Columns("BtnOde").Index Then
            ' A fresh token source for each click is kept in the form field odemeiptalet, and its
            ' token goes both to OdemeEkle and to Task.Run.
            odemeiptalet = New CancellationTokenSource()
            Dim icerikTaskToken = odemeiptalet.Token
            Dim hata As InposExtError
            Try

                hata = Await Task(Of InposExtError).Run(Function() Okc_Inpos.OdemeEkle(CStr(gelenfisno),
                                        gelenzno, True, CStr(DataGridOdemeler.Item("Fis_Turu", DataGridOdemeler.CurrentRow.Index).Value),
                                        CDbl(DataGridOdemeler.Item("Alacak", DataGridOdemeler.CurrentRow.Index).Value), icerikTaskToken), icerikTaskToken)

            Catch ex As OperationCanceledException
                Return
            End Try
            ' Runs only after the register accepts the payment: the catch above returns on
            ' cancellation, and an error code returns here.
            If hata <> 0 Then
                ' The register's error code is shown, and the row keeps its current image.
                MsgBox("Ödeme Alınamadı. Yazarkasa Hata Kodu : " & hata)
                Exit Sub
            End If
            Dim btn As DataGridViewImageCell = DataGridOdemeler.Rows(e.RowIndex).Cells("BtnColumn")
            btn.Value = My.Resources.tick
        End If
    End Sub

End Class

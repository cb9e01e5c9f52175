' Saves the invoice line grid's column layout to a settings file under the application folder, one
' record per column.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Math
Imports ExcelDataReader
Imports FastReport
Imports Tulpep.NotificationWindow

Partial Public Class FrmSatisFaturasi
    Inherits System.Windows.Forms.Form

    Private Sub TasarimKaydetToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Dim DatagridAyar As String
        For i As Integer = 0 To DataGridKalemler.Columns.Count - 1
            ' Each column becomes "Name-Visible-DisplayIndex-Width" followed by a comma, so two
            ' columns give e.g. "Kod-True-0-80,Ad-False-1-120,".
            DatagridAyar = DatagridAyar & DataGridKalemler.Columns(i).Name & "-" & DataGridKalemler.Columns(i).Visible & "-" & DataGridKalemler.Columns(i).DisplayIndex & "-" & DataGridKalemler.Columns(i).Width & ","
        Next
        ' Drops the final trailing comma.
        DatagridAyar = DatagridAyar.Remove(DatagridAyar.Length - 1, 1)
        If My.Computer.FileSystem.FileExists(Application.StartupPath & "\Ayarlar\DtSatisKlm.dat") Then
            My.Computer.FileSystem.DeleteFile(Application.StartupPath & "\Ayarlar\DtSatisKlm.dat")
        End If
        ' Append mode is used, but the old file was deleted first, so the file holds only this
        ' layout.
        My.Computer.FileSystem.WriteAllText(Application.StartupPath & "\Ayarlar\DtSatisKlm.dat", DatagridAyar, True)
    End Sub
End Class

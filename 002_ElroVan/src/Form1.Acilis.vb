' On load, runs three queries through the shared baglanti connection and binds each result to
' DataGridView2 in turn, so each binding replaces the grid's previous source. The grid is then
' read cell by cell to fill cboxil with the distinct Il values and cboxdataadres with the server's
' database names, minus five system databases. Goster runs last, after both lists are filled.
Imports System.Data
Imports System.Data.SqlClient
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim b As New BindingSource
        Dim sSQL As String = "SELECT * FROM TBLYETKI WHERE    Kod IN ('3','2') ORDER BY Kod ASC"
        Dim komut As New SqlCommand(sSQL, baglanti)
        Dim da As New SqlDataAdapter(komut)
        Dim ds As New DataSet
        da.Fill(ds, "TBLS")
        b.DataSource = ds.Tables("TBLS")
        DataGridView2.DataSource = b
        DataGridView2.Refresh()

        Dim sci As New BindingSource
        Dim sSQLCi As String = "SELECT DISTINCT(Il) FROM TBLIL"
        Dim komutci As New SqlCommand(sSQLCi, baglanti)
        Dim daci As New SqlDataAdapter(komutci)
        Dim dsCi As New DataSet
        daci.Fill(dsCi, "TBLilCARI")
        sci.DataSource = dsCi.Tables("TBLilCARI")
        DataGridView2.DataSource = sci
        DataGridView2.Refresh()
        cboxil.Items.Clear()
        Dim i As Integer
        ' The loop reads rows by index from the grid, so it must run while the grid is still bound
        ' to sci, before the database list is bound.
        For i = 0 To sci.Count - 1
            cboxil.Items.Add(DataGridView2.Item("Il", i).Value)
        Next i


        Dim sd As New BindingSource
        ' sys.sp_databases runs as command text; the loop below reads its DATABASE_NAME column.
        Dim sSQLd As String = "sys.sp_databases"
        Dim komutd As New SqlCommand(sSQLd, baglanti)
        Dim dad As New SqlDataAdapter(komutd)
        Dim dsd As New DataSet
        dad.Fill(dsd, "primk")
        sd.DataSource = dsd.Tables("primk")
        DataGridView2.DataSource = sd
        DataGridView2.Refresh()
        Dim y As Integer
        For y = 0 To DataGridView2.RowCount - 1
            If DataGridView2.Item("DATABASE_NAME", y).Value <> "master" And _
            DataGridView2.Item("DATABASE_NAME", y).Value <> "distribution" And _
            DataGridView2.Item("DATABASE_NAME", y).Value <> "model" And _
            DataGridView2.Item("DATABASE_NAME", y).Value <> "msdb" And _
            DataGridView2.Item("DATABASE_NAME", y).Value <> "tempdb" Then
                cboxdataadres.Items.Add(DataGridView2.Item("DATABASE_NAME", y).Value)
            End If
        Next y


        Goster()

    End Sub
End Class

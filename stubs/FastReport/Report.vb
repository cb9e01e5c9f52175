' Stand-in for the FastReport report engine (FastReport.Report), which no package registry serves.
' It renders nothing: it keeps what the program gives it (report file name, registered tables,
' parameters, data sources' Enabled flags, relations). Show and Design open a plain window that
' lists them; Print writes the same text into "<report file>.print.txt" beside the report file.
Imports System.IO
Imports System.Text
Imports FastReport.Data

Namespace FastReport

    Public Class Report
        Public Property FileName As String = ""
        Public ReadOnly Property Dictionary As New Dictionary
        Public ReadOnly Property PrintSettings As New PrintSettings
        ''' <summary>Values given through SetParameterValue, by parameter name.</summary>
        Public ReadOnly Property Parameters As New Dictionary(Of String, Object)

        Public Sub Load(fileName As String)
            ' Only the file name is kept and the file is not read, whereas FastReport loads the
            ' report's pages and data bindings from it.
            Me.FileName = fileName
        End Sub

        Public Sub RegisterData(data As DataTable, name As String)
            Dim ds = Dictionary.DataSources.FindByAlias(name)
            If ds Is Nothing Then
                ds = New DataSourceBase With {.Name = name, .Alias = name}
                Dictionary.DataSources.Add(ds)
            End If
            ds.Table = data
        End Sub

        Public Function GetDataSource([alias] As String) As DataSourceBase
            Return Dictionary.DataSources.FindByAlias([alias])
        End Function

        Public Sub SetParameterValue(name As String, value As Object)
            Parameters(name) = value
        End Sub

        Public Function Prepare() As Boolean
            ' This always returns True and builds nothing, whereas FastReport prepares the pages
            ' here and can return False.
            Return True
        End Function

        Public Sub Show()
            Goster("Rapor")
        End Sub

        Public Sub Design()
            Goster("Rapor Tasarımı")
        End Sub

        ''' <summary>Writes the report's content as text to "<report file>.print.txt".</summary>
        Public Sub Print()
            ' PrintSettings.ShowDialog is ignored and no print dialog appears, whereas FastReport
            ' shows one when ShowDialog is true.
            Dim yol = FileName.Replace("\"c, Path.DirectorySeparatorChar) & ".print.txt"
            Dim klasor = Path.GetDirectoryName(Path.GetFullPath(yol))
            Directory.CreateDirectory(klasor)
            File.WriteAllText(yol, "Yazıcı: " & PrintSettings.Printer & vbLf & "Kopya: " & PrintSettings.Copies & vbLf & Metin(), Encoding.UTF8)
        End Sub

        Private Sub Goster(baslik As String)
            Dim f As New Form With {.Text = baslik & " - " & Path.GetFileName(FileName.Replace("\"c, "/"c)), .Width = 800, .Height = 600, .Tag = Me}
            f.Controls.Add(New TextBox With {.Name = "TxtRapor", .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both,
                                             .WordWrap = False, .Dock = DockStyle.Fill, .Text = Metin().Replace(vbLf, vbCrLf)})
            f.Show()
        End Sub

        ''' <summary>The report as text: file, parameters, then each data source with its rows.</summary>
        Public Function Metin() As String
            Dim sb As New StringBuilder
            sb.Append("Rapor: ").Append(FileName).Append(vbLf)
            For Each p In Parameters
                sb.Append("Parametre ").Append(p.Key).Append(" = ").Append(Convert.ToString(p.Value)).Append(vbLf)
            Next
            For Each ds As DataSourceBase In Dictionary.DataSources
                sb.Append(vbLf).Append("[").Append(ds.Alias).Append("]").Append(If(ds.Enabled, "", " (kapalı)")).Append(vbLf)
                If ds.Table Is Nothing Then Continue For
                sb.Append(String.Join(vbTab, ds.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))).Append(vbLf)
                For Each r As DataRow In ds.Table.Rows
                    sb.Append(String.Join(vbTab, r.ItemArray.Select(Function(v) Convert.ToString(v)))).Append(vbLf)
                Next
            Next
            For Each r As Relation In Dictionary.Relations
                sb.Append(vbLf).Append("İlişki ").Append(r.Name).Append(": ").Append(r.ParentDataSource?.Alias).Append("(").Append(String.Join(",", If(r.ParentColumns, {}))) _
                  .Append(") -> ").Append(r.ChildDataSource?.Alias).Append("(").Append(String.Join(",", If(r.ChildColumns, {}))).Append(")").Append(vbLf)
            Next
            Return sb.ToString()
        End Function
    End Class

    Public Class PrintSettings
        Public Property ShowDialog As Boolean = True
        Public Property Copies As Integer = 1
        Public Property Printer As String = ""
    End Class

    Public Class Dictionary
        Public ReadOnly Property DataSources As New DataSourceCollection
        Public ReadOnly Property Relations As New List(Of Relation)
    End Class

End Namespace

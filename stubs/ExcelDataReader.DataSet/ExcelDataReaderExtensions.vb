' Stand-in for ExcelDataReader.DataSet (AsDataSet), which no package registry serves here: it
' reads every sheet of the workbook through the real ExcelDataReader package's IExcelDataReader
' into a DataTable named after the sheet; the first row gives the column names when the table's
' configuration says UseHeaderRow, else columns are Column0, Column1, ...
Imports System.Runtime.CompilerServices

Namespace ExcelDataReader

    Public Class ExcelDataSetConfiguration
        ''' <summary>Gives the configuration of each sheet's table, from the reader placed on that sheet.</summary>
        Public Property ConfigureDataTable As Func(Of IExcelDataReader, ExcelDataTableConfiguration)
    End Class

    Public Class ExcelDataTableConfiguration
        Public Property UseHeaderRow As Boolean
    End Class

    Public Module ExcelDataReaderExtensions

        <Extension>
        Public Function AsDataSet(reader As IExcelDataReader, Optional configuration As ExcelDataSetConfiguration = Nothing) As DataSet
            Dim ds As New DataSet
            reader.Reset()
            Do
                Dim tabloAyari = If(configuration?.ConfigureDataTable?.Invoke(reader), New ExcelDataTableConfiguration)
                Dim tablo As New DataTable(reader.Name)
                Dim ilkSatir = True
                While reader.Read()
                    If ilkSatir Then
                        For i = 0 To reader.FieldCount - 1
                            Dim ad = If(tabloAyari.UseHeaderRow, Convert.ToString(reader.GetValue(i)), "")
                            If ad = "" OrElse tablo.Columns.Contains(ad) Then ad = "Column" & i
                            tablo.Columns.Add(ad, GetType(Object))
                        Next
                        ilkSatir = False
                        If tabloAyari.UseHeaderRow Then Continue While
                    End If
                    Dim degerler(tablo.Columns.Count - 1) As Object
                    For i = 0 To Math.Min(reader.FieldCount, tablo.Columns.Count) - 1
                        degerler(i) = If(reader.GetValue(i), DBNull.Value)
                    Next
                    tablo.Rows.Add(degerler)
                End While
                ds.Tables.Add(tablo)
            Loop While reader.NextResult()
            Return ds
        End Function

    End Module

End Namespace

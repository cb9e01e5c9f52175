' Stand-in for FastReport's data classes (FastReport.Data): a data source keeps the table that
' Report.RegisterData gave it and its Enabled flag; a relation keeps what the program sets on it.
Namespace FastReport.Data

    Public Class DataComponentBase
        Public Property Name As String
        Public Property [Alias] As String
        Public Property Enabled As Boolean
    End Class

    Public Class DataSourceBase
        Inherits DataComponentBase
        Public Property Table As DataTable
    End Class

    Public Class DataSourceCollection
        Inherits List(Of DataSourceBase)

        Public Function FindByAlias([alias] As String) As DataSourceBase
            Return Me.FirstOrDefault(Function(d) String.Equals(d.Alias, [alias], StringComparison.OrdinalIgnoreCase))
        End Function
    End Class

    Public Class Relation
        Public Property Name As String
        Public Property ParentDataSource As DataSourceBase
        Public Property ChildDataSource As DataSourceBase
        Public Property ParentColumns As String()
        Public Property ChildColumns As String()
    End Class

End Namespace

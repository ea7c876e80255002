''' <summary>
''' Stand-in for DataTableExtensions.AsDataView of System.Data.DataSetExtensions, which Mono leaves
''' unimplemented (it throws PlatformNotSupportedException). Compiled into each program, it is
''' found before the framework's method. It gives a view of the query's rows in a copy of their
''' table's schema, which is what the callers' ToTable reads; an empty query gives an empty table.
''' </summary>
Friend Module DataSetExtensions

    <Runtime.CompilerServices.Extension()>
    Friend Function AsDataView(Of T As DataRow)(Source As EnumerableRowCollection(Of T)) As DataView
        Dim rows = Source.ToList()
        Dim table As DataTable = If(rows.Count > 0, rows(0).Table.Clone(), New DataTable())
        For Each r In rows
            table.ImportRow(r)
        Next
        Return New DataView(table)
    End Function

End Module

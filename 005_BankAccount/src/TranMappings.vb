' Attaches handlers to the change events of two typed mapping tables; each handler runs before its
' column or row edit is committed.
Partial Class TranMappings

    Partial Public Class ExcelCSVMappingDataTable

        Private Sub ExcelCSVMappingDataTable_ColumnChanging(sender As Object, ByVal e As DataColumnChangeEventArgs) Handles Me.ColumnChanging

            ' Column names are compared, so only edits to the Value column reach the conditional
            ' block.
            If e.Column.ColumnName = Me.ValueColumn.ColumnName Then
            End If

        End Sub

    End Class

    Partial Class ExcelCSVMappingFilesDataTable

        ''' <summary>
        ''' Raised before a mapping-files row is added, changed or deleted.
        ''' </summary>
        Private Sub ExcelCSVMappingFilesDataTable_ExcelCSVMappingFilesRowChanging(sender As Object, e As ExcelCSVMappingFilesRowChangeEvent) Handles Me.ExcelCSVMappingFilesRowChanging

        End Sub
    End Class
End Class

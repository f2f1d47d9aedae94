''' <summary>
''' What the list forms that edit a table in a DataGridView need on Mono's grid.
''' </summary>
Module modGridSupport

    ''' <summary>
    ''' On Mono the grid drops a new row that is not committed when its edit ends, and it cannot
    ''' start a second new row in the same window, so adding stops until the window opens again.
    ''' </summary>
    Friend Sub CommitNewRow(ByVal grid As DataGridView, ByVal source As BindingSource, ByVal rowIndex As Integer)
        If rowIndex = grid.NewRowIndex Then
            source.EndEdit()
            grid.AllowUserToAddRows = False
            source.ResetBindings(False)
        End If
    End Sub

    ''' <summary>
    ''' Mono's grid leaves a blank record behind each time its new row is entered and left without
    ''' typing; only rows given a name are new records.
    ''' </summary>
    Friend Sub DropBlankNewRows(ByVal table As DataTable)
        For Each blank As DataRow In table.Select("Name IS NULL", "", DataViewRowState.Added)
            blank.Delete()
        Next
    End Sub

End Module

Module modAccessSQLSupport

    Friend Function HandleSpecialSQLChars(ByVal str As String) As String
        ' Doubling single quotes lets the text sit inside a single-quoted SQL literal.
        HandleSpecialSQLChars = str.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Drops a pending edit or added row and closes the recordset if it is still open, as a data
    ''' class does after a failed save or delete. Errors on the way are ignored.
    ''' </summary>
    Friend Sub CloseRecordset(ByVal rs As ADODB.Recordset)
        Try
            If rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                If rs.EditMode <> ADODB.EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
        Catch
        End Try
    End Sub

End Module

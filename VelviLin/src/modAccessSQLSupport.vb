Module modAccessSQLSupport

    Friend Function HandleSpecialSQLChars(ByVal str As String) As String
        ' Doubling single quotes lets the text sit inside a single-quoted SQL literal.
        HandleSpecialSQLChars = str.Replace("'", "''")
    End Function

End Module

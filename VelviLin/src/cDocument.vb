Imports ADODB

''' <summary>
''' A stored document, such as a report footer, which callers look up by its name and content type.
''' </summary>
Public Class cDocument
    Inherits dcDocument

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New(dbCn)
    End Sub

    ''' <summary>
    ''' Reads the first document with this name and content type; NoRecord leaves a new document.
    ''' </summary>
    Public Overloads Function ReadFromDatabase(ByVal name As String, ByVal contentType As String) As ReadStatus
        Dim documentRS As New ADODB.Recordset
        Dim cmd As New ADODB.Command
        Try
            cmd.ActiveConnection = dbConnection
            cmd.CommandText = "SELECT DocumentID, Content, ContentType, Inactive, LastUpdated, LastUpdatedBy, Name " & _
                "FROM Document WHERE Name=? AND ContentType=?"
            cmd.Parameters.Append(cmd.CreateParameter("Name", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, name))
            cmd.Parameters.Append(cmd.CreateParameter("ContentType", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, contentType))
            documentRS.LockType = LockTypeEnum.adLockReadOnly
            documentRS.Open(cmd, dbConnection)
            ReadFromDatabase = ReadFromADORecordset(documentRS)
            documentRS.Close()
        Catch ex As Exception
            ReadFromDatabase = ReadStatus.ReadFailed
            MsgBox(ex.Message, MsgBoxStyle.Critical, "cDocument.ReadFromDatabase")
        End Try
        documentRS = Nothing
        HasChanged = False
    End Function

End Class

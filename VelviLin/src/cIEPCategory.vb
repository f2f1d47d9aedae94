Option Explicit On

Imports ADODB

Public Class cIEPCategory
    Inherits dcIEPCategory

    'Class variables
    '---------------
    'Internal pointer to container object
    Private mParentContainer As Object

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New(dbCn)
    End Sub

    'Read a single object from the database given ID
    Public Overloads Function ReadFromDatabase(ByVal dbIEPCategoryID As Long) As dcIEPCategory.ReadStatus
        Return MyBase.ReadFromDatabase(dbIEPCategoryID)
    End Function

    'Get a category with a specified name
    '---------------------------------------------
    Public Overloads Function ReadFromDatabase(ByVal name As String) As ReadStatus
        ' A String argument selects this overload; a Long selects the lookup by id.
        Dim recSet As New ADODB.Recordset
        Try
            recSet.LockType = LockTypeEnum.adLockReadOnly
            Dim entryTime As Date = Now
            ' The name goes through HandleSpecialSQLChars before it is placed between single
            ' quotes, and the match is on the whole Name.
            recSet.Open(SqlSELIEPCategoryWithName(HandleSpecialSQLChars(name)), dbConnection)
            ReadFromDatabase = ReadFromADORecordset(recSet)
            recSet.Close()
        Catch excpt As Exception
            ReadFromDatabase = ReadStatus.ReadFailed
            MsgBox(excpt.Message, MsgBoxStyle.Critical, "dcIEPCategory.ReadFromDatabase(name)")
        End Try
        recSet = Nothing
        ' Reset even after a failed read so loading never marks the object as changed.
        HasChanged = False
    End Function

    'Expose the Database SQL REALLY IMPORTANT OPERATION
    '--------------------------------------------------
    Private Function SqlSELIEPCategoryWithName(ByVal name As String) As String
        Dim strSql As String = "SELECT IEPCategoryID, Name, Detail, Inactive" & vbCrLf
        strSql &= "FROM IEPCategory" & vbCrLf
        strSql &= "WHERE IEPCategory.Name='" & name & "'" & vbCrLf
        Return strSql
    End Function

    'Access to container object
    Public Property Parent() As Object
        Get
            Return mParentContainer
        End Get
        Set(ByVal Value As Object)
            ' The collections set Parent only when it is Nothing, so the first container keeps it.
            mParentContainer = Value
        End Set
    End Property

    'Expose name instead of object ID on display
    '-------------------------------------------
    Public Overrides Function ToString() As String
        ' Windows Forms list controls display ToString, so categories show by Name.
        Return Name
    End Function

End Class

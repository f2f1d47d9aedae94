''' <summary>
''' Keeps the ID and Name of one SafetyCategory row in plain fields and reads or writes that row
''' through the ADO connection given at construction. The Name setter marks HasChanged, which raises
''' ClassDataChanged on each flip, and SaveToDatabase writes only while that flag is set. Saving
''' never writes the ID column, and it clears the flag only when it succeeds.
''' </summary>
Public Class dcSafetyCategory

    Public Const NEW_RECORD As Integer = -1

    Friend dbConnection As ADODB.Connection

    Private bClassDataHasChanged As Boolean
    Private mSafetyCategoryID As Long
    Private mName As String

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        dbConnection = dbCn
    End Sub
    ''' <summary>
    ''' Cancel is passed by reference, so a handler can set it.
    ''' </summary>
    Public Event LastUpdatedMissmatch(ByRef Cancel As Boolean)
    Private Sub CauseLastUpdatedMissmatchEvent(ByRef CancelUpdate As Boolean)
        RaiseEvent LastUpdatedMissmatch(CancelUpdate)
    End Sub

    Public Event ClassDataChanged(ByVal Status As Boolean)
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(bClassDataHasChanged)
    End Sub

    Public Overridable Property HasChanged() As Boolean
        Get
            Return bClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If bClassDataHasChanged = Value Then Exit Property
            bClassDataHasChanged = Value
            CauseClassDataChangedEvent()
        End Set
    End Property

    Public Property SafetyCategoryID() As Long
        Get
            Return mSafetyCategoryID
        End Get
        Set(ByVal Value As Long)
            If mSafetyCategoryID = Value Then Exit Property
            ' Raises ClassDataChanged without setting HasChanged, so an ID change alone is not
            ' saved.
            mSafetyCategoryID = Value
            CauseClassDataChangedEvent()
        End Set
    End Property


    ''' <summary>
    ''' Builds the SELECT for one category ID, with the Long joined in as text; for example, 3 gives
    ''' "WHERE SafetyCategory.SafetyCategoryID=3".
    ''' </summary>
    Private Function SqlSELAreaWithCategoryID(ByVal dbSafetyCategoryID As Long) As String
        Dim szSQL As String

        szSQL = "SELECT SafetyCategoryID, Name" & vbCrLf
        szSQL = szSQL & "FROM SafetyCategory" & vbCrLf
        szSQL = szSQL & "WHERE SafetyCategory.SafetyCategoryID=" & dbSafetyCategoryID & vbCrLf

        SqlSELAreaWithCategoryID = szSQL
    End Function

    Public Property Name() As String
        Get
            Return mName
        End Get
        Set(ByVal Value As String)
            If mName = Value Then Exit Property
            mName = Value
            Me.HasChanged = True
        End Set
    End Property


    Public Function SaveToDatabase() As Boolean
        Dim dbAreaRS As New ADODB.Recordset

        ' Nothing to write is reported as success.
        If bClassDataHasChanged = False Then
            SaveToDatabase = True
            Exit Function
        End If

        Try
            dbAreaRS.LockType = ADODB.LockTypeEnum.adLockOptimistic
            dbAreaRS.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            dbAreaRS.Open(SqlSELAreaWithCategoryID(mSafetyCategoryID), dbConnection)

            ' For NEW_RECORD, AddNew makes the new row current, so the EOF test below passes and
            ' Name is assigned.
            If mSafetyCategoryID = NEW_RECORD Then dbAreaRS.AddNew()

            If Not dbAreaRS.EOF Then
                dbAreaRS.Fields("Name").Value = mName

            Else
            End If
            dbAreaRS.Update()
            ' Reads back the ID the database gave the new row, so later saves target that row.
            If mSafetyCategoryID = NEW_RECORD Then mSafetyCategoryID = CLng(dbAreaRS.Fields("SafetyCategoryID").Value)
            SaveToDatabase = True
            dbAreaRS.Close()

        Catch ex As System.Exception
            ' Closes whatever is left open before reporting the error; the False result keeps
            ' HasChanged set below.
            CloseRecordset(dbAreaRS)
            MsgBox(ex.Message)
            SaveToDatabase = False
        End Try
        ' This is cleared only after success.
        If SaveToDatabase Then Me.HasChanged = False
        dbAreaRS = Nothing

    End Function

    Public Function ReadFromDatabase(ByVal dbSafetyCategoryID As Long) As Boolean
        Dim dbAreaRS As New ADODB.Recordset
        Try
            dbAreaRS.LockType = ADODB.LockTypeEnum.adLockReadOnly
            dbAreaRS.Open(SqlSELAreaWithCategoryID(dbSafetyCategoryID), dbConnection)

            If Not dbAreaRS.EOF Then
                mSafetyCategoryID = CLng(dbAreaRS.Fields("SafetyCategoryID").Value)
                mName = CStr(dbAreaRS.Fields("Name").Value)
                ReadFromDatabase = True
            Else
                ' A missing row keeps the requested ID with an empty Name, and True is still
                ' returned.
                mSafetyCategoryID = dbSafetyCategoryID
                mName = ""
                ReadFromDatabase = True
            End If

            dbAreaRS.Close()
        Catch ex As System.Exception
            MsgBox(ex.Message)
        End Try
        dbAreaRS = Nothing
        ' Cleared on every outcome, including a failed read.
        Me.HasChanged = False
    End Function

End Class

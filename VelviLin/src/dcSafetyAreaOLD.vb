''' <summary>
''' Keeps the ID and Name of one SafetyArea row in plain fields and reads or writes that row through
''' the ADO connection given at construction. The Name setter marks HasChanged, which raises
''' ClassDataChanged on each flip, and SaveToDatabase writes only while that flag is set.
''' ReadFromDatabase clears the flag, so pending edits must be saved first.
''' </summary>
Public Class dcSafetyAreaOLD

    Public Const NEW_RECORD As Integer = -1

    Friend dbConnection As ADODB.Connection

    Private bClassDataHasChanged As Boolean
    Private mSafetyAreaID As Long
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

    Public Property SafetyAreaID() As Long
        Get
            Return mSafetyAreaID
        End Get
        Set(ByVal Value As Long)
            ' Changing the ID raises ClassDataChanged without setting HasChanged. An ID change on
            ' its own therefore leaves SaveToDatabase returning True without writing anything.
            If mSafetyAreaID = Value Then Exit Property
            mSafetyAreaID = Value
            CauseClassDataChangedEvent()
        End Set
    End Property


    Private Function SqlSELAreaWithAreaID(ByVal dbSafetyAreaID As Long) As String
        Dim szSQL As String

        szSQL = "SELECT SafetyAreaID, Name" & vbCrLf
        szSQL = szSQL & "FROM SafetyArea" & vbCrLf
        szSQL = szSQL & "WHERE SafetyArea.SafetyAreaID=" & dbSafetyAreaID & vbCrLf

        SqlSELAreaWithAreaID = szSQL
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
            dbAreaRS.Open(SqlSELAreaWithAreaID(mSafetyAreaID), dbConnection)

            ' For NEW_RECORD, AddNew makes the new row current, so the EOF test below passes and
            ' Name is assigned; after Update, the ID the database gave the row is read back.
            If mSafetyAreaID = NEW_RECORD Then dbAreaRS.AddNew()

            If Not dbAreaRS.EOF Then
                If mSafetyAreaID <> NEW_RECORD Then dbAreaRS.Fields("SafetyAreaID").Value = mSafetyAreaID
                dbAreaRS.Fields("Name").Value = mName

            Else
            End If
            dbAreaRS.Update()
            If mSafetyAreaID = NEW_RECORD Then mSafetyAreaID = CLng(dbAreaRS.Fields("SafetyAreaID").Value)
            SaveToDatabase = True
            dbAreaRS.Close()
            ' This is cleared only after success.
            Me.HasChanged = False

        Catch ex As System.Exception
            MsgBox(ex.Message)
            SaveToDatabase = False
            CloseRecordset(dbAreaRS)
        End Try
        dbAreaRS = Nothing

    End Function

    Public Function ReadFromDatabase(ByVal dbAreaID As Long) As Boolean
        Dim dbAreaRS As New ADODB.Recordset
        Try
            dbAreaRS.LockType = ADODB.LockTypeEnum.adLockReadOnly
            dbAreaRS.Open(SqlSELAreaWithAreaID(dbAreaID), dbConnection)

            ' When no row matches, the requested ID is kept with an empty Name and True is still
            ' returned; only an exception leaves the result at its default of False.
            If Not dbAreaRS.EOF Then
                mSafetyAreaID = CLng(dbAreaRS.Fields("SafetyAreaID").Value)
                mName = CStr(dbAreaRS.Fields("Name").Value)
                ReadFromDatabase = True
            Else
                mSafetyAreaID = dbAreaID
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

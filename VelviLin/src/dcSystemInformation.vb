Imports ADODB

''' <summary>
''' Holds one SystemInformation row, addressed by Section plus Key. A save updates the row with
''' that Section and Key, or adds it when there is none.
''' </summary>
Public Class dcSystemInformation

    Friend dbConnection As ADODB.Connection

    Private mClassDataHasChanged As Boolean
    Private mSection As New cDBStatusString
    Private mKey As New cDBStatusString
    Private mValue As New cDBStatusString
    Private mDescription As New cDBStatusString

    Public Event ClassDataChanged(ByVal status As Boolean)
    Private Sub CauseClassDataChangedEvent()
        RaiseEvent ClassDataChanged(mClassDataHasChanged)
    End Sub

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New()
        dbConnection = dbCn
    End Sub

    Public Enum ReadStatus
        ReadFailed = 0
        NoRecord = 1
        RecordFound = 2
    End Enum

    Public Enum SaveStatus
        SaveFailed = 0
        SaveCanceled = 1
        NewRecordSave = 2 'Success
        ExistingRecordSave = 3 'Success
        NoChangesNothingSaved = 4 'Success
    End Enum

    '------------------------------------------------------------------------------------------
    Public Function ReadFromDatabase(ByVal dbSection As String, ByVal dbKey As String) As ReadStatus
        Dim systemInformationRS As New ADODB.Recordset
        Dim readStat As ReadStatus
        Try
            systemInformationRS.LockType = LockTypeEnum.adLockReadOnly
            systemInformationRS.Open(CmdSELWithSectionAndKey(dbSection, dbKey), dbConnection)
            readStat = ReadFromADORecordset(systemInformationRS)
            systemInformationRS.Close()
        Catch ex As Exception
            readStat = ReadStatus.ReadFailed
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSystemInformation.ReadFromDatabase")
        End Try
        systemInformationRS = Nothing
        HasChanged = False
        Return readStat
    End Function

    '------------------------------------------------------------------------------------------
    Public Function ReadFromADORecordset(ByRef systemInformationRS As ADODB.Recordset) As ReadStatus
        Dim currentTime As DateTime = Now
        If systemInformationRS.EOF Then
            mSection.Value(DateTime.MinValue) = ""
            mKey.Value(DateTime.MinValue) = ""
            mValue.Value(DateTime.MinValue) = ""
            mDescription.Value(DateTime.MinValue) = ""
            HasChanged = False
            Return ReadStatus.NoRecord
        End If
        mSection.Value(currentTime) = systemInformationRS.Fields("Section").Value
        mKey.Value(currentTime) = systemInformationRS.Fields("Key").Value
        mValue.Value(currentTime) = systemInformationRS.Fields("Value").Value
        If IsDBNull(systemInformationRS.Fields("Description").Value) Then
            mDescription.Value(currentTime) = ""
        Else
            mDescription.Value(currentTime) = systemInformationRS.Fields("Description").Value
        End If
        HasChanged = False
        Return ReadStatus.RecordFound
    End Function

    '------------------------------------------------------------------------------------------
    Public Function SaveToDatabase() As SaveStatus
        Dim systemInformationRS As New ADODB.Recordset
        Dim saveStat As SaveStatus
        Dim currentTime As DateTime
        If Not mClassDataHasChanged Then Return SaveStatus.NoChangesNothingSaved
        Try
            systemInformationRS.LockType = LockTypeEnum.adLockOptimistic
            systemInformationRS.CursorType = CursorTypeEnum.adOpenKeyset
            systemInformationRS.Open(CmdSELWithSectionAndKey(mSection.Value, mKey.Value), dbConnection)
            If systemInformationRS.EOF Then
                systemInformationRS.AddNew()
                systemInformationRS.Fields("Section").Value = mSection.Value
                systemInformationRS.Fields("Key").Value = mKey.Value
                saveStat = SaveStatus.NewRecordSave
            Else
                saveStat = SaveStatus.ExistingRecordSave
            End If
            systemInformationRS.Fields("Value").Value = mValue.Value
            If Trim(mDescription.Value) = "" Then
                systemInformationRS.Fields("Description").Value = DBNull.Value
            Else
                systemInformationRS.Fields("Description").Value = mDescription.Value
            End If
            systemInformationRS.Update()
            currentTime = Now
            mSection.LastReadFromDatabase = currentTime
            mKey.LastReadFromDatabase = currentTime
            mValue.LastReadFromDatabase = currentTime
            mDescription.LastReadFromDatabase = currentTime
            systemInformationRS.Close()
        Catch ex As Exception
            MsgBox(ex.Message(), MsgBoxStyle.Critical, "dcSystemInformation.SaveToDatabase")
            saveStat = SaveStatus.SaveFailed
        End Try
        HasChanged = False
        systemInformationRS = Nothing
        Return saveStat
    End Function

    Public Overridable Property HasChanged() As Boolean
        Get
            Return mClassDataHasChanged
        End Get
        Set(ByVal Value As Boolean)
            If mClassDataHasChanged <> Value Then
                mClassDataHasChanged = Value
                CauseClassDataChangedEvent()
            End If
        End Set
    End Property

    Public Property Section() As String
        Get
            Return mSection.Value
        End Get
        Set(ByVal Value As String)
            If mSection.Value <> Value Then
                mSection.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mKey.Value
        End Get
        Set(ByVal Value As String)
            If mKey.Value <> Value Then
                mKey.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property Value() As String
        Get
            Return mValue.Value
        End Get
        Set(ByVal Value As String)
            If mValue.Value <> Value Then
                mValue.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    Public Property Description() As String
        Get
            Return mDescription.Value
        End Get
        Set(ByVal Value As String)
            If mDescription.Value <> Value Then
                mDescription.Value = Value
                HasChanged = True
            End If
        End Set
    End Property

    '------------------------------------------------------------------------------------------
    Private Function CmdSELWithSectionAndKey(ByVal dbSection As String, ByVal dbKey As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = dbConnection
        cmd.CommandText = "SELECT [Section], [Key], [Value], [Description] FROM SystemInformation WHERE [Section]=? AND [Key]=?"
        cmd.Parameters.Append(cmd.CreateParameter("Section", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 30, dbSection))
        cmd.Parameters.Append(cmd.CreateParameter("Key", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 30, dbKey))
        Return cmd
    End Function

End Class

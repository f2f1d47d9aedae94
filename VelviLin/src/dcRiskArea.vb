''' <summary>
''' One instance holds one RiskArea row. Each field is a tracked value object. Reads from the
''' database are lazy: a field is fetched the first time its getter runs, and only when the key is
''' positive.
''' </summary>
Public Class dcRiskArea

   'The RiskArea class ties to the RiskArea table in the SQL database
   ' each instance of RiskArea corresponds to a row in the table

#Region " Declarations... "
   ''' <summary>
   ''' This is the default key for an instance that has no row yet. It is below 1, so the lazy
   ''' getters never query the database for a new record.
   ''' </summary>
   Public Const NEW_RECORD As Integer = -1
   ''' <summary>
   ''' The connection is passed in by the caller and is never opened or closed here. It must be open
   ''' before any read, save, delete or lazy getter runs.
   ''' </summary>
   Friend dbConnection As ADODB.Connection
   ''' <summary>
   ''' This flag is changed only through HasChanged, so ClassDataChanged fires only when it actually
   ''' flips.
   ''' </summary>
   Private bClassDataHasChanged As Boolean                       'Track if the data for this class has changed
   Private mRiskAreaID As New cDBStatusLong        'RiskAreaID is the key field of the underlying Database table.
   Private mBracket1ScoreEnd As New cDBStatusLong
   Private mBracket1Value As New cDBStatusString
   Private mBracket2ScoreEnd As New cDBStatusLong
   Private mBracket2Value As New cDBStatusString
   Private mBracket3ScoreEnd As New cDBStatusLong
   Private mBracket3Value As New cDBStatusString
   Private mBracket4Value As New cDBStatusString
   Private mDescriptionLabel As New cDBStatusString
   Private mInactive As New cDBStatusBoolean
   Private mName As New cDBStatusString
   Private mUserDate1Label As New cDBStatusString
   Private mUserText1Label As New cDBStatusString
   Private mUserText2Label As New cDBStatusString
   Private mUserText3Label As New cDBStatusString
   Private mUserText4Label As New cDBStatusString
#Region " Events... "
   ''' <summary>
   ''' The argument is the new value of the flag. Listeners see True when a property first changes
   ''' and False after a read, save or delete.
   ''' </summary>
   Public Event ClassDataChanged(ByVal Status As Boolean)
   Enum ReadStatus
      ReadFailed
      NoRecord
      RecordFound
   End Enum
   Enum SaveStatus
      SaveFailed
      SaveCanceled
      NewRecordSave
      ExistingRecordSave
      NoChangesNothingSaved
   End Enum
#End Region
#End Region

#Region " Public Properties "
   ''' <summary>
   ''' The key default is set here. The EOF branch of ReadFromADORecordset resets the key to this
   ''' default, which makes the instance count as new again.
   ''' </summary>
   Public Sub New(ByRef dbCn As ADODB.Connection)
      dbConnection = dbCn
      mRiskAreaID.DefaultValue = NEW_RECORD
   End Sub

   ''' <summary>
   ''' This is called only from the HasChanged setter, after the flag has already been updated.
   ''' </summary>
   Private Sub CauseClassDataChangedEvent()
      'this is a private procedure to raise the ClassDataChangedEvent - this event is raised
      ' whenever any public property of this class is changed. It is typically used to determine
      ' if a user has changed anything in a Screen and needs to be asked if they want to save the changes
      RaiseEvent ClassDataChanged(bClassDataHasChanged)
   End Sub
   ''' <summary>
   ''' If there is no matching row, this returns NoRecord and leaves the key at NEW_RECORD. On any
   ''' exception it returns ReadFailed after showing a message box. In every case HasChanged ends up
   ''' False.
   ''' </summary>
   Public Function ReadFromDatabase(ByVal dbRiskAreaID As Long) As ReadStatus
      'Populates The Public Property values based on the passed database key value - RiskAreaID
      Dim rs As ADODB.Recordset
      rs = New ADODB.Recordset
      Try
         ' Read-only is enough because this path only copies fields out of the row.
         rs.LockType = ADODB.LockTypeEnum.adLockReadOnly
         With rs
            .Open(SqlSELWithRiskAreaID(dbRiskAreaID), dbConnection)
            ' This uses the same row-reading code as collection loading, so both paths fill fields
            ' and timestamps the same way.
            ReadFromDatabase = ReadFromADORecordset(rs)   'Read in the values of the row into the class's properties
            .Close()
         End With
      Catch ex As Exception
         ReadFromDatabase = ReadStatus.ReadFailed
         MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskArea.ReadFromDatabase")
      End Try
      rs = Nothing
      ' The flag is cleared even when the read failed, so a failed load does not mark the record
      ' as edited.
      Me.HasChanged = False
   End Function

   ''' <summary>
   ''' This saves only when HasChanged is True. A key with no matching row, such as NEW_RECORD, adds
   ''' a new row. Otherwise the existing row is updated in place.
   ''' </summary>
   Public Function SaveToDatabase() As SaveStatus
      'Saves the current values of the public properties into the database. If the record exists it updates it,
      'if it doesn’t exist, it creates a new record in the table and updates the public properties to match the database
      'defaults for fields that were not set.
      Dim rs As ADODB.Recordset
      Dim dtSaveTime As DateTime                   'Track the time that the save is done
      ' Because every property setter ignores assignments of an unchanged value, assigning the
      ' same values again still returns NoChangesNothingSaved.
      If Not bClassDataHasChanged Then            'Don’t save if no changes have been made.
         Return SaveStatus.NoChangesNothingSaved
      Else
         rs = New ADODB.Recordset
         Try
            ' An optimistic lock with a keyset cursor is needed here, because a read-only
            ' recordset would reject AddNew and Update.
            rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
            rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
            With rs
               ' For NEW_RECORD the query returns no row, so EOF is True and a row is added.
               .Open(SqlSELWithRiskAreaID(mRiskAreaID.Value), dbConnection)
               If .EOF Then
                  .AddNew()
                  SaveToDatabase = SaveStatus.NewRecordSave
               Else
                  SaveToDatabase = SaveStatus.ExistingRecordSave
               End If
               ' RiskAreaID is never written. The key stored in the row after Update is read back
               ' into the instance below.
               .Fields("Bracket1ScoreEnd").Value = mBracket1ScoreEnd.Value
               .Fields("Bracket1Value").Value = mBracket1Value.Value
               .Fields("Bracket2ScoreEnd").Value = mBracket2ScoreEnd.Value
               .Fields("Bracket2Value").Value = mBracket2Value.Value
               .Fields("Bracket3ScoreEnd").Value = mBracket3ScoreEnd.Value
               .Fields("Bracket3Value").Value = mBracket3Value.Value
               .Fields("Bracket4Value").Value = mBracket4Value.Value
               .Fields("DescriptionLabel").Value = mDescriptionLabel.Value
               ' Inactive and the UserText labels are read from the value objects, so no lazy
               ' load runs ReadFromDatabase in the middle of this save.
               If mInactive.Value Then
                  .Fields("Inactive").Value = True
               Else
                  .Fields("Inactive").Value = False
               End If
               .Fields("Name").Value = mName.Value
               .Fields("UserDate1Label").Value = mUserDate1Label.Value
               ' A blank or whitespace-only label is stored as NULL, and any other label is stored
               ' trimmed. For example, "  Ref " is saved as "Ref", and "   " is saved as NULL,
               ' which reads back as "".
               If Trim(mUserText1Label.Value) = "" Then
                  .Fields("UserText1Label").Value = System.DBNull.Value
               Else
                  .Fields("UserText1Label").Value = Trim(mUserText1Label.Value)
               End If
               If Trim(mUserText2Label.Value) = "" Then
                  .Fields("UserText2Label").Value = System.DBNull.Value
               Else
                  .Fields("UserText2Label").Value = Trim(mUserText2Label.Value)
               End If
               If Trim(mUserText3Label.Value) = "" Then
                  .Fields("UserText3Label").Value = System.DBNull.Value
               Else
                  .Fields("UserText3Label").Value = Trim(mUserText3Label.Value)
               End If
               If Trim(mUserText4Label.Value) = "" Then
                  .Fields("UserText4Label").Value = System.DBNull.Value
               Else
                  .Fields("UserText4Label").Value = Trim(mUserText4Label.Value)
               End If
               ' If Update throws, nothing after it runs, so the field timestamps and the key keep
               ' their values from before the save.
               .Update()              'Update the database with the new values for the row.
               ' The time is taken after Update, so every field and the key share one stamp that
               ' is no earlier than the write.
               dtSaveTime = Now
               mBracket1ScoreEnd.LastReadFromDatabase = dtSaveTime
               mBracket1Value.LastReadFromDatabase = dtSaveTime
               mBracket2ScoreEnd.LastReadFromDatabase = dtSaveTime
               mBracket2Value.LastReadFromDatabase = dtSaveTime
               mBracket3ScoreEnd.LastReadFromDatabase = dtSaveTime
               mBracket3Value.LastReadFromDatabase = dtSaveTime
               mBracket4Value.LastReadFromDatabase = dtSaveTime
               mDescriptionLabel.LastReadFromDatabase = dtSaveTime
               mInactive.LastReadFromDatabase = dtSaveTime
               mName.LastReadFromDatabase = dtSaveTime
               mUserDate1Label.LastReadFromDatabase = dtSaveTime
               mUserText1Label.LastReadFromDatabase = dtSaveTime
               mUserText2Label.LastReadFromDatabase = dtSaveTime
               mUserText3Label.LastReadFromDatabase = dtSaveTime
               mUserText4Label.LastReadFromDatabase = dtSaveTime
               ' read the value of the new key id into the class in cse we were doing an insert
               ' Muse be same datetime as used in the db reads above.
               mRiskAreaID.Value(dtSaveTime) = CType(.Fields("RiskAreaID").Value, Long)
               .Close()
            End With
         Catch ex As Exception
            ' After a failed save the status is SaveFailed and the changed flag stays set, so
            ' another call tries the save again.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskArea.SaveToDatabase")
            SaveToDatabase = SaveStatus.SaveFailed
            CloseRecordset(rs)
         End Try
         If SaveToDatabase <> SaveStatus.SaveFailed Then Me.HasChanged = False
         rs = Nothing
      End If
   End Function

   ''' <summary>
   ''' This returns True whether or not a row existed, and returns False only when an exception is
   ''' raised. The properties, including the key, keep their values afterwards.
   ''' </summary>
   Public Function DeleteFromDatabase() As Boolean
      'Deletes the row in the table corresponding to the values of the RiskAreaID key field
      Dim rs As ADODB.Recordset
      rs = New ADODB.Recordset
      Try
         ' A delete through the recordset needs an updatable cursor, the same as a save.
         rs.LockType = ADODB.LockTypeEnum.adLockOptimistic
         rs.CursorType = ADODB.CursorTypeEnum.adOpenKeyset
         With rs
            .Open(SqlSELWithRiskAreaID(mRiskAreaID.Value), dbConnection)
            If Not .EOF Then
               .Delete()
               DeleteFromDatabase = True
            Else
               DeleteFromDatabase = True                       'return true if record didn’t exist anyway
            End If
            .Close()
         End With
      Catch ex As Exception
         MsgBox(ex.Message)
         DeleteFromDatabase = False
      End Try
      Me.HasChanged = False
      rs = Nothing
   End Function

   ''' <summary>
   ''' The recordset must already be open and must contain all sixteen columns listed in
   ''' SqlSELWithRiskAreaID. This reads the current row only and never moves the cursor, so the
   ''' caller must position and advance it.
   ''' </summary>
   Public Function ReadFromADORecordset(ByRef RiskAreaRS As ADODB.Recordset) As ReadStatus
      'This function is special, it supports populating of the class property values from an
      'external caller that already has an ADO recordset with the required data in it. It is
      'designed for use in populating collections of this class in a performance sensitive manner.
      'It assumes that the ADORecordset was opened with a select command that specifies at least
      'the fields of the underlying database table that are required to populate the properties of
      'this class. The SQL select statement should also specify the proper row or rows to retrieve
      'such that this routine when called will read the values for this single class from the passed
      'Recordset's row. So, all this routine does is read the field values from a single row of a
      'passed in recordset - presumably the calling routine has positioned the recordset on the correct row.
      Dim dtReadTime As DateTime  'Track the time when this instance was populated from the database
      Try
         ' At EOF the instance is reset to defaults instead of keeping values from an earlier row.
         If Not RiskAreaRS.EOF Then          'If the ADO Recordset is pointing to a valid row...
            ' One timestamp is shared by every field read from this row.
            dtReadTime = Now             'then read the field values
            ReadFromADORecordset = ReadStatus.RecordFound                  'return that we found a record
            ' The timestamped setters still set HasChanged to True when a value differs. Listeners
            ' can see True during population, and then False when the flag is cleared at the end.
            mRiskAreaID.Value(dtReadTime) = CType(RiskAreaRS.Fields("RiskAreaID").Value, Long)
            ' Bracket, Description, Name and UserDate1Label columns are cast without a NULL check.
            ' A NULL in any of them makes CType throw, and the whole read returns ReadFailed.
            mBracket1ScoreEnd.Value(dtReadTime) = CType(RiskAreaRS.Fields("Bracket1ScoreEnd").Value, Long)
            mBracket1Value.Value(dtReadTime) = CType(RiskAreaRS.Fields("Bracket1Value").Value, String)
            mBracket2ScoreEnd.Value(dtReadTime) = CType(RiskAreaRS.Fields("Bracket2ScoreEnd").Value, Long)
            mBracket2Value.Value(dtReadTime) = CType(RiskAreaRS.Fields("Bracket2Value").Value, String)
            mBracket3ScoreEnd.Value(dtReadTime) = CType(RiskAreaRS.Fields("Bracket3ScoreEnd").Value, Long)
            mBracket3Value.Value(dtReadTime) = CType(RiskAreaRS.Fields("Bracket3Value").Value, String)
            mBracket4Value.Value(dtReadTime) = CType(RiskAreaRS.Fields("Bracket4Value").Value, String)
            mDescriptionLabel.Value(dtReadTime) = CType(RiskAreaRS.Fields("DescriptionLabel").Value, String)
            ' Inactive is always stored as an explicit True or False, never as the raw field
            ' object.
            If RiskAreaRS.Fields("Inactive").Value = True Then
               mInactive.Value(dtReadTime) = True
            Else
               mInactive.Value(dtReadTime) = False
            End If
            mName.Value(dtReadTime) = CType(RiskAreaRS.Fields("Name").Value, String)
            mUserDate1Label.Value(dtReadTime) = CType(RiskAreaRS.Fields("UserDate1Label").Value, String)
            ' NULL labels become "", which matches how SaveToDatabase turns blank labels into
            ' NULL.
            If Not IsDBNull(RiskAreaRS.Fields("UserText1Label").Value) Then
               mUserText1Label.Value(dtReadTime) = CType(RiskAreaRS.Fields("UserText1Label").Value, String)
            Else
               mUserText1Label.Value(dtReadTime) = ""
            End If
            If Not IsDBNull(RiskAreaRS.Fields("UserText2Label").Value) Then
               mUserText2Label.Value(dtReadTime) = CType(RiskAreaRS.Fields("UserText2Label").Value, String)
            Else
               mUserText2Label.Value(dtReadTime) = ""
            End If
            If Not IsDBNull(RiskAreaRS.Fields("UserText3Label").Value) Then
               mUserText3Label.Value(dtReadTime) = CType(RiskAreaRS.Fields("UserText3Label").Value, String)
            Else
               mUserText3Label.Value(dtReadTime) = ""
            End If
            If Not IsDBNull(RiskAreaRS.Fields("UserText4Label").Value) Then
               mUserText4Label.Value(dtReadTime) = CType(RiskAreaRS.Fields("UserText4Label").Value, String)
            Else
               mUserText4Label.Value(dtReadTime) = ""
            End If
         Else
            'this case is when ADORecordset.EOF was true. In this situation we want to make sure
            'that this instance holds no existing values since they do not exist in the database.
            ReadFromADORecordset = ReadStatus.NoRecord
            ' Only ValueAsSaved is set to the defaults here. The key is the only field whose read
            ' time is reset, to an empty DateTime.
            mRiskAreaID.ValueAsSaved = mRiskAreaID.DefaultValue
            mRiskAreaID.TimeLastReadFromDatabase = New DateTime
            mBracket1ScoreEnd.ValueAsSaved = mBracket1ScoreEnd.DefaultValue
            mBracket1Value.ValueAsSaved = mBracket1Value.DefaultValue
            mBracket2ScoreEnd.ValueAsSaved = mBracket2ScoreEnd.DefaultValue
            mBracket2Value.ValueAsSaved = mBracket2Value.DefaultValue
            mBracket3ScoreEnd.ValueAsSaved = mBracket3ScoreEnd.DefaultValue
            mBracket3Value.ValueAsSaved = mBracket3Value.DefaultValue
            mBracket4Value.ValueAsSaved = mBracket4Value.DefaultValue
            mDescriptionLabel.ValueAsSaved = mDescriptionLabel.DefaultValue
            mInactive.ValueAsSaved = mInactive.DefaultValue
            mName.ValueAsSaved = mName.DefaultValue
            mUserDate1Label.ValueAsSaved = mUserDate1Label.DefaultValue
            mUserText1Label.ValueAsSaved = mUserText1Label.DefaultValue
            mUserText2Label.ValueAsSaved = mUserText2Label.DefaultValue
            mUserText3Label.ValueAsSaved = mUserText3Label.DefaultValue
            mUserText4Label.ValueAsSaved = mUserText4Label.DefaultValue
         End If
      Catch ex As Exception
         ReadFromADORecordset = ReadStatus.ReadFailed
         MsgBox(ex.Message, MsgBoxStyle.Critical, "dcRiskArea.ReadFromADORecordset")
      End Try
      ' Loading is not an edit, so the flag is cleared on every outcome, including ReadFailed.
      Me.HasChanged = False
   End Function

   ''' <summary>
   ''' This is Overridable, so a derived class can change how the flag is tracked. The base setter
   ''' raises ClassDataChanged only on a real transition.
   ''' </summary>
   Public Overridable Property HasChanged() As Boolean
      Get
         Return bClassDataHasChanged
      End Get
      Set(ByVal Value As Boolean)
         If bClassDataHasChanged <> Value Then
            bClassDataHasChanged = Value
            CauseClassDataChangedEvent()
         End If
      End Set
   End Property

   ''' <summary>
   ''' Changing the key from outside makes the next save or delete act on the row with that key. If
   ''' no such row exists, a save inserts a new one and replaces the key with the one read back.
   ''' </summary>
   Public Property RiskAreaID() As Long
      Get
         Return mRiskAreaID.Value
      End Get
      Set(ByVal Value As Long)
         ' This getter does not lazy-load, because the key is what drives loading.
         If mRiskAreaID.Value() <> Value Then        'Only take action if the value is changing.
            mRiskAreaID.Value() = Value              'Property is numeric we don’t care about case
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   ''' <summary>
   ''' This is the timestamped form used while populating from a recordset. The timestamp is
   ''' recorded even when the value is unchanged.
   ''' </summary>
   Friend WriteOnly Property RiskAreaID(ByVal TimeReadFromDB As DateTime) As Long
      Set(ByVal Value As Long)
         'This routine sets the variable and records the time it was read
         'from the database. It is typically used when initially populating an
         'caller with data from the database.
         If mRiskAreaID.Value <> Value Then        'Only take action if the value is changing.
            mRiskAreaID.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mRiskAreaID.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Bracket1ScoreEnd() As Long
      Get
         ' The lazy load runs ReadFromDatabase, which overwrites every field and clears
         ' HasChanged. A value set on another property before this first read is replaced by the
         ' stored one.
         If mBracket1ScoreEnd.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mBracket1ScoreEnd.Value()
      End Get
      Set(ByVal Value As Long)
         If mBracket1ScoreEnd.Value <> Value Then        'Only take action if the value is changing.
            mBracket1ScoreEnd.Value() = Value              'Property is numeric we don’t care about case
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Bracket1ScoreEnd(ByVal TimeReadFromDB As DateTime) As Long
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As Long)
         If mBracket1ScoreEnd.Value <> Value Then        'Only take action if the value is changing.
            mBracket1ScoreEnd.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mBracket1ScoreEnd.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Bracket1Value() As String
      Get
         If mBracket1Value.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mBracket1Value.Value()
      End Get
      Set(ByVal Value As String)
         ' VB string comparison treats Nothing and "" as equal, so switching between them does not
         ' mark the record changed.
         If mBracket1Value.Value <> Value Then        'Only take action if the value is changing.
            mBracket1Value.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Bracket1Value(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mBracket1Value.Value <> Value Then        'Only take action if the value is changing.
            mBracket1Value.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mBracket1Value.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Bracket2ScoreEnd() As Long
      Get
         If mBracket2ScoreEnd.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mBracket2ScoreEnd.Value()
      End Get
      Set(ByVal Value As Long)
         If mBracket2ScoreEnd.Value <> Value Then        'Only take action if the value is changing.
            mBracket2ScoreEnd.Value() = Value              'Property is numeric we don’t care about case
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Bracket2ScoreEnd(ByVal TimeReadFromDB As DateTime) As Long
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As Long)
         If mBracket2ScoreEnd.Value <> Value Then        'Only take action if the value is changing.
            mBracket2ScoreEnd.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mBracket2ScoreEnd.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Bracket2Value() As String
      Get
         If mBracket2Value.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mBracket2Value.Value()
      End Get
      Set(ByVal Value As String)
         If mBracket2Value.Value <> Value Then        'Only take action if the value is changing.
            mBracket2Value.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Bracket2Value(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mBracket2Value.Value <> Value Then        'Only take action if the value is changing.
            mBracket2Value.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mBracket2Value.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Bracket3ScoreEnd() As Long
      Get
         If mBracket3ScoreEnd.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mBracket3ScoreEnd.Value()
      End Get
      Set(ByVal Value As Long)
         If mBracket3ScoreEnd.Value <> Value Then        'Only take action if the value is changing.
            mBracket3ScoreEnd.Value() = Value              'Property is numeric we don’t care about case
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Bracket3ScoreEnd(ByVal TimeReadFromDB As DateTime) As Long
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As Long)
         If mBracket3ScoreEnd.Value <> Value Then        'Only take action if the value is changing.
            mBracket3ScoreEnd.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mBracket3ScoreEnd.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Bracket3Value() As String
      Get
         If mBracket3Value.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mBracket3Value.Value()
      End Get
      Set(ByVal Value As String)
         If mBracket3Value.Value <> Value Then        'Only take action if the value is changing.
            mBracket3Value.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Bracket3Value(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mBracket3Value.Value <> Value Then        'Only take action if the value is changing.
            mBracket3Value.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mBracket3Value.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Bracket4Value() As String
      Get
         If mBracket4Value.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mBracket4Value.Value()
      End Get
      Set(ByVal Value As String)
         If mBracket4Value.Value <> Value Then        'Only take action if the value is changing.
            mBracket4Value.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Bracket4Value(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mBracket4Value.Value <> Value Then        'Only take action if the value is changing.
            mBracket4Value.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mBracket4Value.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property DescriptionLabel() As String
      Get
         If mDescriptionLabel.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mDescriptionLabel.Value()
      End Get
      Set(ByVal Value As String)
         If mDescriptionLabel.Value <> Value Then        'Only take action if the value is changing.
            mDescriptionLabel.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property DescriptionLabel(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mDescriptionLabel.Value <> Value Then        'Only take action if the value is changing.
            mDescriptionLabel.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mDescriptionLabel.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Inactive() As Boolean
      Get
         If mInactive.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mInactive.Value()
      End Get
      Set(ByVal Value As Boolean)
         If mInactive.Value <> Value Then        'Only take action if the value is changing.
            mInactive.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Inactive(ByVal TimeReadFromDB As DateTime) As Boolean
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As Boolean)
         If mInactive.Value <> Value Then        'Only take action if the value is changing.
            mInactive.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mInactive.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property Name() As String
      Get
         If mName.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mName.Value()
      End Get
      Set(ByVal Value As String)
         If mName.Value <> Value Then        'Only take action if the value is changing.
            mName.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property Name(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mName.Value <> Value Then        'Only take action if the value is changing.
            mName.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mName.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property UserDate1Label() As String
      Get
         If mUserDate1Label.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mUserDate1Label.Value()
      End Get
      Set(ByVal Value As String)
         If mUserDate1Label.Value <> Value Then        'Only take action if the value is changing.
            mUserDate1Label.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property UserDate1Label(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mUserDate1Label.Value <> Value Then        'Only take action if the value is changing.
            mUserDate1Label.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mUserDate1Label.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property UserText1Label() As String
      Get
         If mUserText1Label.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mUserText1Label.Value()
      End Get
      Set(ByVal Value As String)
         If mUserText1Label.Value <> Value Then        'Only take action if the value is changing.
            mUserText1Label.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property UserText1Label(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mUserText1Label.Value <> Value Then        'Only take action if the value is changing.
            mUserText1Label.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mUserText1Label.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property UserText2Label() As String
      Get
         If mUserText2Label.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mUserText2Label.Value()
      End Get
      Set(ByVal Value As String)
         If mUserText2Label.Value <> Value Then        'Only take action if the value is changing.
            mUserText2Label.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property UserText2Label(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mUserText2Label.Value <> Value Then        'Only take action if the value is changing.
            mUserText2Label.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mUserText2Label.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property UserText3Label() As String
      Get
         If mUserText3Label.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mUserText3Label.Value()
      End Get
      Set(ByVal Value As String)
         If mUserText3Label.Value <> Value Then        'Only take action if the value is changing.
            mUserText3Label.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property UserText3Label(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mUserText3Label.Value <> Value Then        'Only take action if the value is changing.
            mUserText3Label.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mUserText3Label.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   Public Property UserText4Label() As String
      Get
         If mUserText4Label.Source = cDBStatusBase.eSource.Initial And mRiskAreaID.Value > 0 Then Me.ReadFromDatabase(mRiskAreaID.Value)
         Return mUserText4Label.Value()
      End Get
      Set(ByVal Value As String)
         If mUserText4Label.Value <> Value Then        'Only take action if the value is changing.
            mUserText4Label.Value() = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
      End Set
   End Property

   Friend WriteOnly Property UserText4Label(ByVal TimeReadFromDB As DateTime) As String
      'This routine sets the variable and records the time it was read
      'from the database. It is typically used when initially populating an
      'caller with data from the database.
      Set(ByVal Value As String)
         If mUserText4Label.Value <> Value Then        'Only take action if the value is changing.
            mUserText4Label.Value = Value
            Me.HasChanged = True                'set hasChanged to True so any caller knows something changed
         End If
         mUserText4Label.TimeLastReadFromDatabase = TimeReadFromDB         'record when it was read
      End Set
   End Property

   ''' <summary>
   ''' The key is a Long, so the WHERE clause only ever contains a number. For example, 42 gives
   ''' "WHERE RiskArea.RiskAreaID=42". This column list must stay in step with the field reads and
   ''' writes in this class.
   ''' </summary>
   Private Function SqlSELWithRiskAreaID(ByVal dbRiskAreaID As Long) As String
      Dim sSql As String
      sSql = "SELECT " & vbCrLf
      sSql = sSql & "RiskAreaID," & vbCrLf
      sSql = sSql & "Bracket1ScoreEnd," & vbCrLf
      sSql = sSql & "Bracket1Value," & vbCrLf
      sSql = sSql & "Bracket2ScoreEnd," & vbCrLf
      sSql = sSql & "Bracket2Value," & vbCrLf
      sSql = sSql & "Bracket3ScoreEnd," & vbCrLf
      sSql = sSql & "Bracket3Value," & vbCrLf
      sSql = sSql & "Bracket4Value," & vbCrLf
      sSql = sSql & "DescriptionLabel," & vbCrLf
      sSql = sSql & "Inactive," & vbCrLf
      sSql = sSql & "Name," & vbCrLf
      sSql = sSql & "UserDate1Label," & vbCrLf
      sSql = sSql & "UserText1Label," & vbCrLf
      sSql = sSql & "UserText2Label," & vbCrLf
      sSql = sSql & "UserText3Label," & vbCrLf
      sSql = sSql & "UserText4Label" & vbCrLf
      sSql = sSql & "FROM RiskArea" & vbCrLf
      sSql = sSql & "WHERE RiskArea.RiskAreaID=" & dbRiskAreaID & vbCrLf
      Return sSql
   End Function

   ''' <summary>
   ''' Values are taken through the source's public getters, so the source may lazy-load first. They
   ''' are written straight into the value objects, so this instance's HasChanged flag and event are
   ''' left as they were. The read timestamps are not copied.
   ''' </summary>
   Public Sub CopyFrom(ByRef RiskArea As dcRiskArea)
      'This routine accepts a class of the same type and copies all of it's Property values to the current instance
      mRiskAreaID.Value = RiskArea.RiskAreaID
      mBracket1ScoreEnd.Value = RiskArea.Bracket1ScoreEnd
      mBracket1Value.Value = RiskArea.Bracket1Value
      mBracket2ScoreEnd.Value = RiskArea.Bracket2ScoreEnd
      mBracket2Value.Value = RiskArea.Bracket2Value
      mBracket3ScoreEnd.Value = RiskArea.Bracket3ScoreEnd
      mBracket3Value.Value = RiskArea.Bracket3Value
      mBracket4Value.Value = RiskArea.Bracket4Value
      mDescriptionLabel.Value = RiskArea.DescriptionLabel
      mInactive.Value = RiskArea.Inactive
      mName.Value = RiskArea.Name
      mUserDate1Label.Value = RiskArea.UserDate1Label
      mUserText1Label.Value = RiskArea.UserText1Label
      mUserText2Label.Value = RiskArea.UserText2Label
      mUserText3Label.Value = RiskArea.UserText3Label
      mUserText4Label.Value = RiskArea.UserText4Label
   End Sub
#End Region


End Class

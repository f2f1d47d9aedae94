' Upgrades an Access database file from schema version 1 to version 2 through the shared
' systemConfiguration.DatabaseConnection. DBVersionCheck compares the stored version and calls
' DBUpgrade_1_TO_2. That routine opens the connection if needed and first runs MakeIEPChanges,
' which creates the IEP tables, their security features and default data. It then alters existing
' tables, backfills RiskAssessment and adds security features and groups. Next it writes a
' SecurityGroupAccess row for each group and feature pair, seeds the SECURITY_MODE setting and
' records version 2. Most failures show a MsgBox and some are swallowed, so the order of steps
' decides how far a partial run gets.
Option Strict Off
Option Explicit On

Imports ADODB

Module modDatabaseUpgrade
    
    Friend Sub DBVersionCheck(ByVal systemConfiguration As cSystemConfiguration)

        Try
            ' Val reads the leading number of the stored version text, so "1" gives 2 > 1 and the
            ' upgrade runs, while "2" or "3" skip it; a value such as "1.5" passes this test but
            ' is then ignored by the Val = 1 check inside DBUpgrade_1_TO_2.
            If Val("2") > Val(systemConfiguration.DatabaseVersion) Then
                DBUpgrade_1_TO_2(systemConfiguration)
            End If
        Catch ex As Exception
            ' Any error that escapes the upgrade is only shown to the user; the caller gets no
            ' signal that the upgrade failed.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Applies all version 2 changes in a fixed order. The IEP tables and features must exist
    ''' before the security collections are read further down, so that the access grants cover them
    ''' too. DatabaseVersion is set to "2" only if every step up to the end of the If block
    ''' completes without reaching the outer Catch.
    ''' </summary>
    Friend Sub DBUpgrade_1_TO_2(ByVal systemConfiguration As cSystemConfiguration)

        Dim dbCnString As String
        Dim dbCnRowsAffected As Long
        ' Despite its name, this flag is True only when this routine opened the connection itself.
        ' The final line uses it so that a connection the caller had open is left open.
        Dim WasOpen As Boolean = False
        Dim strSQL As String
        Dim colSecurityFeatures As cSecurityFeatureCollection
        Dim colSecurityGroups As cSecurityGroupCollection
        Dim objSCRecordSet As ADODB.Recordset
        Dim objSystemInfo As cSystemInformation
        Dim objUpdateCommand As ADODB.Command

        Try
            If systemConfiguration.DatabaseConnection.State <> ObjectStateEnum.adStateOpen Then
                ' Builds an ODBC connection string for the Access driver, with the DSN password as
                ' pwd and the configured data file as DBQ.
                dbCnString = "driver=" _
                    & "Microsoft Access Driver (*.mdb);uid=;pwd=" _
                    & systemConfiguration.DSNPassword _
                    & ";DBQ=" & systemConfiguration.DataFileName & ";"
                systemConfiguration.DatabaseConnection.Open(dbCnString)
                WasOpen = True
            End If
            ' Only a stored version of exactly 1 is upgraded; any other value falls through, and
            ' the connection is still closed at the end if it was opened here.
            If Val(systemConfiguration.DatabaseVersion) = 1 Then

                ' Next Changes are for version 2
                dbCnRowsAffected = 0
                ' Step 1: Make changes for IEP
                MakeIEPChanges(systemConfiguration)

                ' Now make changes to the existing tables.
                strSQL = "ALTER TABLE RiskCriteria" & vbCr
                ' Apart from the Remarks column, the ALTER statements from here to the Domain
                ' column have no Try of their own. A failure jumps to the outer Catch, skips every
                ' later step and leaves DatabaseVersion at 1.
                strSQL = strSQL & " ALTER COLUMN Weight SINGLE" & vbCr
                ' Execute passes dbCnRowsAffected by reference, so it is overwritten by each
                ' statement and never read afterwards.
                systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)

                ' Like RiskCriteria.Weight above, Score is changed to the Jet SINGLE
                ' floating-point type.
                strSQL = "ALTER TABLE RiskAssessment" & vbCr
                strSQL = strSQL & " ALTER COLUMN Score SINGLE" & vbCr
                systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)

                strSQL = "ALTER TABLE RiskAssessmentDetail" & vbCr
                strSQL = strSQL & " ALTER COLUMN Weight SINGLE" & vbCr
                systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)

                ' An earlier run may already have added Remarks, so a failure here is swallowed.
                Try
                    strSQL = "ALTER TABLE RiskAssessmentDetail" & vbCr
                    strSQL = strSQL & " ADD COLUMN Remarks TEXT(250)" & vbCr
                    systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
                Catch ex As Exception
                End Try

                ' Like the Weight and Score changes, this ALTER has no Try of its own, so a
                ' failure here aborts the rest of the upgrade.
                strSQL = "ALTER TABLE SystemUser" & vbCr
                strSQL = strSQL & " ALTER COLUMN Password TEXT(50)" & vbCr
                systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)

                Try
                    strSQL = "ALTER TABLE SystemUser" & vbCr
                    ' The constraint is dropped before the Domain column, and errors are swallowed
                    ' so that a constraint that is already gone does not stop the upgrade.
                    strSQL = strSQL & " DROP CONSTRAINT SystemUserAK1" & vbCr
                    systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
                Catch ex As Exception
                End Try

                Try
                    strSQL = "ALTER TABLE SystemUser" & vbCr
                    ' Dropping Domain and adding it back gives the column a known TEXT(30) NULL
                    ' definition whether or not it existed before; failures of the drop are
                    ' ignored.
                    strSQL = strSQL & " DROP COLUMN Domain" & vbCr
                    systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
                Catch ex As Exception
                End Try

                strSQL = "ALTER TABLE SystemUser" & vbCr
                ' This ADD has no local Try, so if the drop above failed and Domain still exists,
                ' the error goes to the outer Catch and the version stays at 1.
                strSQL = strSQL & " ADD COLUMN Domain TEXT(30) NULL" & vbCr
                systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)

                Try
                    strSQL = "ALTER TABLE SecurityGroupAccess" & vbCr
                    strSQL = strSQL & " ADD FOREIGN KEY (SecurityFeatureID)" & vbCr
                    strSQL = strSQL & " REFERENCES SecurityFeature(SecurityFeatureID)" & vbCr
                    systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
                Catch ex As Exception
                    ' Unlike the swallowed steps above, a failure to add this foreign key is shown
                    ' to the user, but the upgrade still continues.
                    MsgBox(ex.Message)
                End Try
                ' Backfill for rows created in this database: for each RiskAssessment whose
                ' CreatedInDatabaseID matches this database's ID, CreatedInRiskAssessmentID is set
                ' to the row's own RiskAssessmentID.
                strSQL = "UPDATE RiskAssessment SET RiskAssessment.CreatedInRiskAssessmentID = RiskAssessment.RiskAssessmentID" & vbCr
                strSQL = strSQL & "WHERE (((RiskAssessment.CreatedInDatabaseID)=?));"
                objUpdateCommand = New ADODB.Command
                objUpdateCommand.ActiveConnection = systemConfiguration.DatabaseConnection
                objUpdateCommand.CommandText = strSQL
                ' The single ? placeholder is bound by position to this parameter. Appending & ""
                ' turns DatabaseID into a String before it is passed as adVarWChar of up to 255
                ' characters.
                objUpdateCommand.Parameters.Append(objUpdateCommand.CreateParameter("DatabaseID", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, 255, systemConfiguration.DatabaseID & ""))
                objUpdateCommand.Execute(dbCnRowsAffected)

                ' Each call inserts the feature only if no record with that name exists, so
                ' repeating these calls does not create duplicates. They must run before
                ' colSecurityFeatures is read below.
                CreateSecurityFeature("FlightRiskConfiguration", "Flight Risk Configuration", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("FlightRiskArea", "Flight Risk Area Properties", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("FlightRiskAssessment", "Flight Risk Assessment", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("FlightRiskCategory", "Flight Risk Category Properties", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("FlightRiskCriteria", "Flight Risk Criteria Properties", systemConfiguration.DatabaseConnection)

                CreateSecurityFeature("MaintRiskConfiguration", "Maintenance Risk Configuration", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("MaintRiskArea", "Maintenance Risk Area Properties", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("MaintRiskAssessment", "Maintenance Risk Assessment", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("MaintRiskCategory", "Maintenance Risk Category Properties", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("MaintRiskCriteria", "Maintenance Risk Criteria Properties", systemConfiguration.DatabaseConnection)

                CreateSecurityFeature("SafetyEvent", "Safety Event Properties", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("SafetyArea", "Safety Areas", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("SafetyCategory", "Safety Categories", systemConfiguration.DatabaseConnection)
                CreateSecurityFeature("SafetyAreaCategoryLink", "Safety Area/Category links", systemConfiguration.DatabaseConnection)

                CreateSecurityFeature("RiskAssessmentReportFooter", "Risk Assessment Report Footer", systemConfiguration.DatabaseConnection)

                objSCRecordSet = New ADODB.Recordset
                ' A keyset cursor with optimistic locking lets AddNew and Update insert rows
                ' through the recordset.
                objSCRecordSet.Open("SELECT * FROM SecurityGroup", systemConfiguration.DatabaseConnection, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
                Try
                    objSCRecordSet.AddNew()
                    objSCRecordSet.Fields("Name").Value = "Pilots & Dispatchers"
                    objSCRecordSet.Fields("Description").Value = "Pilots & Dispatcher access"
                    objSCRecordSet.Update()
                Catch ex As Exception
                    ' CancelUpdate discards the pending new row after a failed Update, so the
                    ' recordset is not left in add mode and the next AddNew can still run.
                    objSCRecordSet.CancelUpdate()
                End Try
                Try
                    objSCRecordSet.AddNew()
                    objSCRecordSet.Fields("Name").Value = "Maintenance"
                    objSCRecordSet.Fields("Description").Value = "Maintenance access"
                    objSCRecordSet.Update()
                Catch ex As Exception
                    objSCRecordSet.CancelUpdate()
                End Try
                objSCRecordSet.Close()

                ' Both collections are read only after the new groups and features have been
                ' inserted, so the loop below includes them. The recordset object is reused after
                ' Close with a new query.
                colSecurityGroups = New cSecurityGroupCollection(systemConfiguration.DatabaseConnection)
                colSecurityGroups.ReadFromDatabase()
                colSecurityFeatures = New cSecurityFeatureCollection(systemConfiguration.DatabaseConnection)
                colSecurityFeatures.ReadFromDatabase()
                objSCRecordSet.Open("SELECT * FROM SecurityGroupAccess", systemConfiguration.DatabaseConnection, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
                ' A grant row is attempted for every group and feature combination, including
                ' features that already had grants.
                For Each objGroup As cSecurityGroup In colSecurityGroups
                    For Each objFeature As cSecurityFeature In colSecurityFeatures
                        ' Groups with names not listed below keep 0. For example, Maintenance with
                        ' MaintRiskAssessment gets 3, but Maintenance with MaintRiskConfiguration
                        ' is not in the list and gets 1.
                        Dim secPerms As Integer = 0
                        Select Case objGroup.Name
                            Case "Administrators"
                                secPerms = 255
                            Case "Read Only Users"
                                secPerms = 1
                            Case "Maintenance"
                                If objFeature.Name = "MaintRiskArea" Or objFeature.Name = "MaintRiskAssessment" Or objFeature.Name = "MaintRiskCategory" Or objFeature.Name = "MaintRiskCriteria" Then
                                    secPerms = 3
                                Else
                                    secPerms = 1
                                End If

                            Case "Pilots & Dispatchers"
                                If objFeature.Name = "FlightRiskArea" Or objFeature.Name = "FlightRiskAssessment" Or objFeature.Name = "FlightRiskCategory" Or objFeature.Name = "FlightRiskCriteria" Then
                                    secPerms = 3
                                Else
                                    secPerms = 1
                                End If
                        End Select
                        Try
                            objSCRecordSet.AddNew()
                            objSCRecordSet.Fields("SecurityGroupID").Value = objGroup.SecurityGroupID
                            objSCRecordSet.Fields("SecurityFeatureID").Value = objFeature.SecurityFeatureID
                            objSCRecordSet.Fields("AccessRights").Value = secPerms
                            objSCRecordSet.Update()
                        Catch ex As Exception
                            ' A failed insert, for example a combination the table rejects, is
                            ' cancelled and skipped, so the remaining pairs are still written.
                            objSCRecordSet.CancelUpdate()
                        End Try
                    Next objFeature
                Next objGroup
                objSCRecordSet.Close()

                objSystemInfo = New cSystemInformation(systemConfiguration.DatabaseConnection)
                ' SECURITY_MODE is written only when no record exists, so a value already set in
                ' the database is kept. A new record stores "0" as text.
                If objSystemInfo.ReadFromDatabase("SECURITY", "SECURITY_MODE") = dcSystemInformation.ReadStatus.NoRecord Then
                    objSystemInfo.Key = "SECURITY_MODE"
                    objSystemInfo.Section = "SECURITY"
                    objSystemInfo.Value = CStr(0)
                    objSystemInfo.Description = "Security Mode 0=Anonymous, 1=Password, 2=Domain"
                    objSystemInfo.SaveToDatabase()
                End If

                ' Increment the version of the database.
                systemConfiguration.DatabaseVersion = "2"
                objSCRecordSet = Nothing
            End If
        Catch ex As Exception
            ' Any unhandled step lands here, skips the version assignment and leaves
            ' DatabaseVersion at its old value.
            MsgBox(ex.Message)
        End Try
        ' This runs after the Try block whether or not an error was caught, and closes the
        ' connection only if this routine opened it.
        If WasOpen Then systemConfiguration.DatabaseConnection.Close()

    End Sub

    ''' <summary>
    ''' Creates the IEP schema in dependency order: first IEPArea and IEPCategory, then the
    ''' cross-reference and audit tables whose foreign keys point at them. It then registers the
    ''' four IEP security features and loads default data. Only the IEPArea creation aborts the
    ''' routine; every later failure is shown and the next step still runs.
    ''' </summary>
    Public Sub MakeIEPChanges(ByVal systemConfiguration As cSystemConfiguration)

        Dim dbCnRowsAffected As Long
        Dim strSQL As String

        ' Create the IEP specific tables.
        Try
            ' AUTOINCREMENT makes an auto-numbered column, but the primary key is added separately
            ' by the CREATE UNIQUE INDEX ... WITH PRIMARY statement that follows.
            strSQL = "CREATE TABLE IEPArea (" & vbCr
            strSQL = strSQL & " IEPAreaID AUTOINCREMENT," & vbCr
            strSQL = strSQL & " Name TEXT(50) NOT NULL," & vbCr
            strSQL = strSQL & " Inactive BIT NOT NULL" & vbCr
            strSQL = strSQL & " )" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' If IEPArea cannot be created, for example because an earlier run already made it,
            ' the rest of this routine is skipped, including the security features and default
            ' data. DBUpgrade_1_TO_2 then carries on with its own steps.
            Exit Sub
        End Try
        Try
            strSQL = "CREATE UNIQUE INDEX IEPArea_PK ON IEPArea (IEPAreaID) WITH PRIMARY" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            ' The unique index on Name makes the database reject two areas with the same name;
            ' IEPCategory gets the same index below.
            strSQL = "CREATE UNIQUE INDEX IEPArea_AK ON IEPArea (Name)" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


        Try
            strSQL = "CREATE TABLE IEPCategory (" & vbCr
            strSQL = strSQL & " IEPCategoryID AUTOINCREMENT," & vbCr
            strSQL = strSQL & " Name TEXT(50) NOT NULL," & vbCr
            strSQL = strSQL & " Detail Memo NULL," & vbCr
            strSQL = strSQL & " Inactive BIT NOT NULL" & vbCr
            strSQL = strSQL & " )" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            strSQL = "CREATE UNIQUE INDEX IEPCategory_PK ON IEPCategory (IEPCategoryID) WITH PRIMARY" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            strSQL = "CREATE UNIQUE INDEX IEPCategory_AK ON IEPCategory (Name)" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        Try
            ' A link table whose composite primary key allows each area and category pair only
            ' once.
            strSQL = "CREATE TABLE IEPAreaCategoryXRef (" & vbCr
            strSQL = strSQL & " IEPAreaID LONG NOT NULL," & vbCr
            strSQL = strSQL & " IEPCategoryID LONG NOT NULL" & vbCr
            strSQL = strSQL & " )" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            strSQL = "CREATE UNIQUE INDEX IEPAreaCategoryXRef_PK ON IEPAreaCategoryXRef (IEPAreaID, IEPCategoryID) WITH PRIMARY" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            strSQL = "ALTER TABLE IEPAreaCategoryXRef" & vbCr
            strSQL = strSQL & " ADD FOREIGN KEY (IEPCategoryID)" & vbCr
            strSQL = strSQL & " REFERENCES IEPCategory(IEPCategoryID)" & vbCr
            ' These foreign keys can succeed only if IEPCategory and IEPArea already exist with
            ' their primary keys, which is why they are created after those tables.
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            strSQL = "ALTER TABLE IEPAreaCategoryXRef" & vbCr
            strSQL = strSQL & " ADD FOREIGN KEY (IEPAreaID)" & vbCr
            strSQL = strSQL & " REFERENCES IEPArea(IEPAreaID)" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' Create the IEPAudit table
        Try
            ' The Day, Night and four season BIT columns and the LastUpdated fields are NOT NULL,
            ' so any code that inserts audit rows must supply them.
            strSQL = "CREATE TABLE IEPAudit (" & vbCr
            strSQL = strSQL & " IEPAuditID AUTOINCREMENT," & vbCr
            strSQL = strSQL & " IEPAreaID LONG NOT NULL," & vbCr
            strSQL = strSQL & " IEPCategoryID LONG NOT NULL," & vbCr
            strSQL = strSQL & " DateOfAudit DATE NOT NULL," & vbCr
            strSQL = strSQL & " AuditLeaderName TEXT(75) NULL," & vbCr
            strSQL = strSQL & " AuditLeaderTitle TEXT(50) NULL," & vbCr
            strSQL = strSQL & " AuditLeaderPhoneNumber TEXT(50) NULL," & vbCr
            strSQL = strSQL & " AuditLeaderEMail TEXT(50) NULL," & vbCr
            strSQL = strSQL & " InvestigatorName TEXT(75) NULL," & vbCr
            strSQL = strSQL & " InvestigatorTitle TEXT(50) NULL," & vbCr
            strSQL = strSQL & " InvestigatorPhoneNumber TEXT(50) NULL," & vbCr
            strSQL = strSQL & " InvestigatorEMail TEXT(50) NULL," & vbCr
            strSQL = strSQL & " AuditDescription Memo NULL," & vbCr
            strSQL = strSQL & " PartiesInvolved Memo NULL," & vbCr
            strSQL = strSQL & " OtherWitnesses Memo NULL," & vbCr
            strSQL = strSQL & " AuditFindings Memo NULL," & vbCr
            strSQL = strSQL & " ResolutionAction Memo NULL," & vbCr
            strSQL = strSQL & " ResolutionActionByName TEXT(75) NULL," & vbCr
            strSQL = strSQL & " ResolutionActionByTitle TEXT(50) NULL," & vbCr
            strSQL = strSQL & " ResolutionActionByPhoneNumber TEXT(50) NULL," & vbCr
            strSQL = strSQL & " ResolutionActionByEMail TEXT(50) NULL," & vbCr
            strSQL = strSQL & " TrainingRequired Memo NULL," & vbCr
            strSQL = strSQL & " TrainingRequiredFor TEXT(150) NULL," & vbCr
            strSQL = strSQL & " TrainingCompleted DATE NULL," & vbCr
            strSQL = strSQL & " TrainingByName TEXT(75) NULL," & vbCr
            strSQL = strSQL & " TrainingByTitle TEXT(50) NULL," & vbCr
            strSQL = strSQL & " TrainingByPhoneNumber TEXT(50) NULL," & vbCr
            strSQL = strSQL & " TrainingByEMail TEXT(50) NULL," & vbCr
            strSQL = strSQL & " ProcedureChange Memo NULL," & vbCr
            strSQL = strSQL & " ProcedureAddedTo TEXT(75) NULL," & vbCr
            strSQL = strSQL & " ProcedureRevisedBy TEXT(75) NULL," & vbCr
            strSQL = strSQL & " ManualRevisions TEXT(100) NULL," & vbCr
            strSQL = strSQL & " ManualDate DATE NULL," & vbCr
            strSQL = strSQL & " AuditReviewedByName TEXT(75) NULL," & vbCr
            strSQL = strSQL & " AuditReviewedByTitle TEXT(50) NULL," & vbCr
            strSQL = strSQL & " AuditReviewedByPhoneNumber TEXT(50) NULL," & vbCr
            strSQL = strSQL & " AuditReviewedByEMail TEXT(50) NULL," & vbCr
            strSQL = strSQL & " AuditReviewedDate DATE NULL," & vbCr
            strSQL = strSQL & " AuditClosed DATE NULL," & vbCr
            strSQL = strSQL & " AuditClosedBy TEXT(75) NULL," & vbCr
            strSQL = strSQL & " Likelihood LONG NULL," & vbCr
            strSQL = strSQL & " Severity LONG NULL," & vbCr
            strSQL = strSQL & " Day BIT NOT NULL," & vbCr
            strSQL = strSQL & " Night BIT NOT NULL," & vbCr
            strSQL = strSQL & " Winter BIT NOT NULL," & vbCr
            strSQL = strSQL & " Spring BIT NOT NULL," & vbCr
            strSQL = strSQL & " Summer BIT NOT NULL," & vbCr
            strSQL = strSQL & " Fall BIT NOT NULL," & vbCr
            strSQL = strSQL & " LastUpdated DATE NOT NULL," & vbCr
            strSQL = strSQL & " LastUpdatedBy TEXT(40) NOT NULL" & vbCr
            strSQL = strSQL & " )" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            strSQL = "CREATE UNIQUE INDEX IEPAudit_PK ON IEPAudit (IEPAuditID) WITH PRIMARY" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Each audit row must refer to an existing area and category once these two foreign keys
        ' are in place.
        Try
            strSQL = "ALTER TABLE IEPAudit" & vbCr
            strSQL = strSQL & " ADD FOREIGN KEY (IEPAreaID)" & vbCr
            strSQL = strSQL & " REFERENCES IEPArea(IEPAreaID)" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Try
            strSQL = "ALTER TABLE IEPAudit" & vbCr
            strSQL = strSQL & " ADD FOREIGN KEY (IEPCategoryID)" & vbCr
            strSQL = strSQL & " REFERENCES IEPCategory(IEPCategoryID)" & vbCr
            systemConfiguration.DatabaseConnection.Execute(strSQL, dbCnRowsAffected)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

        ' These features are created here so that the grant loop in DBUpgrade_1_TO_2, which reads
        ' all features later, also gives every group access rows for the IEP features.
        CreateSecurityFeature("IEPAudit", "IEP Audit Properties", systemConfiguration.DatabaseConnection)
        CreateSecurityFeature("IEPArea", "IEP Areas", systemConfiguration.DatabaseConnection)
        CreateSecurityFeature("IEPCategory", "IEP Categories", systemConfiguration.DatabaseConnection)
        CreateSecurityFeature("IEPAreaCategoryLink", "IEP Area/Category links", systemConfiguration.DatabaseConnection)
        ' Default data is loaded last, after the tables, keys and unique indexes that it must fit
        ' are in place.
        IEPDefaultData(systemConfiguration)

    End Sub

    ''' <summary>
    ''' Loads IEPDefault.xml from the application's startup folder into the database through
    ''' ReadFromIEPDataFile. Any error is shown with the title "Database Upgrade" and then
    ''' swallowed, so the upgrade continues without the default data.
    ''' </summary>
    Private Sub IEPDefaultData(ByRef systemConfiguration As cSystemConfiguration)

        Try
            Call ReadFromIEPDataFile(Application.StartupPath & "\IEPDefault.xml", systemConfiguration, True)
        Catch ex As Exception
            MsgBox(ex.Message, , "Database Upgrade")
        End Try

    End Sub

    ''' <summary>
    ''' With no As clause and Option Strict Off, this function returns Object holding a Boolean. The
    ''' result is True only when a new feature record was saved, and False when the name already
    ''' exists or any error occurs. Errors are swallowed, and the callers here ignore the result.
    ''' </summary>
    Private Function CreateSecurityFeature(ByVal FeatureName As String, ByVal FeatureDesc As String, ByRef dbCn As ADODB.Connection)
        Dim objSecFeature As cSecurityFeature

        objSecFeature = New cSecurityFeature(dbCn)
        Try
            ' The lookup by name decides whether to insert; only the NoRecord status leads to
            ' setting the fields and saving, so an existing feature keeps its current description.
            If objSecFeature.ReadFromDatabase(FeatureName) = dcSecurityFeature.ReadStatus.NoRecord Then
                objSecFeature.Name = FeatureName
                objSecFeature.Description = FeatureDesc
                objSecFeature.SaveToDatabase()
                Return True
            End If
        Catch ex As Exception
        End Try
        Return False
    End Function

End Module

' Moves data between the local database and XML files in three export/import pairs: risk criteria,
' risk assessments and IEP data. Each export builds an OLE DB connection string from the system
' configuration, fills one DataSet with several filtered tables plus the DatabaseID and LIC rows
' of SystemInformation, and writes it to a file the user picks. Each import reads such a file back
' into a DataSet and compares its SystemInformation with the local configuration to warn about
' duplicates or a foreign licensee. It then walks the needed tables in a fixed order and saves
' rows through cRiskCriteria, cRiskAssessment, cIEPArea, cIEPCategory and cIEPAudit. Risk files
' are written without a schema and IEP files with one, so the two kinds of reader get column types
' differently.
Option Explicit On

Module modXML

#Region " Risk Criteria "
    ''' <summary>
    ''' Writes the given risk area, its categories and criteria, and the two identifying
    ''' SystemInformation rows into one XML file. ImportRiskCriteria and ImportRiskAssessments read
    ''' this layout back. If the dialog is cancelled nothing is written. A query or write error is
    ''' shown in a message box and is not raised to the caller.
    ''' </summary>
    Public Sub ExportRiskCriteria(ByRef systemConfiguration As cSystemConfiguration, ByRef riskArea As cRiskArea)
        'Get the database

        Dim cnDatabaseConnection As New OleDb.OleDbConnection
        ' Assigning a malformed connection string can throw. That ends the export before the
        ' dialog appears. The connection is never opened here, because each adapter's Fill opens a
        ' closed connection and closes it again afterwards.
        Try
            cnDatabaseConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                    systemConfiguration.DataFileName & _
                    ";Jet OLEDB:Database Password=" & systemConfiguration.DSNPassword & ";"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Export Problem")
            Exit Sub
        End Try

        'Open a file dialog for the xml file

        Dim sfdSaveFileDialog As New SaveFileDialog
        With sfdSaveFileDialog
            .DefaultExt = ".xml"
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Risk Criteria Export"
            .RestoreDirectory = True
            ' The suggested name is the area name, the words Risk Criteria, and the current time
            ' as hours and minutes followed by the day, abbreviated month name and four-digit
            ' year. DefaultExt appends .xml when the user types a name without an extension.
            .FileName = riskArea.Name & " Risk Criteria " & Now.ToString("HHmm ddMMMyyyy")
        End With

        If sfdSaveFileDialog.ShowDialog = DialogResult.OK Then
            'Assign the result to our string variable

            Dim strFileName As String = sfdSaveFileDialog.FileName

            'Write out the data

            Try
                'Get the data

                Dim DataSet1 As New DataSet
                ' Each Fill adds a table under the name given as its second argument. Those names
                ' become the XML element names and the names the importers look up, so they must
                ' stay in step with the Tables("...") lookups there. The area ID is concatenated
                ' into the SQL as a number.
                Dim riskAreaAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM RiskArea WHERE RiskAreaID=" & riskArea.RiskAreaID, cnDatabaseConnection)
                riskAreaAdapter.Fill(DataSet1, "RiskArea")

                Dim riskCategoryAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM RiskCategory WHERE RiskAreaID=" & riskArea.RiskAreaID, cnDatabaseConnection)
                riskCategoryAdapter.Fill(DataSet1, "RiskCategory")

                Dim riskCriteriaAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM RiskCriteria WHERE RiskAreaID=" & riskArea.RiskAreaID, cnDatabaseConnection)
                riskCriteriaAdapter.Fill(DataSet1, "RiskCriteria")

                ' Only the DatabaseID and LIC keys are exported. The importers compare them with
                ' the local DatabaseID and Licensee before merging anything. The vbCr breaks only
                ' separate the SQL clauses.
                Dim StrSQL As String = "SELECT *" & vbCr
                StrSQL &= "FROM SystemInformation" & vbCr
                StrSQL &= "WHERE Key='DatabaseID'" & vbCr
                StrSQL &= " OR Key='LIC'" & vbCr
                Dim systemInformationAdapter As New OleDb.OleDbDataAdapter _
                        (StrSQL, cnDatabaseConnection)
                systemInformationAdapter.Fill(DataSet1, "SystemInformation")

                'Write out a copy of the data (not the schema)

                DataSet1.WriteXml(strFileName)
                ' The WriteXml call above writes data only, with no schema, so the importers must
                ' infer column types from the text. This confirmation appears only when every
                ' query and the write succeeded.
                MsgBox("Export to " & strFileName & " is complete.", MsgBoxStyle.Information, "Risk Criteria Export")

            Catch exc As Exception

                ' Any failure in building an adapter, in Fill or in the write ends up here. It is
                ' only shown, so the caller cannot tell that the export did not finish.
                MsgBox(exc.Message)

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reads a file made by ExportRiskCriteria and merges its RiskCriteria table into the local
    ''' database. Criteria whose ID exists locally are compared field by field and rewritten only
    ''' when the user agrees; missing ones are inserted as new records. The file's RiskArea and
    ''' RiskCategory tables are not read. One Try wraps the whole body, so any error, including a
    ''' missing table or column, is shown and stops the import, and rows saved before that point
    ''' stay saved.
    ''' </summary>
    Public Sub ImportRiskCriteria(ByVal systemConfiguration As cSystemConfiguration)
        'Open a file dialog for the xml file

        Dim msg As String
        Dim ofdOpenFileDialog As OpenFileDialog
        Dim cnDatabaseConnection As OleDb.OleDbConnection
        Dim RowCount As Int32

        Try
            ofdOpenFileDialog = New OpenFileDialog
            With ofdOpenFileDialog
                .DefaultExt = ".xml"
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Risk Configuration Import"
                .RestoreDirectory = True
            End With

            If ofdOpenFileDialog.ShowDialog = DialogResult.OK Then

                cnDatabaseConnection = New OleDb.OleDbConnection
                Dim fileName As String = ofdOpenFileDialog.FileName

                Dim DataSet2 As New DataSet
                ' With no schema in the file, ReadXml infers one, and every column comes back as
                ' text. The CLng, CSng, CBool and CStr calls below turn those values back into the
                ' types the business objects expect.
                DataSet2.ReadXml(fileName)

                For RowCount = 0 To DataSet2.Tables(0).Rows.Count - 1

                Next RowCount

                'Get the database
                cnDatabaseConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                        systemConfiguration.DataFileName & _
                                        ";Jet OLEDB:Database Password=" & systemConfiguration.DSNPassword & ";"

                'Check if the database ID and licence key is the same

                Dim Licensee As String = ""
                Dim DatabaseID As String = ""

                ' Every SystemInformation row is scanned; if a key occurs twice, the later row
                ' wins. A file without this table gives Nothing from Tables("SystemInformation"),
                ' and the import ends in the Catch below.
                For RowCount = 0 To DataSet2.Tables("SystemInformation").Rows.Count - 1
                    If DataSet2.Tables("SystemInformation").Rows(RowCount).Item("Key") = "DatabaseID" Then
                        DatabaseID = CStr(DataSet2.Tables("SystemInformation").Rows(RowCount).Item("Value"))
                    ElseIf DataSet2.Tables("SystemInformation").Rows(RowCount).Item("Key") = "LIC" Then
                        ' LIC is stored Base64-encoded. It is decoded to bytes and passed to
                        ' DESEncryption.Decrypt, whose string result is the licensee name compared
                        ' and shown below.
                        Licensee = New DESEncryption().Decrypt(Convert.FromBase64String(CStr(DataSet2.Tables("SystemInformation").Rows(RowCount).Item("Value"))))
                    End If
                Next RowCount

                ' Matching DatabaseIDs mean the file came from this same database. Answering No at
                ' this point leaves the database untouched, because nothing has been saved yet.
                If systemConfiguration.DatabaseID = DatabaseID Then
                    If MsgBox("Your trying to import data from the same database.  This will duplicate records. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                ' The file's LIC value is decrypted and compared with the local licensee.
                ' DefaultButton2 makes No the default, so pressing Enter stops the import.
                If systemConfiguration.Licensee <> Licensee Then
                    If MsgBox("Your trying to import data from " & Licensee & " is this correct?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                'First Import the configuration

                Dim riskCriteria As New cRiskCriteria(systemConfiguration.DatabaseConnection)
                ' One cRiskCriteria object is reused for every row. Each pass either reloads it
                ' with ReadFromDatabase or sets every field used here before saving, so values
                ' from the previous row do not reach the next save.
                Dim lngRiskCriteriaID As Long

                ' Rows are matched to local records by RiskCriteriaID alone, so an equal ID in
                ' both databases is treated as the same criterion, whatever its description.
                For RowCount = 0 To DataSet2.Tables("RiskCriteria").Rows.Count - 1
                    With DataSet2.Tables("RiskCriteria").Rows(RowCount)
                        lngRiskCriteriaID = CLng(.Item("RiskCriteriaID"))
                        'Check to see if it already exists
                        If riskCriteria.ReadFromDatabase(lngRiskCriteriaID) = dcRiskCriteria.ReadStatus.RecordFound Then
                            'Check if the record has not changed

                            msg = ""
                            'Check the basic components
                            If riskCriteria.Description <> .Item("Description") Then
                                ' Each field that differs adds a block naming the imported value
                                ' first and the local value second, separated by line breaks, with
                                ' a blank line after it. Equal fields add nothing.
                                msg &= "Description "
                                msg += "'" & .Item("Description") & "'" & vbCr
                                msg &= "does not match local description of " & vbCr
                                msg &= "'" & riskCriteria.Description & "'" & vbCr & vbCr
                            End If

                            If riskCriteria.Weight <> .Item("Weight") Then
                                ' Worked example: with a local Weight of 2 and a file value of 3,
                                ' this block adds "Weight value 3 does not match local weight
                                ' value of 2" and then a blank line.
                                msg &= "Weight value "
                                msg += .Item("Weight")
                                msg &= " does not match local weight value of "
                                msg &= CStr(riskCriteria.Weight) & vbCr & vbCr
                            End If

                            If riskCriteria.Inactive <> .Item("Inactive") Then
                                msg &= "Inactive value "
                                msg += .Item("Inactive")
                                msg &= " does not match local inactive value of "
                                msg &= CStr(riskCriteria.Inactive) & vbCr & vbCr
                            End If

                            If riskCriteria.ViewOrder <> .Item("ViewOrder") Then
                                msg &= "View order value "
                                msg += .Item("ViewOrder")
                                msg &= " does not match local view order value of "
                                msg &= CStr(riskCriteria.ViewOrder) & vbCr & vbCr
                            End If

                            If riskCriteria.Help <> .Item("Help") Then
                                msg &= "Help value " & vbCr
                                msg += .Item("Help") & vbCr
                                msg &= "does not match local Help value of " & vbCr
                                msg &= riskCriteria.Help & vbCr & vbCr
                            End If

                            ' An empty msg means every compared field matched, so the record is
                            ' left as it is and the user is not asked.
                            If msg <> "" Then
                                ' The header puts the criterion's ID in front. For ID 12 the
                                ' prompt starts "Import risk criteria #12", then lists the
                                ' collected differences and ends with the update question.
                                msg = "Import risk criteria #" & lngRiskCriteriaID & vbCr & vbCr & msg
                                msg &= "Do you want to update this record?"
                                If MsgBox(msg, MsgBoxStyle.YesNo, "Configuration Import") = MsgBoxResult.Yes Then
                                    ' On Yes, every field is overwritten with the file's values,
                                    ' including the area and category IDs. The record is then
                                    ' saved under its existing local ID.
                                    riskCriteria.RiskAreaID = CLng(.Item("RiskAreaID"))
                                    riskCriteria.RiskCategoryID = CLng(.Item("RiskCategoryID"))
                                    riskCriteria.Weight = CSng(.Item("Weight"))
                                    riskCriteria.Description = CStr(.Item("Description"))
                                    riskCriteria.Inactive = CBool(.Item("Inactive"))
                                    riskCriteria.ViewOrder = CLng(.Item("ViewOrder"))
                                    riskCriteria.Help = CStr(.Item("Help"))

                                    riskCriteria.SaveToDatabase()
                                End If
                            End If
                        Else
                            'Create the riskCriteria

                            riskCriteria.RiskAreaID = CLng(.Item("RiskAreaID"))
                            riskCriteria.RiskCategoryID = CLng(.Item("RiskCategoryID"))
                            riskCriteria.Weight = CSng(.Item("Weight"))
                            riskCriteria.Description = CStr(.Item("Description"))
                            riskCriteria.Inactive = CBool(.Item("Inactive"))
                            riskCriteria.ViewOrder = CLng(.Item("ViewOrder"))
                            riskCriteria.Help = CStr(.Item("Help"))
                            ' The ID is set to -1 before the save, and the save must then report
                            ' NewRecordSave. The inserted row gets a local ID, while RiskAreaID
                            ' and RiskCategoryID are copied unchanged from the file.
                            riskCriteria.RiskCriteriaID = -1

                            ' Any other save result stops the whole import. Criteria saved in
                            ' earlier passes remain in the database.
                            If riskCriteria.SaveToDatabase <> dcRiskCriteria.SaveStatus.NewRecordSave Then
                                'Its bad
                                MsgBox("There is a problem with the imported Risk Criteria")
                                Exit Sub
                            End If
                        End If
                    End With
                Next

            End If

        Catch exc As Exception
            ' Errors from ReadXml, a missing table or column, a failed conversion or a save all
            ' land here and end the import.
            MsgBox(exc.Message)
        End Try

    End Sub
#End Region

#Region " Risk Assessment "

    ''' <summary>
    ''' Reads a file made by ExportRiskAssessments. First it makes sure every criterion in the file
    ''' exists locally. Then it adds each assessment not already imported, applies the file's detail
    ''' values to the new assessment's detail entries, and saves it. Prompts let the user stop at
    ''' the same-database, licensee and changed-criteria checks. Everything runs inside one Try, so
    ''' an unexpected error shows a message and stops, and records saved earlier stay.
    ''' </summary>
    Public Sub ImportRiskAssessments(ByVal systemConfiguration As cSystemConfiguration)
        'Open a file dialog for the xml file

        Dim msg As String
        Dim ofdOpenFileDialog As OpenFileDialog
        Dim cnDatabaseConnection As OleDb.OleDbConnection
        Dim fileName As String
        Dim DataSet1 As DataSet
        Dim RowCount As Int32
        Dim licensee As String
        Dim DatabaseID As String
        Dim strLIC As String
        Dim objDES As DESEncryption
        Dim byteLIC() As Byte
        Dim CriteriaID As Long

        Try
            ofdOpenFileDialog = New OpenFileDialog
            With ofdOpenFileDialog
                .DefaultExt = ".xml"
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Risk Assessment Import"
                .RestoreDirectory = True
            End With

            If ofdOpenFileDialog.ShowDialog = DialogResult.OK Then

                cnDatabaseConnection = New OleDb.OleDbConnection
                fileName = ofdOpenFileDialog.FileName

                DataSet1 = New DataSet
                ' As in ImportRiskCriteria, the file has no schema, so every column is inferred as
                ' text and converted explicitly below.
                DataSet1.ReadXml(fileName)

                For RowCount = 0 To DataSet1.Tables(0).Rows.Count - 1

                Next RowCount

                'Get the database
                cnDatabaseConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                        systemConfiguration.DataFileName & _
                                        ";Jet OLEDB:Database Password=" & systemConfiguration.DSNPassword & ";"

                'Check if the database ID and licence key is the same

                strLIC = ""
                DatabaseID = ""
                objDES = New DESEncryption
                licensee = ""

                ' This is the same SystemInformation scan as ImportRiskCriteria, except that LIC
                ' is decoded only when it is not empty.
                For RowCount = 0 To DataSet1.Tables("SystemInformation").Rows.Count - 1
                    If DataSet1.Tables("SystemInformation").Rows(RowCount).Item("Key") = "DatabaseID" Then
                        DatabaseID = CStr(DataSet1.Tables("SystemInformation").Rows(RowCount).Item("Value"))
                    ElseIf DataSet1.Tables("SystemInformation").Rows(RowCount).Item("Key") = "LIC" Then
                        strLIC = CStr(DataSet1.Tables("SystemInformation").Rows(RowCount).Item("Value"))
                        ' When LIC is empty, Base64 decoding and decryption are skipped, and
                        ' licensee keeps the value assigned before the loop.
                        If strLIC <> "" Then
                            byteLIC = Convert.FromBase64String(strLIC)
                            licensee = objDES.Decrypt(byteLIC)
                        End If

                    End If
                Next RowCount

                ' Answering No to either of these prompts exits before any criteria or assessments
                ' are written.
                If systemConfiguration.DatabaseID = DatabaseID Then
                    If MsgBox("Your trying to import data from the same database.  This will duplicate records. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                ' DefaultButton2 makes No the default answer, as in ImportRiskCriteria.
                If systemConfiguration.Licensee <> licensee Then
                    If MsgBox("Your trying to import data from " & licensee & " is this correct?", MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.No Then
                        Exit Sub
                    End If
                End If

                'Check if the risk criteria already exist

                Dim riskCriteria As New cRiskCriteria(systemConfiguration.DatabaseConnection)

                ' Criteria are resolved before assessments, because detail rows are later applied
                ' by criteria ID. Matching is by RiskCriteriaID. Only Description and Weight are
                ' compared, and a difference never updates the local record: the user can only
                ' continue or stop the whole import.
                For RowCount = 0 To DataSet1.Tables("RiskCriteria").Rows.Count - 1
                    With DataSet1.Tables("RiskCriteria").Rows(RowCount)
                        CriteriaID = CLng(.Item("RiskCriteriaID"))
                        If riskCriteria.ReadFromDatabase(CriteriaID) = dcRiskCriteria.ReadStatus.RecordFound Then
                            'See if they different

                            msg = ""

                            If riskCriteria.Description <> .Item("Description") Then
                                ' Each difference adds a block naming the criterion, the imported
                                ' value and the local value. Unlike ImportRiskCriteria, there is
                                ' no blank line between blocks.
                                msg = msg & "Import risk criteria " & CriteriaID & " description  " & vbCr
                                msg += "'" & .Item("Description") & "'" & vbCr
                                msg &= "does not match local description of " & vbCr
                                msg = msg & "'" & riskCriteria.Description & "'" & vbCr
                            End If


                            If riskCriteria.Weight <> .Item("Weight") Then
                                msg = msg & "Import risk criteria " & CriteriaID & " weight value  " & vbCr
                                msg += .Item("Weight") & vbCr
                                msg &= "does not match local weight of " & vbCr
                                msg = msg & riskCriteria.Weight & vbCr
                            End If

                            ' Answering No ends the import with no assessment saved. Criteria
                            ' created in earlier passes of this loop stay.
                            If msg <> "" Then
                                msg &= "Do you want to continue?"
                                If MsgBox(msg, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                                    Exit Sub
                                End If
                            End If
                        Else
                            'Create the riskCriteria

                            riskCriteria.RiskAreaID = CLng(.Item("RiskAreaID"))
                            riskCriteria.RiskCategoryID = CLng(.Item("RiskCategoryID"))
                            riskCriteria.Weight = CSng(.Item("Weight"))
                            riskCriteria.Description = CStr(.Item("Description"))
                            riskCriteria.Inactive = CBool(.Item("Inactive"))
                            riskCriteria.ViewOrder = CLng(.Item("ViewOrder"))
                            riskCriteria.Help = CStr(.Item("Help"))
                            ' Missing criteria are inserted as new records with ID -1, exactly as
                            ' in ImportRiskCriteria. If a save fails, nothing from the
                            ' RiskAssessment table is imported.
                            riskCriteria.RiskCriteriaID = -1

                            If riskCriteria.SaveToDatabase <> dcRiskCriteria.SaveStatus.NewRecordSave Then
                                'Its bad
                                MsgBox("There is a problem with the imported Risk Criteria")
                                Exit Sub
                            End If
                        End If
                    End With
                Next

                'Now import the risk assessments

                Dim riskAssessment As New cRiskAssessment(systemConfiguration)
                ' lngRiskAssessmentID is the ID the assessment had in the exporting database. It
                ' is used only to pick this assessment's rows out of the file's
                ' RiskAssessmentDetail table, never as the local ID.
                Dim lngRiskAssessmentID As Long
                Dim dataDetailRow As DataRow

                ' An assessment is identified across databases by the pair CreatedInDatabaseID and
                ' CreatedInRiskAssessmentID, which are copied onto the new record. If that pair
                ' already exists locally the row is skipped, so importing the same file twice does
                ' not add it twice.
                For RowCount = 0 To DataSet1.Tables("RiskAssessment").Rows.Count - 1
                    With DataSet1.Tables("RiskAssessment").Rows(RowCount)
                        lngRiskAssessmentID = CLng(.Item("RiskAssessmentID"))
                        'Check to see if it already exists

                        If riskAssessment.CheckForExisting(CLng(.Item("CreatedInRiskAssessmentID")), CStr(.Item("CreatedInDatabaseID"))) = dcRiskAssessment.ReadStatus.NoRecord Then
                            'Everything OK so add what you need
                            riskAssessment.ReadFromDatabase(-1, CLng(.Item("RiskAreaID")))
                            ' The ReadFromDatabase(-1, area) call above comes before every
                            ' assignment, so anything it loads is then overwritten by the file's
                            ' values. The detail loop further down can only fill entries that
                            ' riskAssessment.Detail holds after that call.
                            riskAssessment.CreatedInDataBaseID = CStr(.Item("CreatedInDatabaseID"))
                            riskAssessment.CreatedInRiskAssessmentID = CLng(.Item("CreatedInRiskAssessmentID"))

                            riskAssessment.Description = CStr(.Item("Description"))
                            ' The bracket limits, bracket texts and the score bracket are copied
                            ' as stored in the file.
                            riskAssessment.Bracket1ScoreEnd = CLng(.Item("Bracket1ScoreEnd"))
                            riskAssessment.Bracket2ScoreEnd = CLng(.Item("Bracket2ScoreEnd"))
                            riskAssessment.Bracket3ScoreEnd = CLng(.Item("Bracket3ScoreEnd"))
                            riskAssessment.Bracket1Value = CStr(.Item("Bracket1Value"))
                            riskAssessment.Bracket2Value = CStr(.Item("Bracket2Value"))
                            riskAssessment.Bracket3Value = CStr(.Item("Bracket3Value"))
                            riskAssessment.Bracket4Value = CStr(.Item("Bracket4Value"))
                            riskAssessment.ScoreBracket = CStr(.Item("ScoreBracket"))

                            ' These columns are converted without a DBNull check, so each must
                            ' have a value. An empty one throws, and the outer Catch ends the
                            ' import.
                            riskAssessment.TotalOfHazards = CLng(.Item("TotalOfHazards"))
                            riskAssessment.TotalOfHazardsRemoved = CLng(.Item("TotalOfHazardsRemoved"))
                            riskAssessment.BracketNumber = CLng(.Item("BracketNumber"))

                            ' From here on each column is optional. A DBNull value is skipped, and
                            ' the property keeps whatever the object already held.
                            If Not IsDBNull(.Item("DeviationAuthorization")) Then
                                riskAssessment.DeviationAuthorization = CStr(.Item("DeviationAuthorization"))
                            End If

                            If Not IsDBNull(.Item("LastUpdatedBy")) Then
                                riskAssessment.LastUpdatedBy = CStr(.Item("LastUpdatedBy"))
                            End If

                            If Not IsDBNull(.Item("RiskAreaID")) Then
                                riskAssessment.RiskAreaID = CLng(.Item("RiskAreaID"))
                            End If

                            If Not IsDBNull(.Item("Score")) Then
                                riskAssessment.Score = CSng(.Item("Score"))
                            End If

                            If Not IsDBNull(.Item("UserDate1")) Then
                                riskAssessment.UserDate1 = CDate(.Item("UserDate1"))
                            End If

                            ' UserText1 to UserText4 also sit in an empty Catch. If no exported
                            ' row had a value in such a column, WriteXml left the element out and
                            ' the inferred table has no such column. Reading it by name then
                            ' throws, and that field is skipped without stopping the import.
                            Try
                                If Not IsDBNull(.Item("UserText1")) Then
                                    riskAssessment.UserText1 = CStr(.Item("UserText1"))
                                End If
                            Catch ex As Exception
                            End Try

                            Try
                                If Not IsDBNull(.Item("UserText2")) Then
                                    riskAssessment.UserText2 = CStr(.Item("UserText2"))
                                End If
                            Catch ex As Exception
                            End Try

                            Try
                                If Not IsDBNull(.Item("UserText3")) Then
                                    riskAssessment.UserText3 = CStr(.Item("UserText3"))
                                End If
                            Catch ex As Exception
                            End Try

                            Try
                                If Not IsDBNull(.Item("UserText4")) Then
                                    riskAssessment.UserText4 = CStr(.Item("UserText4"))
                                End If
                            Catch ex As Exception
                            End Try

                            ' For each assessment the whole RiskAssessmentDetail table is scanned,
                            ' and only rows whose source RiskAssessmentID equals
                            ' lngRiskAssessmentID are used. An error in this loop is shown but
                            ' does not prevent the save below, so the assessment can be stored
                            ' with only some of its details applied.
                            Try
                                Dim DetailCount As Long
                                Dim riskDetail As cRiskAssessmentDetail

                                For DetailCount = 0 To DataSet1.Tables("RiskAssessmentDetail").Rows.Count - 1
                                    dataDetailRow = DataSet1.Tables("RiskAssessmentDetail").Rows(DetailCount)
                                    If dataDetailRow.Item("RiskAssessmentID") = lngRiskAssessmentID Then
                                        'Only add one if the risk criteria exists
                                        riskDetail = riskAssessment.Detail.ItemWithCriteriaID(CLng(dataDetailRow.Item("RiskCriteriaID")))
                                        ' Detail rows are never added here. A file row is applied
                                        ' only when the new assessment's Detail collection already
                                        ' holds an entry for that criteria ID; rows for other
                                        ' criteria are dropped.
                                        If Not IsNothing(riskDetail) Then
                                            ' Each detail field is copied only when the file holds
                                            ' a value. Otherwise the entry keeps the value it
                                            ' already had.
                                            If Not IsDBNull(dataDetailRow.Item("HazardRemoved")) Then
                                                riskDetail.HazardRemoved = CBool(dataDetailRow.Item("HazardRemoved"))
                                            End If
                                            If Not IsDBNull(dataDetailRow.Item("RiskCriteriaID")) Then
                                                riskDetail.RiskCriteriaID = CLng(dataDetailRow.Item("RiskCriteriaID"))
                                            End If
                                            If Not IsDBNull(dataDetailRow.Item("IsChecked")) Then
                                                riskDetail.IsChecked = CBool(dataDetailRow.Item("IsChecked"))
                                            End If
                                            If Not IsDBNull(dataDetailRow.Item("Weight")) Then
                                                riskDetail.Weight = CSng(dataDetailRow.Item("Weight"))
                                            End If
                                            If Not IsDBNull(dataDetailRow.Item("Description")) Then
                                                riskDetail.Description = CStr(dataDetailRow.Item("Description"))
                                            End If
                                            ' Remarks is wrapped in its own empty Catch for the
                                            ' same reason as the UserText fields: the column may
                                            ' be absent from the inferred table.
                                            Try
                                                If Not IsDBNull(dataDetailRow.Item("Remarks")) Then
                                                    riskDetail.Remarks = CStr(dataDetailRow.Item("Remarks"))
                                                End If
                                            Catch ex As Exception
                                            End Try
                                        End If
                                    End If
                                Next

                            Catch ex As Exception
                                MsgBox(ex.Message)
                            End Try

                            'Save the ImportedRiskAssessment

                            If riskAssessment.SaveToDatabase = dcRiskAssessment.SaveStatus.NewRecordSave Then
                            Else
                                ' Only NewRecordSave counts as success. Any other result stops the
                                ' loop, and assessments saved in earlier passes stay in the
                                ' database.
                                MsgBox("There is a problem with the imported Risk Assessment")
                                Exit Sub
                            End If

                        End If

                    End With
                Next


            End If  'OK

        Catch exc As Exception
            ' Errors not caught by the inner handlers end the import here, with the message shown.
            MsgBox(exc.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Works like ExportRiskCriteria, but also adds the area's RiskAssessment and
    ''' RiskAssessmentDetail rows. ImportRiskAssessments then gets both the criteria it resolves
    ''' first and the assessments that refer to them.
    ''' </summary>
    Public Sub ExportRiskAssessments(ByRef systemConfiguration As cSystemConfiguration, ByRef riskArea As cRiskArea)
        'Get the database

        Dim cnDatabaseConnection As New OleDb.OleDbConnection
        ' A malformed connection string stops the export here, before the dialog is shown.
        Try
            cnDatabaseConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                    systemConfiguration.DataFileName & _
                    ";Jet OLEDB:Database Password=" & systemConfiguration.DSNPassword & ";"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Export Problem")
            Exit Sub
        End Try

        'Open a file dialog for the xml file

        Dim sfdSaveFileDialog As New SaveFileDialog
        With sfdSaveFileDialog
            .DefaultExt = ".xml"
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Risk Assessment Export"
            .RestoreDirectory = True
            ' The suggested name follows the same pattern as the criteria export, with Risk
            ' Assessments in the middle.
            .FileName = riskArea.Name & " Risk Assessments " & Now.ToString("HHmm ddMMMyyyy")
        End With

        If sfdSaveFileDialog.ShowDialog = DialogResult.OK Then
            'Assign the result to our string variable

            Dim strFileName As String = sfdSaveFileDialog.FileName

            'Write out the data

            Try
                'Get the data
                'Start with the Risk Criteria - Area, Categories and the Criteria

                Dim DataSet1 As New DataSet
                ' The table names passed to Fill must match the Tables("...") lookups in
                ' ImportRiskAssessments, which reads RiskCriteria, RiskAssessment,
                ' RiskAssessmentDetail and SystemInformation.
                Dim riskAreaAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM RiskArea WHERE RiskAreaID=" & riskArea.RiskAreaID, cnDatabaseConnection)
                riskAreaAdapter.Fill(DataSet1, "RiskArea")

                Dim riskCategoryAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM RiskCategory WHERE RiskAreaID=" & riskArea.RiskAreaID, cnDatabaseConnection)
                riskCategoryAdapter.Fill(DataSet1, "RiskCategory")

                Dim riskCriteriaAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM RiskCriteria WHERE RiskAreaID=" & riskArea.RiskAreaID, cnDatabaseConnection)
                riskCriteriaAdapter.Fill(DataSet1, "RiskCriteria")

                'Get the Risk Assessments

                Dim riskAssessmentAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM RiskAssessment WHERE RiskAreaID=" & riskArea.RiskAreaID, cnDatabaseConnection)
                riskAssessmentAdapter.Fill(DataSet1, "RiskAssessment")

                ' Detail rows are selected by their own RiskAreaID column, not by joining to
                ' RiskAssessment. A detail row is exported only when that column holds this area's
                ' ID.
                Dim riskAssessmentDetailAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM RiskAssessmentDetail WHERE RiskAreaID=" & riskArea.RiskAreaID, cnDatabaseConnection)
                riskAssessmentDetailAdapter.Fill(DataSet1, "RiskAssessmentDetail")

                ' The same two SystemInformation keys are exported as for criteria, for the same
                ' checks on import.
                Dim StrSQL As String = "SELECT *" & vbCr
                StrSQL &= "FROM SystemInformation" & vbCr
                StrSQL &= "WHERE Key='DatabaseID'" & vbCr
                StrSQL &= " OR Key='LIC'" & vbCr
                Dim systemInformationAdapter As New OleDb.OleDbDataAdapter _
                        (StrSQL, cnDatabaseConnection)
                systemInformationAdapter.Fill(DataSet1, "SystemInformation")

                'Write out a copy of the data (not the schema)

                DataSet1.WriteXml(strFileName)
                ' As with criteria, the file holds no schema, so the importer infers text columns.
                MsgBox("Export to " & strFileName & " is complete.", MsgBoxStyle.Information, "Risk Assessment Export")

            Catch exc As Exception

                ' Failures are only shown, so the caller cannot tell that the export did not
                ' finish.
                MsgBox(exc.Message)

            End Try
        End If
    End Sub

#End Region

#Region "IEP Data"
    ''' <summary>
    ''' Exports every IEP area, category, area-category pairing and audit, not one area's worth. The
    ''' schema is included so ReadFromIEPDataFile gets typed columns back. Pairings and audits carry
    ''' area and category names from joins, so the importer can map them to local IDs by name.
    ''' </summary>
    Public Sub ExportIEPData(ByRef systemConfiguration As cSystemConfiguration)
        Dim cnDatabaseConnection As New OleDb.OleDbConnection

        'Get the database
        Try
            ' A malformed connection string ends the export before the dialog appears.
            cnDatabaseConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                    systemConfiguration.DataFileName & _
                    ";Jet OLEDB:Database Password=" & systemConfiguration.DSNPassword & ";"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information, "Export Problem")
            Exit Sub
        End Try

        'Open a file dialog (*.xml)

        Dim sfdSaveFileDialog As New SaveFileDialog
        With sfdSaveFileDialog
            .DefaultExt = ".xml"
            .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "IEP Data Export"
            .RestoreDirectory = True
            ' The suggested name is IEP Data followed by the same time and date pattern as the
            ' risk exports.
            .FileName = "IEP Data " & Now.ToString("HHmm ddMMMyyyy")
        End With

        If sfdSaveFileDialog.ShowDialog = DialogResult.OK Then
            'Assign the result to our string variable

            Dim strFileName As String = sfdSaveFileDialog.FileName

            'Write out the data

            Try
                'Get the data IEP-Areas, Categories

                Dim DataSet1 As New DataSet
                ' Areas and categories are exported in full. The importer matches them by their
                ' Name column.
                Dim iepAreaAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM IEPArea", cnDatabaseConnection)
                iepAreaAdapter.Fill(DataSet1, "IEPArea")

                Dim iepCategoryAdapter As New OleDb.OleDbDataAdapter _
                                ("SELECT * FROM IEPCategory", cnDatabaseConnection)
                iepCategoryAdapter.Fill(DataSet1, "IEPCategory")

                'Table of valid category for each Area

                Dim StrSQL As String = "SELECT IEPArea.Name as AreaName, IEPCategory.Name as CategoryName" & vbCr
                ' The cross-reference is exported as pairs of names instead of IDs. The implicit
                ' inner join leaves out any pairing whose area or category row no longer exists.
                StrSQL &= "FROM IEPAreaCategoryXRef, IEPArea, IEPCategory" & vbCr
                StrSQL &= "WHERE IEPAreaCategoryXRef.IEPAreaID = IEPArea.IEPAreaID" & vbCr
                StrSQL &= "AND IEPAreaCategoryXRef.IEPCategoryID = IEPCategory.IEPCategoryID"
                Dim iepAreaCategoryXRefAdapter As New OleDb.OleDbDataAdapter _
                                (StrSQL, cnDatabaseConnection)
                iepAreaCategoryXRefAdapter.Fill(DataSet1, "IEPAreaCategoryXRef")

                ' Audits get AreaName and CategoryName alongside all their own columns. The join
                ' likewise leaves out audits whose area or category row is missing.
                StrSQL = "SELECT IEPArea.Name as AreaName, IEPCategory.Name as CategoryName, IEPAudit.*" & vbCr
                StrSQL &= "FROM IEPAudit, IEPArea, IEPCategory" & vbCr
                StrSQL &= "WHERE IEPAudit.IEPAreaID = IEPArea.IEPAreaID" & vbCr
                StrSQL &= "AND IEPAudit.IEPCategoryID = IEPCategory.IEPCategoryID"
                Dim iepAuditAdapter As New OleDb.OleDbDataAdapter _
                                (StrSQL, cnDatabaseConnection)
                iepAuditAdapter.Fill(DataSet1, "IEPAudit")

                ' The same two SystemInformation keys as the risk exports. The IEP importer uses
                ' DatabaseID for its same-database check.
                StrSQL = "SELECT *" & vbCr
                StrSQL &= "FROM SystemInformation" & vbCr
                StrSQL &= "WHERE Key='DatabaseID'" & vbCr
                StrSQL &= " OR Key='LIC'" & vbCr
                Dim systemInformationAdapter As New OleDb.OleDbDataAdapter _
                        (StrSQL, cnDatabaseConnection)
                systemInformationAdapter.Fill(DataSet1, "SystemInformation")

                'Write out a copy of the data

                Const xmlWriteSchema As System.Data.XmlWriteMode = System.Data.XmlWriteMode.WriteSchema
                ' WriteSchema embeds the table layouts and column types. That lets
                ' ReadFromIEPDataFile read with ReadSchema and get dates, booleans and numbers
                ' back as typed values.
                DataSet1.WriteXml(strFileName, xmlWriteSchema)

                MsgBox("Export to " & strFileName & " is complete.", MsgBoxStyle.Information, "IEP Export")

            Catch exc As Exception

                ' Query and write failures are shown and not raised.
                MsgBox(exc.Message)

            End Try
        End If
    End Sub

    'We want to import it loocally (multiple machines and multiple time)
    Public Sub ImportIEPData(ByVal systemConfiguration As cSystemConfiguration, Optional ByVal QuietMode As Boolean = False)
        'Open a file dialog for the xml file

        Try
            ' Only shows the dialog and passes the chosen file to ReadFromIEPDataFile. QuietMode
            ' is passed on, and here it also hides the message for any exception that method
            ' raises, since ReadFromIEPDataFile has no Try of its own.
            Dim ofdOpenFileDialog As New OpenFileDialog
            With ofdOpenFileDialog
                .DefaultExt = ".xml"
                .Filter = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "IEP Data Import"
                .RestoreDirectory = True
            End With

            ' Cancelling the dialog does nothing.
            If ofdOpenFileDialog.ShowDialog = DialogResult.OK Then
                ReadFromIEPDataFile(ofdOpenFileDialog.FileName, systemConfiguration, QuietMode)
            End If

        Catch exc As Exception
            If Not QuietMode Then
                MsgBox(exc.Message)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Merges an ExportIEPData file into the local database in stages: areas, categories,
    ''' area-category pairings, then audits. Each later stage looks up the local IDs the earlier
    ''' stages produce. Areas and categories are matched by Name and inserted only when missing,
    ''' never updated. Exceptions are not caught here and go to the caller. With QuietMode set, no
    ''' prompt or message is shown, and a failed save ends the method silently.
    ''' </summary>
    Public Sub ReadFromIEPDataFile(ByVal fileName As String, ByVal systemConfiguration As cSystemConfiguration, Optional ByVal QuietMode As Boolean = False)
        Dim cnDatabaseConnection As OleDb.OleDbConnection
        Dim DataSet2 As DataSet
        Dim RowCount As Int32

        cnDatabaseConnection = New OleDb.OleDbConnection
        DataSet2 = New DataSet

        ' ReadSchema applies the schema embedded by ExportIEPData, so column types are the
        ' exported ones instead of inferred text.
        DataSet2.ReadXml(fileName, System.Data.XmlReadMode.ReadSchema)

        'Get the database

        cnDatabaseConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _
                                systemConfiguration.DataFileName & _
                                ";Jet OLEDB:Database Password=" & systemConfiguration.DSNPassword & ";"

        'Check if the database ID and licence key is the same

        Dim Licensee As String = ""
        Dim DatabaseID As String = ""

        For RowCount = 0 To DataSet2.Tables("SystemInformation").Rows.Count - 1
            If DataSet2.Tables("SystemInformation").Rows(RowCount).Item("Key") = "DatabaseID" Then
                DatabaseID = CStr(DataSet2.Tables("SystemInformation").Rows(RowCount).Item("Value"))
            ElseIf DataSet2.Tables("SystemInformation").Rows(RowCount).Item("Key") = "LIC" Then
                Licensee = CStr(DataSet2.Tables("SystemInformation").Rows(RowCount).Item("Value"))
            End If
        Next RowCount

        ' In QuietMode the same-database prompt is skipped entirely, so a quiet import always goes
        ' on.
        If Not QuietMode And systemConfiguration.DatabaseID = DatabaseID Then
            If MsgBox("You are trying to import data from the same database.  This may duplicate records. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        'First we will import the areas/categories -- we will import the detail as well, but not update it

        Dim iepArea As New cIEPArea(systemConfiguration.DatabaseConnection)
        Dim strName As String

        ' Areas are matched by name because the file's IDs belong to the exporting database. An
        ' existing area is left exactly as it is, even if the file's Inactive flag differs.
        For RowCount = 0 To DataSet2.Tables("IEPArea").Rows.Count - 1
            With DataSet2.Tables("IEPArea").Rows(RowCount)
                strName = CStr(.Item("Name"))
                'Check to see if it already exists
                If iepArea.ReadFromDatabase(strName) = dcIEPArea.ReadStatus.RecordFound Then
                    'Already exits so goto the next record
                Else
                    'Create the record
                    iepArea.IEPAreaID = -1
                    ' The ID is set to -1 before the save, which must then report NewRecordSave.
                    ' Because the object is shared across rows, this also discards the ID left by
                    ' the previous lookup.
                    iepArea.Name = CStr(.Item("Name"))
                    iepArea.Inactive = CBool(.Item("Inactive"))

                    If iepArea.SaveToDatabase <> dcIEPArea.SaveStatus.NewRecordSave Then
                        If Not QuietMode Then
                            MsgBox("There is a problem with the imported IEP Area")
                        End If
                        ' A failed save stops the whole method. Areas saved earlier remain, and no
                        ' categories, pairings or audits are imported.
                        Exit Sub
                    End If
                End If

            End With

        Next

        ' Categories follow the same rules as areas: matched by name, inserted with ID -1 only
        ' when missing, with Detail and Inactive copied on insert.
        Dim iepCategory As New cIEPCategory(systemConfiguration.DatabaseConnection)

        For RowCount = 0 To DataSet2.Tables("IEPCategory").Rows.Count - 1
            With DataSet2.Tables("IEPCategory").Rows(RowCount)
                strName = CStr(.Item("Name"))
                'Check to see if it already exists
                If iepCategory.ReadFromDatabase(strName) = dcIEPCategory.ReadStatus.RecordFound Then
                    'Already exits so goto the next record
                Else
                    'Create the record
                    iepCategory.IEPCategoryID = -1
                    iepCategory.Name = CStr(.Item("Name"))
                    iepCategory.Detail = CStr(.Item("Detail"))
                    iepCategory.Inactive = CBool(.Item("Inactive"))

                    If iepCategory.SaveToDatabase <> dcIEPCategory.SaveStatus.NewRecordSave Then
                        If Not QuietMode Then
                            MsgBox("There is a problem with the imported IEP Category")
                        End If
                        ' A failed category save also ends the method before pairings and audits.
                        Exit Sub
                    End If
                End If
            End With
        Next

        'Now the table of valid category for each Area.  

        Dim rstTable As New ADODB.Recordset
        ' Pairings are written through an ADODB Recordset on
        ' systemConfiguration.DatabaseConnection instead of through a class, with one Open and
        ' Close per pairing.
        Dim sqlStatement As String
        Dim auditRow As DataRow

        For RowCount = 0 To DataSet2.Tables("IEPAreaCategoryXRef").Rows.Count - 1
            With DataSet2.Tables("IEPAreaCategoryXRef").Rows(RowCount)
                ' Both names are looked up to get local IDs. Either ID being -1 after its lookup
                ' is treated as not found, and that pairing is skipped.
                iepArea.ReadFromDatabase(.Item("AreaName"))
                iepCategory.ReadFromDatabase(.Item("CategoryName"))
                If iepArea.IEPAreaID = -1 Or iepCategory.IEPCategoryID = -1 Then

                Else
                    sqlStatement = "SELECT *" & vbCr
                    sqlStatement = sqlStatement & "FROM IEPAreaCategoryXRef" & vbCr
                    sqlStatement = sqlStatement & "WHERE IEPAreaID = " & iepArea.IEPAreaID & vbCr
                    sqlStatement = sqlStatement & "AND IEPCategoryID = " & iepCategory.IEPCategoryID & vbCr

                    ' The keyset cursor with optimistic locking gives an updatable recordset, so
                    ' AddNew can insert into it. EOF right after Open means this pair is not
                    ' stored yet, which keeps repeated imports from adding it twice.
                    rstTable.Open(sqlStatement, systemConfiguration.DatabaseConnection, ADODB.CursorTypeEnum.adOpenKeyset, ADODB.LockTypeEnum.adLockOptimistic)
                    If rstTable.EOF = True Then
                        'Create the record

                        Try
                            rstTable.AddNew()
                            rstTable.Fields("IEPAreaID").Value = iepArea.IEPAreaID
                            rstTable.Fields("IEPCategoryID").Value = iepCategory.IEPCategoryID
                            rstTable.Update()
                        Catch ex As Exception
                            ' CancelUpdate discards the pending new row so the recordset can still
                            ' be closed. The failure is not reported.
                            rstTable.CancelUpdate()
                        End Try
                    End If

                    ' Closing is required before the next pass, because the same Recordset object
                    ' is opened again, and an ADODB recordset cannot be opened while it is still
                    ' open.
                    rstTable.Close()
                End If
            End With
        Next

        rstTable = Nothing

        'Lastly we will do the IEP Audit table

        Dim iepAudit As cIEPAudit

        ' Each audit row is inserted as a new record with ID -1. Areas and categories are looked
        ' up before insertion, but existing audits are not.
        For RowCount = 0 To DataSet2.Tables("IEPAudit").Rows.Count - 1
            auditRow = DataSet2.Tables("IEPAudit").Rows(RowCount)

            ' A new cIEPAudit is made per row. Fields skipped because the file holds DBNull
            ' therefore start from the object's own defaults, not from the previous audit.
            iepAudit = New cIEPAudit(systemConfiguration.DatabaseConnection)
            iepAudit.IEPAuditID = -1

            ' Area and category are resolved by the names added during export. The audit takes
            ' whatever ID the lookup leaves on the shared iepArea and iepCategory objects.
            iepArea.ReadFromDatabase(auditRow.Item("AreaName"))
            iepAudit.IEPAreaID = iepArea.IEPAreaID
            iepCategory.ReadFromDatabase(auditRow.Item("CategoryName"))
            iepAudit.IEPCategoryID = iepCategory.IEPCategoryID

            ' Every audit column is optional: a DBNull value is skipped, and the property keeps
            ' its default.
            If Not IsDBNull(auditRow.Item("DateOfAudit")) Then
                iepAudit.DateOfAudit = CDate(auditRow.Item("DateOfAudit"))
            End If

            If Not IsDBNull(auditRow.Item("AuditLeaderName")) Then
                iepAudit.AuditLeaderName = CStr(auditRow.Item("AuditLeaderName"))
            End If

            If Not IsDBNull(auditRow.Item("AuditLeaderTitle")) Then
                iepAudit.AuditLeaderTitle = CStr(auditRow.Item("AuditLeaderTitle"))
            End If

            If Not IsDBNull(auditRow.Item("AuditLeaderPhonenumber")) Then
                iepAudit.AuditLeaderPhonenumber = CStr(auditRow.Item("AuditLeaderPhonenumber"))
            End If

            If Not IsDBNull(auditRow.Item("AuditLeaderEmail")) Then
                iepAudit.AuditLeaderEmail = CStr(auditRow.Item("AuditLeaderEmail"))
            End If

            If Not IsDBNull(auditRow.Item("InvestigatorName")) Then
                iepAudit.InvestigatorName = CStr(auditRow.Item("InvestigatorName"))
            End If

            If Not IsDBNull(auditRow.Item("InvestigatorTitle")) Then
                iepAudit.InvestigatorTitle = CStr(auditRow.Item("InvestigatorTitle"))
            End If

            If Not IsDBNull(auditRow.Item("InvestigatorPhonenumber")) Then
                iepAudit.InvestigatorPhonenumber = CStr(auditRow.Item("InvestigatorPhonenumber"))
            End If

            If Not IsDBNull(auditRow.Item("InvestigatorEmail")) Then
                iepAudit.InvestigatorEmail = CStr(auditRow.Item("InvestigatorEmail"))
            End If

            If Not IsDBNull(auditRow.Item("AuditDescription")) Then
                iepAudit.AuditDescription = CStr(auditRow.Item("AuditDescription"))
            End If

            If Not IsDBNull(auditRow.Item("PartiesInvolved")) Then
                iepAudit.PartiesInvolved = CStr(auditRow.Item("PartiesInvolved"))
            End If

            If Not IsDBNull(auditRow.Item("OtherWitnesses")) Then
                iepAudit.OtherWitnesses = CStr(auditRow.Item("OtherWitnesses"))
            End If

            If Not IsDBNull(auditRow.Item("AuditFindings")) Then
                iepAudit.AuditFindings = CStr(auditRow.Item("AuditFindings"))
            End If

            If Not IsDBNull(auditRow.Item("ResolutionAction")) Then
                iepAudit.ResolutionAction = CStr(auditRow.Item("ResolutionAction"))
            End If

            If Not IsDBNull(auditRow.Item("ResolutionActionByName")) Then
                iepAudit.ResolutionActionByName = CStr(auditRow.Item("ResolutionActionByName"))
            End If

            If Not IsDBNull(auditRow.Item("ResolutionActionByTitle")) Then
                iepAudit.ResolutionActionByTitle = CStr(auditRow.Item("ResolutionActionByTitle"))
            End If

            If Not IsDBNull(auditRow.Item("ResolutionActionByPhoneNumber")) Then
                iepAudit.ResolutionActionByPhonenumber = CStr(auditRow.Item("ResolutionActionByPhoneNumber"))
            End If

            If Not IsDBNull(auditRow.Item("ResolutionActionByEMail")) Then
                iepAudit.ResolutionActionByEmail = CStr(auditRow.Item("ResolutionActionByEMail"))
            End If

            If Not IsDBNull(auditRow.Item("TrainingRequired")) Then
                iepAudit.TrainingRequired = CStr(auditRow.Item("TrainingRequired"))
            End If

            If Not IsDBNull(auditRow.Item("TrainingRequiredFor")) Then
                iepAudit.TrainingRequiredFor = CStr(auditRow.Item("TrainingRequiredFor"))
            End If

            If Not IsDBNull(auditRow.Item("TrainingCompleted")) Then
                iepAudit.TrainingCompleted = CDate(auditRow.Item("TrainingCompleted"))
            End If

            If Not IsDBNull(auditRow.Item("TrainingByName")) Then
                iepAudit.TrainingByName = CStr(auditRow.Item("TrainingByName"))
            End If

            If Not IsDBNull(auditRow.Item("TrainingByTitle")) Then
                iepAudit.TrainingByTitle = CStr(auditRow.Item("TrainingByTitle"))
            End If

            If Not IsDBNull(auditRow.Item("TrainingByPhoneNumber")) Then
                iepAudit.TrainingByPhonenumber = CStr(auditRow.Item("TrainingByPhoneNumber"))
            End If

            If Not IsDBNull(auditRow.Item("TrainingByEMail")) Then
                iepAudit.TrainingByEmail = CStr(auditRow.Item("TrainingByEMail"))
            End If

            If Not IsDBNull(auditRow.Item("ProcedureChange")) Then
                iepAudit.ProcedureChange = CStr(auditRow.Item("ProcedureChange"))
            End If

            If Not IsDBNull(auditRow.Item("ProcedureAddedTo")) Then
                iepAudit.ProcedureAddedTo = CStr(auditRow.Item("ProcedureAddedTo"))
            End If

            If Not IsDBNull(auditRow.Item("ProcedureRevisedBy")) Then
                iepAudit.ProcedureRevisedBy = CStr(auditRow.Item("ProcedureRevisedBy"))
            End If

            If Not IsDBNull(auditRow.Item("ManualRevisions")) Then
                iepAudit.ManualRevisions = CStr(auditRow.Item("ManualRevisions"))
            End If

            If Not IsDBNull(auditRow.Item("ManualDate")) Then
                iepAudit.ManualDate = CDate(auditRow.Item("ManualDate"))
            End If

            If Not IsDBNull(auditRow.Item("AuditReviewedByName")) Then
                iepAudit.AuditReviewedByName = CStr(auditRow.Item("AuditReviewedByName"))
            End If

            If Not IsDBNull(auditRow.Item("AuditReviewedByTitle")) Then
                iepAudit.AuditReviewedByTitle = CStr(auditRow.Item("AuditReviewedByTitle"))
            End If

            If Not IsDBNull(auditRow.Item("AuditReviewedByPhoneNumber")) Then
                iepAudit.AuditReviewedByPhonenumber = CStr(auditRow.Item("AuditReviewedByPhoneNumber"))
            End If

            If Not IsDBNull(auditRow.Item("AuditReviewedByEMail")) Then
                iepAudit.AuditReviewedByEmail = CStr(auditRow.Item("AuditReviewedByEMail"))
            End If

            If Not IsDBNull(auditRow.Item("AuditReviewedDate")) Then
                iepAudit.AuditReviewedDate = CDate(auditRow.Item("AuditReviewedDate"))
            End If

            If Not IsDBNull(auditRow.Item("AuditClosed")) Then
                iepAudit.AuditClosed = CDate(auditRow.Item("AuditClosed"))
            End If

            If Not IsDBNull(auditRow.Item("AuditClosedBy")) Then
                iepAudit.AuditClosedBy = CStr(auditRow.Item("AuditClosedBy"))
            End If

            ' Likelihood and Severity are stored as integers and cast to the cIEPAudit enums.
            ' CType does not check that the number is a defined member of the enum.
            If Not IsDBNull(auditRow.Item("Likelihood")) Then
                iepAudit.Likelihood = CType(CInt(auditRow.Item("Likelihood")), cIEPAudit.eLikelihood)
            End If

            If Not IsDBNull(auditRow.Item("Severity")) Then
                iepAudit.Severity = CType(CInt(auditRow.Item("Severity")), cIEPAudit.eSeverity)
            End If

            ' Day, Night and the four season columns are converted with CLng. A value outside the
            ' Long range would throw, and with no Try here that would reach the caller.
            If Not IsDBNull(auditRow.Item("Day")) Then
                iepAudit.Day = CLng(auditRow.Item("Day"))
            End If

            If Not IsDBNull(auditRow.Item("Night")) Then
                iepAudit.Night = CLng(auditRow.Item("Night"))
            End If

            If Not IsDBNull(auditRow.Item("Winter")) Then
                iepAudit.Winter = CLng(auditRow.Item("Winter"))
            End If

            If Not IsDBNull(auditRow.Item("Spring")) Then
                iepAudit.Spring = CLng(auditRow.Item("Spring"))
            End If

            If Not IsDBNull(auditRow.Item("Summer")) Then
                iepAudit.Summer = CLng(auditRow.Item("Summer"))
            End If

            If Not IsDBNull(auditRow.Item("Fall")) Then
                iepAudit.Fall = CLng(auditRow.Item("Fall"))
            End If

            If Not IsDBNull(auditRow.Item("LastUpdatedBy")) Then
                iepAudit.LastUpdatedBy = CStr(auditRow.Item("LastUpdatedBy"))
            End If

            ' A failed save stops the method at once. Audits already saved remain, and later rows
            ' are not tried.
            If iepAudit.SaveToDatabase <> dcIEPAudit.SaveStatus.NewRecordSave Then
                If Not QuietMode Then
                    MsgBox("There is a problem with the imported IEP Audit")
                End If

                Exit Sub
            End If

        Next

    End Sub

#End Region

End Module

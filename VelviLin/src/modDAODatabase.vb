''' <summary>
''' Builds and seeds the Jet/Access database files the program runs on, using DAO. CreateDatabaseX
''' deletes any existing file at the path and creates an encrypted database. It optionally sets a
''' password, then calls CreateStructure for tables, indexes and relations, LoadInitialData for
''' configuration and security rows, and LoadTestData for sample safety and risk records, before
''' closing the file and calling DBUpgrade_1_TO_2. CreateDatabaseY takes the same path with
''' CreateStructureY, which defines only license, installation, system and security tables, and then
''' exits the application. The seed routines depend on autonumbers in a freshly created file
''' starting at 1 and on running in that order, and LoadTestData reads the database ID that
''' LoadInitialData leaves in mDatabaseID.
''' </summary>
Friend Module modDAODatabase

	''' <summary>
	''' Column width for the LastUpdatedBy text columns of SystemUser, SafetyEvent, RiskAssessment
	''' and Document. Any value written there, such as My.User.Name in LoadTestData, must fit in 40
	''' characters for Update to succeed. The Installation and License tables use a literal 50
	''' instead.
	''' </summary>
	Private Const LAST_UPDATED_BY_LENGTH = 40
	''' <summary>
	''' Schema version kept as a string. LoadInitialData writes DB_Version as 1 into
	''' SystemInformation, not this constant, and CreateDatabaseX then calls DBUpgrade_1_TO_2 on the
	''' finished file.
	''' </summary>
	Friend Const DB_VERSION As String = "2"
	''' <summary>
	''' Database identifier shared between the seeding steps. LoadInitialData assigns it once its
	''' DatabaseID row is saved, and LoadTestData copies it into the Required
	''' RiskAssessment.CreatedInDatabaseID column. Because the field is a String, the numeric 0
	''' assigned there is held as the text "0". LoadInitialData must therefore run before
	''' LoadTestData in the same session.
	''' </summary>
	Private mDatabaseID As String

	''' <summary>
	''' Fills an empty, freshly structured database with sample rows: safety areas, categories and
	''' their cross-references, one safety event, two report-footer documents, the flight and
	''' maintenance risk areas with their categories and criteria, and four sample risk assessments.
	''' Foreign keys are written as literal numbers, so the method depends on each table's
	''' autonumber starting at 1 and on the insert order below. Running it twice, or on a database
	''' that already holds rows, produces mismatched IDs or duplicate-key errors. The tables and
	''' relations must come from CreateStructure, and mDatabaseID from LoadInitialData.
	''' </summary>
	Public Sub LoadTestData(ByRef db As DAO.Database)

		' rs is reopened on a different table for each block, and each block closes it before the
		' next OpenRecordset.
		Dim rs As DAO.Recordset
		Dim corIndex As Integer
		Dim catIndex As Integer
		Dim XRefID As Long

		' Each recordset is a dynaset with optimistic locking, so every AddNew/Update pair writes
		' one row at once. The four areas get SafetyAreaID 1 to 4 in this order, and the
		' cross-reference loop and the sample event depend on those numbers.
		rs = db.OpenRecordset("SELECT * FROM SafetyArea", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		rs.AddNew()
		rs.Fields("Name").Value = "Home Base"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "FBO"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Flight Operations"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Maintenance"
		rs.Update()
		rs.Close()

		' Ten categories receive SafetyCategoryID 1 to 10 in this order, so Hangar becomes 1 and
		' Pilots becomes 10. The count must match the inner loop bound of the cross-reference loop
		' below.
		rs = db.OpenRecordset("SELECT * FROM SafetyCategory", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		rs.AddNew()
		rs.Fields("Name").Value = "Hangar"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Ramp"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Fueling"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Aircraft Movement"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Maintenance"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Taxi"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Runway"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Cockpit"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Aircraft Cabin"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Pilots"
		rs.Update()
		rs.Close()

		' Areas and categories must already be saved at this point, because the AreaCategoryXRef1
		' and AreaCategoryXRef2 relations reject a link to an ID that does not exist.
		rs = db.OpenRecordset("SELECT * FROM SafetyAreaCategoryXRef", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		' Links every area to every category, giving 4 × 10 = 40 rows. For example, corIndex 2
		' with catIndex 3 joins FBO with Fueling. The composite primary key on category and area
		' admits each pair only once, so adding a pair twice raises a duplicate-key error.
		For corIndex = 1 To 4
			For catIndex = 1 To 10
				rs.AddNew()
				rs.Fields("SafetyCategoryID").Value = catIndex
				rs.Fields("SafetyAreaID").Value = corIndex
				rs.Update()
			Next
		Next
		rs.Close()

		' Add some test events
		rs = db.OpenRecordset("SELECT * FROM SafetyEvent", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		' One sample event for area 1 (Home Base) and category 1 (Hangar); the EventArea and
		' EventCategory relations require both IDs to exist. Likelihood and Severity are set
		' because the schema marks them Required.
		rs.AddNew()
		rs.Fields("SafetyAreaID").Value = 1
		rs.Fields("SafetyCategoryID").Value = 1
		rs.Fields("DateOfEvent").Value = #1/1/2005#
		' The current time is appended to the reporter name, so each run stores a different text.
		' The result stays well within the 100-character column.
		rs.Fields("ReportedByName").Value = "Sample" & Now()
		rs.Fields("LastUpdated").Value = Now()
		rs.Fields("LastUpdatedBy").Value = "SampleData"
		rs.Fields("Likelihood").Value = 1
		rs.Fields("Severity").Value = 1
		rs.Update()
		rs.Close()

		' Add some document records
		Dim docText As String
		' The footer text is assembled line by line with CRLF breaks and begins with an empty
		' line. It goes into the Required Content column, which is a memo field rather than a
		' sized text column.
		docText = vbCrLf
		docText = docText & "PIC " & vbCrLf
		docText = docText & vbCrLf
		docText = docText & "Signature_______________________________ Date: ____________" & vbCrLf
		docText = docText & "__________________________________________________________________________________________________" & vbCrLf
		docText = docText & vbCrLf
		docText = docText & "Senior Dept. Mgt. Deviation Auth. " & vbCrLf
		docText = docText & vbCrLf
		docText = docText & "Signature_______________________________ Date: ____________" & vbCrLf

		' Document names carry a unique index (DocumentPK2), so each footer needs a distinct Name.
		' Both footer rows are added through this one recordset before it closes.
		rs = db.OpenRecordset("SELECT * FROM Document", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		rs.AddNew()
		rs.Fields("Name").Value = "FlightRiskAssessmentReportFooter"
		' ContentType is a four-character column, so the three-letter "txt" fits. A longer type
		' string would fail on Update.
		rs.Fields("ContentType").Value = "txt"
		rs.Fields("Content").Value = docText
		rs.Fields("LastUpdated").Value = Now()
		rs.Fields("LastUpdatedBy").Value = "Sample Data"
		rs.Update()

		' docText is reset and rebuilt for the maintenance footer. The first footer was already
		' written by Update, so reusing the variable does not alter it.
		docText = vbCrLf
		docText = docText & "MM/DM " & vbCrLf
		docText = docText & vbCrLf
		docText = docText & "Signature_______________________________ Date: ____________" & vbCrLf
		docText = docText & "__________________________________________________________________________________________________" & vbCrLf
		docText = docText & vbCrLf
		docText = docText & "Senior Dept. Mgt. Deviation Auth. " & vbCrLf
		docText = docText & vbCr
		docText = docText & "Signature_______________________________ Date: ____________" & vbCrLf

		rs.AddNew()
		rs.Fields("Name").Value = "MaintenanceRiskAssessmentReportFooter"
		rs.Fields("ContentType").Value = "txt"
		rs.Fields("Content").Value = docText
		rs.Fields("LastUpdated").Value = Now()
		rs.Fields("LastUpdatedBy").Value = "Sample Data"
		rs.Update()

		rs.Close()

		'*********************************************************************************************************************************************
		' Add flight risk configuration information
		'*********************************************************************************************************************************************
		' Add risk categories
		rs = db.OpenRecordset("SELECT * FROM RiskArea", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		' Insert order fixes RiskAreaID: Flight becomes 1 and Maintenance becomes 2. Every
		' RiskCategory, RiskCriteria and RiskAssessment row later in this method refers to these
		' two numbers.
		rs.AddNew()
		rs.Fields("Name").Value = "Flight"
		' DescriptionLabel is Required and holds 20 characters; the UserText labels allow 30.
		' Labels such as "A/C N# & PIC" stay within those widths.
		rs.Fields("DescriptionLabel").Value = "Trip #"
		rs.Fields("UserText1Label").Value = "A/C N# & PIC"
		rs.Fields("UserText2Label").Value = "Trip Status"
		rs.Fields("UserText3Label").Value = "Departure"
		rs.Fields("UserText4Label").Value = "Arrival"
		' Three bracket end scores go with four bracket labels, and all seven columns are Required
		' in RiskArea. The sample assessments below pair a score of 1 with bracket 1 and the text
		' "0 - 20", which matches Bracket1ScoreEnd 20 here.
		rs.Fields("Bracket1ScoreEnd").Value = 20
		rs.Fields("Bracket2ScoreEnd").Value = 30
		rs.Fields("Bracket3ScoreEnd").Value = 50
		rs.Fields("Bracket1Value").Value = "PIC GOOD TO GO"
		rs.Fields("Bracket2Value").Value = "Disp/CP Review"
		rs.Fields("Bracket3Value").Value = "CP/FDM Review"
		rs.Fields("Bracket4Value").Value = "FDM & SM Review"
		' These fields control how the risk area forms work and are dependent
		' on what the areas.
		rs.Fields("UserDate1Label").Value = "Date of Flight"
		rs.Update()

		' The Maintenance area sets only two of the four user text labels. UserText3Label and
		' UserText4Label are not Required and stay empty.
		rs.AddNew()
		rs.Fields("Name").Value = "Maintenance"
		rs.Fields("DescriptionLabel").Value = "Maintenance Event"
		rs.Fields("UserText1Label").Value = "Aircraft"
		rs.Fields("UserText2Label").Value = "MM/DM Name"
		' Maintenance brackets end at 10, 30 and 80, against 20, 30 and 50 for the Flight area.
		rs.Fields("Bracket1ScoreEnd").Value = 10
		rs.Fields("Bracket2ScoreEnd").Value = 30
		rs.Fields("Bracket3ScoreEnd").Value = 80
		rs.Fields("Bracket1Value").Value = "MM/DOM GOOD TO GO"
		rs.Fields("Bracket2Value").Value = "MM/DOM & FDM Review"
		rs.Fields("Bracket3Value").Value = "MM/DOM/FDM & SM Review"
		' Bracket4Value is Required, so a text is stored here as well.
		rs.Fields("Bracket4Value").Value = "ERROR: NOT USED"
		' These fields control how the risk area forms work and are dependent
		' on what the areas.
		rs.Fields("UserDate1Label").Value = "Start of Maintenance"
		rs.Update()

		rs.Close()

		' Categories get RiskCategoryID 1 to 9 in insert order: 1 to 4 belong to area 1 (Flight)
		' and 5 to 9 to area 2 (Maintenance). RiskCategoryFK1 requires each RiskAreaID to exist,
		' and the criteria below refer to these category IDs by number.
		rs = db.OpenRecordset("SELECT * FROM RiskCategory", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		rs.AddNew()
		rs.Fields("Description").Value = "Pilot Qualifications and Experience"
		rs.Fields("RiskAreaID").Value = 1
		rs.Update()

		rs.AddNew()
		rs.Fields("Description").Value = "Weather"
		rs.Fields("RiskAreaID").Value = 1
		rs.Update()

		rs.AddNew()
		rs.Fields("Description").Value = "Flight Operating Environment"
		rs.Fields("RiskAreaID").Value = 1
		rs.Update()

		rs.AddNew()
		rs.Fields("Description").Value = "Equipment (M&F)"
		rs.Fields("RiskAreaID").Value = 1
		rs.Update()

		rs.AddNew()
		rs.Fields("Description").Value = "Maintenance Personnel"
		rs.Fields("RiskAreaID").Value = 2
		rs.Update()

		rs.AddNew()
		rs.Fields("Description").Value = "Maintenance Equipment"
		rs.Fields("RiskAreaID").Value = 2
		rs.Update()

		rs.AddNew()
		rs.Fields("Description").Value = "Work Action or Inspection"
		rs.Fields("RiskAreaID").Value = 2
		rs.Update()

		rs.AddNew()
		rs.Fields("Description").Value = "Maintenance Environment"
		rs.Fields("RiskAreaID").Value = 2
		rs.Update()

		rs.AddNew()
		rs.Fields("Description").Value = "MEL and Special Permits"
		rs.Fields("RiskAreaID").Value = 2
		rs.Update()
		rs.Close()

		' Each criterion names both its area and its category, and RiskCriteriaFK1 and
		' RiskCriteriaFK2 check each one separately. Nothing checks that the category belongs to
		' the same area. The rows here keep flight criteria on categories 1 to 4 and maintenance
		' criteria on categories 5 to 9.
		rs = db.OpenRecordset("SELECT * FROM RiskCriteria", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)

		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 1
		rs.Fields("Description").Value = "Captain with less than 100 hours in type"
		rs.Fields("Help").Value = "Captain with less than 100 hours in the type of aircraft"
		' Weight is Required, with a schema default of 1. The flight criteria here use weights
		' from 2 to 5.
		rs.Fields("Weight").Value = 5
		' ViewOrder has no index and no uniqueness rule, so values repeat. For example, 4 appears
		' on four pilot criteria and 1 on most of the remaining rows.
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 1
		rs.Fields("Description").Value = "First Officer with less than 100 hours in type"
		rs.Fields("Help").Value = "First Officer with less than 100 hours in the type of aircraft"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 2
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 1
		rs.Fields("Description").Value = "Single Pilot Flight"
		rs.Fields("Help").Value = "This flight only has one pilot"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 3
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 1
		rs.Fields("Description").Value = "Captain with less than 100 hours in last 90 days"
		rs.Fields("Help").Value = "This captain hasn't flown any aircraft more than 100 hours in the last 90 days"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 4
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 1
		rs.Fields("Description").Value = "First Officer with less than 100 hours in last 90 days"
		rs.Fields("Help").Value = "This First Officer hasn't flown any aircraft more than 100 hours in the last 90 days"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 4
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 1
		rs.Fields("Description").Value = "Duty Day greater than 12 hours"
		rs.Fields("Help").Value = "One or more of the crew has a duty day greater than 12 hours."
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 4
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 1
		rs.Fields("Description").Value = "Flight time greater than 8 hours in the duty day"
		rs.Fields("Help").Value = "One or more of the crew has flown more than 8 hours in this duty day."
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 4
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 1
		rs.Fields("Description").Value = "Crew rest less than 10 hours prior to duty day"
		rs.Fields("Help").Value = "One or more of the crew has less than 10 hours of rest prior to this duty day."
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 5
		rs.Update()
		' From here on the category is assigned before the area. The order of field assignments
		' between AddNew and Update makes no difference, because Update writes the whole row at
		' once.
		rs.AddNew()
		' Category 2 is Weather and category 3 is Flight Operating Environment, following the
		' RiskCategory insert order above.
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Wet runway"
		rs.Fields("Help").Value = "The runway will be wet at the time of arrival."
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Contaminated runway"
		rs.Fields("Help").Value = "The departure or arrival runway is contaminated."
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Winter operation"
		rs.Fields("Help").Value = "Part of the flight will be conducted in conditions for winter operation."
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "No weather reporting at destination"
		rs.Fields("Help").Value = "No weather reporting at destination."
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Thunderstorms forecast/reported at departure, enroute or destination"
		rs.Fields("Help").Value = "Thunderstorms are forecast or reported at departure, enroute or at destination."
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Severe turbulence forecast/reported "
		rs.Fields("Help").Value = "Severe turbulence is forecast or reported along the route."
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Ceiling or visibility at destination less than 500ft/1nm"
		rs.Fields("Help").Value = "Ceiling or visibility at destination less than 500ft/1nm"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "VOR/GPS/LOC/ADF best approach w/o vertical guidance"
		rs.Fields("Help").Value = "The only available approaches do not have vertical guidance"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "No published approaches"
		rs.Fields("Help").Value = "The arrival airport does not have any available approaches"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Control tower not operational at ETD or ETA"
		rs.Fields("Help").Value = "Control tower not operational at ETD or ETA"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Uncontrolled airport"
		rs.Fields("Help").Value = "Uncontrolled airport"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Alternate airport not selected"
		rs.Fields("Help").Value = "The flight doesn't plan to use an alternate airport"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Elevation of primary airport greater than 5000ft. MSL"
		rs.Fields("Help").Value = "Elevation of primary airport is greater than 5000ft. MSL"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Twilight operation"
		rs.Fields("Help").Value = "Twilight operation"
		rs.Fields("Weight").Value = 2
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Stopping distance greater than 80% of available runway"
		rs.Fields("Help").Value = "Landing distance greater than 80% of available runway"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Repositioning flight (no passengers or cargo)"
		rs.Fields("Help").Value = "Repositioning flight (no passengers or cargo)"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Pop up trip (Less than 2 hours crew notice)"
		rs.Fields("Help").Value = "Pop up trip (Less than 2 hours crew notice)"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "International operation"
		rs.Fields("Help").Value = "International operation"
		rs.Fields("Weight").Value = 2
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Heavy rain at departure and/or destination"
		rs.Fields("Help").Value = "Heavy rain at departure and/or destination"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Frozen precipitation at departure and/or destination"
		rs.Fields("Help").Value = "Frozen precipitation at departure and/or destination"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Icing is reported or forecast moderate-severe"
		rs.Fields("Help").Value = "Icing is reported or forecast to be moderate or severe"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Surface winds greater than 30 knots"
		rs.Fields("Help").Value = "Surface winds greater than 30 knots"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Crosswinds greater than 15 knots"
		rs.Fields("Help").Value = "Crosswinds greater than 15 knots"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Runway braking action less than good"
		rs.Fields("Help").Value = "Runway braking action less than good"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Circling approach best available"
		rs.Fields("Help").Value = "The circling approach is the best available for wind and conditions"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Night operation"
		rs.Fields("Help").Value = "A portion of the flight will occur at night"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		' Category 4, Equipment (M&F), holds the three equipment and permit criteria of the Flight
		' area.
		rs.Fields("RiskCategoryID").Value = 4
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Special flight permit (ferry permit)"
		rs.Fields("Help").Value = "A special flight permit is required for the flight"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 4
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "MEL/CDL items related to flight safety"
		rs.Fields("Help").Value = "MEL/CDL items related to flight safety"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 4
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("Description").Value = "Special flight limitations based on AFM equipment limitations"
		rs.Fields("Help").Value = "Special flight limitations based on AFM equipment limitations"
		rs.Fields("Weight").Value = 2
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("Description").Value = "Mountain Airport Day VFR forecast"
		rs.Fields("Help").Value = "Airport is in a mountainous area"
		rs.Fields("Weight").Value = 2
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("Description").Value = "Mountain Airport Night VFR forecast"
		rs.Fields("Help").Value = "Airport is in a mountainous area"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("Description").Value = "Mountain Airport IFR forecast"
		rs.Fields("Help").Value = "IFR forecast for airport in a mountainous area (day or night)"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("Description").Value = "Circling Approach with IFR forecast at mountain airport "
		rs.Fields("Help").Value = "Mountain Airport requiring circling approach with IFR forecast (day or night)"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("Description").Value = "De-Icing/Anti-Icing required prior to takeoff"
		rs.Fields("Help").Value = "De-Icing/Anti-Icing required prior to takeoff"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 3
		rs.Fields("Description").Value = "Single Pilot and PIC less than 100 hrs. in type"
		rs.Fields("Help").Value = "Single Pilot and PIC less than 100 hrs. in type"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("RiskCategoryID").Value = 2
		rs.Fields("Description").Value = "Low level wind shear forecast or reported"
		rs.Fields("Help").Value = "Low level wind shear forecast or reported"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		'*********************************************************************************************************************************************

		'*********************************************************************************************************************************************
		' Add maintenance risk configuration information
		'*********************************************************************************************************************************************

		rs.AddNew()
		' Maintenance criteria use RiskAreaID 2 with categories 5 to 9 as inserted above: 5
		' Maintenance Personnel, 6 Maintenance Equipment, 7 Work Action or Inspection, 8
		' Maintenance Environment and 9 MEL and Special Permits.
		rs.Fields("RiskCategoryID").Value = 7
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "New type of aircraft"
		rs.Fields("Help").Value = "Recent acquisition of this aircraft type"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 7
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Functional Check Flight Required"
		rs.Fields("Help").Value = "Functional Check Flight Required"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 9
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Special flight permit for unairworthy condition"
		rs.Fields("Help").Value = "Aircraft must be flown in an unairworthy condition on a special flight permit"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 7
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Major repairs on primary structure"
		rs.Fields("Help").Value = "Major repairs on primary structure"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 5
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Personnel performing major tasks need recurrent training (past 12/24 month req.)"
		rs.Fields("Help").Value = "Maintenance personnel performing major tasks that do not participate in recurrent training"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 6
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Newly acquired powered ground support equipment"
		rs.Fields("Help").Value = "Newly acquired powered ground support equipment"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 6
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Newly acquired non powered equipment/tooling"
		rs.Fields("Help").Value = "Newly acquired non powered equipment/tooling"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 7
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "First time to perform task"
		rs.Fields("Help").Value = "First time to perform task"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 5
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Manpower lower than normal"
		rs.Fields("Help").Value = "Manpower lower than normal due to absence of other personnel"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 7
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Repetitive pilot reported discrepancy can not be duplicated"
		rs.Fields("Help").Value = "Repetitive pilot reported discrepancy cannot be duplicated by maintenance personnel"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 5
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Taxi of aircraft on active area without a qualified flight crew member"
		rs.Fields("Help").Value = "Maintenance personnel allowed to taxi aircraft on active areas of the airport without a qualified flight crew member "
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 8
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Maintenance performed outside in inclement weather"
		rs.Fields("Help").Value = "Maintenance unnecessarily being performed outside in inclement weather"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 9
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Deferring Maintenance using the MEL"
		rs.Fields("Help").Value = "Deferring Maintenance using the MEL"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 8
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Maintenance required in extreme hangar temperatures"
		rs.Fields("Help").Value = "Maintenance required to be performed in extreme hangar temperatures"
		rs.Fields("Weight").Value = 4
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 5
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Maintenance performed by personnel recovering from illness or injury"
		rs.Fields("Help").Value = "Maintenance being performed by personnel that are ill or recovering from illness or injury"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 5
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Maintenance being performed by fatigued personnel"
		rs.Fields("Help").Value = "Maintenance being performed by fatigued personnel"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		rs.AddNew()
		rs.Fields("RiskCategoryID").Value = 6
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("Description").Value = "Maintenance being performed without Protective Equipment"
		rs.Fields("Help").Value = "Maintenance being performed without proper PPE (Personal Protective Equipment)"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		' First time flight control removed
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("RiskCategoryID").Value = 7
		rs.Fields("Description").Value = "Flight control removed and replaced"
		rs.Fields("Help").Value = "Flight control removed and replaced"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		' First time landing gear removed
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("RiskCategoryID").Value = 7
		rs.Fields("Description").Value = "Landing gear or components removed and replaced"
		rs.Fields("Help").Value = "Landing gear component removed and/or replaced"
		rs.Fields("Weight").Value = 5
		rs.Fields("ViewOrder").Value = 1
		rs.Update()
		' Required inspection needed
		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("RiskCategoryID").Value = 7
		rs.Fields("Description").Value = "Required Inspection A/E/A to be accomplished"
		rs.Fields("Help").Value = "Inspection per mfg. program (airframe, engines, avionics)"
		rs.Fields("Weight").Value = 3
		rs.Fields("ViewOrder").Value = 1
		rs.Update()

		' One recordset carried every flight and maintenance criterion. Closing it here ends the
		' RiskCriteria inserts before the assessments, whose RiskAreaID the RiskAssessmentFK1
		' relation checks.
		rs.Close()

		'*********************************************************************************************************************************************
		' Add Risk Assessment information
		'*********************************************************************************************************************************************

		rs = db.OpenRecordset("SELECT * FROM RiskAssessment", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)

		' Add to RiskAssessments
		rs.AddNew()
		' CreatedInDatabaseID is Required, so mDatabaseID must already hold the value set by
		' LoadInitialData. CreatedInRiskAssessmentID runs from 1 to 4 across the four samples, the
		' same sequence the autonumber RiskAssessmentID takes in a new table.
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("CreatedInDatabaseID").Value = mDatabaseID
		rs.Fields("CreatedInRiskAssessmentID").Value = 1
		rs.Fields("Description").Value = "Trip: 1234 (Sample)"
		rs.Fields("UserText1").Value = "N123BW"
		' UserDate1 is a Required date column. Here it receives a string in day-month-year form,
		' which DAO converts back to a date on assignment, so the time of day is dropped.
		rs.Fields("UserDate1").Value = Format(Now(), "dd-MMM-yyyy")
		' DeviationAuthorization is optional and limited to 150 characters; only this first sample
		' sets it.
		rs.Fields("DeviationAuthorization").Value = "PIC, CP & VPO have reviewed as a team, and all 3 parties are in concurrence to fly flight with risks / hazards as shown."
		' The score, range text and bracket number are stored as given rather than computed here.
		' TotalOfHazards and TotalOfHazardsRemoved are left unset, so their schema defaults of 0
		' apply.
		rs.Fields("Score").Value = 1
		rs.Fields("ScoreBracket").Value = ("0 - 20")
		rs.Fields("BracketNumber").Value = 1
		' The bracket ends and labels are copied from the Flight area into the assessment row
		' itself, so each assessment carries its own copy of the scale.
		rs.Fields("Bracket1ScoreEnd").Value = 20
		rs.Fields("Bracket2ScoreEnd").Value = 30
		rs.Fields("Bracket3ScoreEnd").Value = 50
		rs.Fields("Bracket1Value").Value = "PIC GOOD TO GO"
		rs.Fields("Bracket2Value").Value = "Disp/CP Review"
		rs.Fields("Bracket3Value").Value = "CP/FDM Review"
		rs.Fields("Bracket4Value").Value = "FDM & SM Review"
		rs.Fields("LastUpdated").Value = Now()
		' LastUpdatedBy takes the current Windows user name. The name must fit the 40-character
		' column set by LAST_UPDATED_BY_LENGTH for Update to succeed.
		rs.Fields("LastUpdatedBy").Value = My.User.Name
		rs.Update()

		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 1
		rs.Fields("CreatedInDatabaseID").Value = mDatabaseID
		rs.Fields("CreatedInRiskAssessmentID").Value = 2
		rs.Fields("Description").Value = "Trip: 1233 (Sample)"
		rs.Fields("UserText1").Value = "N123BW"
		' This sample is dated 32 days before today, so the samples carry two distinct dates. It
		' sets no DeviationAuthorization.
		rs.Fields("UserDate1").Value = Format(Now().AddDays(-32), "dd-MMM-yyyy")
		rs.Fields("Score").Value = 1
		rs.Fields("ScoreBracket").Value = ("0 - 20")
		rs.Fields("BracketNumber").Value = 1
		rs.Fields("Bracket1ScoreEnd").Value = 20
		rs.Fields("Bracket2ScoreEnd").Value = 30
		rs.Fields("Bracket3ScoreEnd").Value = 50
		rs.Fields("Bracket1Value").Value = "PIC GOOD TO GO"
		rs.Fields("Bracket2Value").Value = "Disp/CP Review"
		rs.Fields("Bracket3Value").Value = "CP/FDM Review"
		rs.Fields("Bracket4Value").Value = "FDM & SM Review"
		rs.Fields("LastUpdated").Value = Now()
		rs.Fields("LastUpdatedBy").Value = My.User.Name
		rs.Update()

		rs.AddNew()
		' The maintenance samples use RiskAreaID 2 and copy that area's scale: ends of 10, 30 and
		' 80, with the range text "0 - 10" for bracket 1.
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("CreatedInDatabaseID").Value = mDatabaseID
		rs.Fields("CreatedInRiskAssessmentID").Value = 3
		rs.Fields("Description").Value = "N123BW C CHECK (Sample)"
		rs.Fields("UserText1").Value = "N123BW"
		rs.Fields("UserDate1").Value = Format(Now(), "dd-MMM-yyyy")
		rs.Fields("Score").Value = 1
		rs.Fields("ScoreBracket").Value = ("0 - 10")
		rs.Fields("BracketNumber").Value = 1
		rs.Fields("Bracket1ScoreEnd").Value = 10
		rs.Fields("Bracket2ScoreEnd").Value = 30
		rs.Fields("Bracket3ScoreEnd").Value = 80
		rs.Fields("Bracket1Value").Value = "MM/DOM GOOD TO GO"
		rs.Fields("Bracket2Value").Value = "MM/DOM & FDM Review"
		rs.Fields("Bracket3Value").Value = "MM/DOM/FDM & SM Review"
		rs.Fields("Bracket4Value").Value = "ERROR: NOT USED"
		rs.Fields("LastUpdated").Value = Now()
		rs.Fields("LastUpdatedBy").Value = My.User.Name
		rs.Update()

		rs.AddNew()
		rs.Fields("RiskAreaID").Value = 2
		rs.Fields("CreatedInDatabaseID").Value = mDatabaseID
		rs.Fields("CreatedInRiskAssessmentID").Value = 4
		rs.Fields("Description").Value = "N123BW A CHECK (Sample)"
		rs.Fields("UserText1").Value = "N123BW"
		rs.Fields("UserDate1").Value = Format(Now().AddDays(-32), "dd-MMM-yyyy")
		rs.Fields("Score").Value = 1
		rs.Fields("ScoreBracket").Value = ("0 - 10")
		rs.Fields("BracketNumber").Value = 1
		rs.Fields("Bracket1ScoreEnd").Value = 10
		rs.Fields("Bracket2ScoreEnd").Value = 30
		rs.Fields("Bracket3ScoreEnd").Value = 80
		' This sample stores labels that differ from the Maintenance area's own. Because the
		' assessment row keeps its own copy, its labels need not match the RiskArea row.
		rs.Fields("Bracket1Value").Value = "GO"
		rs.Fields("Bracket2Value").Value = "CAUTION"
		rs.Fields("Bracket3Value").Value = "STOP"
		rs.Fields("Bracket4Value").Value = "ERROR: NOT USED"
		rs.Fields("LastUpdated").Value = Now()
		rs.Fields("LastUpdatedBy").Value = My.User.Name
		rs.Update()

		rs.Close()

	End Sub

	''' <summary>
	''' Rebuilds the file at newMDB with only the license, installation, system and security tables
	''' from CreateStructureY; no rows are added. Unless runSilent is True, the user is asked first.
	''' The closing message and Application.Exit run whether or not the user agreed. They are
	''' skipped when deleting an existing file fails.
	''' </summary>
	Public Sub CreateDatabaseY(ByVal newMDB As String, ByVal runSilent As Boolean, ByRef systemConfiguration As cSystemConfiguration)

		Dim dbsNew As DAO.Database
		Dim intResponse As Integer
		Dim wspNew As DAO.Workspace
		Dim engine As DAO.DBEngine

		' In silent mode intResponse stays at its default of 0, so the test below then depends on
		' runSilent alone.
		If Not runSilent Then
			intResponse = MsgBox("Create " & newMDB, MsgBoxStyle.YesNo)
		End If
		' 6 is the value MsgBox returns for Yes; silent mode proceeds without asking.
		If intResponse = 6 Or runSilent Then
			' A new DBEngine supplies its default workspace, Workspaces(0), and the database is
			' created in that workspace.
			engine = New DAO.DBEngine
			wspNew = engine.Workspaces(0)
			Try
				' CreateDatabase raises an error if the file already exists, so any existing file
				' at the path is deleted first. Dir returns a non-empty name only when the file
				' exists. If the delete fails, for example because the file is open, the error
				' text is shown and the method returns without creating anything.
				If Dir(newMDB) <> "" Then Kill(newMDB)
			Catch ex As Exception
				MsgBox(ex.Message)
				Exit Sub
			End Try
			'create empty database
			dbsNew = wspNew.CreateDatabase(newMDB, ";LANGID=0x0409;CP=1252;COUNTRY=0", DAO.DatabaseTypeEnum.dbEncrypt)
			'create the structure
			CreateStructureY(dbsNew)
			' Closing releases the new file before the program is told to exit.
			dbsNew.Close()
		End If
		' This message runs after a successful creation and also when the user answered No.
		MsgBox(newMDB & " done." & vbCr & "You will need to restart the program.")
		Application.Exit()
	End Sub

	''' <summary>
	''' Builds a full database at newMDB. After the optional confirmation it deletes any existing
	''' file, creates an encrypted database, and sets the DSN password from systemConfiguration when
	''' one is configured. It then creates the schema with CreateStructure, seeds it with
	''' LoadInitialData and LoadTestData, closes it and calls DBUpgrade_1_TO_2. Unlike
	''' CreateDatabaseY, it neither reports completion nor exits, and answering No does nothing.
	''' </summary>
	Public Sub CreateDatabaseX(ByVal newMDB As String, ByVal runSilent As Boolean, ByRef systemConfiguration As cSystemConfiguration)

		Dim dbsNew As DAO.Database
		Dim intResponse As Integer
		Dim wspNew As DAO.Workspace
		Dim engine As DAO.DBEngine

		If Not runSilent Then
			intResponse = MsgBox("Create " & newMDB, MsgBoxStyle.YesNo)
		End If
		' Same confirmation rule as CreateDatabaseY: 6 is the value MsgBox returns for Yes, and
		' runSilent skips the prompt.
		If intResponse = 6 Or runSilent Then
			engine = New DAO.DBEngine
			wspNew = engine.Workspaces(0)
			Try
				' An existing file is removed because CreateDatabase will not replace it. A failed
				' delete shows the error and abandons the build before anything is created.
				If Dir(newMDB) <> "" Then Kill(newMDB)
			Catch ex As Exception
				MsgBox(ex.Message)
				Exit Sub
			End Try
			'create empty database
			dbsNew = wspNew.CreateDatabase(newMDB, ";LANGID=0x0409;CP=1252;COUNTRY=0", DAO.DatabaseTypeEnum.dbEncrypt)
			' set the database password. Used to access the database when using the ODBC DSN
			If systemConfiguration.DSNPassword <> "" Then dbsNew.NewPassword("", systemConfiguration.DSNPassword)

			'create the structure
			CreateStructure(dbsNew)

			' Order matters here. LoadInitialData must come before LoadTestData, because it sets
			' mDatabaseID, which the sample risk assessments write into a Required column. Both
			' rely on CreateStructure having built the tables and relations, and on the tables
			' being empty so autonumbers start at 1.
			LoadInitialData(dbsNew)
			LoadTestData(dbsNew)

			' The handle is closed before the upgrade call, which receives only
			' systemConfiguration and not dbsNew.
			dbsNew.Close()

			' Runs only after the build completes. At this point the new database holds DB_Version
			' 1 in SystemInformation.
			DBUpgrade_1_TO_2(systemConfiguration)

		End If
	End Sub

	''' <summary>
	''' Seeds the configuration and security tables of a freshly created database: SystemInformation
	''' settings, five security groups, seventeen security features, and a SecurityGroupAccess row
	''' for each group and feature pair it grants. The access loops address groups and features by
	''' number, relying on the autonumbers 1 to 5 and 1 to 17 that their insert order produces in
	''' empty tables. It also sets mDatabaseID for LoadTestData.
	''' </summary>
	Public Sub LoadInitialData(ByRef db As DAO.Database)
		Dim rs As DAO.Recordset
		Dim intIndex As Integer

		' Add configuration information
		rs = db.OpenRecordset("SELECT * FROM SystemInformation", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		' SystemInformation is keyed on Section plus Key, so each Key may appear once per section.
		' Value is a 150-character text column, so the number 1 is stored as the text "1".
		rs.AddNew()
		rs.Fields("Section").Value = "CONFIGURATION"
		rs.Fields("Key").Value = "DB_Version"
		rs.Fields("Value").Value = 1
		rs.Fields("Description").Value = "Database Version"
		rs.Update()
		' Only the DatabaseID row is guarded. If it fails, the message is shown, mDatabaseID is
		' left unset and execution continues with the next row.
		Try
			rs.AddNew()

			Dim utcNow As Date
			utcNow = Date.UtcNow()

			rs.Fields("Section").Value = "CONFIGURATION"
			rs.Fields("Key").Value = "DatabaseID"
			rs.Fields("Value").Value = 0
			rs.Fields("Description").Value = "Database ID"
			rs.Update()
			' Set only after Update succeeds, so mDatabaseID is never assigned for a DatabaseID
			' row that was not saved.
			mDatabaseID = 0
		Catch ex As Exception
			MsgBox(ex.Message)
		End Try

		' The CREATED, COMPUTER and USER rows record which program, machine and Windows user built
		' the file, each with the product version in Description. Description holds at most 70
		' characters.
		rs.AddNew()
		rs.Fields("Section").Value = "CONFIGURATION"
		rs.Fields("Key").Value = "CREATED"
		rs.Fields("Value").Value = Application.ProductName
		rs.Fields("Description").Value = "Version:" & Application.ProductVersion
		rs.Update()

		rs.AddNew()
		rs.Fields("Section").Value = "CONFIGURATION"
		rs.Fields("Key").Value = "COMPUTER"
		rs.Fields("Value").Value = My.Computer.Name
		rs.Fields("Description").Value = "Version:" & Application.ProductVersion
		rs.Update()

		rs.AddNew()
		rs.Fields("Section").Value = "CONFIGURATION"
		rs.Fields("Key").Value = "USER"
		rs.Fields("Value").Value = My.User.Name
		rs.Fields("Description").Value = "Version:" & Application.ProductVersion
		rs.Update()

		' New users default to the Administrators group. The group is named by its Name, which has
		' a unique index in SecurityGroup.
		rs.AddNew()
		rs.Fields("Section").Value = "SECURITY"
		rs.Fields("Key").Value = "NEW_USER_DEFAULT_GRP"
		rs.Fields("Value").Value = "Administrators"
		rs.Fields("Description").Value = "Default Security Group for New Users"
		rs.Update()

		rs.Close()

		' Add the default security groups for the system
		rs = db.OpenRecordset("SELECT * FROM SecurityGroup", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		' Insert order fixes SecurityGroupID: Administrators 1, Pilots & Dispatchers 2,
		' Maintenance 3, Read Only Users 4 and Security Test 5. The access loops below use these
		' numbers. Name holds at most 20 characters, which "Pilots & Dispatchers" fills exactly.
		rs.AddNew()
		rs.Fields("Name").Value = "Administrators"
		rs.Fields("Description").Value = "Full system access and configuration control"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Pilots & Dispatchers"
		rs.Fields("Description").Value = "Pilots & Dispatcher access"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Maintenance"
		rs.Fields("Description").Value = "Maintenance access"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Read Only Users"
		rs.Fields("Description").Value = "System wide Read/Only access"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "Security Test"
		rs.Fields("Description").Value = "Security Test Group"
		rs.Update()
		rs.Close()

		' Add the default security features
		rs = db.OpenRecordset("SELECT * FROM SecurityFeature", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)
		' Seventeen features get SecurityFeatureID 1 to 17 in this order. For example, UserMgmt is
		' 2, FlightRiskArea to FlightRiskCriteria are 4 to 7, and MaintRiskArea to
		' MaintRiskCriteria are 9 to 12. Name and Description each carry a unique index, so a
		' repeated value in either raises an error.
		rs.AddNew()
		rs.Fields("Name").Value = "Configuration"
		rs.Fields("Description").Value = "System configuration information"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "UserMgmt"
		rs.Fields("Description").Value = "User privileges"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "FlightRiskConfiguration"
		rs.Fields("Description").Value = "Flight Risk Configuration"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "FlightRiskArea"
		rs.Fields("Description").Value = "Flight Risk Area Properties"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "FlightRiskAssessment"
		rs.Fields("Description").Value = "Flight Risk Assessment"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "FlightRiskCategory"
		rs.Fields("Description").Value = "Flight Risk Category Properties"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "FlightRiskCriteria"
		rs.Fields("Description").Value = "Flight Risk Criteria Properties"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "MaintRiskConfiguration"
		rs.Fields("Description").Value = "Maintenance Risk Configuration"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "MaintRiskArea"
		rs.Fields("Description").Value = "Maintenance Risk Area Properties"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "MaintRiskAssessment"
		rs.Fields("Description").Value = "Maintenance Risk Assessment"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "MaintRiskCategory"
		rs.Fields("Description").Value = "Maintenance Risk Category Properties"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "MaintRiskCriteria"
		rs.Fields("Description").Value = "Maintenance Risk Criteria Properties"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "SafetyEvent"
		rs.Fields("Description").Value = "Safety Event Properties"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "SafetyArea"
		rs.Fields("Description").Value = "Safety Areas"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "SafetyCategory"
		rs.Fields("Description").Value = "Safety Categories"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "SafetyAreaCategoryLink"
		rs.Fields("Description").Value = "Safety Area/Category links"
		rs.Update()
		rs.AddNew()
		rs.Fields("Name").Value = "RiskAssessmentReportFooter"
		rs.Fields("Description").Value = "Risk Assessment Report Footer"
		rs.Update()
		' Every access loop below is bounded at 17, the number of features just added. A feature
		' inserted here gets no access rows unless those bounds change too.
		rs.Close()

		' Add the security access information for the default security groups
		rs = db.OpenRecordset("SELECT * FROM SecurityGroupAccess", DAO.RecordsetTypeEnum.dbOpenDynaset, DAO.LockTypeEnum.dbOptimistic)

		' Give Administrators rights to everything
		For intIndex = 1 To 17
			' Administrators (group 1) get AccessRights 255 on all 17 features. The primary key on
			' group and feature allows one row per pair. The Group_GroupAccess relation requires
			' the group to exist, which is why the groups were inserted first.
			rs.AddNew()
			rs.Fields("SecurityGroupID").Value = 1
			rs.Fields("SecurityFeatureID").Value = intIndex
			rs.Fields("AccessRights").Value = 255
			rs.Update()
		Next

		' Create the access for pilot dispatchers
		' Start with full read only access
		For intIndex = 1 To 17
			' Group 2 gets AccessRights 3 on features 4 to 7 (FlightRiskArea,
			' FlightRiskAssessment, FlightRiskCategory and FlightRiskCriteria) and 1 on the other
			' 13 features.
			If intIndex >= 4 And intIndex <= 7 Then
				rs.AddNew()
				rs.Fields("SecurityGroupID").Value = 2
				rs.Fields("SecurityFeatureID").Value = intIndex
				rs.Fields("AccessRights").Value = 3
				rs.Update()
			Else
				rs.AddNew()
				rs.Fields("SecurityGroupID").Value = 2
				rs.Fields("SecurityFeatureID").Value = intIndex
				rs.Fields("AccessRights").Value = 1
				rs.Update()
			End If
		Next

		' Create the access for maintenance users
		' Start with full read only access
		For intIndex = 1 To 17
			' Group 3 gets 3 on features 9 to 12 (MaintRiskArea to MaintRiskCriteria) and 1 on the
			' other 13. FlightRiskConfiguration and MaintRiskConfiguration (features 3 and 8) stay
			' at 1 for both groups 2 and 3.
			If intIndex >= 9 And intIndex <= 12 Then
				rs.AddNew()
				rs.Fields("SecurityGroupID").Value = 3
				rs.Fields("SecurityFeatureID").Value = intIndex
				rs.Fields("AccessRights").Value = 3
				rs.Update()
			Else
				rs.AddNew()
				rs.Fields("SecurityGroupID").Value = 3
				rs.Fields("SecurityFeatureID").Value = intIndex
				rs.Fields("AccessRights").Value = 1
				rs.Update()
			End If
		Next

		' Give read only access everywhere
		For intIndex = 3 To 17
			' The loop starts at 3, so group 4 gets no rows at all for Configuration (1) and
			' UserMgmt (2). It gets AccessRights 1 on features 3 to 17, which is 15 rows.
			rs.AddNew()
			rs.Fields("SecurityGroupID").Value = 4
			rs.Fields("SecurityFeatureID").Value = intIndex
			rs.Fields("AccessRights").Value = 1
			rs.Update()
		Next

		' Give the security test group all rights to user management
		rs.AddNew()
		' Group 5 gets a single row: 255 on feature 2, UserMgmt. SecurityGroupAccess has no
		' relation to SecurityFeature, so the feature numbers written in these loops are not
		' checked against that table.
		rs.Fields("SecurityGroupID").Value = 5
		rs.Fields("SecurityFeatureID").Value = 2
		rs.Fields("AccessRights").Value = 255
		rs.Update()

		rs.Close()

		rs = Nothing
	End Sub

	''' <summary>
	''' Defines a reduced schema: License and Installation joined by InstallationLicense, plus
	''' SystemInformation, SystemLog, SystemUser and the four security tables with their relations.
	''' Each table is fully described, indexes and field properties included, before
	''' TableDefs.Append saves it. Relations are added only after both of their tables exist. Its
	''' SystemUser differs from the one in CreateStructure: it has a 20-character Password and a
	''' unique SystemUserAK1 index on Name plus Domain.
	''' </summary>
	Public Sub CreateStructureY(ByRef dbsNew As DAO.Database)

		Dim tdfNew As DAO.TableDef
		Dim idx As DAO.Index
		Dim rel As DAO.Relation

		'**********************************************************************************************************************
		' License Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("Installation")
		With tdfNew
			' InstallationID is made the autonumber and primary key below. LicenseID refers to
			' License through the InstallationLicense relation.
			.Fields.Append(.CreateField("InstallationID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("LicenseID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("MACAddress", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("WindowsHDSerialNumber", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("DatabaseID", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("Software", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("SoftwareVersion", DAO.DataTypeEnum.dbText, 50))
			' DropDead, like LastUpdated, is marked Required below, so every Installation row must
			' supply it.
			.Fields.Append(.CreateField("DropDead", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdated", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdatedBy", DAO.DataTypeEnum.dbText, 50))

			idx = .CreateIndex("InstallationPK")
			idx.Fields.Append(idx.CreateField("InstallationID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		' Required and autonumber settings are made on the TableDef before it is appended, so they
		' are saved with the table. Fields(0) is InstallationID because it was appended first.
		tdfNew.Fields("InstallationID").Required = True
		tdfNew.Fields("LastUpdated").Required = True
		tdfNew.Fields("DropDead").Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		' Clearing the references lets the same variables be reused for the next table. The
		' appended TableDef stays in dbsNew.TableDefs.
		idx = Nothing

		' License holds the licensee's contact and limit details. Its LicenseID autonumber is the
		' primary side of InstallationLicense.
		tdfNew = dbsNew.CreateTableDef("License")
		With tdfNew
			.Fields.Append(.CreateField("LicenseID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("LicenseeName", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("LicenseeCode", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("PrimaryEMail", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("DropDead", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdated", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdatedBy", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("AddressLine1", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("AddressLine2", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("AddressLine3", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("City", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("State", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("PostalCode", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("Country", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("PrimaryContactName", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("PaymentDate", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("Demo", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("PhoneNumber", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("FirstName", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("LastName", DAO.DataTypeEnum.dbText, 50))
			' MaxNumberOfInstallations is a 16-bit dbInteger, unlike the dbLong ID columns.
			.Fields.Append(.CreateField("MaxNumberOfInstallations", DAO.DataTypeEnum.dbInteger))

			idx = .CreateIndex("LicensePK")
			idx.Fields.Append(idx.CreateField("LicenseID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		' LicenseID, LastUpdated, DropDead and Demo must all be supplied for each License row.
		tdfNew.Fields("LicenseID").Required = True
		tdfNew.Fields("LastUpdated").Required = True
		tdfNew.Fields("DropDead").Required = True
		tdfNew.Fields("Demo").Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' Add relationships
		rel = dbsNew.CreateRelation("InstallationLicense", "License", "Installation")
		' CreateRelation takes the primary table (License) and then the foreign table
		' (Installation), and this field maps License.LicenseID to Installation.LicenseID. With no
		' attributes given, the relation enforces referential integrity. An Installation row's
		' LicenseID must therefore match an existing License unless it is Null, which is allowed
		' because the column is not Required.
		rel.Fields.Append(rel.CreateField("LicenseID"))
		rel.Fields("LicenseID").ForeignName = "LicenseID"
		dbsNew.Relations.Append(rel)
		rel = Nothing
		'**********************************************************************************************************************
		' License Stop
		'**********************************************************************************************************************

		'**********************************************************************************************************************
		' SystemInformation Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("SystemInformation")
		' Settings are keyed by Section and Key together through SystemInformationPK, so a Key may
		' repeat across sections but not within one.
		With tdfNew
			.Fields.Append(.CreateField("Section", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("Key", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("Value", DAO.DataTypeEnum.dbText, 150))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 70))
			idx = .CreateIndex("SystemInformationPK")
			idx.Fields.Append(idx.CreateField("Section"))
			idx.Fields.Append(idx.CreateField("Key"))
			idx.Unique = True
			idx.Primary = True
			idx.Clustered = True
			.Indexes.Append(idx)
		End With
		' These positional indexes follow the Append order above: 0 Section, 1 Key, 2 Value and 3
		' Description. Reordering the Append calls would apply these settings to different
		' columns.
		tdfNew.Fields(0).Required = True
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = True
		tdfNew.Fields(3).Required = False
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		'**********************************************************************************************************************
		' SystemInformation Stop
		'**********************************************************************************************************************
		'**********************************************************************************************************************
		' SystemLog Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("SystemLog")
		' Log entries get an autonumber SystemLogID. Description is a memo, so entries are not
		' bound to a text column width.
		With tdfNew
			.Fields.Append(.CreateField("SystemLogID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("EntryTime", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("Source", DAO.DataTypeEnum.dbText, 15))
			.Fields.Append(.CreateField("Category", DAO.DataTypeEnum.dbText, 10))
			.Fields.Append(.CreateField("Event", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("UserName", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("Computer", DAO.DataTypeEnum.dbText, 15))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbMemo))
			idx = .CreateIndex("SystemLogPK")
			idx.Fields.Append(idx.CreateField("SystemLogID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		' By position, EntryTime, Source, Category, Event and Computer are Required, while
		' UserName and Description may be left empty.
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = True
		tdfNew.Fields(3).Required = True
		tdfNew.Fields(4).Required = True
		tdfNew.Fields(5).Required = False
		tdfNew.Fields(6).Required = True
		tdfNew.Fields(7).Required = False
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		'**********************************************************************************************************************
		' SystemLog Stop
		'**********************************************************************************************************************
		'**********************************************************************************************************************
		' SystemUser Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("SystemUser")
		' SystemUserAK1 below makes the Name and Domain pair unique. The same user name may exist
		' in different domains, but only once per domain.
		With tdfNew
			.Fields.Append(.CreateField("UserID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 20))
			.Fields.Append(.CreateField("Password", DAO.DataTypeEnum.dbText, 20))
			.Fields.Append(.CreateField("Domain", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("FullName", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("ContactID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("LastLogin", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("AccountDisabled", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("LastUpdated", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdatedBy", DAO.DataTypeEnum.dbText, LAST_UPDATED_BY_LENGTH))
			idx = .CreateIndex("SystemUserPK")
			idx.Fields.Append(idx.CreateField("UserID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
			idx = .CreateIndex("SystemUserAK1")
			idx.Fields.Append(idx.CreateField("Name"))
			idx.Fields.Append(idx.CreateField("Domain"))
			idx.Unique = True
			idx.Primary = False
			.Indexes.Append(idx)
		End With
		' By position: 1 Name is Required; 2 Password, 3 Domain and 4 FullName are optional; 5
		' ContactID is not set and so stays optional. Fields 6 LastLogin, 7 AccountDisabled, 8
		' LastUpdated and 9 LastUpdatedBy are Required, and AccountDisabled defaults to False.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = False
		tdfNew.Fields(3).Required = False
		tdfNew.Fields(4).Required = False
		tdfNew.Fields(6).Required = True
		tdfNew.Fields(7).Required = True
		tdfNew.Fields(8).Required = True
		tdfNew.Fields(9).Required = True
		tdfNew.Fields(7).DefaultValue = False
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		'**********************************************************************************************************************
		' SystemUser Stop
		'**********************************************************************************************************************
		'**********************************************************************************************************************
		' Security Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("SecurityGroup")
		' SecurityGroupAK1 makes group names unique, which lets the NEW_USER_DEFAULT_GRP setting
		' in LoadInitialData identify a group by Name.
		With tdfNew
			.Fields.Append(.CreateField("SecurityGroupID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 20))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 50))
			idx = .CreateIndex("SecurityGroupPK")
			idx.Fields.Append(idx.CreateField("SecurityGroupID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
			idx = .CreateIndex("SecurityGroupAK1")
			idx.Fields.Append(idx.CreateField("Name"))
			idx.Unique = True
			idx.Primary = False
			idx.Clustered = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields(1).Required = True
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		' Features are unique by both Name (AK1) and Description (AK2), so no two features may
		' share either value.
		tdfNew = dbsNew.CreateTableDef("SecurityFeature")
		With tdfNew
			.Fields.Append(.CreateField("SecurityFeatureID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 50))
			idx = .CreateIndex("SecurityFeaturePK")
			idx.Fields.Append(idx.CreateField("SecurityFeatureID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
			idx = .CreateIndex("SecurityFeatureAK1")
			idx.Fields.Append(idx.CreateField("Name"))
			idx.Unique = True
			idx.Primary = False
			idx.Clustered = True
			.Indexes.Append(idx)
			idx = .CreateIndex("SecurityFeatureAK2")
			idx.Fields.Append(idx.CreateField("Description"))
			idx.Unique = True
			idx.Primary = False
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields(1).Required = True
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		' Membership is a pure link table. Its primary key is the group and user pair, so a user
		' can belong to a given group at most once.
		tdfNew = dbsNew.CreateTableDef("SecurityGroupMembership")
		With tdfNew
			.Fields.Append(.CreateField("SecurityGroupID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("UserID", DAO.DataTypeEnum.dbLong))
			idx = .CreateIndex("GroupMembershipKey")
			idx.Fields.Append(idx.CreateField("SecurityGroupID"))
			idx.Fields.Append(idx.CreateField("UserID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Required = True
		tdfNew.Fields(1).Required = True
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		' GroupAccessKey allows one AccessRights value per group and feature pair.
		tdfNew = dbsNew.CreateTableDef("SecurityGroupAccess")
		With tdfNew
			.Fields.Append(.CreateField("SecurityGroupID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("SecurityFeatureID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("AccessRights", DAO.DataTypeEnum.dbLong))
			idx = .CreateIndex("GroupAccessKey")
			idx.Fields.Append(idx.CreateField("SecurityGroupID"))
			idx.Fields.Append(idx.CreateField("SecurityFeatureID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Required = True
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = True
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' Add relationships
		rel = dbsNew.CreateRelation("User_GroupMembership", "SystemUser", "SecurityGroupMembership")
		' Relations are appended after all their tables exist, and each maps a primary key onto
		' the same-named foreign column. User_GroupMembership and Group_GroupMembership require
		' both ends of a membership to exist. Group_GroupAccess requires the group of each access
		' row to exist.
		rel.Fields.Append(rel.CreateField("UserID"))
		rel.Fields("UserID").ForeignName = "UserID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		rel = dbsNew.CreateRelation("Group_GroupAccess", "SecurityGroup", "SecurityGroupAccess")
		rel.Fields.Append(rel.CreateField("SecurityGroupID"))
		rel.Fields("SecurityGroupID").ForeignName = "SecurityGroupID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		rel = dbsNew.CreateRelation("Group_GroupMembership", "SecurityGroup", "SecurityGroupMembership")
		rel.Fields.Append(rel.CreateField("SecurityGroupID"))
		rel.Fields("SecurityGroupID").ForeignName = "SecurityGroupID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

	End Sub

	''' <summary>
	''' Appends one event row to the caller's open recordset, with a fixed reporter name, fixed
	''' updater text and the current time as LastUpdated. The recordset must expose AreaID,
	''' CategoryID, DateOfEvent, ReportedByName, LastUpdated and LastUpdatedBy; DAO raises an error
	''' for any field name it does not have. dbAreaID is passed ByRef but is only read.
	''' </summary>
	Private Sub AddSMSEvent(ByRef rs As DAO.Recordset, ByRef dbAreaID As Long, ByVal CategoryID As Long, ByVal DateOfEvent As Date)

		rs.AddNew()
		rs.Fields("AreaID").Value = dbAreaID
		rs.Fields("CategoryID").Value = CategoryID
		rs.Fields("DateOfEvent").Value = DateOfEvent
		rs.Fields("ReportedByName").Value = "Test Data"
		rs.Fields("LastUpdated").Value = Now
		rs.Fields("LastUpdatedBy").Value = "DefaultDataGen"
		rs.Update()

	End Sub

	''' <summary>
	''' Defines the full schema used by CreateDatabaseX. It covers safety areas, categories, their
	''' cross-reference and events; SystemInformation; risk areas, categories, criteria, assessments
	''' and assessment details; and SystemLog, SystemUser, the security tables and Document. Each
	''' TableDef gets its fields, indexes and field properties before TableDefs.Append saves it. All
	''' relations are created at the end, once every table they join exists, and the foreign keys
	''' they enforce dictate the insert order that LoadInitialData and LoadTestData follow.
	''' </summary>
	Public Sub CreateStructure(ByRef dbsNew As DAO.Database)

		Dim tdfNew As DAO.TableDef
		Dim idx As DAO.Index
		Dim rel As DAO.Relation

		'**********************************************************************************************************************
		' SMS Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("SafetyArea")
		' SafetyAreaID is an autonumber primary key and Name is Required. Name has no unique
		' index, so duplicate area names are accepted.
		With tdfNew
			.Fields.Append(.CreateField("SafetyAreaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("Inactive", DAO.DataTypeEnum.dbBoolean))

			idx = .CreateIndex("SafetyAreaPK")
			idx.Fields.Append(idx.CreateField("SafetyAreaID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields("SafetyAreaID").Required = True
		tdfNew.Fields("Name").Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' Same shape as SafetyArea. CategoryPK is the primary key on the autonumber
		' SafetyCategoryID, and Fields(1), Name, is Required.
		tdfNew = dbsNew.CreateTableDef("SafetyCategory")
		With tdfNew
			.Fields.Append(.CreateField("SafetyCategoryID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("Inactive", DAO.DataTypeEnum.dbBoolean))

			idx = .CreateIndex("CategoryPK")
			idx.Fields.Append(idx.CreateField("SafetyCategoryID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields(1).Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' Link table between areas and categories with no autonumber. The composite key on
		' category and area is the whole identity of a row, so each pairing is stored only once.
		tdfNew = dbsNew.CreateTableDef("SafetyAreaCategoryXRef")
		With tdfNew
			.Fields.Append(.CreateField("SafetyCategoryID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("SafetyAreaID", DAO.DataTypeEnum.dbLong))

			idx = .CreateIndex("SafetyAreaCategoryXrefPK")
			idx.Fields.Append(idx.CreateField("SafetyCategoryID"))
			idx.Fields.Append(idx.CreateField("SafetyAreaID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Required = True
		tdfNew.Fields(1).Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' SafetyEventID is the autonumber key. SafetyAreaID and SafetyCategoryID refer to the area
		' and category tables through the EventArea and EventCategory relations created at the
		' end.
		tdfNew = dbsNew.CreateTableDef("SafetyEvent")
		With tdfNew
			.Fields.Append(.CreateField("SafetyEventID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("SafetyAreaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("SafetyCategoryID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("DateOfEvent", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("ReportedByName", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("ReportedByTitle", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("ReportedByPhoneNumber", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("ReportedByEMail", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("InvestigatorName", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("InvestigatorTitle", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("InvestigatorPhoneNumber", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("InvestigatorEMail", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("WhatHappened", DAO.DataTypeEnum.dbMemo))
			.Fields.Append(.CreateField("PartiesInvolved", DAO.DataTypeEnum.dbMemo))
			.Fields.Append(.CreateField("OtherWitnesses", DAO.DataTypeEnum.dbMemo))
			.Fields.Append(.CreateField("ProbableCause", DAO.DataTypeEnum.dbMemo))
			.Fields.Append(.CreateField("ResolutionAction", DAO.DataTypeEnum.dbMemo))
			.Fields.Append(.CreateField("ResolutionActionByName", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("ResolutionActionByTitle", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("ResolutionActionByPhoneNumber", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("ResolutionActionByEMail", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("TrainingRequired", DAO.DataTypeEnum.dbMemo))
			.Fields.Append(.CreateField("TrainingRequiredFor", DAO.DataTypeEnum.dbText, 250))
			.Fields.Append(.CreateField("TrainingCompleted", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("TrainingByName", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("TrainingByTitle", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("TrainingByPhoneNumber", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("TrainingByEMail", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("ProcedureChange", DAO.DataTypeEnum.dbMemo))
			.Fields.Append(.CreateField("ProcedureAddedTo", DAO.DataTypeEnum.dbText, 200))
			.Fields.Append(.CreateField("ProcedureRevisedBy", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("ManualRevisions", DAO.DataTypeEnum.dbText, 200))
			.Fields.Append(.CreateField("ManualDate", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("EventReviewedByName", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("EventReviewedByTitle", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("EventReviewedByEMail", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("EventReviewedByPhoneNumber", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("EventReviewedDate", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("EventClosed", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("EventClosedBy", DAO.DataTypeEnum.dbText, 250))
			' Likelihood and Severity are 16-bit dbInteger columns, and both are marked Required
			' below.
			.Fields.Append(.CreateField("Likelihood", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Severity", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Day", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("Night", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("Winter", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("Spring", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("Summer", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("Fall", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("LastUpdated", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdatedBy", DAO.DataTypeEnum.dbText, LAST_UPDATED_BY_LENGTH))

			idx = .CreateIndex("SafetyEventPK")
			idx.Fields.Append(idx.CreateField("SafetyEventID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		' By position, fields 1 to 3 are SafetyAreaID, SafetyCategoryID and DateOfEvent, so every
		' event needs an area, a category and an event date.
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = True
		tdfNew.Fields(3).Required = True
		tdfNew.Fields("LastUpdatedBy").Required = True
		tdfNew.Fields("LastUpdated").Required = True
		tdfNew.Fields("Likelihood").Required = True
		tdfNew.Fields("Severity").Required = True
		tdfNew.Fields("Day").Required = True
		tdfNew.Fields("Night").Required = True
		tdfNew.Fields("Spring").Required = True
		tdfNew.Fields("Summer").Required = True
		tdfNew.Fields("Fall").Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		'**********************************************************************************************************************
		' SMS Stop
		'**********************************************************************************************************************

		'**********************************************************************************************************************
		' SystemInformation Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("SystemInformation")
		' Same SystemInformation definition as in CreateStructureY: Section plus Key is the
		' primary key, and Value is Required.
		With tdfNew
			.Fields.Append(.CreateField("Section", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("Key", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("Value", DAO.DataTypeEnum.dbText, 150))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 70))
			idx = .CreateIndex("SystemInformationPK")
			idx.Fields.Append(idx.CreateField("Section"))
			idx.Fields.Append(idx.CreateField("Key"))
			idx.Unique = True
			idx.Primary = True
			idx.Clustered = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Required = True
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = True
		tdfNew.Fields(3).Required = False
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		'**********************************************************************************************************************
		' SystemInformation Stop
		'**********************************************************************************************************************
		'**********************************************************************************************************************
		' RiskArea Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("RiskArea")
		' RiskArea holds the per-area form labels and scoring scale that LoadTestData fills in.
		' RiskAreaID is the primary side of the relations to RiskCategory, RiskCriteria,
		' RiskAssessment and RiskAssessmentDetail.
		With tdfNew
			.Fields.Append(.CreateField("RiskAreaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("Inactive", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("DescriptionLabel", DAO.DataTypeEnum.dbText, 20))
			.Fields.Append(.CreateField("UserText1Label", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("UserText2Label", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("UserText3Label", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("UserText4Label", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("UserDate1Label", DAO.DataTypeEnum.dbText, 20))
			' Three end scores (dbInteger) and four label texts, all Required, describe the
			' scoring scale. RiskAssessment repeats the same seven columns, so each assessment
			' stores its own copy.
			.Fields.Append(.CreateField("Bracket1ScoreEnd", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Bracket2ScoreEnd", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Bracket3ScoreEnd", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Bracket1Value", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("Bracket2Value", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("Bracket3Value", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("Bracket4Value", DAO.DataTypeEnum.dbText, 100))

			idx = .CreateIndex("RiskAreaPK")
			idx.Fields.Append(idx.CreateField("RiskAreaID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields("RiskAreaID").Required = True
		tdfNew.Fields("Name").Required = True
		tdfNew.Fields("Inactive").Required = True

		' UserDate1Label and DescriptionLabel are Required, while UserText2Label is set optional
		' explicitly. UserText1Label, UserText3Label and UserText4Label are not set, so they are
		' optional too.
		tdfNew.Fields("UserDate1Label").Required = True

		tdfNew.Fields("UserText2Label").Required = False

		tdfNew.Fields("DescriptionLabel").Required = True
		tdfNew.Fields("Bracket1ScoreEnd").Required = True
		tdfNew.Fields("Bracket2ScoreEnd").Required = True
		tdfNew.Fields("Bracket3ScoreEnd").Required = True
		tdfNew.Fields("Bracket1Value").Required = True
		tdfNew.Fields("Bracket2Value").Required = True
		tdfNew.Fields("Bracket3Value").Required = True
		tdfNew.Fields("Bracket4Value").Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' Categories group criteria within one area. RiskAreaID is Required and is checked by
		' RiskCategoryFK1.
		tdfNew = dbsNew.CreateTableDef("RiskCategory")
		With tdfNew
			.Fields.Append(.CreateField("RiskCategoryID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("RiskAreaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("Inactive", DAO.DataTypeEnum.dbBoolean))

			idx = .CreateIndex("RiskCategoryPK")
			idx.Fields.Append(idx.CreateField("RiskCategoryID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields("RiskAreaID").Required = True
		tdfNew.Fields("Description").Required = True
		tdfNew.Fields("Inactive").Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' RiskCategoryID is not Required, so a criterion may have no category; when it is set,
		' RiskCriteriaFK2 checks it against RiskCategory. RiskAreaID is Required and is checked by
		' RiskCriteriaFK1.
		tdfNew = dbsNew.CreateTableDef("RiskCriteria")
		With tdfNew
			.Fields.Append(.CreateField("RiskCriteriaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("RiskAreaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("RiskCategoryID", DAO.DataTypeEnum.dbLong))
			' Description allows 150 characters and Help allows 250.
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 150))
			.Fields.Append(.CreateField("Help", DAO.DataTypeEnum.dbText, 250))
			.Fields.Append(.CreateField("Weight", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("ViewOrder", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Inactive", DAO.DataTypeEnum.dbBoolean))

			idx = .CreateIndex("RiskCriteriaPK")
			idx.Fields.Append(idx.CreateField("RiskCriteriaID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields("RiskCriteriaID").Required = True
		tdfNew.Fields("RiskAreaID").Required = True
		tdfNew.Fields("Description").Required = True
		tdfNew.Fields("Weight").Required = True
		' A criterion inserted without a Weight gets 1, and Inactive defaults to False.
		tdfNew.Fields("Weight").DefaultValue = 1
		tdfNew.Fields("Inactive").DefaultValue = False

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' One row per assessment. Besides the area and scores, it records where the assessment was
		' created: CreatedInDatabaseID (text, Required) and CreatedInRiskAssessmentID (optional).
		' LoadTestData fills these with mDatabaseID and a running number.
		tdfNew = dbsNew.CreateTableDef("RiskAssessment")
		With tdfNew
			.Fields.Append(.CreateField("RiskAssessmentID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("RiskAreaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("CreatedInDatabaseID", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("CreatedInRiskAssessmentID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 150))
			.Fields.Append(.CreateField("DeviationAuthorization", DAO.DataTypeEnum.dbText, 150))
			.Fields.Append(.CreateField("UserText1", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("UserText2", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("UserText3", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("UserText4", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("UserDate1", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("Score", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("ScoreBracket", DAO.DataTypeEnum.dbText, 20))
			.Fields.Append(.CreateField("BracketNumber", DAO.DataTypeEnum.dbInteger))
			' TotalOfHazards and TotalOfHazardsRemoved are Required but default to 0, so an insert
			' may omit them.
			.Fields.Append(.CreateField("TotalOfHazards", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("TotalOfHazardsRemoved", DAO.DataTypeEnum.dbInteger))
			' The seven bracket columns repeat those of RiskArea and are all Required, so every
			' assessment row must carry a full scale.
			.Fields.Append(.CreateField("Bracket1ScoreEnd", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Bracket2ScoreEnd", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Bracket3ScoreEnd", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("Bracket1Value", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("Bracket2Value", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("Bracket3Value", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("Bracket4Value", DAO.DataTypeEnum.dbText, 100))
			.Fields.Append(.CreateField("LastUpdated", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdatedBy", DAO.DataTypeEnum.dbText, LAST_UPDATED_BY_LENGTH))

			idx = .CreateIndex("RiskAssessmentPK")
			idx.Fields.Append(idx.CreateField("RiskAssessmentID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields("RiskAssessmentID").Required = True
		tdfNew.Fields("CreatedInDatabaseID").Required = True
		tdfNew.Fields("CreatedInRiskAssessmentID").Required = False

		tdfNew.Fields("Description").Required = True
		tdfNew.Fields("LastUpdated").Required = True
		tdfNew.Fields("LastUpdatedBy").Required = True
		tdfNew.Fields("UserDate1").Required = True

		tdfNew.Fields("Score").Required = True
		tdfNew.Fields("ScoreBracket").Required = True
		tdfNew.Fields("BracketNumber").Required = True
		' BracketNumber defaults to 0 when it is not supplied.
		tdfNew.Fields("BracketNumber").DefaultValue = 0
		tdfNew.Fields("TotalOfHazards").Required = True
		tdfNew.Fields("TotalOfHazards").DefaultValue = 0
		tdfNew.Fields("TotalOfHazardsRemoved").Required = True
		tdfNew.Fields("TotalOfHazardsRemoved").DefaultValue = 0
		tdfNew.Fields("Bracket1ScoreEnd").Required = True
		tdfNew.Fields("Bracket2ScoreEnd").Required = True
		tdfNew.Fields("Bracket3ScoreEnd").Required = True
		tdfNew.Fields("Bracket1Value").Required = True
		tdfNew.Fields("Bracket2Value").Required = True
		tdfNew.Fields("Bracket3Value").Required = True
		tdfNew.Fields("Bracket4Value").Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' One detail row per criterion per assessment. The primary key is RiskAssessmentID plus
		' RiskCriteriaID, not the autonumber RiskAssessmentDetailID, so the same criterion cannot
		' appear twice in one assessment. Description and Weight are stored on the detail row as
		' well as on the criterion.
		tdfNew = dbsNew.CreateTableDef("RiskAssessmentDetail")
		With tdfNew
			.Fields.Append(.CreateField("RiskAssessmentDetailID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("RiskAssessmentID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("RiskCriteriaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("RiskAreaID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 150))
			.Fields.Append(.CreateField("IsChecked", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("Weight", DAO.DataTypeEnum.dbInteger))
			.Fields.Append(.CreateField("HazardRemoved", DAO.DataTypeEnum.dbBoolean))
			idx = .CreateIndex("RiskAssessmentDetailPK")
			idx.Fields.Append(idx.CreateField("RiskAssessmentID"))
			idx.Fields.Append(idx.CreateField("RiskCriteriaID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		' Every detail column other than the autonumber ID is Required, including the IsChecked
		' and HazardRemoved flags.
		tdfNew.Fields("RiskAssessmentID").Required = True
		tdfNew.Fields("RiskCriteriaID").Required = True
		tdfNew.Fields("RiskAreaID").Required = True
		tdfNew.Fields("IsChecked").Required = True
		tdfNew.Fields("Description").Required = True
		tdfNew.Fields("HazardRemoved").Required = True
		tdfNew.Fields("RiskAreaID").Required = True
		tdfNew.Fields("Weight").Required = True

		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' Same SystemLog definition as in CreateStructureY, with the Required settings applied by
		' position.
		tdfNew = dbsNew.CreateTableDef("SystemLog")
		With tdfNew
			.Fields.Append(.CreateField("SystemLogID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("EntryTime", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("Source", DAO.DataTypeEnum.dbText, 15))
			.Fields.Append(.CreateField("Category", DAO.DataTypeEnum.dbText, 10))
			.Fields.Append(.CreateField("Event", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("UserName", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("Computer", DAO.DataTypeEnum.dbText, 15))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbMemo))
			idx = .CreateIndex("SystemLogPK")
			idx.Fields.Append(idx.CreateField("SystemLogID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = True
		tdfNew.Fields(3).Required = True
		tdfNew.Fields(4).Required = True
		tdfNew.Fields(5).Required = False
		tdfNew.Fields(6).Required = True
		tdfNew.Fields(7).Required = False
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		'**********************************************************************************************************************
		' SystemLog Stop
		'**********************************************************************************************************************
		'**********************************************************************************************************************
		' SystemUser Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("SystemUser")
		' Unlike CreateStructureY, this SystemUser has a 50-character Password and no
		' SystemUserAK1 index, so Name and Domain together are not forced to be unique here.
		With tdfNew
			.Fields.Append(.CreateField("UserID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 20))
			.Fields.Append(.CreateField("Password", DAO.DataTypeEnum.dbText, 50))
			.Fields.Append(.CreateField("Domain", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("FullName", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("ContactID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("LastLogin", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("AccountDisabled", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("LastUpdated", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdatedBy", DAO.DataTypeEnum.dbText, LAST_UPDATED_BY_LENGTH))
			idx = .CreateIndex("SystemUserPK")
			idx.Fields.Append(idx.CreateField("UserID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With
		' Positional settings match CreateStructureY: Name, LastLogin, AccountDisabled,
		' LastUpdated and LastUpdatedBy are Required, and AccountDisabled defaults to False.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = False
		tdfNew.Fields(3).Required = False
		tdfNew.Fields(4).Required = False
		tdfNew.Fields(6).Required = True
		tdfNew.Fields(7).Required = True
		tdfNew.Fields(8).Required = True
		tdfNew.Fields(9).Required = True
		tdfNew.Fields(7).DefaultValue = False
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		'**********************************************************************************************************************
		' SystemUser Stop
		'**********************************************************************************************************************
		'**********************************************************************************************************************
		' Security Start
		'**********************************************************************************************************************
		tdfNew = dbsNew.CreateTableDef("SecurityGroup")
		' These four security tables match those defined in CreateStructureY, including their
		' unique Name and Description indexes and composite link keys.
		With tdfNew
			.Fields.Append(.CreateField("SecurityGroupID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 20))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 50))
			idx = .CreateIndex("SecurityGroupPK")
			idx.Fields.Append(idx.CreateField("SecurityGroupID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
			idx = .CreateIndex("SecurityGroupAK1")
			idx.Fields.Append(idx.CreateField("Name"))
			idx.Unique = True
			idx.Primary = False
			idx.Clustered = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields(1).Required = True
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		tdfNew = dbsNew.CreateTableDef("SecurityFeature")
		With tdfNew
			.Fields.Append(.CreateField("SecurityFeatureID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 30))
			.Fields.Append(.CreateField("Description", DAO.DataTypeEnum.dbText, 50))
			idx = .CreateIndex("SecurityFeaturePK")
			idx.Fields.Append(idx.CreateField("SecurityFeatureID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
			idx = .CreateIndex("SecurityFeatureAK1")
			idx.Fields.Append(idx.CreateField("Name"))
			idx.Unique = True
			idx.Primary = False
			idx.Clustered = True
			.Indexes.Append(idx)
			idx = .CreateIndex("SecurityFeatureAK2")
			idx.Fields.Append(idx.CreateField("Description"))
			idx.Unique = True
			idx.Primary = False
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		tdfNew.Fields(1).Required = True
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		tdfNew = dbsNew.CreateTableDef("SecurityGroupMembership")
		With tdfNew
			.Fields.Append(.CreateField("SecurityGroupID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("UserID", DAO.DataTypeEnum.dbLong))
			idx = .CreateIndex("GroupMembershipKey")
			idx.Fields.Append(idx.CreateField("SecurityGroupID"))
			idx.Fields.Append(idx.CreateField("UserID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Required = True
		tdfNew.Fields(1).Required = True
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing
		tdfNew = dbsNew.CreateTableDef("SecurityGroupAccess")
		With tdfNew
			.Fields.Append(.CreateField("SecurityGroupID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("SecurityFeatureID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("AccessRights", DAO.DataTypeEnum.dbLong))
			idx = .CreateIndex("GroupAccessKey")
			idx.Fields.Append(idx.CreateField("SecurityGroupID"))
			idx.Fields.Append(idx.CreateField("SecurityFeatureID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)
		End With
		tdfNew.Fields(0).Required = True
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = True
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)
		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' Holds stored documents, such as the report footers that LoadTestData adds. DocumentPK1
		' is the primary key on the autonumber. DocumentPK2 is a unique index on Name that is not
		' primary.
		tdfNew = dbsNew.CreateTableDef("Document")
		With tdfNew
			.Fields.Append(.CreateField("DocumentID", DAO.DataTypeEnum.dbLong))
			.Fields.Append(.CreateField("Name", DAO.DataTypeEnum.dbText, 50))
			' ContentType is only four characters wide.
			.Fields.Append(.CreateField("ContentType", DAO.DataTypeEnum.dbText, 4))
			.Fields.Append(.CreateField("Content", DAO.DataTypeEnum.dbMemo))
			.Fields.Append(.CreateField("Inactive", DAO.DataTypeEnum.dbBoolean))
			.Fields.Append(.CreateField("LastUpdated", DAO.DataTypeEnum.dbDate))
			.Fields.Append(.CreateField("LastUpdatedBy", DAO.DataTypeEnum.dbText, LAST_UPDATED_BY_LENGTH))

			idx = .CreateIndex("DocumentPK1")
			idx.Fields.Append(idx.CreateField("DocumentID"))
			idx.Unique = True
			idx.Primary = True
			.Indexes.Append(idx)

			idx = .CreateIndex("DocumentPK2")
			idx.Fields.Append(idx.CreateField("Name"))
			idx.Unique = True
			idx.Primary = False
			.Indexes.Append(idx)
		End With

		' Add field-level properties.
		tdfNew.Fields(0).Attributes = DAO.FieldAttributeEnum.dbAutoIncrField
		' Every column is Required by position, from 0 DocumentID through 6 LastUpdatedBy.
		' Inactive gets a default of False, so inserts may omit it.
		tdfNew.Fields(0).Required = True
		tdfNew.Fields(1).Required = True
		tdfNew.Fields(2).Required = True
		tdfNew.Fields(3).Required = True
		tdfNew.Fields(4).Required = True
		tdfNew.Fields(5).Required = True
		tdfNew.Fields(6).Required = True
		tdfNew.Fields("Inactive").DefaultValue = False
		' Add the new TableDef to the database.
		dbsNew.TableDefs.Append(tdfNew)

		' Release object references.
		tdfNew = Nothing
		idx = Nothing

		' Add relationships
		rel = dbsNew.CreateRelation("EventCategory", "SafetyCategory", "SafetyEvent")
		rel.Fields.Append(rel.CreateField("SafetyCategoryID"))
		rel.Fields("SafetyCategoryID").ForeignName = "SafetyCategoryID"
		dbsNew.Relations.Append(rel)
		rel = Nothing
		rel = dbsNew.CreateRelation("EventArea", "SafetyArea", "SafetyEvent")
		rel.Fields.Append(rel.CreateField("SafetyAreaID"))
		rel.Fields("SafetyAreaID").ForeignName = "SafetyAreaID"
		dbsNew.Relations.Append(rel)
		rel = Nothing
		' Both columns of the area and category cross-reference are checked, with one relation per
		' column.
		rel = dbsNew.CreateRelation("AreaCategoryXRef1", "SafetyCategory", "SafetyAreaCategoryXRef")
		rel.Fields.Append(rel.CreateField("SafetyCategoryID"))
		rel.Fields("SafetyCategoryID").ForeignName = "SafetyCategoryID"
		dbsNew.Relations.Append(rel)
		rel = Nothing
		rel = dbsNew.CreateRelation("AreaCategoryXRef2", "SafetyArea", "SafetyAreaCategoryXRef")
		rel.Fields.Append(rel.CreateField("SafetyAreaID"))
		rel.Fields("SafetyAreaID").ForeignName = "SafetyAreaID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		' These relations make RiskArea the parent of RiskCategory, RiskCriteria, RiskAssessment
		' and RiskAssessmentDetail. RiskCategory is also a parent of RiskCriteria, and
		' RiskAssessment and RiskCriteria are parents of RiskAssessmentDetail. Together they fix
		' the insert order: area, category, criteria, assessment, then detail.
		rel = dbsNew.CreateRelation("RiskCriteriaFK1", "RiskArea", "RiskCriteria")
		rel.Fields.Append(rel.CreateField("RiskAreaID"))
		rel.Fields("RiskAreaID").ForeignName = "RiskAreaID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		' A detail row needs an existing assessment and an existing criterion. No cascade
		' attribute is set, so deleting a parent that still has details is refused.
		rel = dbsNew.CreateRelation("RiskAssessmentDetailFK1", "RiskAssessment", "RiskAssessmentDetail")
		rel.Fields.Append(rel.CreateField("RiskAssessmentID"))
		rel.Fields("RiskAssessmentID").ForeignName = "RiskAssessmentID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		rel = dbsNew.CreateRelation("RiskAssessmentDetailFK2", "RiskCriteria", "RiskAssessmentDetail")
		rel.Fields.Append(rel.CreateField("RiskCriteriaID"))
		rel.Fields("RiskCriteriaID").ForeignName = "RiskCriteriaID"
		dbsNew.Relations.Append(rel)
		rel = Nothing
		rel = dbsNew.CreateRelation("RiskAssessmentDetailFK3", "RiskArea", "RiskAssessmentDetail")
		rel.Fields.Append(rel.CreateField("RiskAreaID"))
		rel.Fields("RiskAreaID").ForeignName = "RiskAreaID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		rel = dbsNew.CreateRelation("RiskAssessmentFK1", "RiskArea", "RiskAssessment")
		rel.Fields.Append(rel.CreateField("RiskAreaID"))
		rel.Fields("RiskAreaID").ForeignName = "RiskAreaID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		rel = dbsNew.CreateRelation("RiskCategoryFK1", "RiskArea", "RiskCategory")
		rel.Fields.Append(rel.CreateField("RiskAreaID"))
		rel.Fields("RiskAreaID").ForeignName = "RiskAreaID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		rel = dbsNew.CreateRelation("RiskCriteriaFK2", "RiskCategory", "RiskCriteria")
		rel.Fields.Append(rel.CreateField("RiskCategoryID"))
		rel.Fields("RiskCategoryID").ForeignName = "RiskCategoryID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		' The same three security relations as in CreateStructureY complete the schema.
		rel = dbsNew.CreateRelation("User_GroupMembership", "SystemUser", "SecurityGroupMembership")
		rel.Fields.Append(rel.CreateField("UserID"))
		rel.Fields("UserID").ForeignName = "UserID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		rel = dbsNew.CreateRelation("Group_GroupAccess", "SecurityGroup", "SecurityGroupAccess")
		rel.Fields.Append(rel.CreateField("SecurityGroupID"))
		rel.Fields("SecurityGroupID").ForeignName = "SecurityGroupID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		rel = dbsNew.CreateRelation("Group_GroupMembership", "SecurityGroup", "SecurityGroupMembership")
		rel.Fields.Append(rel.CreateField("SecurityGroupID"))
		rel.Fields("SecurityGroupID").ForeignName = "SecurityGroupID"
		dbsNew.Relations.Append(rel)
		rel = Nothing

		'**********************************************************************************************************************
		' Security Stop
		'**********************************************************************************************************************

	End Sub
End Module

' Lists the risk assessments of one risk area and serves as the launch point for opening,
' creating, printing, importing, exporting, reporting on and configuring them. On Load, SetupForm
' reads the collection from the database, optionally limited to the last 60 days, then rebuilds
' the list, sets the title and applies menu security. The refresh and import handlers repeat the
' same read-then-LoadListView sequence. Permissions come from mSystemConfiguration.SystemUser,
' picked by RiskAreaID 1 or 2, and every other area ID is locked down. Each list row's Tag carries
' its cRiskAssessment, which the open, edit and print paths re-read from the database before use.
Imports System.Security.Cryptography
Imports C1.Win.C1Chart

Public Class frmRiskAssessmentList
    ''' <summary>
    ''' Created once in the constructor and refilled in place by every ReadFromDatabase call, so the
    ''' list always reflects the most recent read.
    ''' </summary>
    Private mRiskAssessmentCollection As cRiskAssessmentCollection
    ''' <summary>
    ''' RiskAreaID on this object picks which rights apply: 1 uses the Flight features, 2 the Maint
    ''' features, and any other value disables most actions.
    ''' </summary>
    Private mRiskArea As cRiskArea
    Private mSystemConfiguration As cSystemConfiguration
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Lets other code reload this list. It reruns the whole SetupForm sequence, including the
    ''' title and security, not just the rows.
    ''' </summary>
    Friend Sub DataRefresh()
        Call SetupForm()
    End Sub
    Friend ReadOnly Property RiskArea() As cRiskArea
        Get
            RiskArea = mRiskArea
        End Get
    End Property
    ''' <summary>
    ''' Only the reference to Area is stored, so later changes to that object show up in this form's
    ''' title, columns and security checks.
    ''' </summary>
    Public Sub New(ByRef Area As cRiskArea, ByVal SystemConfiguration As cSystemConfiguration)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        mRiskAssessmentCollection = New cRiskAssessmentCollection(SystemConfiguration)
        mRiskArea = Area
        mSystemConfiguration = SystemConfiguration
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Apart from ConfigurationToolStripMenuItem, this method and its two helpers only ever turn
    ''' items off. An item disabled on one call therefore stays disabled on later calls for the life
    ''' of this form.
    ''' </summary>
    Private Sub SetupSecurity()

        If mRiskArea.RiskAreaID = 1 Then
            SetupFlightSecurity()
        ElseIf mRiskArea.RiskAreaID = 2 Then
            SetupMaintSecurity()
        Else
            ConfigurationToolStripMenuItem.Enabled = False
            ExportRiskConfigurationToolStripMenuItem.Enabled = False
            ImportRiskConfigurationToolStripMenuItem.Enabled = False
            ExportRiskAssessmentsToolStripMenuItem.Enabled = False
            MonthlyComparisonToolStripMenuItem.Enabled = False
            MonthlyRiskPercentageByBracketToolStripMenuItem.Enabled = False
            AverageRiskByMonthToolStripMenuItem.Enabled = False
            NewToolStripButton.Enabled = False
            NewToolStripMenuItem.Enabled = False
            ImportRiskAssessmentsToolStripMenuItem.Enabled = False
        End If
        ' This check runs after the area checks because those can set Configuration back to
        ' enabled. Running it last makes the DropDead date override any rights. It compares
        ' against UTC time.
        If mSystemConfiguration.DropDead <= Date.UtcNow Then
            NewToolStripMenuItem.Enabled = False
            ImportRiskAssessmentsToolStripMenuItem.Enabled = False
            ExportRiskAssessmentsToolStripMenuItem.Enabled = False
            ExportToolStripMenuItem.Enabled = False
            ImportToolStripMenuItem.Enabled = False
            ConfigurationToolStripMenuItem.Enabled = False

        End If
    End Sub
    ''' <summary>
    ''' Export and import of the configuration share the same FlightRiskCriteria write check, so
    ''' they are always disabled together. Read on FlightRiskConfiguration or on UserManagement is
    ''' enough to open the configuration form.
    ''' </summary>
    Private Sub SetupFlightSecurity()
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskConfiguration, cSystemUser.Rights.Read) = True OrElse mSystemConfiguration.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) = True Then
            ConfigurationToolStripMenuItem.Enabled = True
        Else
            ConfigurationToolStripMenuItem.Enabled = False
        End If
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskCriteria, cSystemUser.Rights.Write) = False Then
            ExportRiskConfigurationToolStripMenuItem.Enabled = False
        End If
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskCriteria, cSystemUser.Rights.Write) = False Then
            ImportRiskConfigurationToolStripMenuItem.Enabled = False
        End If
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Read) = False Then
            MonthlyComparisonToolStripMenuItem.Enabled = False
            MonthlyRiskPercentageByBracketToolStripMenuItem.Enabled = False
            AverageRiskByMonthToolStripMenuItem.Enabled = False
        End If
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Write) = False Then
            NewToolStripButton.Enabled = False
            NewToolStripMenuItem.Enabled = False
            ImportRiskAssessmentsToolStripMenuItem.Enabled = False
            ExportRiskAssessmentsToolStripMenuItem.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Mirrors SetupFlightSecurity with the Maint features. Any change to the rules should be made
    ''' in both methods.
    ''' </summary>
    Private Sub SetupMaintSecurity()
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskConfiguration, cSystemUser.Rights.Read) = True OrElse mSystemConfiguration.SystemUser(cSecurityFeature.Feature.UserManagement, cSystemUser.Rights.Read) = True Then
            ConfigurationToolStripMenuItem.Enabled = True
        Else
            ConfigurationToolStripMenuItem.Enabled = False
        End If
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskCriteria, cSystemUser.Rights.Write) = False Then
            ExportRiskConfigurationToolStripMenuItem.Enabled = False
        End If
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskCriteria, cSystemUser.Rights.Write) = False Then
            ImportRiskConfigurationToolStripMenuItem.Enabled = False
        End If
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Read) = False Then
            MonthlyComparisonToolStripMenuItem.Enabled = False
            MonthlyRiskPercentageByBracketToolStripMenuItem.Enabled = False
            AverageRiskByMonthToolStripMenuItem.Enabled = False
        End If
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Write) = False Then
            NewToolStripButton.Enabled = False
            NewToolStripMenuItem.Enabled = False
            ExportRiskAssessmentsToolStripMenuItem.Enabled = False
            ImportRiskAssessmentsToolStripMenuItem.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' When the menu item is checked, ReferenceDays is 60; otherwise it is 0. The same selection
    ''' logic is repeated in the refresh and import handlers and must stay in step with this one.
    ''' </summary>
    Private Sub SetupForm()
        Dim args() As String
        Dim ReferenceDays As Long = 0
        If Last60DaysOnlyToolStripMenuItem.Checked = True Then
            ReferenceDays = 60
        End If
        mRiskAssessmentCollection.ReadFromDatabase(mRiskArea.RiskAreaID, ReferenceDays)
        Call LoadListView()

        args = Environment.GetCommandLineArgs()
        ' GetCommandLineArgs puts the program path at index 0, so an upper bound of 1 means
        ' exactly one extra argument was given. Only then does the title also show the data file
        ' name in upper case.
        If args.GetUpperBound(0) = 1 Then
            Me.Text = mSystemConfiguration.Licensee & "  " & mRiskArea.Name & " Assessments   " & UCase(mSystemConfiguration.DataFileName)
        Else
            Me.Text = mSystemConfiguration.Licensee & "  " & mRiskArea.Name & " Assessments"
        End If
        ' LoadListView can exit early, before its own SetupSecurity call, when the user lacks read
        ' rights. This call makes sure the menus are still restricted in that case.
        Call SetupSecurity()

    End Sub
    ''' <summary>
    ''' Rebuilds both columns and rows from mRiskAssessmentCollection. Without read rights for areas
    ''' 1 and 2, or for any other area, it leaves the list untouched.
    ''' </summary>
    Private Sub LoadListView()
        Dim HeadingColumn As ColumnHeader
        Dim Item As ListViewItem
        Dim ListSubItem As ListViewItem.ListViewSubItem
        Dim RiskAssessment As cRiskAssessment
        If mRiskArea.RiskAreaID = 1 Then
            If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Read) = False Then
                Exit Sub
            End If
        ElseIf mRiskArea.RiskAreaID = 2 Then
            If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Read) = False Then
                Exit Sub
            End If
        Else
            Exit Sub
        End If

        ' Clear removes columns as well as items, which is why every column is added again here.
        ListView.Clear()
        ListView.Columns.Add("Description", 220)
        ListView.Columns.Add(mRiskArea.UserDate1Label, 80)
        ListView.Columns.Add(mRiskArea.UserText1Label, 100)
        ' The UserText2 column appears only when its label is non-empty. The matching sub-item
        ' below uses the same test, so each row's cells stay aligned with the headers.
        If mRiskArea.UserText2Label <> "" Then ListView.Columns.Add(mRiskArea.UserText2Label, 100)
        HeadingColumn = ListView.Columns.Add("Score", 75)
        HeadingColumn.TextAlign = HorizontalAlignment.Right
        ListView.Columns.Add("Last Updated", 160)
        ListView.Columns.Add("Last Updated By", 160)
        Cursor.Current = Cursors.WaitCursor
        Try

            For Each RiskAssessment In mRiskAssessmentCollection
                Item = ListView.Items.Add(RiskAssessment.Description)
                Item.Tag = RiskAssessment
                ' Shown with day, abbreviated month and four-digit year, for example 05-Mar-2021
                ' style output from the UserDate1 value.
                ListSubItem = Item.SubItems.Add(Format(RiskAssessment.UserDate1, "dd-MMM-yyyy"))
                ListSubItem = Item.SubItems.Add(RiskAssessment.UserText1)
                If mRiskArea.UserText2Label <> "" Then ListSubItem = Item.SubItems.Add(RiskAssessment.UserText2)
                ListSubItem = Item.SubItems.Add(RiskAssessment.Score)
                ListSubItem = Item.SubItems.Add(RiskAssessment.LastUpdated)
                ListSubItem = Item.SubItems.Add(RiskAssessment.LastUpdatedBy)

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Cursor.Current = Cursors.Default

        Call SetupSecurity()
    End Sub
    ''' <summary>
    ''' After the normal setup, a pop-up is shown at most once per day, as long as the user accepts
    ''' it.
    ''' </summary>
    Private Sub frmRiskAssessmentList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetupForm()

        ' Compares against local time, unlike the DropDead check, which uses UTC.
        If mSystemConfiguration.StartupPopUpDate <= Now Then
            Dim w As cSSTWeb
            Dim Text As String

            w = New cSSTWeb(mSystemConfiguration)
            Text = w.StartUpPopUp
            If Text <> "" Then
                Dim StartUpMessage As frmWeb
                Dim Result As DialogResult
                StartUpMessage = New frmWeb(Text, "")
                StartUpMessage.TopMost = True
                Result = StartUpMessage.ShowDialog()
                ' Only OK pushes the next pop-up date one day ahead. Closing the dialog any other
                ' way lets the same text appear again on the next Load.
                If Result = DialogResult.OK Then
                    mSystemConfiguration.StartupPopUpDate = Now.AddDays(1)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' With nothing selected, SelectedItems.Item(0) throws and the user only sees the message. The
    ''' edit context item calls this handler directly and relies on that behaviour.
    ''' </summary>
    Private Sub ListView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView.DoubleClick
        Try
            Dim RiskAssessment As cRiskAssessment

            RiskAssessment = CType(ListView.SelectedItems.Item(0).Tag, cRiskAssessment)
            ' Re-reads the assessment by its ID so the opened form shows current database values
            ' rather than the copy loaded with the list.
            RiskAssessment.ReadFromDatabase(RiskAssessment.RiskAssessmentID)
            Call OpenRiskAssessment(RiskAssessment)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Private Sub OpenRiskAssessment(ByVal RiskAssessment As cRiskAssessment)
        ' First we check to see if there is already a form loaded for this risk assessment.
        ' If so then we can just send the focus to it. If not, then we create a new one
        ' for the risk assessment.

        Dim ExistingForm As frmRiskAssessment
        Dim NewForm As frmRiskAssessment
        Dim FoundExistingForm As Boolean

        FoundExistingForm = False
        ' Matches on RiskAssessmentID among the frmRiskAssessment instances in
        ' mSystemConfiguration.Forms. A match only receives focus, so the same assessment is never
        ' opened in two forms at once.
        For Each f As Form In mSystemConfiguration.Forms
            If TypeOf f Is frmRiskAssessment Then
                ExistingForm = CType(f, frmRiskAssessment)
                If ExistingForm.RiskAssessment.RiskAssessmentID = RiskAssessment.RiskAssessmentID Then
                    ExistingForm.Focus()
                    Exit Sub
                End If
            End If
        Next
        ' If we still haven't found our risk assessment form then create a new one.
        NewForm = New frmRiskAssessment(RiskAssessment, mSystemConfiguration)
        NewForm.Show()
    End Sub
    ''' <summary>
    ''' Re-reads with the current 60-day setting and rebuilds the list. The window title is left
    ''' unchanged.
    ''' </summary>
    Private Sub RefreshToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshToolStripMenuItem.Click
        Dim ReferenceDays As Long = 0
        If Last60DaysOnlyToolStripMenuItem.Checked = True Then
            ReferenceDays = 60
        End If
        mRiskAssessmentCollection.ReadFromDatabase(mRiskArea.RiskAreaID, ReferenceDays)
        Call LoadListView()
    End Sub

    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click

        Dim NewForm As frmRiskAssessment
        Dim RiskAssessment As cRiskAssessment

        ' The -1 ID together with the area is handed to ReadFromDatabase. The new form is opened
        ' directly rather than through OpenRiskAssessment, so each click opens a separate form.
        RiskAssessment = New cRiskAssessment(mSystemConfiguration)
        RiskAssessment.ReadFromDatabase(-1, mRiskArea.RiskAreaID)
        NewForm = New frmRiskAssessment(RiskAssessment, mSystemConfiguration)
        NewForm.Show()


    End Sub

    Private Sub ConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfigurationToolStripMenuItem.Click
        Dim ConfigurationForm As frmRiskConfiguration
        ConfigurationForm = New frmRiskConfiguration(mRiskArea, mSystemConfiguration)
        ConfigurationForm.Show()
    End Sub
    Private Sub NewContextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewContextToolStripMenuItem.Click
        Call NewToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub EditContextToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditContextToolStripMenuItem.Click
        Call ListView_DoubleClick(sender, e)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim AboutForm As frmAboutBox

        AboutForm = New frmAboutBox(mSystemConfiguration)
        AboutForm.ShowDialog()
    End Sub

    Private Sub ContactToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContactToolStripMenuItem.Click
        Dim ContactForm As frmWeb
        ContactForm = New frmWeb("http://www.lansaren.example/", "Contact Us")
        ContactForm.ShowDialog()
    End Sub

    Private Sub ExportRiskAssessmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportRiskAssessmentsToolStripMenuItem.Click
        Call ExportRiskAssessments(mSystemConfiguration, mRiskArea)
    End Sub

    ''' <summary>
    ''' The list is reloaded after the import so imported assessments appear, with the current
    ''' 60-day filter applied.
    ''' </summary>
    Private Sub ImportRiskAssessmentsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportRiskAssessmentsToolStripMenuItem.Click
        Call ImportRiskAssessments(mSystemConfiguration)
        Dim ReferenceDays As Long = 0
        If Last60DaysOnlyToolStripMenuItem.Checked = True Then
            ReferenceDays = 60
        End If
        mRiskAssessmentCollection.ReadFromDatabase(mRiskArea.RiskAreaID, ReferenceDays)
        Call LoadListView()
    End Sub

    Private Sub ExportRiskConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportRiskConfigurationToolStripMenuItem.Click
        Call ExportRiskCriteria(mSystemConfiguration, mRiskArea)
    End Sub

    Private Sub ImportRiskConfigurationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportRiskConfigurationToolStripMenuItem.Click
        Call ImportRiskCriteria(mSystemConfiguration)
    End Sub
    ''' <summary>
    ''' Reads the input two characters at a time, parses each pair as hexadecimal through the
    ''' "&amp;h" prefix, and appends the matching character. For example, "41" parses to 65 and
    ''' yields Chr(65). An odd-length input makes the final Substring throw.
    ''' </summary>
    Private Function HexToString(ByRef hex As String) As String
        Dim n
        Dim sTemp As String
        Dim ByteText As String
        Dim ByteValue As Integer

        n = hex.Length
        sTemp = ""
        For lbyte As Integer = 0 To n - 1 Step 2
            ByteText = hex.Substring(lbyte, 2)
            ByteValue = CInt("&h" & ByteText)
            sTemp = sTemp & Chr(ByteValue)
        Next
        Return sTemp
    End Function

    ''' <summary>
    ''' Returns two upper-case hex digits per byte in array order. For example, {10, 255} becomes
    ''' "0AFF", with Hex(10) = "A" padded to "0A".
    ''' </summary>
    Private Function ByteArrayToHex(ByRef byteArray() As Byte) As String
        Dim OutArray() As Byte
        Dim HexString As String
        Dim Base64 As String

        Dim Hex As String
        Dim lngIndex As Long
        Dim lngLength As Long
        Dim lngBytePosn As Long
        Dim lngCharIndex As Long

        Base64 = Convert.ToBase64String(byteArray)
        OutArray = Convert.FromBase64String(Base64)
        ' Calculate string length to start conversion
        ' with 1
        lngIndex = LBound(byteArray)
        lngLength = (UBound(byteArray) - lngIndex + 1) * 2
        ' Preallocate the string
        HexString = Space(lngLength)
        lngCharIndex = 1
        For lngBytePosn = lngIndex To UBound(byteArray)
            Hex = Conversion.Hex$(byteArray(lngBytePosn))
            If Len(Hex) = 1 Then
                Hex = "0" & Hex
            End If
            If lngBytePosn <> UBound(byteArray) Then
                Mid$(HexString, lngCharIndex, 2) = Hex
                lngCharIndex = lngCharIndex + 2
            Else
                Mid$(HexString, lngCharIndex, 2) = Hex
            End If
        Next lngBytePosn
        Return (HexString)

    End Function

    Private Sub LicenseInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LicenseInformationToolStripMenuItem.Click
        Dim LicenseForm As frmLicense
        LicenseForm = New frmLicense(mSystemConfiguration, False)
        LicenseForm.ShowDialog()
    End Sub

    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        Call NewToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub OpenToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripButton.Click
        Call RiskAssessmentToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub RiskAssessmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RiskAssessmentToolStripMenuItem.Click
        ' Unlike the edit context item, this path checks for a selection first, so nothing happens
        ' when no row is selected.
        If ListView.SelectedItems.Count > 0 Then
            Call ListView_DoubleClick(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Open and Print are enabled only when a row is selected and the user has read rights for area
    ''' 1 or 2. For any other area, AllowOpen stays False and both stay disabled.
    ''' </summary>
    Private Sub ListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView.SelectedIndexChanged
        Dim AllowOpen As Boolean = False
        If mRiskArea.RiskAreaID = 1 Then
            AllowOpen = mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskAssessment, cSystemUser.Rights.Read)
        ElseIf mRiskArea.RiskAreaID = 2 Then
            AllowOpen = mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskAssessment, cSystemUser.Rights.Read)
        End If
        If ListView.SelectedItems.Count > 0 And AllowOpen = True Then
            RiskAssessmentToolStripMenuItem.Enabled = True
            OpenToolStripButton.Enabled = True
            PrintToolStripButton.Enabled = True
        Else
            RiskAssessmentToolStripMenuItem.Enabled = False
            OpenToolStripButton.Enabled = False
            PrintToolStripButton.Enabled = False
        End If
    End Sub

    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click
        Try
            Dim RiskAssessment As cRiskAssessment
            ' Any error from here on is caught and shown in a message. The preview window
            ' is shown before PrintRiskAssessment fills the document.
            RiskAssessment = CType(ListView.SelectedItems.Item(0).Tag, cRiskAssessment)
            ' Reloads the assessment from the database so the printout matches stored data, in the
            ' same way as the open path.
            RiskAssessment.ReadFromDatabase(RiskAssessment.RiskAssessmentID)

            Dim doc As New C1.C1PrintDocument.C1PrintDocument
            Dim fpView As New frmPrintPreview
            fpView.C1PrintPreview.Document = CType(doc, C1.C1PrintDocument.C1PrintDocument)
            fpView.Text = "Print Preview: Risk Assessment"
            fpView.Show()
            Call PrintRiskAssessment(doc, RiskAssessment)
        Catch Ex As Exception
            MsgBox(Ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The wait cursor is set and DoEvents lets it appear before the upload blocks the form.
    ''' </summary>
    Private Sub UploadDataToRalnoRenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadDataToRalnoRenToolStripMenuItem.Click
        Try
            Dim FTP As cFTP
            Dim datafilename As String
            Dim upLoadFileName As String

            FTP = New cFTP
            Me.UseWaitCursor = True
            Application.DoEvents()
            datafilename = mSystemConfiguration.DataFileName
            ' The upload name is the first five characters of Licensee, then DatabaseID, then
            ' ".mdb". For example, "Example Air" with ID 7 gives "Examp7.mdb". A shorter Licensee
            ' is used whole.
            upLoadFileName = Mid(mSystemConfiguration.Licensee, 1, 5) & mSystemConfiguration.DatabaseID & ".mdb"
            ' The database connection stays closed for the whole upload and is reopened
            ' afterwards.
            mSystemConfiguration.DatabaseConnection.Close()
            FTP.UploadBinaryFile(datafilename, upLoadFileName, False)
            mSystemConfiguration.DatabaseConnection.Open()
            Me.UseWaitCursor = False
        Catch ex As Exception
            Me.UseWaitCursor = False
            MsgBox(ex.Message)
            ' If the upload fails, the connection is reopened here only when it is not already
            ' open, so the form does not stay without a connection.
            If mSystemConfiguration.DatabaseConnection.State <> ADODB.ObjectStateEnum.adStateOpen Then
                mSystemConfiguration.DatabaseConnection.Open()
            End If
        End Try
    End Sub

    Private Sub MonthlyComparisonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyComparisonToolStripMenuItem.Click
        Dim frm As New frmRiskBreakdownReport(mRiskArea, mSystemConfiguration)
        frm.Text = "Monthly Risk Breakdown"
        ' Opened modally, unlike the percentage and average reports, which open as independent
        ' windows.
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Flips the check mark and then reloads the list through the refresh handler, so the new
    ''' 60-day setting takes effect at once.
    ''' </summary>
    Private Sub Last60DaysOnlyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Last60DaysOnlyToolStripMenuItem.Click
        If Last60DaysOnlyToolStripMenuItem.Checked Then
            Last60DaysOnlyToolStripMenuItem.Checked = False
        Else
            Last60DaysOnlyToolStripMenuItem.Checked = True
        End If
        RefreshToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub MonthlyRiskPercentageByBracketToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthlyRiskPercentageByBracketToolStripMenuItem.Click
        Dim frm As New frmRiskCategoryPercentageReport(mRiskArea, mSystemConfiguration)
        ' Set before Show, so the report starts with data labels turned on.
        frm.DataLabelCheckBox.Checked = True
        frm.Show()
    End Sub

    Private Sub AverageRiskByMonthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AverageRiskByMonthToolStripMenuItem.Click
        Dim frm As New frmRiskAverageReport(mRiskArea, mSystemConfiguration)
        frm.Show()
    End Sub

    ''' <summary>
    ''' Proceeds only after the countersign dialog returns OK. The SECURITY / SECURITY_MODE value is
    ''' set to 0, and the application exits only when that save reports an existing-record save. A
    ''' missing record or any other save status ends without a message.
    ''' </summary>
    Private Sub ResetSecurityModeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetSecurityModeToolStripMenuItem.Click
        Dim frm As New frmCountersign
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim SystemInformation As cSystemInformation
            SystemInformation = New cSystemInformation(mSystemConfiguration.DatabaseConnection)
            If SystemInformation.ReadFromDatabase("SECURITY", "SECURITY_MODE") = dcSystemInformation.ReadStatus.RecordFound Then
                SystemInformation.Value = 0
                If SystemInformation.SaveToDatabase = dcSystemInformation.SaveStatus.ExistingRecordSave Then
                    MsgBox("The security mode has been changed.  The system will have to be restarted.")
                    Application.Exit()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The search form opens as an independent window and receives the same area and configuration
    ''' as this list.
    ''' </summary>
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        Dim SearchForm As frmRiskAssessmentSearch
        SearchForm = New frmRiskAssessmentSearch(mRiskArea, mSystemConfiguration)
        SearchForm.Show()
    End Sub
End Class

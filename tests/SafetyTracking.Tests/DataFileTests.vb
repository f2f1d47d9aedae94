Imports System.Threading

<TestFixture, Apartment(ApartmentState.STA)>
Public Class DataFileTests

    ''' <summary>
    ''' CreateDatabaseX builds the structure, the initial and sample data, and upgrades the file to
    ''' version 2 with the IEP tables and their default data.
    ''' </summary>
    <Test>
    Public Sub CreatedFileHoldsTheSeededDataAtVersion2()
        Dim config As cSystemConfiguration = TestSupport.NewDataFile()
        Assert.AreEqual(4, TestSupport.Scalar(config, "SELECT Count(*) FROM SafetyArea"))
        Assert.AreEqual(10, TestSupport.Scalar(config, "SELECT Count(*) FROM SafetyCategory"))
        Assert.AreEqual(40, TestSupport.Scalar(config, "SELECT Count(*) FROM SafetyAreaCategoryXRef"))
        Assert.AreEqual(1, TestSupport.Scalar(config, "SELECT Count(*) FROM SafetyEvent"))
        Assert.AreEqual(2, TestSupport.Scalar(config, "SELECT Count(*) FROM RiskArea"))
        Assert.AreEqual(64, TestSupport.Scalar(config, "SELECT Count(*) FROM RiskCriteria"))
        Assert.AreEqual(4, TestSupport.Scalar(config, "SELECT Count(*) FROM RiskAssessment"))
        Assert.AreEqual(3, TestSupport.Scalar(config, "SELECT Count(*) FROM IEPArea"))
        Assert.AreEqual("2", config.DatabaseVersion)
        Assert.AreEqual("0", TestSupport.Scalar(config, "SELECT [Value] FROM SystemInformation WHERE [Key]='SECURITY_MODE'"))
    End Sub

    ''' <summary>
    ''' The save pattern of the data classes: a new row gets its AutoNumber back, blanks are stored
    ''' as Null, a change updates the same row, and a delete removes it.
    ''' </summary>
    <Test>
    Public Sub DataClassesSaveReadChangeAndDelete()
        Dim config As cSystemConfiguration = TestSupport.NewDataFile()
        Dim area As New cSafetyArea(config.DatabaseConnection)
        area.SafetyAreaID = -1
        area.Name = "Hangar 2"
        Assert.AreEqual(dcSafetyArea.SaveStatus.NewRecordSave, area.SaveToDatabase())
        Assert.Greater(area.SafetyAreaID, 4)

        Dim safetyEvent As New cSafetyEvent(config.DatabaseConnection)
        safetyEvent.SafetyAreaID = area.SafetyAreaID
        safetyEvent.SafetyCategoryID = 1
        safetyEvent.DateOfEvent = #3/4/2026 10:30:00 AM#
        safetyEvent.ReportedByName = ""
        safetyEvent.WhatHappened = "Tug backed into a stand"
        Assert.AreEqual(dcSafetyEvent.SaveStatus.NewRecordSave, safetyEvent.SaveToDatabase())
        Dim id As Long = safetyEvent.SafetyEventID
        Assert.IsInstanceOf(Of DBNull)(TestSupport.Scalar(config, "SELECT ReportedByName FROM SafetyEvent WHERE SafetyEventID=" & id))

        Dim reread As New cSafetyEvent(config.DatabaseConnection)
        Assert.AreEqual(dcSafetyEvent.ReadStatus.RecordFound, reread.ReadFromDatabase(id))
        Assert.AreEqual("Hangar 2", reread.SafetyArea.Name)
        Assert.AreEqual(#3/4/2026 10:30:00 AM#, reread.DateOfEvent)
        reread.WhatHappened = "Tug backed into a work stand"
        Assert.AreEqual(dcSafetyEvent.SaveStatus.ExistingRecordSave, reread.SaveToDatabase())
        Assert.AreEqual("Tug backed into a work stand", TestSupport.Scalar(config, "SELECT WhatHappened FROM SafetyEvent WHERE SafetyEventID=" & id))

        Assert.IsTrue(reread.DeleteFromDatabase())
        Assert.AreEqual(0, TestSupport.Scalar(config, "SELECT Count(*) FROM SafetyEvent WHERE SafetyEventID=" & id))
    End Sub

    ''' <summary>
    ''' A stored record given its ID loads its row when a field not yet set is first read; a field
    ''' already set keeps its new value and still counts as a change.
    ''' </summary>
    <Test>
    Public Sub ReadingAFieldNotYetLoadedKeepsTheFieldsAlreadySet()
        Dim config As cSystemConfiguration = TestSupport.NewDataFile()
        Dim area As New cSafetyArea(config.DatabaseConnection)
        area.SafetyAreaID = 2
        area.Name = "FBO East"
        Assert.IsFalse(area.Inactive)
        Assert.AreEqual("FBO East", area.Name)
        Assert.IsTrue(area.HasChanged)

        Dim group As New dcSecurityGroup(config.DatabaseConnection)
        group.SecurityGroupID = 4
        group.Description = "Readers"
        Assert.AreEqual("Read Only Users", group.Name)
        Assert.AreEqual("Readers", group.Description)
        Assert.IsTrue(group.HasChanged)

        Dim category As New cIEPCategory(config.DatabaseConnection)
        category.IEPCategoryID = 1
        category.Name = "Renamed"
        Assert.IsNotEmpty(category.Detail)
        Assert.AreEqual("Renamed", category.Name)
        Assert.IsTrue(category.HasChanged)
    End Sub
End Class

' Extends the dcRiskArea data class with Boolean wrappers for reading and saving, a lazily loaded
' list of risk categories, a reference to the owning container, and a query for the date span of
' this area's risk assessments.
Imports Microsoft.VisualBasic
Imports ADODB
Imports VelviLin.dcRiskArea

Public Class cRiskArea
  Inherits dcRiskArea

#Region "Declarations"
  Private mParentContainer As Object
  Private mRiskCategoryCollection As cRiskCategoryCollection
#End Region

#Region "Instantiation"
  Public Sub New(ByRef dbCn As ADODB.Connection)
    MyBase.New(dbCn)
  End Sub
#End Region

#Region "Methods"

  Public Overloads Function ReadFromDatabase(ByVal dbRiskAreaID As Long) As Boolean
    ' Returns True when the base read does not fail, otherwise the default False.
    If MyBase.ReadFromDatabase(dbRiskAreaID) <> ReadStatus.ReadFailed Then Return True
  End Function

  ''' <summary>
  ''' The dbRiskAreaID argument is not passed on; the parameterless save works from the object's own
  ''' fields.
  ''' </summary>
  Public Overloads Function SaveToDatabase(ByVal dbRiskAreaID As Long) As Boolean
    ' True only when the base save does not fail.
    If SaveToDatabase() > SaveStatus.SaveFailed Then Return True
  End Function

#End Region

#Region "Properties"
  Public ReadOnly Property RiskCategories() As cRiskCategoryCollection
    Get
      ' Categories load once, for the RiskAreaID held at first access; later reads reuse that list
      ' even if RiskAreaID changes.
      If IsNothing(mRiskCategoryCollection) Then
        mRiskCategoryCollection = New cRiskCategoryCollection(dbConnection)
        mRiskCategoryCollection.ReadFromDatabase(RiskAreaID)
      End If
      Return mRiskCategoryCollection
    End Get
  End Property

  Public Property Parent() As Object
    Get
      Return mParentContainer
    End Get
    Set(ByVal Value As Object)
      mParentContainer = Value
    End Set
  End Property
#End Region

#Region "Custom"

  Public Overrides Function ToString() As String
    ' Returning Name lets list controls display the area by its name.
    Return Name
  End Function

  ''' <summary>
  ''' Fills startDate and endDate with the earliest and latest UserDate1 of this area's assessments;
  ''' with no assessments the grouped query returns no row and both arguments keep the caller's
  ''' values.
  ''' </summary>
  Public Sub AssessmentRange(ByRef startDate As Date, ByRef endDate As Date)
    Dim rs As New Recordset()

    rs.Open(SqlSELMinOfUserDate1AndMaxOfUserDate1, dbConnection)

    If Not rs.EOF Then
      startDate = CType(rs.Fields("MinOfUserDate1").Value, Date)
      endDate = CType(rs.Fields("MaxOfUserDate1").Value, Date)
    End If

    rs.Close()
    rs = Nothing
  End Sub

#End Region

  Private Function SqlSELMinOfUserDate1AndMaxOfUserDate1() As String
    Dim mSQL As String

    mSQL = "SELECT RiskAssessment.RiskAreaID, Min(RiskAssessment.UserDate1) AS MinOfUserDate1, Max(RiskAssessment.UserDate1) AS MaxOfUserDate1" & vbCrLf
    mSQL &= "FROM RiskAssessment" & vbCrLf
    mSQL &= "WHERE RiskAssessment.RiskAreaID=" & Me.RiskAreaID & vbCrLf
    mSQL &= "GROUP BY RiskAssessment.RiskAreaID;" & vbCrLf


    Return mSQL
  End Function

End Class

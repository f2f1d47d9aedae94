Option Strict On
Option Explicit On

Imports ADODB

Imports VB = Microsoft.VisualBasic

''' <summary>
''' Provides managed access to RiskAssessmentDetail records.
''' </summary>
''' <remarks>cRiskAssessmentDetail provides managed read capabilities to records in the RiskAssessmentDetail table.</remarks>
Public Class cRiskAssessmentDetail
    Inherits dcRiskAssessmentDetail

#Region " Class Level Constructors "

    ''' <param name="dbCn"></param>
    ''' <remarks>
    ''' Initializes a new cRiskAssessmentDetail. 
    ''' <para>Specifying the database connection object here allows each collection to
    ''' have a dedicated connection to the database.</para></remarks>
    Public Sub New(ByRef dbCn As ADODB.Connection)
        ' The base class keeps this connection, and the linked area and criteria objects created
        ' below use it as well.
        MyBase.New(dbCn)
    End Sub

#End Region

#Region " Class Level Variables "

    ''' <summary>
    ''' The linked objects are created on first access and dropped when the matching ID changes.
    ''' </summary>
    Private mParentContainer As Object
    Private mRiskArea As cRiskArea
    Private mRiskAssessment As cRiskAssessment
    Private mRiskCriteria As cRiskCriteria

#End Region

#Region " Class Level Methods and Functions "

    Public Shadows Function ReadFromDatabase(ByVal dbRiskAssessmentDetailID As Long) As ReadStatus
        Dim retVal As ReadStatus = MyBase.ReadFromDatabase(dbRiskAssessmentDetailID)

        ' After a read, any cached object whose ID no longer matches the record just loaded is
        ' dropped, so the next access reloads it.
        If Not VB.IsNothing(mRiskArea) Then
            If mRiskArea.RiskAreaID <> MyBase.RiskAreaID Then
                mRiskArea = Nothing
            End If
        End If
        If Not VB.IsNothing(mRiskAssessment) Then
            If mRiskAssessment.RiskAssessmentID <> MyBase.RiskAssessmentID Then
                mRiskAssessment = Nothing
            End If
        End If
        If Not VB.IsNothing(mRiskCriteria) Then
            If mRiskCriteria.RiskCriteriaID <> MyBase.RiskCriteriaID Then
                mRiskCriteria = Nothing
            End If
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Specifies the object that logically contains this cRiskAssessmentDetail.
    ''' </summary>
    Public Property Parent() As Object
        Get
            Parent = mParentContainer
        End Get
        Set(ByVal value As Object)
            mParentContainer = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets a cRiskArea used to link to the RiskArea record for this object
    ''' </summary>
    ''' <param name="AutoLoadFromDb">Indicates if the class should automaticaly read the corresponding RiskArea record into memory when the cRiskArea is constructed</param>
    ''' <value>A cRiskArea to be linked to this object</value>
    ''' <returns>A cRiskArea that represents the RiskArea for this object</returns>
    ''' <remarks>Use the ID property of the parent object to load the appropriate record from the 
    ''' database for the linked cRiskArea
    ''' </remarks>
    Public Property RiskArea(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskArea
        Get
            ' Once cached, the object is reused whatever AutoLoadFromDb says. A first call with
            ' False caches an unread area until the cache is cleared.
            If VB.IsNothing(mRiskArea) Then
                mRiskArea = New cRiskArea(dbConnection)
                If AutoLoadFromDb Then
                    mRiskArea.ReadFromDatabase(MyBase.RiskAreaID)
                End If
            End If
            RiskArea = mRiskArea
        End Get

        Set(ByVal Value As cRiskArea)
            ' This stores the object without touching RiskAreaID. Only the RiskAreaID setter
            ' changes the column that gets saved.
            mRiskArea = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or set the ID property of the associated RiskArea using which the SaveToDatabase 
    ''' method can populate the RiskAreaID reference column.
    ''' </summary>
    ''' <value>Long</value>
    ''' <remarks>When seting this property, the RiskArea linked to this record is checked, if the RiskArea linked is not for the RiskAreaID of this Property
    ''' it is set to Nothing.  Upon reading the RiskAreaID the next time it will force a read of the correct RiskArea record based off the RiskAreaID.
    ''' </remarks>
    Public Overloads Property RiskAreaID() As Long
        Get
            RiskAreaID = MyBase.RiskAreaID
        End Get
        Set(ByVal Value As Long)
            ' The cached area is cleared only when the new ID differs.
            MyBase.RiskAreaID = Value
            '1 - see if have object ready
            If Not VB.IsNothing(mRiskArea) Then
                If mRiskArea.RiskAreaID <> Value Then
                    'different - reset
                    mRiskArea = Nothing
                End If 'same - no action
            End If
            '2 - if nothing the Get will handle the ReadFromDatabase
        End Set
    End Property
    ''' <summary>
    ''' Gets or sets a cRiskAssessment used to link to the RiskAssessment record for this object
    ''' </summary>
    ''' <param name="AutoLoadFromDb">Indicates if the class should automaticaly read the corresponding RiskAssessment record into memory when the cRiskAssessment is constructed</param>
    ''' <value>A cRiskAssessment to be linked to this object</value>
    ''' <returns>A cRiskAssessment that represents the RiskAssessment for this object</returns>
    ''' <remarks>Use the ID property of the parent object to load the appropriate record from the 
    ''' database for the linked cRiskAssessment
    ''' </remarks>
    Public Property RiskAssessment(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskAssessment
        Get
            If VB.IsNothing(mRiskAssessment) Then
                mRiskAssessment = New cRiskAssessment(New cSystemConfiguration(dbConnection))
                If AutoLoadFromDb Then
                    mRiskAssessment.ReadFromDatabase(MyBase.RiskAssessmentID)
                End If
            End If
            RiskAssessment = mRiskAssessment
        End Get

        Set(ByVal Value As cRiskAssessment)
            ' This stores the object without touching RiskAssessmentID. Only the RiskAssessmentID
            ' setter changes the column that gets saved.
            mRiskAssessment = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or set the ID property of the associated RiskAssessment using which the SaveToDatabase 
    ''' method can populate the RiskAssessmentID reference column.
    ''' </summary>
    ''' <value>Long</value>
    ''' <remarks>When seting this property, the RiskAssessment linked to this record is checked, if the RiskAssessment linked is not for the RiskAssessmentID of this Property
    ''' it is set to Nothing.  Upon reading the RiskAssessmentID the next time it will force a read of the correct RiskAssessment record based off the RiskAssessmentID.
    ''' </remarks>
    Public Overloads Property RiskAssessmentID() As Long
        Get
            RiskAssessmentID = MyBase.RiskAssessmentID
        End Get
        Set(ByVal Value As Long)
            ' The cached assessment is cleared only when the new ID differs.
            MyBase.RiskAssessmentID = Value
            '1 - see if have object ready
            If Not VB.IsNothing(mRiskAssessment) Then
                If mRiskAssessment.RiskAssessmentID <> Value Then
                    'different - reset
                    mRiskAssessment = Nothing
                End If 'same - no action
            End If
            '2 - if nothing the Get will handle the ReadFromDatabase
        End Set
    End Property


    ''' <summary>
    ''' Like RiskArea, a first call with AutoLoadFromDb set to False caches an unread object that
    ''' later calls reuse.
    ''' </summary>
    Public Property RiskCriteria(Optional ByVal AutoLoadFromDb As Boolean = True) As cRiskCriteria
        Get
            If VB.IsNothing(mRiskCriteria) Then
                mRiskCriteria = New cRiskCriteria(dbConnection)
                If AutoLoadFromDb Then
                    mRiskCriteria.ReadFromDatabase(MyBase.RiskCriteriaID)
                End If
            End If
            RiskCriteria = mRiskCriteria
        End Get

        Set(ByVal Value As cRiskCriteria)
            ' This stores the object without touching RiskCriteriaID. Only the RiskCriteriaID
            ' setter changes the column that gets saved.
            mRiskCriteria = Value
        End Set
    End Property
    ''' <summary>
    ''' Gets or set the ID property of the associated RiskCriteria using which the SaveToDatabase 
    ''' method can populate the RiskCriteriaID reference column.
    ''' </summary>
    ''' <value>Long</value>
    ''' <remarks>When seting this property, the RiskCriteria linked to this record is checked, if the RiskCriteria linked is not for the RiskCriteriaID of this Property
    ''' it is set to Nothing.  Upon reading the RiskCriteriaID the next time it will force a read of the correct RiskCriteria record based off the RiskCriteriaID.
    ''' </remarks>
    Public Overloads Property RiskCriteriaID() As Long
        Get
            RiskCriteriaID = MyBase.RiskCriteriaID
        End Get
        Set(ByVal Value As Long)
            ' The cached criteria object is cleared only when the new ID differs.
            MyBase.RiskCriteriaID = Value
            '1 - see if have object ready
            If Not VB.IsNothing(mRiskCriteria) Then
                If mRiskCriteria.RiskCriteriaID <> Value Then
                    'different - reset
                    mRiskCriteria = Nothing
                End If 'same - no action
            End If
            '2 - if nothing the Get will handle the ReadFromDatabase
        End Set
    End Property

#End Region

End Class

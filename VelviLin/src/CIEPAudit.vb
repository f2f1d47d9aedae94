Imports ADODB
''' <summary>
''' Extends the base audit record with related area and category objects. Each is built on first
''' access and cached, and is dropped whenever its ID changes.
''' </summary>
Public Class cIEPAudit
    Inherits dcIEPAudit

    Private mParentContainer As Object
    ''' <summary>
    ''' These caches are only valid while their IDs match IEPAreaID and IEPCategoryID; the code
    ''' below resets them on any mismatch.
    ''' </summary>
    Private mIEPArea As cIEPArea
    Private mIEPCategory As cIEPCategory

    ''' <summary>
    ''' These values are the numbers stored in the base Likelihood field. Unknown (-1) is what the
    ''' getter returns for any stored value outside 0 to 5.
    ''' </summary>
    Public Enum eLikelihood
        Unknown = -1
        High = 5
        Medium = 4
        Low = 3
        Rare = 2
        VeryRare = 1
        ExtremelyRare = 0
    End Enum

    ''' <summary>
    ''' The Severity setter stores these values as numbers. Unknown is 0, so a stored 0 reads back
    ''' as Unknown.
    ''' </summary>
    Public Enum eSeverity
        CategoryA = 1
        CategoryB = 2
        CategoryC = 3
        CategoryD = 4
        CategoryE = 5
        Unknown = 0
    End Enum

    Public Sub New(ByRef dbCn As ADODB.Connection)
        MyBase.New(dbCn)
    End Sub

    ' #####################################################################################
    ' ÃÃÃ READ
    ' #####################################################################################
    Public Overloads Function ReadFromDatabase(ByVal dbIEPAuditID As Long) As ReadStatus
        ' After a reload the IDs may differ from the cached objects, so stale caches are dropped
        ' and rebuilt on their next access.
        ReadFromDatabase = MyBase.ReadFromDatabase(dbIEPAuditID)

        If Not IsNothing(mIEPArea) Then
            If mIEPArea.IEPAreaID <> Me.IEPAreaID Then
                mIEPArea = Nothing
            End If
        End If

        If Not IsNothing(mIEPCategory) Then
            If mIEPCategory.IEPCategoryID <> Me.IEPCategoryID Then
                mIEPCategory = Nothing
            End If
        End If

    End Function

    Public Property Parent As Object
        Set(value As Object)
            mParentContainer = value
        End Set
        Get
            Return mParentContainer
        End Get
    End Property

    ' #####################################################################################
    ' ÃÃÃ AREA
    ' #####################################################################################
    Public ReadOnly Property IEPArea(Optional ByVal AutoLoadFromDb As Boolean = True) As cIEPArea
        Get
            If IsNothing(mIEPArea) Then
                ' The new object is cached even when AutoLoadFromDb is False. A later call with
                ' True then returns that same unread object, because the read happens only when
                ' the cache is empty.
                mIEPArea = New cIEPArea(dbConnection)
                If AutoLoadFromDb Then mIEPArea.ReadFromDatabase(IEPAreaID)
            End If
            Return mIEPArea
        End Get
    End Property
    ' The audit form and the audit report ask for the area under these names.
    Public ReadOnly Property Category(Optional ByVal AutoLoadFromDb As Boolean = True) As cIEPArea
        Get
            Return IEPArea(AutoLoadFromDb)
        End Get
    End Property
    Public Function GetMisc(Optional ByVal AutoLoadFromDb As Boolean = True) As cIEPArea
        Return IEPArea(AutoLoadFromDb)
    End Function
    Public Overloads Property IEPAreaID As Long
        Get
            Return MyBase.IEPAreaID
        End Get
        Set(value As Long)
            MyBase.IEPAreaID = value
            ' The cache is kept if it already has the new ID. Any other value drops it, so the
            ' next IEPArea access builds a new object and reads it again.
            If Not IsNothing(mIEPArea) Then
                If mIEPArea.IEPAreaID <> value Then mIEPArea = Nothing
            End If
        End Set
    End Property


    ' #####################################################################################
    ' ÃÃÃ CATEGORY
    ' #####################################################################################
    Public ReadOnly Overloads Property IEPCategory(Optional ByVal AutoLoadFromDb As Boolean = True) As cIEPCategory
        Get
            ' This follows the same rule as IEPArea: AutoLoadFromDb has effect only on the call
            ' that creates the cached object.
            If IsNothing(mIEPCategory) Then
                mIEPCategory = New cIEPCategory(dbConnection)
                If AutoLoadFromDb Then mIEPCategory.ReadFromDatabase(IEPCategoryID)
            End If
            Return mIEPCategory
        End Get
    End Property
    Public Overloads Property IEPCategoryID() As Long
        Get
            Return MyBase.IEPCategoryID
        End Get
        Set(value As Long)
            MyBase.IEPCategoryID = value
            ' A cached category is dropped only when its ID differs from the new value.
            If Not IsNothing(mIEPCategory) Then
                If mIEPCategory.IEPCategoryID <> value Then mIEPCategory = Nothing
            End If
        End Set
    End Property

    ' #####################################################################################
    ' ÃÃÃ LIKELIHOOD
    ' #####################################################################################
    Public Overloads Property Likelihood() As eLikelihood
        Get
            ' Each stored number maps back to its enum member, and anything else reads as Unknown.
            ' For example, a stored 7 returns Unknown (-1).
            If MyBase.Likelihood = cIEPAudit.eLikelihood.ExtremelyRare Then
                Return cIEPAudit.eLikelihood.ExtremelyRare
            ElseIf MyBase.Likelihood = cIEPAudit.eLikelihood.VeryRare Then
                Return cIEPAudit.eLikelihood.VeryRare
            ElseIf MyBase.Likelihood = cIEPAudit.eLikelihood.Rare Then
                Return cIEPAudit.eLikelihood.Rare
            ElseIf MyBase.Likelihood = cIEPAudit.eLikelihood.Low Then
                Return cIEPAudit.eLikelihood.Low
            ElseIf MyBase.Likelihood = cIEPAudit.eLikelihood.Medium Then
                Return cIEPAudit.eLikelihood.Medium
            ElseIf MyBase.Likelihood = cIEPAudit.eLikelihood.High Then
                Return cIEPAudit.eLikelihood.High
            Else
                Return cIEPAudit.eLikelihood.Unknown
            End If
        End Get
        Set(value As eLikelihood)
            ' The enum is stored as its number, so setting Unknown stores -1, and that value reads
            ' back as Unknown.
            MyBase.Likelihood = Int(value)
        End Set
    End Property

    ' #####################################################################################
    ' ÃÃÃ SEVERITY
    ' #####################################################################################
    Public Overloads Property Severity() As cIEPAudit.eSeverity
        Get
            ' Stored values 0 to 5 map to Unknown and CategoryA to CategoryE, in the same order as
            ' their enum numbers.
            If MyBase.Severity = cIEPAudit.eSeverity.Unknown Then
                Return cIEPAudit.eSeverity.Unknown
            ElseIf MyBase.Severity = cIEPAudit.eSeverity.CategoryA Then
                Return cIEPAudit.eSeverity.CategoryA
            ElseIf MyBase.Severity = cIEPAudit.eSeverity.CategoryB Then
                Return cIEPAudit.eSeverity.CategoryB
            ElseIf MyBase.Severity = cIEPAudit.eSeverity.CategoryC Then
                Return cIEPAudit.eSeverity.CategoryC
            ElseIf MyBase.Severity = cIEPAudit.eSeverity.CategoryD Then
                Return cIEPAudit.eSeverity.CategoryD
            ElseIf MyBase.Severity = cIEPAudit.eSeverity.CategoryE Then
                Return cIEPAudit.eSeverity.CategoryE
            Else
            End If
        End Get
        Set(value As cIEPAudit.eSeverity)
            ' The enum is stored as its number; for example, CategoryC stores 3.
            MyBase.Severity = Int(value)
        End Set
    End Property
End Class

''' <summary>
''' A field value of a data class together with where it came from and when it was last read from
''' or saved to the database. Source stays Initial until the value is first set, which is what the
''' lazy getters of the data classes test before loading their row.
''' </summary>
Public MustInherit Class cDBStatusBase

    Public Enum eSource
        Initial = 0
        Database = 1
        Changed = 2
    End Enum

    Private mSource As eSource = eSource.Initial
    Private mTimeRead As DateTime

    Public Property Source() As eSource
        Get
            Return mSource
        End Get
        Set(ByVal Value As eSource)
            mSource = Value
        End Set
    End Property

    Public Property TimeLastReadFromDatabase() As DateTime
        Get
            Return mTimeRead
        End Get
        Set(ByVal Value As DateTime)
            mTimeRead = Value
        End Set
    End Property

    ''' <summary>
    ''' The same time stamp as TimeLastReadFromDatabase; saves set it through this name.
    ''' </summary>
    Public Property LastReadFromDatabase() As DateTime
        Get
            Return mTimeRead
        End Get
        Set(ByVal Value As DateTime)
            mTimeRead = Value
        End Set
    End Property
End Class

''' <summary>
''' The typed value. A plain set marks it Changed; a set with a read time marks it as read from the
''' database at that time. Until the first set the value is DefaultValue.
''' </summary>
Public Class cDBStatus(Of T)
    Inherits cDBStatusBase

    Private mValue As T
    Private mDefaultValue As T

    Public Sub New(ByVal defaultValue As T)
        mDefaultValue = defaultValue
        mValue = defaultValue
    End Sub

    Public Property DefaultValue() As T
        Get
            Return mDefaultValue
        End Get
        Set(ByVal Value As T)
            mDefaultValue = Value
            If Source = eSource.Initial Then mValue = Value
        End Set
    End Property

    Public Property Value() As T
        Get
            Return mValue
        End Get
        Set(ByVal Value As T)
            mValue = Value
            Source = eSource.Changed
        End Set
    End Property

    Public WriteOnly Property Value(ByVal readTime As DateTime) As T
        Set(ByVal Value As T)
            mValue = Value
            Source = eSource.Database
            TimeLastReadFromDatabase = readTime
        End Set
    End Property

    Default Public WriteOnly Property Item(ByVal readTime As DateTime) As T
        Set(ByVal Value As T)
            Me.Value(readTime) = Value
        End Set
    End Property

    ''' <summary>
    ''' The value as it stands in the database; setting it takes the value as stored without a
    ''' new read time.
    ''' </summary>
    Public Property ValueAsSaved() As T
        Get
            Return mValue
        End Get
        Set(ByVal Value As T)
            mValue = Value
            Source = eSource.Database
        End Set
    End Property
End Class

Public Class cDBStatusString
    Inherits cDBStatus(Of String)
    Public Sub New()
        MyBase.New("")
    End Sub
End Class

Public Class cDBStatusLong
    Inherits cDBStatus(Of Long)
    Public Sub New()
        MyBase.New(0)
    End Sub
End Class

Public Class cDBStatusDate
    Inherits cDBStatus(Of Date)
    Public Sub New()
        MyBase.New(Nothing)
    End Sub
End Class

Public Class cDBStatusBoolean
    Inherits cDBStatus(Of Boolean)
    Public Sub New()
        MyBase.New(False)
    End Sub
End Class

Public Class cDBStatusSingle
    Inherits cDBStatus(Of Single)
    Public Sub New()
        MyBase.New(0)
    End Sub
End Class

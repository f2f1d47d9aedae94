Namespace BitwiseSMSDataSetTableAdapters

    ''' <summary>
    ''' Fills one table of BitwiseSMSDataSet from the data file and writes its added, changed and
    ''' deleted rows back, through the OLE DB connection the form hands in.
    ''' </summary>
    Public MustInherit Class TableAdapterBase
        Inherits System.ComponentModel.Component

        Private ReadOnly mTableName As String
        Private mClearBeforeFill As Boolean = True
        Private mConnection As OleDb.OleDbConnection

        Protected Sub New(ByVal tableName As String)
            MyBase.New()
            mTableName = tableName
        End Sub

        Public Property ClearBeforeFill() As Boolean
            Get
                Return mClearBeforeFill
            End Get
            Set(ByVal Value As Boolean)
                mClearBeforeFill = Value
            End Set
        End Property

        Public Property Connection() As OleDb.OleDbConnection
            Get
                Return mConnection
            End Get
            Set(ByVal Value As OleDb.OleDbConnection)
                mConnection = Value
            End Set
        End Property

        Private Function Adapter() As OleDb.OleDbDataAdapter
            Return New OleDb.OleDbDataAdapter("SELECT * FROM " & mTableName, mConnection)
        End Function

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            If mClearBeforeFill Then dataTable.Clear()
            Return Adapter().Fill(dataTable)
        End Function

        Public Function Update(ByVal dataTable As DataTable) As Integer
            Return Adapter().Update(dataTable)
        End Function

        Public Function Update(ByVal dataSet As DataSet) As Integer
            Return Update(dataSet.Tables(mTableName))
        End Function
    End Class

    Public Class SafetyAreaTableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SafetyArea")
        End Sub
    End Class

    Public Class SafetyCategoryTableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("SafetyCategory")
        End Sub
    End Class

    Public Class IEPAreaTableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("IEPArea")
        End Sub
    End Class

    Public Class IEPCategoryTableAdapter
        Inherits TableAdapterBase
        Public Sub New()
            MyBase.New("IEPCategory")
        End Sub
    End Class

End Namespace

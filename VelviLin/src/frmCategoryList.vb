#Region " Title / Usage "
' Title  : Category List Form
' Purpose: Display all the Safety Categories in the System
' Created:24 Oct 2005
#End Region

Public Class frmCategoryList
    Inherits System.Windows.Forms.Form


#Region " Class Level Declarations "
    ' -----------------------------------------------------------------------------------------------
    ' The system configuration object.
    ' -----------------------------------------------------------------------------------------------
    Private mSystemConfiguration As cSystemConfiguration

#End Region

#Region " Form Constructor "
    ' ********************************************************************************************
    ' frmCategoryList
    ' 
    ' The main form constructor.
    ' 
    ' ******************************************************************************************** 
    Public Sub New(ByRef systemConfiguration As cSystemConfiguration)
        MyBase.New()

        InitializeComponent()

        mSystemConfiguration = systemConfiguration
    End Sub
#End Region

#Region " Category List Form Events "
    Private Sub frmCategoryList_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load

        '// Check user permissions.  If the user has none return.
        If Not Me.mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyCategory, _
            cSystemUser.Rights.Read) Then

            ' Without read rights the table is never filled, and the empty grid takes no new rows.
            DataGridView1.ReadOnly = True
            Exit Sub

        End If

        ' Fill opens the closed connection and closes it again, so no connection stays open while
        ' the form is shown.
        Dim connStr As String

        '   Set the connection string from the info in the 
        '   system configuration.
        connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Me.mSystemConfiguration.DataFileName & _
            ";Jet OLEDB:Database Password=" & Me.mSystemConfiguration.DSNPassword & ";"


        '   Create a new connection object from the connection 
        '   string
        Dim conn As New OleDb.OleDbConnection(connStr)
        '   VS 2005
        SafetyCategoryTableAdapter.Connection = conn

        '   Fill the dataset with data from the Access database
        '   (with the grid unbound: on Mono a grid holding only its new row starts a blank
        '   record as soon as the first filled row becomes current)
        DataGridView1.DataSource = Nothing
        Me.SafetyCategoryTableAdapter.Fill(Me.BitwiseSMSDataSet.SafetyCategory)
        DataGridView1.DataSource = SafetyCategoryBindingSource

        '// Set Readonly property of the Data Grid View based on the Write permission
        DataGridView1.ReadOnly = Not Me.mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyCategory, _
            cSystemUser.Rights.Write)

    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Commits the cell edit still in progress into its row; without it the last typed value is
        ' not saved.
        SafetyCategoryBindingSource.EndEdit()
        DropBlankNewRows(BitwiseSMSDataSet.SafetyCategory)
        ' This is the only save on this form; closing the window any other way leaves edits
        ' unsaved.
        Try
            SafetyCategoryTableAdapter.Update(Me.BitwiseSMSDataSet.SafetyCategory)
        Catch ex As Exception
            ' A rejected save keeps the form open with the edits, so they can be corrected.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEndEdit
        CommitNewRow(DataGridView1, SafetyCategoryBindingSource, e.RowIndex)
    End Sub
#End Region
End Class

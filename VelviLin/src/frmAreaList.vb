#Region " Title / Usage "
' Title  : Area List Form
' Purpose: Display all the Safety Areas in the System
' Created:24 Oct 2005
#End Region

Public Class frmAreaList
    Inherits System.Windows.Forms.Form

#Region " Class Level Declarations "
    ' -----------------------------------------------------------------------------------------------
    ' The system configuration object.
    ' -----------------------------------------------------------------------------------------------
    Private mSystemConfiguration As cSystemConfiguration

#End Region

#Region " Form Constructor "
    ' ********************************************************************************************
    ' frmAreaList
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

#Region " Area List Form Events "
    Private Sub frmAreaList_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load

        '// Check user permissions.  If the user has none return.
        If Not Me.mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyArea, _
            cSystemUser.Rights.Read) Then

            ' Without read rights the table is never filled, and the empty grid takes no new rows.
            DataGridView.ReadOnly = True
            Exit Sub

        End If

        Dim connStr As String

        '   Set the connection string from the info in the 
        '   system configuration.
        connStr = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Me.mSystemConfiguration.DataFileName & _
            ";Jet OLEDB:Database Password=" & Me.mSystemConfiguration.DSNPassword & ";"


        '   Create a new connection object from the connection 
        '   string
        Dim conn As New OleDb.OleDbConnection(connStr)
        '   VS 2005
        SafetyAreaTableAdapter.Connection = conn

        '   Fill the dataset with data from the Access database
        '   (with the grid unbound: on Mono a grid holding only its new row starts a blank
        '   record as soon as the first filled row becomes current)
        DataGridView.DataSource = Nothing
        Me.SafetyAreaTableAdapter.Fill(Me.BitwiseSMSDataSet.SafetyArea)
        DataGridView.DataSource = SafetyAreaBindingSource

        '// Set Readonly property of the Data Grid View based on the Write permission
        DataGridView.ReadOnly = Not Me.mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyArea, _
            cSystemUser.Rights.Write)

    End Sub

    Private Sub frmAreaList_FormClosing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' This runs on every close, including the one OK triggers, so edits made without
            ' pressing OK are still saved.
            DropBlankNewRows(BitwiseSMSDataSet.SafetyArea)
            Me.SafetyAreaTableAdapter.Update(Me.BitwiseSMSDataSet)
            '   VS 2005
            Me.SafetyAreaTableAdapter.Connection.Close()
        Catch ex As Exception
            ' Edits the database rejected stay if the user chooses to correct them.
            If Not BitwiseSMSDataSet.HasChanges Then
                MsgBox(ex.Message)
            ElseIf MsgBox(ex.Message & vbCrLf & "Close without saving?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End Try
    End Sub

    Private Sub SaveToolStripMenuItem_Click( _
        ByVal sender As Object, ByVal e As System.EventArgs)
        Me.SafetyAreaTableAdapter.Update(Me.BitwiseSMSDataSet)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Commits the cell edit still in progress into its row; without it the last typed value is
        ' not in the table when Update runs.
        SafetyAreaBindingSource.EndEdit()
        DropBlankNewRows(BitwiseSMSDataSet.SafetyArea)
        ' Update writes only added, changed or deleted rows and then marks them unchanged, so the
        ' Update in FormClosing finds nothing left from this save.
        Try
            SafetyAreaTableAdapter.Update(Me.BitwiseSMSDataSet.SafetyArea)
        Catch ex As Exception
            ' A rejected save keeps the form open with the edits, so they can be corrected.
            MsgBox(ex.Message)
            Exit Sub
        End Try
        Me.Close()

    End Sub

    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit
        CommitNewRow(DataGridView, SafetyAreaBindingSource, e.RowIndex)
    End Sub
#End Region

End Class

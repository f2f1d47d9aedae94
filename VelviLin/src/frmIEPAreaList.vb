Public Class frmIEPAreaList

    Private mSystemConfiguration As cSystemConfiguration

    Public Sub New(ByVal systemConfiguration As cSystemConfiguration)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mSystemConfiguration = systemConfiguration

    End Sub

    Private Sub frmIEPAreaList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Without read rights the table is never filled, and the empty grid takes no new rows.
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPArea, cSystemUser.Rights.Read) = False Then
            DataGridView.ReadOnly = True
            Exit Sub
        End If

        Dim connectionString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & mSystemConfiguration.DataFileName & ";Jet OLEDB:Database Password=" & mSystemConfiguration.DSNPassword & ";"
        Dim connection As New OleDb.OleDbConnection(connectionString)

        Me.IEPAreaTableAdapter.Connection = connection
        Me.IEPAreaTableAdapter.Fill(Me.BitwiseSMSDataSet.IEPArea)

        ' Only users with write rights can edit.
        DataGridView.ReadOnly = Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPArea, cSystemUser.Rights.Write)

    End Sub

    Private Sub frmIEPAreaList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Try
            ' Closing saves any pending changes again; after an error the user chooses between
            ' closing without them and staying to correct them.
            DropBlankNewRows(BitwiseSMSDataSet.IEPArea)
            Me.IEPAreaTableAdapter.Update(Me.BitwiseSMSDataSet)
            Me.IEPAreaTableAdapter.Connection.Close()
        Catch ex As Exception
            If Not BitwiseSMSDataSet.HasChanges Then
                MsgBox(ex.Message)
            ElseIf MsgBox(ex.Message & vbCrLf & "Close without saving?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                e.Cancel = True
            End If
        End Try

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Commits the row still being edited to the table so Update writes it too.
        Me.IEPAreaBindingSource.EndEdit()
        DropBlankNewRows(BitwiseSMSDataSet.IEPArea)
        Try
            Me.IEPAreaTableAdapter.Update(Me.BitwiseSMSDataSet.IEPArea)
        Catch ex As Exception
            ' A rejected save keeps the form open with the edits, so they can be corrected.
            MsgBox(ex.Message)
            Exit Sub
        End Try

        Me.Cursor = Cursors.WaitCursor
        ' Keeps messages pumping for about one second before other screens are told of the change.
        Dim waitUntil As DateTime = Now.AddSeconds(1)
        Do While waitUntil > Now
            Application.DoEvents()
        Loop

        IEPAreaChangeEvent(mSystemConfiguration)
        Me.Cursor = Cursors.Default
        Me.Close()

    End Sub

    Private Sub DataGridView_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView.CellEndEdit
        CommitNewRow(DataGridView, IEPAreaBindingSource, e.RowIndex)
    End Sub

End Class

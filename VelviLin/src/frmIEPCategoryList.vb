''' <summary>
''' Lists IEP categories in a ListView and lets the user create, edit or delete them from the main
''' menu or the context menu. The constructor stores the system configuration, which supplies both
''' the permission checks and the database connection used by every handler. On load, read rights
''' decide whether the list is filled at all, and missing delete rights disable both delete items.
''' Each row's Tag holds its category object, which edit and delete read back from the focused row.
''' Deleting removes cross-reference rows and then the category inside one transaction, then reloads
''' the list and calls IEPCategoryChangeEvent.
''' </summary>
Public Class frmIEPCategoryList
    Dim mSystemConfiguration As cSystemConfiguration

    Public Sub New(ByVal systemConfiguration As cSystemConfiguration)
        MyBase.New()
        InitializeComponent()
        mSystemConfiguration = systemConfiguration
    End Sub

    Private Sub frmIEPCategoryList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Without read rights the handler returns before SetupForm, so the form opens with an
        ' empty list.
        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPCategory, cSystemUser.Rights.Read) Then
            Exit Sub
        End If
        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPCategory, cSystemUser.Rights.Delete) Then
            DeleteCategoryToolStripMenuItem.Enabled = False
            DeleteContextToolStripMenuItem.Enabled = False
        End If
        SetupForm()
    End Sub

    Friend Sub SetupForm()
        ' Clearing first lets this run again after a delete without duplicating rows; columns are
        ' trimmed name, "Yes" or blank for inactive, then detail.
        ListView1.Items.Clear()
        Dim IEPCategories As New cIEPCategoryCollection(mSystemConfiguration.DatabaseConnection)
        IEPCategories.ReadFromDatabase()
        Dim category As cIEPCategory
        Dim listViewItem As ListViewItem
        For Each category In IEPCategories
            listViewItem = ListView1.Items.Add(Trim(category.Name))
            ' The Tag keeps the category object so edit and delete can act on it without
            ' re-reading the database.
            listViewItem.Tag = category
            If category.Inactive Then
                listViewItem.SubItems.Add("Yes")
            Else
                listViewItem.SubItems.Add("")
            End If
            listViewItem.SubItems.Add(category.Detail)
        Next
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        EditCategoryToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub NewCategoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewCategoryToolStripMenuItem.Click
        Dim category As New cIEPCategory(mSystemConfiguration.DatabaseConnection)
        Dim formIEPCategory As New frmIEPCategoryProp(category, mSystemConfiguration)
        ' The property form is shown modelessly, so this list is not reloaded here when the new
        ' category is saved.
        formIEPCategory.Show()
    End Sub

    Private Sub EditCategoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditCategoryToolStripMenuItem.Click
        ' With no focused row there is nothing to edit, so the click is ignored.
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim category As cIEPCategory = ListView1.FocusedItem.Tag
        Dim formIEPCategory As New frmIEPCategoryProp(category, mSystemConfiguration)
        formIEPCategory.Show()
    End Sub

    Private Sub DeleteCategoryToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteCategoryToolStripMenuItem.Click
        If ListView1.FocusedItem Is Nothing Then Exit Sub
        Dim category As cIEPCategory = ListView1.FocusedItem.Tag
        Dim query As String

        Try
            ' Cross-reference rows are deleted before the category itself, and both run in one
            ' transaction so a failure in either undoes both.
            mSystemConfiguration.DatabaseConnection.BeginTrans()
            query = "DELETE *" & vbCr
            query &= "FROM IEPAreaCategoryXRef" & vbCr
            query &= "WHERE IEPAreaCategoryXRef.IEPCategoryID=" & category.IEPCategoryID & vbCr
            mSystemConfiguration.DatabaseConnection.Execute(query)
            category.DeleteFromDatabase()
            mSystemConfiguration.DatabaseConnection.CommitTrans()
            SetupForm()
            IEPCategoryChangeEvent(mSystemConfiguration)
        Catch ex As Exception
            ' On any failure the work is rolled back and the error text is shown to the user.
            mSystemConfiguration.DatabaseConnection.RollbackTrans()
            MsgBox("The category could not be deleted." & vbCrLf & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub NewContextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NewContextToolStripMenuItem.Click
        ' The context-menu items reuse the main-menu handlers, so both paths behave the same.
        NewCategoryToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub EditContextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContextToolStripMenuItem.Click
        EditCategoryToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub DeleteContextToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DeleteContextToolStripMenuItem.Click
        DeleteCategoryToolStripMenuItem_Click(sender, e)
    End Sub
End Class

' Edits one IEP category record in a window that works on a private copy of the caller's object.
' Text box and check box handlers push trimmed values into the copy, whose ClassDataChanged event
' toggles the Save commands. SaveRecord copies the edits into the caller's object and saves it
' inside a database transaction, restoring that object from a backup when the save does not
' succeed. Saving from the menu reloads the form from the saved object, and closing the window
' offers to save pending changes.
Imports VelviLin.dcIEPCategory

Public Class frmIEPCategoryProp
#Region "Form Level Declarations"
    ''' <summary>
    ''' Working copy bound to the controls; edits land here first, so the caller's object stays
    ''' untouched until a save.
    ''' </summary>
    Private WithEvents mIEPCategory As cIEPCategory
    ''' <summary>
    ''' The caller's own object, which receives the edits only inside SaveRecord.
    ''' </summary>
    Private WithEvents mOriginalIEPCategory As cIEPCategory
    Private mSystemConfiguration As cSystemConfiguration
#End Region
#Region "Form Level Events"
    Public Sub New(ByRef IEPCategory As cIEPCategory, ByRef systemConfiguration As cSystemConfiguration)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mIEPCategory = New cIEPCategory(IEPCategory.dbConnection)
        ' The copy shares the caller's connection, so the later transaction runs on the same
        ' connection the caller uses.
        mIEPCategory.CopyFrom(IEPCategory)
        mOriginalIEPCategory = IEPCategory
        mSystemConfiguration = systemConfiguration
    End Sub
    Private Sub NewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripMenuItem.Click
        Dim frm As frmIEPCategoryProp

        ' Opens a separate, non-modal window on a blank category using the same connection; it
        ' does not affect this window's record.
        frm = New frmIEPCategoryProp(New cIEPCategory(mIEPCategory.dbConnection), mSystemConfiguration)
        frm.Show()
    End Sub
    Private Sub NewToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewToolStripButton.Click
        NewToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Dim status As dcIEPCategory.SaveStatus

        status = SaveRecord()
        ' Only a status above SaveCanceled counts as success; the working copy then reloads from
        ' the saved object and the controls are refreshed.
        If status > SaveStatus.SaveCanceled Then
            mIEPCategory.CopyFrom(mOriginalIEPCategory)
            ' The flag is copied explicitly alongside CopyFrom, since the Save buttons below are
            ' enabled from it.
            mIEPCategory.HasChanged = mOriginalIEPCategory.HasChanged
            SetupForm()
        End If
    End Sub
    Private Sub SaveToolStripButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        SaveToolStripMenuItem_Click(sender, e)
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub SetupForm()
        DetailTextBox.Text = mIEPCategory.Detail
        InactiveCheckBox.Checked = mIEPCategory.Inactive
        NameTextBox.Text = mIEPCategory.Name

        ' Refilling the controls above fires their change handlers, so the Save state is set last
        ' from the current flag.
        SaveToolStripMenuItem.Enabled = mIEPCategory.HasChanged
        SaveToolStripButton.Enabled = mIEPCategory.HasChanged
    End Sub
    Private Function SaveRecord(Optional ByVal ask As Boolean = False) As dcIEPCategory.SaveStatus
        Dim saveResult As dcIEPCategory.SaveStatus
        Dim result As MsgBoxResult
        Dim msg As String
        Dim ex As Exception

        If mIEPCategory.HasChanged Then
            ' Preset to No so that, without asking, the branch below still saves through the "Not
            ' ask" test.
            result = vbNo

            If ask Then
                msg = Me.Text & " has changed.  Do you want to save?"

                result = MsgBox(msg, vbYesNoCancel)
            End If

            If result = vbCancel Then
                Return dcIEPCategory.SaveStatus.SaveCanceled
            ElseIf result = vbYes Or Not ask Then
                ' An empty name blocks the save and returns focus to the name box; closing is then
                ' cancelled.
                If String.IsNullOrEmpty(NameTextBox.Text) Then
                    NameTextBox.Focus()
                    Return dcIEPCategory.SaveStatus.SaveCanceled
                End If
                ' The backup lets the caller's object be restored if the save is rolled back or
                ' throws.
                Dim backup As New cIEPCategory(mOriginalIEPCategory.dbConnection)
                Dim backupChanged As Boolean = mOriginalIEPCategory.HasChanged
                backup.CopyFrom(mOriginalIEPCategory)
                Try
                    mOriginalIEPCategory.CopyFrom(mIEPCategory)
                    mOriginalIEPCategory.dbConnection.BeginTrans()
                    mOriginalIEPCategory.HasChanged = mIEPCategory.HasChanged
                    saveResult = mOriginalIEPCategory.SaveToDatabase()
                    ' Commits only on a successful status; any lower status rolls the transaction
                    ' back.
                    If saveResult > SaveStatus.SaveCanceled Then
                        mOriginalIEPCategory.dbConnection.CommitTrans()
                    Else
                        mOriginalIEPCategory.dbConnection.RollbackTrans()
                    End If
                Catch ex
                    mOriginalIEPCategory.dbConnection.RollbackTrans()
                    MsgBox(ex.Message)
                    saveResult = SaveStatus.SaveFailed
                End Try
                ' On failure the caller's object gets back its earlier values and change flag.
                If saveResult <= SaveStatus.SaveCanceled Then
                    mOriginalIEPCategory.CopyFrom(backup)
                    mOriginalIEPCategory.HasChanged = backupChanged
                    ' When called from closing, a failure is reported as cancelled so the window
                    ' stays open with the edits.
                    If ask Then saveResult = SaveStatus.SaveCanceled
                End If
                ' Raised after every save attempt, whether or not it succeeded.
                IEPCategoryChangeEvent(mSystemConfiguration)
            End If
        End If

        Return saveResult
    End Function
    Private Sub frmIEPCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupForm()
    End Sub
    Private Sub mIEPCategory_ClassDataChanged(ByVal Status As Boolean) Handles mIEPCategory.ClassDataChanged
        SaveToolStripMenuItem.Enabled = Status
        SaveToolStripButton.Enabled = Status
    End Sub
    Private Sub frmIEPCategoryFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim status As dcIEPCategory.SaveStatus

        status = SaveRecord(True)
        ' The window stays open when the user picks Cancel, when the name is empty and when the save fails.
        If status = SaveStatus.SaveCanceled Then e.Cancel = True
    End Sub
#End Region
#Region "Input Control Events"
    Private Sub DetailTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailTextBox.TextChanged
        mIEPCategory.Detail = Trim(DetailTextBox.Text)
    End Sub
    Private Sub InactiveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InactiveCheckBox.CheckedChanged
        mIEPCategory.Inactive = InactiveCheckBox.Checked
    End Sub
    Private Sub NameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameTextBox.TextChanged
        mIEPCategory.Name = Trim(NameTextBox.Text)
        ' The title tracks the trimmed name and is also the text used in the save prompt.
        Me.Text = "IEP Specific Description: " & mIEPCategory.Name
    End Sub
    Private Sub NameTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.GotFocus
        NameTextBox.SelectAll()
    End Sub
    Private Sub NumbersOnly(ByRef KeyValue As KeyPressEventArgs)
        Dim ASCIINum As Integer

        ASCIINum = Asc(KeyValue.KeyChar)

        ' The codes for "<" (60) and ">" (62) are forced to zero, so the test below rejects them.
        If ASCIINum = 60 Or ASCIINum = 62 Then ASCIINum = 0

        ' Digits, ".", "-" and backspace pass through; any other key becomes Chr(0), which the
        ' text box does not insert.
        If (ASCIINum >= 48 And ASCIINum <= 57) Or ASCIINum = 46 Or ASCIINum = 8 Or ASCIINum = 45 Then
            ' do nothing
        Else
            KeyValue.KeyChar = Chr(0)
        End If
    End Sub
#End Region
End Class

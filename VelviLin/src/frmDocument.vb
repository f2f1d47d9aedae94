''' <summary>
''' Edits one document record in a form, working on a private copy so the caller's document changes
''' only when a save runs. Text box and checkbox handlers push trimmed values into the copy, and its
''' ClassDataChanged event turns the Save menu item and button on or off. SaveRecord copies the
''' edits into the caller's document and saves it inside a transaction on that document's
''' connection, then reloads the form once the save commits. Closing the form prompts to save
''' pending edits, and the original's LastUpdatedMismatch event lets the user decline to overwrite
''' another process's changes.
''' </summary>
Public Class frmDocument
    Private WithEvents mDocument As cDocument
    Private WithEvents mOriginalDocument As cDocument
    Private mRiskArea As cRiskArea
    Private mSystemConfiguration As cSystemConfiguration
    Private mCancelClose As Boolean
    Public Sub New(ByRef document As cDocument, _
                    ByRef systemConfiguration As cSystemConfiguration, _
                    ByRef riskArea As cRiskArea)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mDocument = New cDocument(document.dbConnection)
        ' The working copy shares the caller's connection, so a later save and its transaction run
        ' on the same connection the caller holds.
        mDocument.CopyFrom(document)
        mOriginalDocument = document
        mRiskArea = riskArea
        mSystemConfiguration = systemConfiguration
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        SaveRecord(False)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub SetupForm()
        Me.Text = mDocument.Name
        Me.ContentTextBox.Text = mDocument.Content
        Me.ContentTypeTextBox.Text = mDocument.ContentType
        Me.InactiveCheckBox.Checked = mDocument.Inactive
        ' The text boxes are filled before HasChanged is cleared because their TextChanged
        ' handlers write back into mDocument and would otherwise leave it marked as changed.
        Me.LastUpdatedLabel.Text = mDocument.LastUpdated
        Me.LastUpdatedByLabel.Text = mDocument.LastUpdatedBy
        ' When this changes the text box value, NameTextBox_TextChanged runs and replaces the
        ' title set above with a "Document: " prefix.
        Me.NameTextBox.Text = mDocument.Name
        mDocument.HasChanged = False
        Me.SaveToolStripMenuItem.Enabled = mDocument.HasChanged
        Me.SaveToolStripButton.Enabled = mDocument.HasChanged
        SetupSecurity()
    End Sub
    Private Sub SetupSecurity()
        'Setup Security
        If mRiskArea.RiskAreaID = 1 Then
            If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.FlightRiskConfiguration, cSystemUser.Rights.Write) Then
                Me.ContentTextBox.ReadOnly = False
                Me.NameTextBox.ReadOnly = False
                Me.ContentTypeTextBox.ReadOnly = False
                Me.InactiveCheckBox.Enabled = True
            Else
                Me.ContentTextBox.ReadOnly = True
                Me.NameTextBox.ReadOnly = True
                Me.ContentTypeTextBox.ReadOnly = True
                Me.InactiveCheckBox.Enabled = False
            End If
        ElseIf mRiskArea.RiskAreaID = 2 Then
            If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.MaintRiskConfiguration, cSystemUser.Rights.Write) Then
                Me.ContentTextBox.ReadOnly = False
                Me.NameTextBox.ReadOnly = False
                Me.ContentTypeTextBox.ReadOnly = False
                Me.InactiveCheckBox.Enabled = True
            Else
                Me.ContentTextBox.ReadOnly = True
                Me.NameTextBox.ReadOnly = True
                Me.ContentTypeTextBox.ReadOnly = True
                Me.InactiveCheckBox.Enabled = False
            End If
        End If
    End Sub
    Private Function SaveRecord(ByVal ask As Boolean) As dcDocument.SaveStatus
        Dim msg As String
        Dim answer As MsgBoxResult
        Dim results As dcDocument.SaveStatus
        Dim ex As Exception
        Dim saved As Boolean


        If mDocument.HasChanged Then
            If ask Then
                msg = Me.Text & " has changed.  Do you want to save?"
                answer = MsgBox(msg, MsgBoxStyle.YesNoCancel)
                ' Answering No leaves this False and skips the save below, so closing goes ahead
                ' and the working copy's edits are dropped.
                mCancelClose = (answer = MsgBoxResult.Cancel)
            End If
            ' A direct save passes ask as False, so it skips the prompt and saves whenever there
            ' are changes.
            If answer = MsgBoxResult.Yes Or ask = False Then
                Try
                    ' The caller's document is the object saved, so the edits are copied into it
                    ' before the transaction starts.
                    mOriginalDocument.CopyFrom(mDocument)

                    mOriginalDocument.dbConnection.BeginTrans()
                    ' The changed flag is set on its own here, separately from the CopyFrom call
                    ' above.
                    mOriginalDocument.HasChanged = mDocument.HasChanged
                    results = mOriginalDocument.SaveToDatabase()
                    ' Only a status above SaveCanceled commits. Any other returned status rolls the
                    ' transaction back.
                    If results > dcDocument.SaveStatus.SaveCanceled Then
                        mOriginalDocument.dbConnection.CommitTrans()
                        ' The working copy is reloaded from the original so it shows the values as
                        ' they stand after the save.
                        mDocument.CopyFrom(mOriginalDocument)
                        mDocument.HasChanged = mOriginalDocument.HasChanged
                        saved = True
                    Else
                        mOriginalDocument.dbConnection.RollbackTrans()
                    End If
                Catch ex
                    ' Any exception rolls back the open transaction and is reported as SaveFailed,
                    ' so callers see a status rather than an exception.
                    mOriginalDocument.dbConnection.RollbackTrans()
                    MsgBox(ex.Message)
                    results = dcDocument.SaveStatus.SaveFailed
                End Try
            End If
        End If
        ' This runs only after a committed save. SetupForm clears HasChanged and disables
        ' Save, so unsaved edits keep their changed state.
        If saved Then SetupForm()
        Return results
    End Function

    Private Sub frmDocument_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetupForm()
    End Sub

    ''' <summary>
    ''' Keeps both Save controls in step with the working copy's changed flag as the user edits.
    ''' </summary>
    Private Sub mDocument_ClassDataChanged(ByVal Status As Boolean) Handles mDocument.ClassDataChanged
        Me.SaveToolStripMenuItem.Enabled = Status
        Me.SaveToolStripButton.Enabled = Status
    End Sub

    Private Sub frmDocumentFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel in the prompt skips saving and stops the form closing.
        mCancelClose = False
        ' mCancelClose is cleared first because SaveRecord sets it only when it shows the prompt;
        ' without the reset, a Cancel from an earlier close would still block closing even with no
        ' changes.
        SaveRecord(True)
        e.Cancel = mCancelClose
    End Sub

    Private Sub mOriginalDocument_LastUpdatedMismatch(ByRef Cancel As Boolean) Handles mOriginalDocument.LastUpdatedMismatch
        Dim answer As MsgBoxResult
        Dim msg As String
        msg = "This Document has been changed by another process. "
        msg = msg & "Do you want to overwrite the information?"
        answer = MsgBox(msg, MsgBoxStyle.YesNo)
        If answer = MsgBoxResult.No Then
            ' Setting Cancel returns the refusal to the raising document through the ByRef
            ' argument; answering Yes leaves Cancel as it was passed in.
            Cancel = True
        End If
    End Sub

    Private Sub ContentTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentTextBox.TextChanged
        ' Each edit updates the working copy at once, with leading and trailing spaces removed, so
        ' they are never stored.
        mDocument.Content = Trim(Me.ContentTextBox.Text)
    End Sub

    Private Sub ContentTypeTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentTypeTextBox.TextChanged
        mDocument.ContentType = Trim(ContentTypeTextBox.Text)
    End Sub

    Private Sub ContentTypeTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContentTypeTextBox.GotFocus
        ' Selecting all on focus lets a typed value replace the whole field.
        Me.ContentTypeTextBox.SelectAll()
    End Sub

    Private Sub InactiveCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InactiveCheckBox.CheckedChanged
        mDocument.Inactive = InactiveCheckBox.Checked
    End Sub

    Private Sub NameTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NameTextBox.TextChanged
        mDocument.Name = Trim(Me.NameTextBox.Text)
        Me.Text = "Document: " & mDocument.Name
    End Sub

    Private Sub NameTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles NameTextBox.GotFocus
        Me.NameTextBox.SelectAll()
    End Sub

    Private Sub NumbersOnly(ByRef KeyValue As KeyPressEventArgs)
        Dim Keycode As Integer
        ' ASCII codes of numeric characters 48-57 ie only accept numbers
        ' Also need to accept . or - character and backspace key works

        ' 8 = Backspace, 48-57 = 0-9, 46 = ., 60 = < 45 = - 62 '>'
        Keycode = Asc(KeyValue.KeyChar)
        If Keycode = 60 Or Keycode = 62 Then
            Keycode = 0
        End If
        If (Keycode >= 48 And Keycode <= 57) Or Keycode = 46 Or Keycode = 8 Or Keycode = 45 Then
        Else
            KeyValue.KeyChar = ""
        End If
    End Sub

    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click
        ' The toolbar button reuses the menu handler, so both run the same non-prompting save.
        SaveToolStripMenuItem_Click(sender, e)
    End Sub
End Class

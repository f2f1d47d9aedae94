Imports ADODB

''' <summary>
''' The IEP twin of frmAreaCategoryLink: every IEP area and audit specific pair, checked where
''' IEPAreaCategoryXRef links them. Each row's Tag holds {IEPAreaID, IEPCategoryID}.
''' </summary>
Public Class frmIEPAreaCategoryLink
    Private mSystemConfiguration As cSystemConfiguration

    Public Sub New(ByRef systemConfiguration As cSystemConfiguration)
        InitializeComponent()

        mSystemConfiguration = systemConfiguration
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.8
    End Sub

    Private Sub frmIEPAreaCategoryLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadListBox()
    End Sub

    Private Sub frmIEPAreaCategoryLink_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SaveToolStripMenuItem.Enabled Then
            If MsgBox("Save combinations?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveToolStripMenuItem_Click(sender, e)
            End If
        End If
    End Sub

    Public Sub LoadListBox()
        Dim objRecordset As Recordset
        Dim strSQL As String

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPAreaCategoryLink, cSystemUser.Rights.Read) Then Exit Sub

        strSQL = "SELECT IIf(IsNull([IEPAreaCategoryXRef].[IEPAreaID])=False,'T','F') AS InUse, " & vbCr
        strSQL &= "AreaName, CategoryName, S1.IEPAreaID, S1.IEPCategoryID" & vbCr
        strSQL &= "FROM IEPAreaCategoryXRef" & vbCr
        strSQL &= "RIGHT JOIN (SELECT IEPArea.Name AS AreaName, IEPCategory.Name AS CategoryName, IEPArea.IEPAreaID, IEPCategory.IEPCategoryID" & vbCr
        strSQL &= "FROM IEPArea, IEPCategory )  AS S1" & vbCr
        strSQL &= "ON (IEPAreaCategoryXRef.IEPAreaID = S1.IEPAreaID)" & vbCr
        strSQL &= "AND (IEPAreaCategoryXRef.IEPCategoryID = S1.IEPCategoryID)" & vbCr
        strSQL &= "ORDER BY S1.AreaName, S1.CategoryName;" & vbCr
        objRecordset = New Recordset()

        objRecordset.Open(strSQL, mSystemConfiguration.DatabaseConnection)
        ListView.Items.Clear()
        Do While Not objRecordset.EOF
            Dim ViewItem As ListViewItem = ListView.Items.Add(CStr(objRecordset.Fields("AreaName").Value))
            ViewItem.SubItems.Add(CStr(objRecordset.Fields("CategoryName").Value))
            ViewItem.Tag = New Long() {objRecordset.Fields("IEPAreaID").Value, objRecordset.Fields("IEPCategoryID").Value}
            ViewItem.Checked = (objRecordset.Fields("InUse").Value = "T")
            objRecordset.MoveNext()
        Loop

        objRecordset.Close()
        SaveToolStripMenuItem.Enabled = False
    End Sub

    Private Sub ListView_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView.ItemChecked
        If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.IEPAreaCategoryLink, cSystemUser.Rights.Write) Then
            SaveToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        ' Unchecked pairs are deleted, checked pairs inserted when missing.
        For Each ViewItem As ListViewItem In ListView.Items
            Dim ids As Long() = ViewItem.Tag
            Try
                Dim cmd As New Command()
                cmd.ActiveConnection = mSystemConfiguration.DatabaseConnection
                cmd.CommandText = If(ViewItem.Checked, "SELECT * ", "DELETE ") & "FROM IEPAreaCategoryXRef WHERE IEPAreaID=? AND IEPCategoryID=?"
                cmd.Parameters.Append(cmd.CreateParameter("IEPAreaID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4, ids(0)))
                cmd.Parameters.Append(cmd.CreateParameter("IEPCategoryID", DataTypeEnum.adInteger, ParameterDirectionEnum.adParamInput, 4, ids(1)))
                If Not ViewItem.Checked Then
                    cmd.Execute()
                Else
                    Dim objRecordset As New Recordset()
                    objRecordset.Open(cmd, Type.Missing, CursorTypeEnum.adOpenKeyset, LockTypeEnum.adLockOptimistic)
                    If objRecordset.EOF Then
                        objRecordset.AddNew()
                        objRecordset.Fields("IEPAreaID").Value = ids(0)
                        objRecordset.Fields("IEPCategoryID").Value = ids(1)
                        objRecordset.Update()
                    End If
                    objRecordset.Close()
                End If
            Catch objException As Exception
                MsgBox(objException.Message)
            End Try
        Next
        SaveToolStripMenuItem.Enabled = False
        IEPAreaCategoryLinkChangeEvent(mSystemConfiguration)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AreasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasToolStripMenuItem.Click
        Dim frmArea As New frmIEPAreaList(mSystemConfiguration)
        frmArea.ShowDialog()
        LoadListBox()
    End Sub

    Private Sub CategoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoriesToolStripMenuItem.Click
        Dim frmCategory As New frmIEPCategoryList(mSystemConfiguration)
        frmCategory.ShowDialog()
        LoadListBox()
    End Sub
End Class

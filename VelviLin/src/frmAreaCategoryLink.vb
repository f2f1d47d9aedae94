Imports ADODB

Public Class frmAreaCategoryLink
    Private dbConnection As Connection
    Private AreaCategoryList As lcAreaCategoryCollection
    Private mSystemConfiguration As cSystemConfiguration

    Private Sub frmAreaCategoryLink_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If SaveToolStripMenuItem.Enabled Then
            If MsgBox("Save combinations?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                SaveToolStripMenuItem_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmAreaCategoryLink_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadListBox()
    End Sub

    Public Sub New(ByRef systemConfiguration As cSystemConfiguration)
        InitializeComponent()

        dbConnection = systemConfiguration.DatabaseConnection
        mSystemConfiguration = systemConfiguration

        AreaCategoryList = New lcAreaCategoryCollection(dbConnection)
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.8
    End Sub

    Private Sub LoadListBox()
        Dim objRecordset As Recordset
        Dim strSQL As String

        If Not mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyAreaCategoryLink, cSystemUser.Rights.Read) Then Exit Sub

        strSQL = "SELECT IIf(IsNull([Safetyareacategoryxref].[SafetyAreaID])=False,'T','F') AS InUse, " & vbCr
        strSQL &= "AreaName, CategoryName, S1.SafetyAreaID, S1.SafetyCategoryID" & vbCr
        strSQL &= "FROM SafetyAreaCategoryXRef" & vbCr
        strSQL &= "RIGHT JOIN (SELECT SafetyArea.Name AS AreaName, SafetyCategory.Name AS CategoryName, SafetyArea.SafetyAreaID, SafetyCategory.SafetyCategoryID" & vbCr
        strSQL &= "FROM SafetyArea, SafetyCategory )  AS S1" & vbCr
        strSQL &= "ON (SafetyAreaCategoryXRef.SafetyAreaID = S1.SafetyAreaID)" & vbCr
        strSQL &= "AND (SafetyAreaCategoryXRef.SafetyCategoryID = S1.SafetyCategoryID)" & vbCr
        strSQL &= "ORDER BY S1.AreaName, S1.CategoryName;" & vbCr
        objRecordset = New Recordset()

        objRecordset.Open(strSQL, dbConnection)
        ListView.Clear()
        AreaCategoryList.Clear()
        ListView.Columns.Add("Area", 150)
        ListView.Columns.Add("Category", 150)

        Dim objAreaCategory As lcAreaCategory

        Do While Not objRecordset.EOF
            objAreaCategory = New lcAreaCategory()
            objAreaCategory.AreaID = objRecordset.Fields("SafetyAreaID").Value
            objAreaCategory.CategoryID = objRecordset.Fields("SafetyCategoryID").Value
            objAreaCategory.CategoryName = objRecordset.Fields("CategoryName").Value
            objAreaCategory.AreaName = objRecordset.Fields("AreaName").Value

            If objRecordset.Fields("InUse").Value = "T" Then
                objAreaCategory.IsUsed = True
            Else
                objAreaCategory.IsUsed = False
            End If

            AreaCategoryList.Add(objAreaCategory)

            Dim ViewItem As ListViewItem = ListView.Items.Add(objAreaCategory.AreaName)
            ViewItem.Tag = objAreaCategory
            ViewItem.SubItems.Add(objAreaCategory.CategoryName)

            If objAreaCategory.IsUsed Then
                ViewItem.Checked = True
            Else

            End If

            objRecordset.MoveNext()
        Loop

        objRecordset.Close()
        objRecordset = Nothing
        SaveToolStripMenuItem.Enabled = False
    End Sub

    Private Sub ListView_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView.ItemChecked
        Dim objAreaCategory As lcAreaCategory

        objAreaCategory = e.Item.Tag
        If Not IsNothing(objAreaCategory) Then
            objAreaCategory.IsUsed = e.Item.Checked
            If mSystemConfiguration.SystemUser(cSecurityFeature.Feature.SafetyAreaCategoryLink, cSystemUser.Rights.Write) Then
                SaveToolStripMenuItem.Enabled = True
            End If
        End If
    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        AreaCategoryList.UpdateAreaCategoryXRef()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AreasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AreasToolStripMenuItem.Click
        Dim frmArea As New frmAreaList(mSystemConfiguration)
        If SaveToolStripMenuItem.Enabled AndAlso MsgBox("Save combinations?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveToolStripMenuItem_Click(sender, e)
        End If
        frmArea.ShowDialog()
        Me.Cursor = Cursors.WaitCursor
        Dim dtExit As Date = DateAdd(DateInterval.Second, 1, Now)
        Do While dtExit > Now()
            Application.DoEvents()
        Loop
        LoadListBox()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub CategoriesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CategoriesToolStripMenuItem.Click
        Dim frmCategoryRecordset As New frmCategoryList(mSystemConfiguration)
        If SaveToolStripMenuItem.Enabled AndAlso MsgBox("Save combinations?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            SaveToolStripMenuItem_Click(sender, e)
        End If
        frmCategoryRecordset.ShowDialog()
        Me.Cursor = Cursors.WaitCursor
        Dim dtExit As Date = DateAdd(DateInterval.Second, 1, Now)
        Do While dtExit > Now()
            Application.DoEvents()
        Loop
        LoadListBox()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ListView_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView.SelectedIndexChanged

    End Sub

    Private Class lcAreaCategory
        Private mAreaName As String
        Private mCategoryName As String
        Private mAreaID As Long
        Private mCategoryID As Long
        Private mIsUsed As Boolean

        Public Sub New()
            mIsUsed = False
        End Sub

        Public Overrides Function ToString() As String
            Return mAreaName & "/" & mCategoryName
        End Function
        Public Property AreaName() As String
            Get
                Return mAreaName
            End Get
            Set(ByVal value As String)
                mAreaName = value
            End Set
        End Property

        Public Property CategoryName() As String
            Get
                Return mCategoryName
            End Get
            Set(ByVal value As String)
                mCategoryName = value
            End Set
        End Property

        Public Property AreaID() As Long
            Get
                Return mAreaID
            End Get
            Set(ByVal value As Long)
                mAreaID = value
            End Set
        End Property

        Public Property CategoryID() As Long
            Get
                Return mCategoryID
            End Get
            Set(ByVal value As Long)
                mCategoryID = value
            End Set
        End Property

        Public Property IsUsed() As Boolean
            Get
                Return mIsUsed
            End Get
            Set(ByVal value As Boolean)
                mIsUsed = value
            End Set
        End Property
    End Class


    Private Class lcAreaCategoryCollection
        Inherits CollectionBase

        Private dbConnection As Connection

        Public Sub UpdateAreaCategoryXRef()
            Dim intCnt As Long
            Dim objRecordset As New ADODB.Recordset()
            objRecordset.LockType = LockTypeEnum.adLockOptimistic
            objRecordset.CursorType = CursorTypeEnum.adOpenKeyset
            ' Loop through the list and insert/delete items
            For Each objAreaCategory As lcAreaCategory In List
                Dim strSQL As String
                If objAreaCategory.IsUsed = False Then
                    strSQL = "DELETE FROM SafetyAreaCategoryXref" & vbCr
                    strSQL &= "WHERE SafetyAreaID=" & objAreaCategory.AreaID & vbCr
                    strSQL &= "AND SafetyCategoryID=" & objAreaCategory.CategoryID & vbCr
                    Try
                        dbConnection.Execute(strSQL, intCnt)
                    Catch objException As Exception
                        MsgBox(objException.Message)
                    End Try
                Else
                    Try
                        strSQL = "SELECT * FROM SafetyAreaCategoryXref" & vbCr
                        strSQL &= "WHERE SafetyAreaID=" & objAreaCategory.AreaID & vbCr
                        strSQL &= "AND SafetyCategoryID=" & objAreaCategory.CategoryID & vbCr

                        objRecordset.Open(strSQL, dbConnection)
                        If objRecordset.EOF Then
                            objRecordset.AddNew()
                            objRecordset.Fields("SafetyAreaID").Value = objAreaCategory.AreaID
                            objRecordset.Fields("SafetyCategoryID").Value = objAreaCategory.CategoryID
                            objRecordset.Update()
                        End If
                        objRecordset.Close()
                    Catch objException As Exception
                        MsgBox(objException.Message)
                    End Try
                End If
            Next
            objRecordset = Nothing
        End Sub


        Public Sub Add(ByRef Value As lcAreaCategory)
            List.Add(Value)
        End Sub

        Function AddUnique(ByRef Value As lcAreaCategory) As Boolean
            For Each objAreaCategory As lcAreaCategory In List
                If objAreaCategory.CategoryID = Value.CategoryID Then
                    Value = objAreaCategory
                    Return False
                End If
            Next objAreaCategory
            Add(Value)
            Return True
        End Function

        Public ReadOnly Property Find(ByVal dbAreaSubcategoryID As Long) As lcAreaCategory
            Get
                For Each objAreaCategory As lcAreaCategory In List
                    If objAreaCategory.CategoryID = dbAreaSubcategoryID Then
                        Return (objAreaCategory)
                    End If
                Next objAreaCategory
                Return (Nothing)
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As lcAreaCategory
            Get
                Item = CType(List(index), lcAreaCategory)
            End Get
        End Property

        Public Sub New(ByRef dbCn As Connection)
            dbConnection = dbCn
        End Sub
    End Class


End Class

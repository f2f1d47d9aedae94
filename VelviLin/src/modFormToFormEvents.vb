''' <summary>
''' Keeps open windows in step after a data change. Each routine walks the form collection held by
''' the system configuration and, for every open form of a matching type, calls that form's own
''' reload method. A caller runs the routine that matches what it just changed. Forms of other types
''' are passed over, and the module holds no state of its own.
''' </summary>
Module modFormToFormEvents

    ''' <summary>
    ''' A group change affects only user manager windows, which rebuild their group list view.
    ''' </summary>
    Public Sub GroupChangeEvent(ByRef systemConfiguration As cSystemConfiguration)
        'When Employee information is changed within one form, the change needs to be changed in all forms.
        Dim frm As Form

        For Each frm In systemConfiguration.Forms
            If TypeOf frm Is frmUserManager Then _
                CType(frm, frmUserManager).LoadGroupsListView()
        Next
    End Sub

    ''' <summary>
    ''' Same walk as the group event, but the user list view is rebuilt instead.
    ''' </summary>
    Public Sub UserChangeEvent(ByRef systemConfiguration As cSystemConfiguration)
        'When Employee information is changed within one form, the change needs to be changed in all forms.
        Dim frm As Form

        For Each frm In systemConfiguration.Forms
            If TypeOf frm Is frmUserManager Then _
                CType(frm, frmUserManager).LoadUsersListView()
        Next
    End Sub

    ''' <summary>
    ''' When an area–category link changes, the main window's subcategory list must be rebuilt for
    ''' whatever area is currently selected there.
    ''' </summary>
    Public Sub IEPAreaCategoryLinkChangeEvent(ByRef systemConfiguration As cSystemConfiguration)
        Dim frm As Form
        Dim frmIEPMain As frmIEPMain
        Dim lb As ListBox
        Dim area As cIEPArea

        For Each frm In systemConfiguration.Forms
            If TypeOf frm Is frmIEPMain Then
                frmIEPMain = CType(frm, frmIEPMain)

                With frmIEPMain
                    lb = .AreaListBox
                    ' The selected item is read before the reload so the same area can be used
                    ' both to load subcategories and to reselect it afterwards.
                    area = CType(lb.SelectedItem, cIEPArea)
                    .LoadSubcategoryListView(area)

                    ' Selects the same area again so the area list keeps matching the
                    ' subcategories just loaded.
                    lb.SelectedItem = area
                End With
            End If
        Next
    End Sub

    ''' <summary>
    ''' A renamed, added or removed area appears in two places: the main window's area list and the
    ''' link window's list. A form is checked against both types, so each kind found is refreshed.
    ''' </summary>
    Public Sub IEPAreaChangeEvent(ByRef systemConfiguration As cSystemConfiguration)
        Dim frm As Form
        Dim frmIEPMain As frmIEPMain
        Dim frmIEPAreaCategoryLink As frmIEPAreaCategoryLink

        For Each frm In systemConfiguration.Forms
            ' Update the area listbox on the frmIEPMain
            If TypeOf frm Is frmIEPMain Then
                frmIEPMain = CType(frm, frmIEPMain)
                frmIEPMain.LoadAreaListBox()
            End If

            ' Update the areas listbox on the frmIEPAreaCategoryLink
            If TypeOf frm Is frmIEPAreaCategoryLink Then
                frmIEPAreaCategoryLink = CType(frm, frmIEPAreaCategoryLink)
                frmIEPAreaCategoryLink.LoadListBox()
            End If
        Next
    End Sub

    Public Sub IEPCategoryChangeEvent(ByRef systemConfiguration As cSystemConfiguration)
        Dim frm As Form
        Dim frmIEPMain As frmIEPMain
        Dim frmIEPCategoryList As frmIEPCategoryList
        Dim lb As ListBox
        Dim area As cIEPArea

        For Each frm In systemConfiguration.Forms
            If TypeOf frm Is frmIEPMain Then
                frmIEPMain = CType(frm, frmIEPMain)

                With frmIEPMain
                    lb = .AreaListBox
                    area = CType(lb.SelectedItem, cIEPArea)
                    .LoadSubcategoryListView(area)

                    lb.SelectedItem = area
                End With
            End If

            ' Category list windows are rebuilt in full through their setup routine rather than a
            ' single list reload.
            If TypeOf frm Is frmIEPCategoryList Then
                frmIEPCategoryList = CType(frm, frmIEPCategoryList)
                frmIEPCategoryList.SetupForm()
            End If

        Next
    End Sub

    Public Sub IEPAuditChangeEvent(ByRef systemConfiguration As cSystemConfiguration)
        Dim frm As Form
        Dim frmIEPMain As frmIEPMain

        For Each frm In systemConfiguration.Forms
            If TypeOf frm Is frmIEPMain Then
                frmIEPMain = CType(frm, frmIEPMain)
                ' Audits are shown per subcategory, so they are reloaded only when a subcategory
                ' row has focus. Its Tag must hold a cIEPCategory, or the CType throws
                ' InvalidCastException.
                If frmIEPMain.SubcategoryListView.FocusedItem IsNot Nothing Then _
                    frmIEPMain.LoadAuditsListView(CType(frmIEPMain.SubcategoryListView.FocusedItem.Tag, cIEPCategory))
            End If


        Next
    End Sub
End Module

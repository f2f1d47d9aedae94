''' <summary>
''' Recursively makes a form's input controls unchangeable, walking nested containers depth-first so
''' controls at any depth are reached.
''' </summary>
Module modSecuritySupport

    Friend Sub SetControlsReadOnly(ByRef controls As System.Windows.Forms.Control.ControlCollection)

        For Each myControl As Control In controls
            ' Text boxes keep ReadOnly rather than being disabled, so their text can still be
            ' selected; the other input types have no ReadOnly property and are disabled instead.
            If TypeOf myControl Is TextBox Then
                DirectCast(myControl, TextBox).ReadOnly = True
            ElseIf TypeOf myControl Is RichTextBox Then
                DirectCast(myControl, RichTextBox).ReadOnly = True
            ElseIf TypeOf myControl Is ComboBox Then
                DirectCast(myControl, ComboBox).Enabled = False
            ElseIf TypeOf myControl Is CheckBox Then
                DirectCast(myControl, CheckBox).Enabled = False
            ElseIf TypeOf myControl Is RadioButton Then
                DirectCast(myControl, RadioButton).Enabled = False
            ElseIf TypeOf myControl Is DateTimePicker Then
                DirectCast(myControl, DateTimePicker).Enabled = False
            End If

            ' Any control with children is descended into, so panels and group boxes are covered.
            If myControl.Controls.Count > 0 Then
                ' A SplitContainer's children sit in its two panels, so each panel's collection is
                ' walked directly.
                If TypeOf myControl Is SplitContainer Then
                    SetControlsReadOnly(DirectCast(myControl, SplitContainer).Panel1.Controls)
                    SetControlsReadOnly(DirectCast(myControl, SplitContainer).Panel2.Controls)
                Else
                    SetControlsReadOnly(myControl.Controls)
                End If
            End If
        Next

    End Sub

End Module

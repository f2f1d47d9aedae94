Imports System.Windows.Forms

''' <summary>
''' Shows a clock-derived number on load and checks the typed reply against it: OK closes with
''' DialogResult.OK on a numeric match, otherwise Ignore, and Cancel closes with Cancel.
''' </summary>
Public Class frmCountersign

	Private mCountersign As String

	Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
		Me.DialogResult = IIf(Val(mCountersign) = Val(CountersignTextBox.Text), Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Ignore)
		Me.Close()
	End Sub

	Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
		Me.Close()
	End Sub

	Private Sub frmCountersign_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim lTime As Date
		lTime = Date.UtcNow
		' Keeps the last six tick digits as the expected reply, e.g. ticks ending 123456 give
		' 123456, displayed as 113216.
		mCountersign = lTime.Ticks.ToString.Substring(Len(lTime.Ticks.ToString) - 6)
		'Place the count back value in the sign box as an alert to the Developer
		SignTextBox.Text = CDbl(mCountersign) - 10240
	End Sub

End Class

' Declares a Windows Form's designer-side partial class, holding its controls (text boxes, a rich
' text box, a date picker, labels, pictures, radio buttons, a check box and a spell-check
' component) plus private category, database connection and configuration fields, and releasing
' its component container when disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIEPAuditProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs, freeing its window
        ' handle and controls, even if disposing the component container throws.
        Try
            ' When disposing is False the call comes from finalization, so other managed objects
            ' are left alone; components stays Nothing if no container-owned components were
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring controls WithEvents lets any Handles clauses in the form bind event handlers to
    ''' them automatically when a control is assigned.
    ''' </summary>
    Friend WithEvents ProcedureAddedToTextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfProcedure As System.Windows.Forms.RichTextBox
    Friend WithEvents ManualCompletedDateTimePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents NewEventToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScoreLabel As System.Windows.Forms.Label
    Friend WithEvents ScorePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents C1Spell1 As C1.Win.C1Spell.C1Spell
    Friend WithEvents CategoryE_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents ExtremelyRareRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents NoRiskCheckBox As System.Windows.Forms.CheckBox

    Private mCategoryCollection As cIEPCategoryCollection


#Region "Properties"

    ''' <summary>
    ''' The connection object
    ''' </summary>
    ''' <remarks></remarks>
    Private dbConnection As ADODB.Connection

    Private mSystemConfiguration As cSystemConfiguration

#End Region

End Class

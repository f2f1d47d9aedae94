<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSafetyEventProperties
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents NewToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CategoryComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents AreaComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SpellCheckToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents tabDocuments As System.Windows.Forms.TabControl
    Friend WithEvents tabWhatHappened As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfOtherWitnesess As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfPartiesInvolved As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfWhatHappened As System.Windows.Forms.RichTextBox
    Friend WithEvents ReportedByGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtReportedByEMail As System.Windows.Forms.TextBox
    Friend WithEvents txtReportedByPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtReportedByTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtReportedByName As System.Windows.Forms.TextBox
    Friend WithEvents grpTimeofEvent As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dtpDateOfEvent As System.Windows.Forms.DateTimePicker
    Friend WithEvents tabProbableCause As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtInvestigatorEMail As System.Windows.Forms.TextBox
    Friend WithEvents txtInvestigatorPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtInvestigatorTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtInvestigatorName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfProbableCause As System.Windows.Forms.RichTextBox
    Friend WithEvents tabResolution As System.Windows.Forms.TabPage
    Friend WithEvents tabProcedure As System.Windows.Forms.TabPage
    Friend WithEvents tabTrainingRequired As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents txtResolutionByPhoneNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtResolutionByEMail As System.Windows.Forms.TextBox
    Friend WithEvents txtResolutionByTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtResolutionByName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents RareLikelihoodRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents HighLikelihoodRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents MediumLikelihoodRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents VeryRareLikelihoodRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents LowLikelihoodRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CategoryD_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CategoryC_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CategoryB_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents CategoryA_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfResolution As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfTrainingRequired As System.Windows.Forms.RichTextBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TrainingByEMailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TrainingByPhoneNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TrainingByTitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TrainingByNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ResolutionTabPage As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents rtfClosedBy As System.Windows.Forms.RichTextBox
    Friend WithEvents dtpClosed As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents dtpMeetingDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TrainingRequiredForTextBox As System.Windows.Forms.TextBox
    Friend WithEvents dtpTrainingCompleted As System.Windows.Forms.DateTimePicker
    Friend WithEvents FallCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SummerCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents SpringCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents WinterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents NightCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DayCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ProcedureRevisedByTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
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

#Region " Declarations "

    Private dbConnection As ADODB.Connection
    Private mSystemConfiguration As cSystemConfiguration

#End Region

End Class

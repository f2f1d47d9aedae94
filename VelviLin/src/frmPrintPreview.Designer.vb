<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPreview
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.C1PrintPreview = New C1.Win.C1Preview.C1PrintPreview()
        Me.SuspendLayout()
        '
        'C1PrintPreview
        '
        Me.C1PrintPreview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1PrintPreview.Location = New System.Drawing.Point(0, 0)
        Me.C1PrintPreview.Name = "C1PrintPreview"
        Me.C1PrintPreview.Size = New System.Drawing.Size(864, 640)
        Me.C1PrintPreview.TabIndex = 0
        '
        'frmPrintPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(864, 640)
        Me.Controls.Add(Me.C1PrintPreview)
        Me.Name = "frmPrintPreview"
        Me.Text = "Print Preview"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents C1PrintPreview As C1.Win.C1Preview.C1PrintPreview
End Class

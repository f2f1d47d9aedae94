''' <summary>
''' Product name and version of the running program, the licensee and the data file in use.
''' </summary>
Public Class AboutBox

    Public Sub New(ByVal config As cSystemConfiguration)
        InitializeComponent()

        With My.Application.Info
            Me.Text = "About " & .Title
            ProductNameLabel.Text = .ProductName
            VersionLabel.Text = "Version " & .Version.ToString()
        End With
        LicenseeLabel.Text = "Licensed to: " & config.Licensee
        DataFileLabel.Text = "Data file: " & config.DataFileName
    End Sub
End Class

''' <summary>
''' The same box under the name frmRiskAssessmentList uses.
''' </summary>
Public Class frmAboutBox
    Inherits AboutBox

    Public Sub New(ByVal config As cSystemConfiguration)
        MyBase.New(config)
    End Sub
End Class

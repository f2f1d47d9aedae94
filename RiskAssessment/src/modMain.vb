''' <summary>
''' The Risk Assessment program: opens the data file as Safety Tracking does, logs in, checks the
''' licence and shows the default risk area's assessment list until it is closed.
''' </summary>
Module modMain
    Private dbConnection As New ADODB.Connection

    Public Sub Main()
        ' The account that runs the program, which the domain login reads from My.User.
        Threading.Thread.CurrentPrincipal = New Security.Principal.WindowsPrincipal(Security.Principal.WindowsIdentity.GetCurrent())
        Dim config As New VelviLin.cSystemConfiguration(dbConnection)
        config.Forms = Application.OpenForms
        If Not File.Exists(config.DataFileName) Then config.CreateDatabase(config.DataFileName)
        dbConnection.Open("driver=Microsoft Access Driver (*.mdb);uid=;pwd=" & config.DSNPassword & ";DBQ=" & config.DataFileName & ";")
        If VelviLin.frmLogin.TryLogin(config) = DialogResult.No Then Exit Sub
        config.DatabaseConnection = dbConnection
        config.DatabaseVersionCheck()
        config.CheckLIC()
        Application.Run(New VelviLin.frmRiskAssessmentList(config.DefaultRiskArea, config))
    End Sub
End Module

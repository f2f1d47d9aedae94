Imports System.IO

''' <summary>
''' Starts the licence and version service stand-in for the run, and puts IEPDefault.xml where the
''' data file upgrade looks for it (the folder of the program that runs the tests).
''' </summary>
<SetUpFixture>
Public Class TestSupport
    Private mService As Process

    <OneTimeSetUp>
    Public Sub StartServices()
        Dim bin As String = TestContext.CurrentContext.TestDirectory
        mService = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(bin, "LicenseService.exe") & """ 8642") With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        mService.StandardOutput.ReadLine()
        File.Copy(Path.Combine(bin, "IEPDefault.xml"), Path.Combine(Application.StartupPath, "IEPDefault.xml"), True)
    End Sub

    <OneTimeTearDown>
    Public Sub StopServices()
        If Not mService.HasExited Then mService.Kill()
    End Sub

    ''' <summary>
    ''' Creates a new data file in a folder of its own as the program's start does, and opens it.
    ''' </summary>
    Friend Shared Function NewDataFile() As cSystemConfiguration
        Dim dbConnection As New ADODB.Connection
        Dim config As New cSystemConfiguration(dbConnection)
        config.DataFileName = Path.Combine(NewFolder(), "SST.mdb")
        config.CreateDatabase(config.DataFileName)
        dbConnection.Open("driver=Microsoft Access Driver (*.mdb);uid=;pwd=" & config.DSNPassword & ";DBQ=" & config.DataFileName & ";")
        config.DatabaseConnection = dbConnection
        Return config
    End Function

    ''' <summary>
    ''' A new data file as the start opens it, logged in, behind the licence check.
    ''' </summary>
    Friend Shared Function LicensedDataFile() As cSystemConfiguration
        Dim config As cSystemConfiguration = NewDataFile()
        frmLogin.TryLogin(config)
        config.dte = Date.UtcNow.AddDays(30)
        config.Forms = Application.OpenForms
        Return config
    End Function

    Friend Shared Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "sst-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' The first value of the first row that the SQL selects.
    ''' </summary>
    Friend Shared Function Scalar(ByVal config As cSystemConfiguration, ByVal sql As String) As Object
        Dim rs As New ADODB.Recordset
        rs.Open(sql, config.DatabaseConnection)
        Scalar = If(rs.EOF, Nothing, rs.Fields(0).Value)
        rs.Close()
    End Function
End Class

''' <summary>
''' Answers the modal windows (message boxes and dialogs) that a job opens while it is in use: each
''' is answered with the first of its buttons whose text is in the list, or closed, and the text it
''' showed is kept.
''' </summary>
Friend Class ModalAnswerer
    Implements IDisposable

    Private ReadOnly mTimer As New Timer With {.Interval = 200}
    Private ReadOnly mAnswers() As String
    Friend ReadOnly Shown As New List(Of String)
    ''' <summary>Called with each modal window before it is answered, to fill in its fields.</summary>
    Friend Fill As Action(Of Form)

    Friend Sub New(ByVal ParamArray answers() As String)
        mAnswers = answers
        AddHandler mTimer.Tick, AddressOf Answer
        mTimer.Start()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Modal OrElse Not f.Visible Then Continue For
            Dim message As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Shown.Add(f.Text & ": " & If(message Is Nothing, "", CStr(message.GetValue(f))))
            If Fill IsNot Nothing Then Fill(f)
            Dim button As Button = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) mAnswers.Contains(b.Text.Replace("&", "")))
            If button Is Nothing Then f.Close() Else button.PerformClick()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Stop()
        mTimer.Dispose()
    End Sub
End Class

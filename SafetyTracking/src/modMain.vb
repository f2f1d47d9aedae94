' Starts the application: it builds the configuration object around one shared ADODB connection,
' creates the data file when it is missing, opens the file through the Access ODBC driver, then
' requires a login and a license before running the main form. Main and VersionCheck share the
' module-level configuration, so VersionCheck relies on Main having assigned it first. Open
' failures are sorted by their message text, and the outer handler lets the user choose another
' data file when the path is invalid.
Imports System.IO
Imports System.Windows.Forms

Module modMain
   Private mSystemConfiguration As VelviLin.cSystemConfiguration
   ''' <summary>
   ''' The constructor receives this connection before it is opened, and it is assigned again to
   ''' DatabaseConnection after login, so both names point at the same object.
   ''' </summary>
   Private dbConnection As New ADODB.Connection

   Public Sub Main()
      Try

         mSystemConfiguration = New VelviLin.cSystemConfiguration(dbConnection)
         mSystemConfiguration.Forms = My.Application.OpenForms
         Dim mUID As Object = ""
         Dim mPWD As Object = ""
         If File.Exists(mSystemConfiguration.DataFileName) = False Then
            mSystemConfiguration.CreateDatabase(mSystemConfiguration.DataFileName)
            ' The wait lasts about two seconds and keeps pumping window messages, so the UI stays
            ' responsive before the connection is opened.
            Dim time As Date = DateTime.UtcNow.AddSeconds(2)
            While DateTime.UtcNow <= time
               Application.DoEvents()
            End While
         End If

         ' mUID is always an empty string, so the uid part stays empty and only the configured
         ' password is sent.
         Dim strConnect As String = "driver=Microsoft Access Driver (*.mdb);" & _
            "uid=" & mUID & ";pwd=" & mSystemConfiguration.DSNPassword & ";" & _
            "DBQ=" & mSystemConfiguration.DataFileName & ";"

         Try
            dbConnection.Open(strConnect)
         Catch ex As Exception
            ' Errors are told apart only by substrings of the message, so a differently worded
            ' message falls through to the message box branch.
            If InStr(ex.Message, "Could not find file ") > 0 Then
               mSystemConfiguration.CreateDatabase(mSystemConfiguration.DataFileName)
               Dim time As Date = DateTime.UtcNow.AddSeconds(2)
               While DateTime.UtcNow <= time
                  Application.DoEvents()
               End While
               dbConnection.Open(strConnect)
            ElseIf InStr(ex.Message, "no default driver specified") > 0 Then
               ' This retries with the driver name that also lists *.accdb.
               strConnect = "driver=Microsoft Access Driver (*.mdb, *.accdb);" & _
               "uid=" & mUID & ";pwd=" & mSystemConfiguration.DSNPassword & ";" & _
               "DBQ=" & mSystemConfiguration.DataFileName & ";"
               dbConnection.Open(strConnect)
            Else
               ' The connection stays closed after this branch, so the state check below skips the
               ' rest of startup.
               MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End If
         End Try
         ' Startup continues only when the connection is open. A failed retry inside the catch
         ' throws to the outer handler.
         If dbConnection.State = ADODB.ObjectStateEnum.adStateOpen Then
            If VelviLin.frmLogin.TryLogin(mSystemConfiguration) = Windows.Forms.DialogResult.No Then
               Exit Sub
            End If
            mSystemConfiguration.DatabaseConnection = dbConnection
            ' A LicenseID below 1 opens the license dialog, and cancelling that dialog ends Main.
            If mSystemConfiguration.LicenseID < 1 Then
               Dim lic As New VelviLin.frmLicense(mSystemConfiguration, True)
               If lic.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                  Exit Sub
               End If
            End If
            mSystemConfiguration.DatabaseVersionCheck()
            mSystemConfiguration.CheckLIC()
            If DateTime.UtcNow <= mSystemConfiguration.DropDead Then
               ' The countdown is shown only in the last 10 days before DropDead. For example, a
               ' DateDiff of 5 shows "4 days remaining". Once DropDead has passed, the expiry
               ' notice is shown, but startup still goes on.
               If DateTime.UtcNow > DateAdd(DateInterval.Day, -10, mSystemConfiguration.DropDead) Then
                  MsgBox(DateDiff(DateInterval.Day, DateTime.UtcNow, mSystemConfiguration.DropDead) - 1 & " days remaining in demonstration.  See vendor.example for more information.", MsgBoxStyle.SystemModal)
               End If
            Else
               Dim msg As String = "The demonstration period has expired.  Thank you for reviewing " & My.Application.Info.AssemblyName & "." & vbCr
               msg &= "You can activate this software by contacting info@vendor.example "
               msg &= "or calling 555-0100."
               MsgBox(msg, MsgBoxStyle.SystemModal)
            End If
            If VersionCheck() = False Then

            End If
            Dim frm As New VelviLin.frmSMSMain(mSystemConfiguration)
            frm.Show()
            frm.Focus()
            ' Application.Run blocks until the main form closes.
            Application.Run(frm)
         End If
      Catch ex As Exception
         ' The chosen file name is only stored. No reconnect is attempted, which is why the user
         ' is told to restart.
         If InStr(ex.Message, "is not a valid path") > 0 Then
            If MsgBox(ex.Message & vbCr & vbCr & "Do you want to select another file?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
               Dim ofd As New System.Windows.Forms.OpenFileDialog()
               ofd.DefaultExt = ".mdb"
               ofd.Filter = "Data file (*.mdb)|*.mdb"
               ofd.FilterIndex = 1
               ofd.Title = "Data file"
               ofd.FileName = mSystemConfiguration.DataFileNameDefault
               ofd.RestoreDirectory = True
               If ofd.ShowDialog = DialogResult.OK Then
                  If MsgBox("Are you sure you want to change data files?", MsgBoxStyle.YesNo + MsgBoxStyle.SystemModal) = MsgBoxResult.Yes Then
                     mSystemConfiguration.DataFileName = ofd.FileName
                     MsgBox("The program will need to be restarted.", MsgBoxStyle.SystemModal)
                  End If
               End If
            End If
         Else
            MsgBox(ex.Message)
         End If
      End Try
   End Sub
   ''' <summary>
   ''' The release is fetched only once VersionCheckDate has passed. On every path the function
   ''' returns False.
   ''' </summary>
   Private Function VersionCheck() As Boolean
      Try
         Dim sstWeb As New VelviLin.cSSTWeb(mSystemConfiguration)
         If mSystemConfiguration.VersionCheckDate <= DateTime.UtcNow Then
            With sstWeb.GetCurrentRelease(Application.ProductName)
               Dim remoteVersion As Long = Val(.VersionMajor.ToString("000") & .VersionMinor.ToString("000") & .VersionBuild.ToString("000") & .VersionRevison.ToString("0000"))
               Dim fileVersion As Version = System.Reflection.Assembly.GetExecutingAssembly().GetName.Version
               Dim localVersion As Long = Val(fileVersion.Major.ToString("000") & fileVersion.Minor.ToString("000") & fileVersion.Build.ToString("000") & fileVersion.Revision.ToString("0000"))
               If remoteVersion > localVersion Then
                  If .PopUpURL <> "" Then
                     With New VelviLin.frmWeb(.PopUpURL, "")
                        .TopMost = True
                        .ShowDialog()
                     End With
                  End If
               End If
               ' The date is stored only after a successful fetch. If an exception occurs, it
               ' stays unchanged and the check repeats on the next start.
               mSystemConfiguration.VersionCheckDate = .NextCheckDate
            End With
         End If
      Catch ex As Exception
         ' A name-resolution failure is ignored silently, and any other error is shown.
         If InStr(ex.Message, "The remote name could not be resolved") = 0 Then
            MsgBox(ex.Message)
         End If
      End Try
      Return False
   End Function

End Module

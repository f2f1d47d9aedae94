Public Class cFTP

    Private ftpServerIP As String = My.MySettings.Default.FTPServer
    Private ftpUserID As String = "ftp_user_placeholder"
    Private ftpPassword As String = "ftp_password_placeholder"

    Private ftpStream As IO.Stream


    Public Function DownloadText(ByVal LocalFileName As String, ByVal FTPfileName As String) As Boolean
        Dim ftpStringURI As String
        Dim ioWrite As IO.FileStream
        Dim reqFileDownloadRequest As System.Net.FtpWebRequest
        Dim ftpResponseStream As System.Net.FtpWebResponse
        Dim ex As Exception

        Try
            ioWrite = New IO.FileStream(LocalFileName, IO.FileMode.Create)
        Catch ex
            MsgBox(ex.Message)
            DownloadText = False
            Exit Function
        End Try


        ' REM This one caught me - FTP servers require a valid URI (http, ftp, file, gopher, or other forms).
        ' REM To download a simple file, the URI must be in the format expected of a URL stream (ftp://server/filename)
        ' REM otherwise you get the error message "Protocol type is http://, expected file://"
        ftpStringURI = ""
        Try
            ftpStringURI = "ftp://" + ftpServerIP + "/" + FTPfileName
            ' REM Create our request type
            reqFileDownloadRequest = System.Net.WebRequest.Create(New System.Uri(ftpStringURI))
            ' REM get the response we are going to download
            ' REM If you don't set the method, no download will occur
            reqFileDownloadRequest.Method = Net.WebRequestMethods.Ftp.DownloadFile
            reqFileDownloadRequest.UseBinary = False
            ' REM create credentials for this session
            reqFileDownloadRequest.Credentials = New System.Net.NetworkCredential(ftpUserID, ftpPassword)
            ' REM Create our response
            ftpResponseStream = reqFileDownloadRequest.GetResponse()
            ' REM and then collect and hold what does get returned
            ftpStream = ftpResponseStream.GetResponseStream()
            ' REM get the data values for the size of file
            Dim cl As Long = ftpResponseStream.ContentLength
            Dim bSize As Integer = 2048
            Dim Buffer(bSize) As Byte
            Dim readCount As Long = ftpStream.Read(Buffer, 0, bSize)
            ' REM  Start our Read routine, load the file from the FTP server
            ' REM by loading it down in 2k chunks
            While readCount > 0
                ioWrite.Write(Buffer, 0, readCount)
                readCount = ftpStream.Read(Buffer, 0, bSize)
            End While
            ' REM Close off everything
            ftpStream.Close()
            ioWrite.Close()
            ftpResponseStream.Close()
            DownloadText = True
        Catch ex
            If Not IsNothing(ftpStream) Then
                ftpStream.Close()
            End If
            If Not IsNothing(ioWrite) Then
                ioWrite.Close()
            End If
            If InStr(UCase(ex.Message), "FILE UNAV") > 0 Then
                ' NOP
            ElseIf InStr(UCase(ex.Message), "COMMAND UNREC") > 0 Then
                ' more bodgy references to mainframe error messages
            Else
                MsgBox(ex.Message & vbCr & ftpStringURI, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, FTPfileName)
            End If
            DownloadText = False
        End Try

    End Function

    Public Function FileExists(ByVal FTPfileName As String) As Boolean
        ' REM attempts a size lookup and if no error is returned,
        ' REM the file exists.
        Dim ftpStringURI As String
        Dim reqFileDownloadRequest As System.Net.FtpWebRequest
        Dim ftpResponseStream As System.Net.FtpWebResponse
        Try
            ' REM This one caught me - FTP servers require a valid URI (http, ftp, file, gopher, or other forms).
            ' REM To download a simple file, the URI must be in the format expected of a URL stream (ftp://server/filename)
            ' REM otherwise you get the error message "Protocol type is http://, expected file://"
            ftpStringURI = "ftp://" + ftpServerIP + "/" + FTPfileName
            ' REM Create our request type
            reqFileDownloadRequest = System.Net.WebRequest.Create(New System.Uri(ftpStringURI))
            ' REM get the response we are going to download
            ' REM If you don't set the method, no download will occur
            reqFileDownloadRequest.Method = Net.WebRequestMethods.Ftp.GetFileSize
            ' REM create credentials for this session
            reqFileDownloadRequest.Credentials = New System.Net.NetworkCredential(ftpUserID, ftpPassword)
            ' REM Create our response
            ftpResponseStream = reqFileDownloadRequest.GetResponse()
            If Not IsNothing(ftpResponseStream) Then
                FileExists = True
                ftpResponseStream.Close()
            End If
        Catch ex As Exception
            Try
            Catch exx As Exception
                MsgBox(ex.Message)
            End Try
            FileExists = False
        End Try
    End Function


    Public Function DownloadBinaryFile(ByVal LocalFileName As String, ByVal FTPfileName As String, Optional ByVal QuietMode As Boolean = False) As Boolean
        ' REM
        ' REM Function to download a file from the specified host using FTP Protocol
        ' REM into the specified directory on the local machine. The file is downloaded in binary
        ' REM mode, which essentially means no character translation will be performed.
        ' REM
        ' REM When using this function in your class, it is recommended that you include
        ' REM an On Error GoTo routine, as many of these issues can occur when you least
        ' REM expect them (such as connecting to FTP sites that you do not have permission to access)
        ' REM
        ' REM =================================================================================
        ' REM Setups:
        ' REM =================================================================================
        Dim ftpStringURI As String
        Dim ioWrite As IO.FileStream = Nothing
        Dim reqFileDownloadRequest As System.Net.FtpWebRequest
        Dim ftpResponseStream As System.Net.FtpWebResponse


        Try
            ' REM =================================================================================
            ' REM Web request creation
            ' REM =================================================================================
            ' REM This one caught me - FTP servers require a valid URI (http, ftp, file, gopher, or other forms).
            ' REM To download a simple file, the URI must be in the format expected of a URL stream (ftp://server/filename)
            ' REM otherwise you get the error message "Protocol type is http://, expected file://"
            ftpStringURI = "ftp://" + ftpServerIP + "/" + FTPfileName
            ' REM Create our request type
            reqFileDownloadRequest = System.Net.WebRequest.Create(New System.Uri(ftpStringURI))
            ' REM Next get the response we are going to download
            ' REM If you don't set the method, no download will occur
            reqFileDownloadRequest.Method = Net.WebRequestMethods.Ftp.DownloadFile
            ' REM create credentials for this session
            reqFileDownloadRequest.UseBinary = True
            reqFileDownloadRequest.Credentials = New System.Net.NetworkCredential(ftpUserID, ftpPassword)
            ' REM Create our response
            ftpResponseStream = reqFileDownloadRequest.GetResponse()
            ' REM and then collect and hold what does get returned
            ftpStream = ftpResponseStream.GetResponseStream()
            ioWrite = New IO.FileStream(LocalFileName, IO.FileMode.Create)
            ' REM get the data values for the size of file
            Dim cl As Long = ftpResponseStream.ContentLength
            Dim bSize As Integer = 2048
            Dim Buffer(bSize) As Byte
            Dim readCount As Long = ftpStream.Read(Buffer, 0, bSize)
            ' REM  Start our Read routine, load the file from the FTP server
            ' REM by loading it down in 2k chunks
            While readCount > 0
                ioWrite.Write(Buffer, 0, readCount)
                readCount = ftpStream.Read(Buffer, 0, bSize)
            End While
            ' REM Close off everything
            ftpStream.Close()
            ioWrite.Close()
            ftpResponseStream.Close()
            DownloadBinaryFile = True
        Catch ex As Exception

            If Not QuietMode Then MsgBox(ex.Message)
            Try
                If Not IsNothing(ftpStream) Then ftpStream.Close()
                If Not IsNothing(ftpResponseStream) Then ftpResponseStream.Close()
            Catch
            End Try
            Try
                If Not IsNothing(ioWrite) Then ioWrite.Close()
            Catch exx As Exception
                If Not QuietMode Then MsgBox(exx.Message)
            End Try
            GoTo Err_Exit
        End Try
        Exit Function

Err_Exit:
        DownloadBinaryFile = False

    End Function

    Public Function UploadBinaryFile(ByVal FileName As String, ByVal FTPfileName As String, Optional ByVal QuietMode As Boolean = False) As Boolean
        ' REM Using StreamWriter class, we can easily upload binary files.
        Dim freader As New IO.FileInfo(FileName)
        ' REM Collect the file information - with a static string, file:// URI has to be used
        Dim ftpStringURI As String = "ftp://" + ftpServerIP + "/" + FTPfileName
        Dim reqFtpUploadRequest As System.Net.FtpWebRequest =
             System.Net.WebRequest.Create(New System.Uri(ftpStringURI))
        ' REM create credentials for this session
        reqFtpUploadRequest.Credentials = New System.Net.NetworkCredential(ftpUserID, ftpPassword)
        ' REM Specify a KeepAlive or not?
        reqFtpUploadRequest.KeepAlive = False
        ' REM Set a timeout of 20 seconds
        reqFtpUploadRequest.Timeout = 20000
        ' REM Set the method to navigate the folders
        reqFtpUploadRequest.Method = Net.WebRequestMethods.Ftp.UploadFile
        ' REM Specify that this is a binary file
        reqFtpUploadRequest.UseBinary = True
        ' REM We have to get the number of bytes of the file before the upload
        reqFtpUploadRequest.ContentLength = freader.Length
        ' REM Copy the file the 2k chunks to the server
        Dim intBufferSize As Integer = 2048
        Dim intReadBytes As Integer
        Dim bytBuffer(intBufferSize - 1) As Byte
        Dim objFileStream As IO.FileStream = freader.OpenRead
        Dim objStream As IO.Stream = Nothing
        Try
            ' REM Create our outbound Stream type
            objStream = reqFtpUploadRequest.GetRequestStream()
            ' REM Read the file contents
            intReadBytes = objFileStream.Read(bytBuffer, 0, intBufferSize)
            While intReadBytes <> 0
                ' REM Write the file to the server
                objStream.Write(bytBuffer, 0, intReadBytes)
                ' REM Read the next block of the file
                intReadBytes = objFileStream.Read(bytBuffer, 0, intBufferSize)
            End While
            ' REM Close all my file ops
            objStream.Close()
            objStream.Dispose()
            objFileStream.Close()
            objFileStream.Dispose()
            UploadBinaryFile = True
        Catch ex As Exception
            Try
                objFileStream.Close()
                objFileStream.Dispose()
            Catch exx As Exception
            End Try
            Try
                If Not IsNothing(objStream) Then objStream.Close()
            Catch
            End Try
            If Not QuietMode Then MessageBox.Show(ex.Message, "Upload Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            UploadBinaryFile = False
        End Try
    End Function

    Public Function UploadBinary(ByVal LocalFileName As String, ByVal FTPfileName As String) As Boolean
        ' REM
        ' REM Function to upload a file from the specified directory on the local machine
        ' REM to the specified host using FTP Protocol. The file is uploaded in binary
        ' REM mode, which essentially means no character translation will be performed.
        ' REM
        ' REM When using this function in your class, it is recommended that you include
        ' REM an On Error GoTo routine, as many of these issues can occur when you least
        ' REM expect them (such as connecting to FTP sites that you do not have permission to access)
        ' REM
        ' REM =================================================================================
        ' REM Setups:
        ' REM =================================================================================
        Dim ftpStringURI As String
        Dim ioWrite As IO.FileStream = Nothing
        Dim reqFileDownloadRequest As System.Net.FtpWebRequest
        Dim ftpResponseStream As System.Net.FtpWebResponse


        Try
            ' REM =================================================================================
            ' REM Web request creation
            ' REM =================================================================================
            ' REM This one caught me - FTP servers require a valid URI (http, ftp, file, gopher, or other forms).
            ' REM To upload a simple file, the URI must be in the format expected of a URL stream (ftp://server/filename)
            ' REM otherwise you get the error message "Protocol type is http://, expected file://"
            ftpStringURI = "ftp://" + ftpServerIP + "/" + FTPfileName
            ' REM Create our request type
            reqFileDownloadRequest = System.Net.WebRequest.Create(New System.Uri(ftpStringURI))
            ' REM If you don't set the method, no upload will occur
            reqFileDownloadRequest.Method = Net.WebRequestMethods.Ftp.UploadFile
            ' REM create credentials for this session
            reqFileDownloadRequest.UseBinary = True
            reqFileDownloadRequest.Credentials = New System.Net.NetworkCredential(ftpUserID, ftpPassword)
            ' REM Open the local file, then the stream to the server
            ioWrite = New IO.FileStream(LocalFileName, IO.FileMode.Open, IO.FileAccess.Read)
            ftpStream = reqFileDownloadRequest.GetRequestStream()
            ' REM get the data values for the size of file
            Dim cl As Long = ioWrite.Length
            Dim bSize As Integer = 2048
            Dim Buffer(bSize) As Byte
            Dim readCount As Long = ioWrite.Read(Buffer, 0, bSize)
            ' REM  Start our Read routine, send the file to the FTP server
            ' REM by sending it up in 2k chunks
            While readCount > 0
                ftpStream.Write(Buffer, 0, readCount)
                readCount = ioWrite.Read(Buffer, 0, bSize)
            End While
            ' REM Close off everything, then collect the server's answer
            ftpStream.Close()
            ioWrite.Close()
            ftpResponseStream = reqFileDownloadRequest.GetResponse()
            ftpResponseStream.Close()
            UploadBinary = True
        Catch ex As Exception
            MsgBox(ex.Message)
            Try
                If Not IsNothing(ioWrite) Then ioWrite.Close()
            Catch exx As Exception
                MsgBox(exx.Message)
            End Try
            GoTo Err_Exit
        End Try
        Exit Function

Err_Exit:
        UploadBinary = False
    End Function

    Sub New()

    End Sub
    Sub New(ByVal Server As String, ByVal User As String, ByVal Password As String)
        ftpServerIP = Server
        ftpUserID = User
        ftpPassword = Password
    End Sub

End Class

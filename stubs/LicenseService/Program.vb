' Stands in for the vendor's licence and version SOAP web service (namespace http://tempuri.org/)
' that the proxies in VelviLin/src/localhost/Reference*.vb call. It always refuses licences:
' registration gives 0, validation gives a licence whose DropDead has passed, no licensee is
' registered; the version check finds no newer version; pop-up pages are empty.
' Usage: LicenseService.exe [port]   (default 8642; listens on 127.0.0.1, any path; runs until killed)
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Xml

Module Program

    Private Const Tns As String = "http://tempuri.org/"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    ''' <summary>Each web method writes the children of its XResponse element.</summary>
    Private ReadOnly Methods As New Dictionary(Of String, Action(Of XmlWriter))(StringComparer.Ordinal) From {
        {"FindSalesTax", Sub(w) w.WriteElementString("FindSalesTaxResult", Tns, "0")},
        {"DbTest", Sub(w)
                       w.WriteElementString("DbTestResult", Tns, "")
                       w.WriteElementString("err", Tns, "")
                   End Sub},
        {"CurrentVersion", Sub(w)
                               w.WriteStartElement("CurrentVersionResult", Tns)
                               w.WriteElementString("Mandantory", Tns, XmlDate(Date.MinValue))
                               For Each part As String In {"VersionMajor", "VersionMinor", "VersionRevison", "VersionBuild"}
                                   w.WriteElementString(part, Tns, "0")
                               Next
                               w.WriteElementString("PopUpURL", Tns, "")
                               w.WriteElementString("NextCheckDate", Tns, XmlDate(Date.UtcNow.AddDays(7)))
                               w.WriteEndElement()
                           End Sub},
        {"RegisteredLicensee", Sub(w)
                                   ' No RegisteredLicenseeResult element: the proxy returns Nothing.
                               End Sub},
        {"RegisterLicensee", Sub(w) w.WriteElementString("RegisterLicenseeResult", Tns, "0")},
        {"ValidateLicense", Sub(w)
                                w.WriteStartElement("ValidateLicenseResult", Tns)
                                w.WriteElementString("DropDead", Tns, XmlDate(Date.UtcNow.AddDays(-1)))
                                w.WriteElementString("LicenseeEncrypt", Tns, "")
                                w.WriteEndElement()
                            End Sub},
        {"StartUpHttp", Sub(w) w.WriteElementString("StartUpHttpResult", Tns, "")},
        {"RegisterHttp", Sub(w) w.WriteElementString("RegisterHttpResult", Tns, "")}}

    Function Main(args() As String) As Integer
        Dim port As Integer = 8642
        If args.Length > 0 AndAlso Not (Integer.TryParse(args(0), port) AndAlso port > 0 AndAlso port < 65536) Then
            Console.Error.WriteLine("usage: LicenseService.exe [port]")
            Return 2
        End If
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Console.WriteLine("LicenseService listening on http://127.0.0.1:" & port & "/ (SOAP 1.1, any path)")
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub() Answer(context))
        Loop
    End Function

    Private Sub Answer(context As HttpListenerContext)
        Dim status As Integer = 200
        Dim body() As Byte
        Try
            If context.Request.HttpMethod <> "POST" Then
                status = 405
                body = Envelope(Sub(w) Fault(w, "Client", "Only SOAP 1.1 POST requests are answered."))
            Else
                ' The method is named by the SOAPAction header ("http://tempuri.org/X") and by the
                ' first element of the SOAP body; both must agree when both are given.
                Dim request As New XmlDocument()
                Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                    request.LoadXml(reader.ReadToEnd())
                End Using
                Dim ns As New XmlNamespaceManager(request.NameTable)
                ns.AddNamespace("soap", SoapNs)
                Dim operation As XmlElement = CType(request.SelectSingleNode("/soap:Envelope/soap:Body/*", ns), XmlElement)
                Dim action As String = If(context.Request.Headers("SOAPAction"), "").Trim(""""c, " "c)
                Dim name As String = If(action = "", If(operation?.LocalName, ""), action.Substring(action.LastIndexOf("/"c) + 1))
                Dim respond As Action(Of XmlWriter) = Nothing
                If operation Is Nothing OrElse operation.NamespaceURI <> Tns OrElse operation.LocalName <> name OrElse
                   (action <> "" AndAlso Not action.StartsWith(Tns)) OrElse Not Methods.TryGetValue(name, respond) Then
                    status = 500
                    body = Envelope(Sub(w) Fault(w, "Client", "Unknown SOAPAction or body element: '" & action & "'."))
                Else
                    Console.WriteLine(Date.UtcNow.ToString("u") & " " & name)
                    body = Envelope(Sub(w)
                                        w.WriteStartElement(name & "Response", Tns)
                                        respond(w)
                                        w.WriteEndElement()
                                    End Sub)
                End If
            End If
        Catch ex As XmlException
            status = 500
            body = Envelope(Sub(w) Fault(w, "Client", "The request is not a SOAP envelope: " & ex.Message))
        End Try
        Try
            context.Response.StatusCode = status
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Catch ex As Exception
            Console.Error.WriteLine("reply failed: " & ex.Message)
        End Try
    End Sub

    Private Function Envelope(content As Action(Of XmlWriter)) As Byte()
        Dim text As New MemoryStream()
        Using w As XmlWriter = XmlWriter.Create(text, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteAttributeString("xmlns", "xsi", Nothing, "http://www.w3.org/2001/XMLSchema-instance")
            w.WriteAttributeString("xmlns", "xsd", Nothing, "http://www.w3.org/2001/XMLSchema")
            w.WriteStartElement("soap", "Body", SoapNs)
            content(w)
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        Return text.ToArray()
    End Function

    Private Sub Fault(w As XmlWriter, code As String, message As String)
        w.WriteStartElement("soap", "Fault", SoapNs)
        w.WriteElementString("faultcode", "soap:" & code)
        w.WriteElementString("faultstring", message)
        w.WriteEndElement()
    End Sub

    ''' <summary>xs:dateTime without a zone, as the service's dates are sent.</summary>
    Private Function XmlDate(value As Date) As String
        Return value.ToString("yyyy-MM-dd'T'HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

End Module

' Stand-in for the vendor's SOAP web service (Bravoza.WS, Bravoza/Reference.vb): a mail relay without mail.
' It answers only the two operations NorraTro calls, SendLicenseRequestMail and SendContactUsMail
' (SOAP 1.1, document/literal wrapped, namespace http://notify-service.example/), on any path of
' http://127.0.0.1:PORT/. Each message's fields go to a new UTF-8 file in the outbox folder as
' "name: value" lines; the result is True once the file is written, False if it can't be.
' A request it can't read gets a SOAP fault. It is also the update server's file server (frmHolidays'
' holiday download, reached through the program's proxy setting): a GET is answered with the file
' that the URL's path names under the files folder, or 404. It answers this machine only.
' Usage: mono BravozaWS.exe [port=8731] [outbox=./outbox] [files=./files]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml

Module Program

    Private Const ServiceNs As String = "http://notify-service.example/"
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"

    ' The operations and their parameters, in the order the proxy sends them.
    Private ReadOnly Operations As New Dictionary(Of String, String()) From {
        {"SendLicenseRequestMail", {"client_code", "city", "mosad_name", "contact_name", "phone", "email", "comments"}},
        {"SendContactUsMail", {"from", "to", "subject", "body"}}}

    Private Outbox As String
    Private Files As String
    Private MessageCount As Integer

    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        Outbox = Path.GetFullPath(If(args.Length > 1, args(1), "outbox"))
        Directory.CreateDirectory(Outbox)
        Files = Path.GetFullPath(If(args.Length > 2, args(2), "files"))

        Dim listener As New HttpListener()
        ' Any host: a request through a proxy names the update server's host.
        listener.Prefixes.Add("http://+:" & port & "/")
        listener.Start()
        Console.WriteLine("BravozaWS listening on port " & port & ", outbox " & Outbox & ", files " & Files)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                If Not IPAddress.IsLoopback(context.Request.RemoteEndPoint.Address) Then
                    context.Response.StatusCode = 403
                    context.Response.Close()
                ElseIf context.Request.HttpMethod = "GET" Then
                    ServeFile(context)
                Else
                    Answer(context)
                End If
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim status As Integer = 200
        Dim body As String
        Try
            If context.Request.HttpMethod <> "POST" Then Throw New InvalidDataException("Only SOAP POST requests are served")
            Dim doc As New XmlDocument()
            Using reader As New StreamReader(context.Request.InputStream, Encoding.UTF8)
                doc.LoadXml(reader.ReadToEnd())
            End Using
            Dim ns As New XmlNamespaceManager(doc.NameTable)
            ns.AddNamespace("soap", SoapNs)
            Dim call_ As XmlElement = TryCast(doc.SelectSingleNode("/soap:Envelope/soap:Body/*[1]", ns), XmlElement)
            If call_ Is Nothing OrElse call_.NamespaceURI <> ServiceNs OrElse Not Operations.ContainsKey(call_.LocalName) Then
                Throw New InvalidDataException("Unknown operation")
            End If
            Dim op As String = call_.LocalName
            Dim fields As New StringBuilder()
            For Each name As String In Operations(op)
                Dim field As XmlNode = call_.Item(name, ServiceNs)
                fields.Append(name & ": " & If(field Is Nothing, "", field.InnerText) & vbCrLf)
            Next
            Dim result As Boolean = Store(op, fields.ToString())
            Console.WriteLine(op & ": " & result.ToString())
            body = "<" & op & "Response xmlns=""" & ServiceNs & """><" & op & "Result>" & result.ToString().ToLower() &
                   "</" & op & "Result></" & op & "Response>"
        Catch ex As Exception When TypeOf ex Is XmlException OrElse TypeOf ex Is InvalidDataException
            Console.WriteLine("Fault: " & ex.Message)
            status = 500
            body = "<soap:Fault><faultcode>soap:Client</faultcode><faultstring>" & System.Security.SecurityElement.Escape(ex.Message) & "</faultstring></soap:Fault>"
        End Try

        Dim bytes() As Byte = Encoding.UTF8.GetBytes("<?xml version=""1.0"" encoding=""utf-8""?>" &
            "<soap:Envelope xmlns:soap=""" & SoapNs & """ xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema"">" &
            "<soap:Body>" & body & "</soap:Body></soap:Envelope>")
        context.Response.StatusCode = status
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = bytes.Length
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        context.Response.Close()
    End Sub

    Private Sub ServeFile(ByVal context As HttpListenerContext)
        Dim fileName As String = Path.GetFullPath(Path.Combine(Files, Uri.UnescapeDataString(context.Request.Url.AbsolutePath).TrimStart("/"c)))
        If fileName.StartsWith(Files & Path.DirectorySeparatorChar) AndAlso File.Exists(fileName) Then
            Dim bytes() As Byte = File.ReadAllBytes(fileName)
            context.Response.ContentLength64 = bytes.Length
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
        Else
            context.Response.StatusCode = 404
        End If
        Console.WriteLine("GET " & context.Request.Url.AbsolutePath & ": " & context.Response.StatusCode)
        context.Response.Close()
    End Sub

    ' One file per message: timestamp, running number, operation.
    Private Function Store(ByVal op As String, ByVal fields As String) As Boolean
        MessageCount += 1
        Dim fileName As String = Path.Combine(Outbox, Now.ToString("yyyyMMdd-HHmmss-fff") & "_" & MessageCount.ToString("0000") & "_" & op & ".txt")
        Try
            File.WriteAllText(fileName, fields, New UTF8Encoding(False))
            Return True
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Console.WriteLine("Can't write " & fileName & ": " & ex.Message)
            Return False
        End Try
    End Function

End Module

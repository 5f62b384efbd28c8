' Stand-in of the two WELTAREX SOAP services (basic.asmx and weltarex_private.asmx), not the real servers:
' answers SOAP 1.1 document/literal on loopback from the accounts and index values in accounts.txt and indexes.txt.
' Start: mono WeltarexServices.exe [prefix, default http://localhost:47125/] [data folder, default its own]
Public Class StandIn
    Implements IDisposable

    Private Const DataNs As String = "http://webservice.weltarex.com/"
    Private Const PrivateNs As String = "http://library.weltarex.com/ws/"
    Private Const DemoUser As String = "Demo Program"

    Private listener As New HttpListener
    Private accounts As New List(Of String())   ' username, password, email, index keys
    Private rows As New List(Of String())       ' key, name, val, dt, reldt
    Private sessions As New List(Of String)

    Public Shared Sub Main(ByVal args() As String)
        Dim service As New StandIn(If(args.Length > 0, args(0), "http://localhost:47125/"), If(args.Length > 1, args(1), AppDomain.CurrentDomain.BaseDirectory))
        Console.WriteLine("WELTAREX services stand-in listening at " & service.listener.Prefixes.First())
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Sub New(ByVal prefix As String, ByVal folder As String)
        For Each line As String In File.ReadAllLines(Path.Combine(folder, "accounts.txt"))
            If line <> "" Then accounts.Add(line.Split("|"c))
        Next
        For Each line As String In File.ReadAllLines(Path.Combine(folder, "indexes.txt"))
            If line <> "" Then rows.Add(line.Split("|"c))
        Next
        listener.Prefixes.Add(prefix)
        listener.Start()
        Dim worker As New Threading.Thread(AddressOf Listen)
        worker.IsBackground = True
        worker.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub

    Private Sub Listen()
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception
                Exit Do
            End Try
            Serve(context)
        Loop
    End Sub

    Private Sub Serve(ByVal context As HttpListenerContext)
        ' Any path other than /basic.asmx, compared without case, is answered as the private
        ' service, whereas an ASP.NET .asmx server answers a path it does not host with an error.
        Dim ns As String = If(context.Request.Url.AbsolutePath.ToLower() = "/basic.asmx", DataNs, PrivateNs)
        Dim op As String = ""
        Dim result As Object
        Try
            Dim request As New XmlDocument
            request.Load(context.Request.InputStream)
            Dim body As XmlNode = request.DocumentElement.Item("Body", "http://schemas.xmlsoap.org/soap/envelope/")
            Dim args As New Dictionary(Of String, String)
            For Each arg As XmlNode In body.FirstChild.ChildNodes
                args(arg.LocalName) = arg.InnerText
            Next
            ' The operation is taken from the name of the body's first element and the SOAPAction
            ' header is ignored, whereas an ASP.NET web service routes requests by SOAPAction by
            ' default.
            op = body.FirstChild.LocalName
            result = Answer(ns, op, args)
        Catch ex As Exception
            result = ex
        End Try
        context.Response.ContentType = "text/xml; charset=utf-8"
        If TypeOf result Is Exception Then context.Response.StatusCode = 500
        Using w As XmlWriter = XmlWriter.Create(context.Response.OutputStream, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", "http://schemas.xmlsoap.org/soap/envelope/")
            w.WriteStartElement("soap", "Body", "http://schemas.xmlsoap.org/soap/envelope/")
            If TypeOf result Is Exception Then
                w.WriteStartElement("soap", "Fault", "http://schemas.xmlsoap.org/soap/envelope/")
                ' Every failure here is reported as soap:Client, including exceptions raised while
                ' answering, whereas an ASP.NET web service reports an exception thrown inside a
                ' web method as soap:Server.
                w.WriteElementString("faultcode", "soap:Client")
                w.WriteElementString("faultstring", CType(result, Exception).Message)
                w.WriteEndElement()
            Else
                w.WriteStartElement(op & "Response", ns)
                w.WriteStartElement(op & "Result", ns)
                If TypeOf result Is List(Of String()) Then
                    For Each row As String() In CType(result, List(Of String()))
                        w.WriteStartElement("WELTAREX_Data", ns)
                        w.WriteElementString("key", ns, row(0))
                        w.WriteElementString("name", ns, row(1))
                        w.WriteElementString("val", ns, row(2))
                        w.WriteElementString("dt", ns, row(3) & "T00:00:00")
                        w.WriteElementString("reldt", ns, row(4) & "T00:00:00")
                        w.WriteEndElement()
                    Next
                Else
                    w.WriteString(CStr(result))
                End If
                w.WriteEndElement()
                w.WriteEndElement()
            End If
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        context.Response.Close()
    End Sub

    Private Function Answer(ByVal ns As String, ByVal op As String, ByVal args As Dictionary(Of String, String)) As Object
        SyncLock Me
            Select Case If(ns = DataNs, "data:", "private:") & op
                Case "data:startsession"
                    If FindAccount(args("username"), args("password")) Is Nothing Then Return "0"
                    Return NewSession()
                Case "data:endsession"
                    Return If(sessions.Remove(args("authcode")), 1, 0)
                Case "data:DEMO2Check"
                    Return If(accounts.Exists(Function(a) a(0) = DemoUser), "1", "0")
                Case "data:GetCurrentValues"
                    If Not sessions.Contains(args("authcode")) Then Return New List(Of String())
                    Return Newest(args("statcodes").Split(","c).Select(Function(k) k.Trim()))
                Case "data:GetMyBatch"
                    Dim account As String() = FindAccount(args("username"), args("password"))
                    If account Is Nothing OrElse Not sessions.Contains(args("authcode")) Then Return New List(Of String())
                    Return Newest(account(3).Split(","c))
                Case "data:GetDIUS25"
                    If Not sessions.Contains(args("authcode")) Then Return New List(Of String())
                    Return Newest(Keys())
                Case "data:GetForDateRange"
                    If Not sessions.Contains(args("authcode")) Then Return New List(Of String())
                    Dim d1 As Date = Date.Parse(args("d1"), CultureInfo.InvariantCulture)
                    Dim d2 As Date = Date.Parse(args("d2"), CultureInfo.InvariantCulture)
                    Return rows.Where(Function(r) r(0) = args("statcode") AndAlso RowDate(r) >= d1 AndAlso RowDate(r) <= d2).OrderBy(Function(r) RowDate(r)).ToList()
                Case "private:getindexlist"
                    Return String.Join("|", Keys())
                Case "private:getindexnames"
                    Return String.Join("|", Keys().Select(Function(k) rows.First(Function(r) r(0) = k)(1)))
                Case "private:startsession"
                    Return NewSession()
                Case "private:AddUser"
                    If accounts.Exists(Function(a) a(2).ToLower() = args("email").ToLower()) Then
                        Return "This e-mail address already has a demo account. Please call (800) 555-0199 for help."
                    End If
                    Dim account As String() = {"DEMO" & (1000 + accounts.Count), Guid.NewGuid().ToString("N").Substring(0, 8), args("email"), args("indexlist")}
                    accounts.Add(account)
                    Return account(0) & "," & account(1)
            End Select
        End SyncLock
        Throw New InvalidOperationException("Unknown operation " & op)
    End Function

    Private Function FindAccount(ByVal username As String, ByVal password As String) As String()
        Return accounts.Find(Function(a) a(0) = username AndAlso a(1) = password)
    End Function

    Private Function NewSession() As String
        Dim id As String = Guid.NewGuid().ToString("N")
        sessions.Add(id)
        Return id
    End Function

    Private Function Keys() As List(Of String)
        Return rows.Select(Function(r) r(0)).Distinct().ToList()
    End Function

    Private Function RowDate(ByVal row As String()) As Date
        Return Date.Parse(row(3), CultureInfo.InvariantCulture)
    End Function

    ' the newest row of each key asked for that it carries, in the order asked
    Private Function Newest(ByVal wanted As IEnumerable(Of String)) As List(Of String())
        Dim found As New List(Of String())
        For Each key As String In wanted
            Dim latest = rows.Where(Function(r) r(0) = key).OrderByDescending(Function(r) RowDate(r)).FirstOrDefault()
            If latest IsNot Nothing Then found.Add(latest)
        Next
        Return found
    End Function

End Class

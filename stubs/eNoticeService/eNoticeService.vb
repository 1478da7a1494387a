' Stand-in for the eNotice web service (eNotice.asmx), which cannot be hosted here. It answers the
' SOAP 1.1 document/literal calls of eNotice's client (WSeNotice\Reference.vb) on HttpListener,
' from an XML data file of users, notices and deliveries that it reads on every call.
' Usage: mono eNoticeService.exe http://127.0.0.1:8731/ [data file]
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Xml

Module eNoticeService
    Const ServiceNs As String = "http://www.pushservice.example/eNotice.asmx"
    Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private dataFile As String

    Sub Main(ByVal args() As String)
        dataFile = If(args.Length > 1, args(1), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "eNoticeData.xml"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add(args(0))
        listener.Start()
        Console.WriteLine("eNotice service stand-in at " & args(0) & "eNotice.asmx, data " & dataFile)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.Error.WriteLine(ex)
                ' Any failure answers 500 with an empty body, whereas an ASMX service sends a
                ' soap:Fault envelope with its 500.
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        If Not context.Request.Url.AbsolutePath.EndsWith("/eNotice.asmx", StringComparison.OrdinalIgnoreCase) Then
            context.Response.StatusCode = 404
            Return
        End If
        If context.Request.HttpMethod <> "POST" Then
            ' An .asmx answers a plain GET with its service page.
            Dim page() As Byte = Text.Encoding.UTF8.GetBytes("<html><body>eNotice web service</body></html>")
            context.Response.ContentType = "text/html"
            context.Response.OutputStream.Write(page, 0, page.Length)
            Return
        End If
        Dim action As String = context.Request.Headers("SOAPAction").Trim(""""c)
        Dim method As String = action.Substring(action.LastIndexOf("/"c) + 1)
        Dim call_ As XElement = XDocument.Load(context.Request.InputStream).Root.Elements().Last().Elements().First()
        Dim arg = Function(name As String) call_.Elements(XName.Get(name, ServiceNs)).Single().Value
        Dim data As XDocument = XDocument.Load(dataFile)
        Dim result As Object
        Select Case method
            Case "NewMessage"
                result = Notices(data, User(data, arg("uName"), arg("uPwd")), CLng(arg("MaxMsgID")))
            Case "SyncMessage"
                result = Notices(data, User(data, arg("msgUname"), arg("msgUpwd")), -1)
            Case "AckMessage"
                result = Acknowledge(data, User(data, arg("msgUname"), arg("msgUpwd")), arg("msgID"))
            Case "GetMessageID"
                result = (From d In data.Root.<Delivery> Where d.@UniqueMsgID = arg("UniqueMsgID") Select CInt(d.@msgID)).FirstOrDefault()
            Case "GetUserEmail"
                result = (From u In data.Root.<User> Where u.@ID = arg("FromUserByID") Select u.@Email).FirstOrDefault()
            Case Else
                ' An unrecognised SOAPAction also gets a bare 500, without the soap:Fault that an
                ' ASMX service returns.
                context.Response.StatusCode = 500
                Return
        End Select
        context.Response.ContentType = "text/xml; charset=utf-8"
        Using w As XmlWriter = XmlWriter.Create(context.Response.OutputStream, New XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteStartElement("soap", "Body", SoapNs)
            w.WriteStartElement(method & "Response", ServiceNs)
            If result IsNot Nothing Then
                w.WriteStartElement(method & "Result")
                If TypeOf result Is DataSet Then
                    ' A DataSet travels as its schema followed by a diffgram.
                    CType(result, DataSet).WriteXmlSchema(w)
                    CType(result, DataSet).WriteXml(w, XmlWriteMode.DiffGram)
                Else
                    w.WriteValue(result)
                End If
                w.WriteEndElement()
            End If
            w.WriteEndDocument()
        End Using
    End Sub

    Private Function User(ByVal data As XDocument, ByVal email As String, ByVal password As String) As XElement
        Return (From u In data.Root.<User> Where u.@Email = email AndAlso u.@Password = password).FirstOrDefault()
    End Function

    ' The user's deliveries that are not yet acknowledged and above maxMsgID; all of them when
    ' maxMsgID is -1. Wrong credentials give a DataSet with no table.
    Private Function Notices(ByVal data As XDocument, ByVal user As XElement, ByVal maxMsgID As Long) As DataSet
        Dim ds As New DataSet("NewDataSet")
        If user Is Nothing Then Return ds
        Dim table As DataTable = ds.Tables.Add("Table")
        table.Columns.Add("FromUserID", GetType(Integer))
        table.Columns.Add("msgDateTime", GetType(Date))
        table.Columns.Add("UniqueMsgID", GetType(Integer))
        table.Columns.Add("msgHeader", GetType(String))
        table.Columns.Add("msgDescription", GetType(String))
        table.Columns.Add("msgURL", GetType(String))
        For Each d As XElement In data.Root.<Delivery>
            If d.@ToUserID <> user.@ID Then Continue For
            If maxMsgID <> -1 AndAlso (CBool(d.@Acknowledged) OrElse CLng(d.@msgID) <= maxMsgID) Then Continue For
            Dim n As XElement = data.Root.<Notice>.First(Function(x) x.@msgID = d.@msgID)
            table.Rows.Add(CInt(n.@FromUserID), Date.Parse(n.@msgDateTime, CultureInfo.InvariantCulture), CInt(d.@UniqueMsgID), n.@msgHeader, n.@msgDescription, n.@msgURL)
        Next
        Return ds
    End Function

    Private Function Acknowledge(ByVal data As XDocument, ByVal user As XElement, ByVal msgID As String) As Boolean
        If user Is Nothing Then Return False
        Dim marked As Boolean = False
        For Each d As XElement In data.Root.<Delivery>
            If d.@ToUserID = user.@ID AndAlso d.@msgID = msgID Then
                d.@Acknowledged = "true"
                marked = True
            End If
        Next
        If marked Then data.Save(dataFile)
        Return marked
    End Function
End Module

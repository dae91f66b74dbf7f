' Stand-in for the online planner's SOAP services: an HttpListener on 127.0.0.1 that reads requests and writes replies with 004's proxy method signatures.
Public Class Server
    Private Const SoapNs As String = "http://schemas.xmlsoap.org/soap/envelope/"
    ''' <summary>The proxies whose operations are served, each at the path of its default URL.</summary>
    Private Shared ReadOnly ServiceTypes As Type() = {GetType(com.mylabora.wsu.SSO), GetType(contextLookup.ContextService),
        GetType(no.medarbeideren.Events.EventsService), GetType(no.medarbeideren.Resources.ResourcesService), GetType(com.mylabora.DNS.Service)}
    Private Shared ReadOnly DataSerializer As New XmlSerializer(GetType(PlannerData))
    Private Shared ReadOnly Serializers As New Dictionary(Of Reflection.MethodInfo, XmlSerializer())
    Private Shared _listener As Net.HttpListener
    Private Shared _dataFile As String

    ''' <summary>PlannerServices.exe datafile [port]</summary>
    Public Shared Sub Main(ByVal args As String())
        Start(args(0), If(args.Length > 1, CInt(args(1)), 8731))
        Console.WriteLine("Planner services on 127.0.0.1 serving " & args(0))
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>Serves the services on http://127.0.0.1:port/ with the state in dataFile, read at each request and written back when changed.</summary>
    Public Shared Sub Start(ByVal dataFile As String, Optional ByVal port As Integer = 8731)
        _dataFile = dataFile
        _listener = New Net.HttpListener()
        _listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        _listener.Start()
        Dim t As New Threading.Thread(AddressOf Listen) With {.IsBackground = True}
        t.Start(_listener)
    End Sub

    Public Shared Sub [Stop]()
        _listener.Close()
    End Sub

    Friend Shared Function PathOf(ByVal service As Type) As String
        Return New Uri(CType(Activator.CreateInstance(service), Web.Services.Protocols.SoapHttpClientProtocol).Url).AbsolutePath
    End Function

    Private Shared Sub Listen(ByVal listener As Object)
        Do
            Dim ctx As Net.HttpListenerContext
            Try
                ctx = CType(listener, Net.HttpListener).GetContext()
            Catch
                Exit Do
            End Try
            Dim status = 200
            Dim reply As Byte()
            Try
                reply = Answer(ctx.Request)
            Catch ex As Exception
                If TypeOf ex Is Reflection.TargetInvocationException Then ex = ex.InnerException
                Console.WriteLine("Fault: " & ex.Message)
                status = 500
                reply = Envelope(Sub(w)
                                     w.WriteStartElement("soap", "Fault", SoapNs)
                                     w.WriteElementString("faultcode", "soap:Server")
                                     w.WriteElementString("faultstring", ex.Message)
                                     w.WriteElementString("detail", "")
                                     w.WriteEndElement()
                                 End Sub)
            End Try
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/xml; charset=utf-8"
            ctx.Response.OutputStream.Write(reply, 0, reply.Length)
            ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>Reads the operation's request from the SOAP body, runs it on the data file's state and gives the reply envelope.</summary>
    Private Shared Function Answer(ByVal request As Net.HttpListenerRequest) As Byte()
        Dim service = ServiceTypes.FirstOrDefault(Function(t) String.Equals(PathOf(t), request.Url.AbsolutePath, StringComparison.OrdinalIgnoreCase))
        If service Is Nothing Then Throw New Exception("No service at " & request.Url.AbsolutePath)
        Dim r = Xml.XmlReader.Create(request.InputStream)
        r.MoveToContent()
        r.ReadStartElement("Envelope", SoapNs)
        r.MoveToContent()
        If r.LocalName = "Header" Then r.Skip() : r.MoveToContent()
        r.ReadStartElement("Body", SoapNs)
        r.MoveToContent()
        Dim name = r.LocalName
        Dim proxy = service.GetMethods().FirstOrDefault(Function(m) m.Name = name AndAlso m.IsDefined(GetType(Web.Services.Protocols.SoapDocumentMethodAttribute), False))
        Dim impl = GetType(Planner).GetMethod(name)
        If proxy Is Nothing OrElse impl Is Nothing Then Throw New Exception("Unknown operation " & name)
        Console.WriteLine(request.Url.AbsolutePath & " " & name)
        Dim sers = SerializersOf(proxy)
        Dim args = CType(sers(0).Deserialize(r), Object())
        Dim planner As New Planner With {.Data = Load(), .BaseUrl = request.Url.GetLeftPart(UriPartial.Authority)}
        Dim result = impl.Invoke(planner, args)
        If planner.Changed Then Save(planner.Data)
        Dim values As New List(Of Object)
        If proxy.ReturnType IsNot GetType(Void) Then values.Add(result)
        Dim ps = proxy.GetParameters()
        For i = 0 To ps.Length - 1
            If ps(i).ParameterType.IsByRef Then values.Add(args(i))
        Next
        Return Envelope(Sub(w) sers(1).Serialize(w, values.ToArray()))
    End Function

    ''' <summary>Request and response serializers of a proxy method, mapped as ASMX does: one element per parameter in the
    ''' request wrapper; the result, then the ByRef parameters, in the &lt;name&gt;Response wrapper.</summary>
    Private Shared Function SerializersOf(ByVal m As Reflection.MethodInfo) As XmlSerializer()
        If Not Serializers.ContainsKey(m) Then
            Dim soap = CType(m.GetCustomAttributes(GetType(Web.Services.Protocols.SoapDocumentMethodAttribute), False)(0), Web.Services.Protocols.SoapDocumentMethodAttribute)
            Dim binding = CType(m.DeclaringType.GetCustomAttributes(GetType(Web.Services.WebServiceBindingAttribute), False)(0), Web.Services.WebServiceBindingAttribute)
            Dim ps = m.GetParameters()
            Dim response As New List(Of XmlReflectionMember)
            If m.ReturnType IsNot GetType(Void) Then response.Add(Member(m.Name & "Result", m.ReturnType, New XmlAttributes(m.ReturnTypeCustomAttributes)))
            response.AddRange(ps.Where(Function(p) p.ParameterType.IsByRef).Select(Function(p) Member(p.Name, p.ParameterType, New XmlAttributes(p))))
            Dim importer As New XmlReflectionImporter(binding.Namespace)
            ' One mapping a call: Mono's FromMappings fails on two mappings with the same member types.
            Serializers(m) = {XmlSerializer.FromMappings({importer.ImportMembersMapping(m.Name, soap.RequestNamespace, ps.Select(Function(p) Member(p.Name, p.ParameterType, New XmlAttributes(p))).ToArray(), True)})(0),
                XmlSerializer.FromMappings({importer.ImportMembersMapping(m.Name & "Response", soap.ResponseNamespace, response.ToArray(), True)})(0)}
        End If
        Return Serializers(m)
    End Function

    Private Shared Function Member(ByVal name As String, ByVal type As Type, ByVal attributes As XmlAttributes) As XmlReflectionMember
        Return New XmlReflectionMember With {.MemberName = name, .MemberType = If(type.IsByRef, type.GetElementType(), type), .XmlAttributes = attributes}
    End Function

    Private Shared Function Envelope(ByVal writeBody As Action(Of Xml.XmlWriter)) As Byte()
        Dim ms As New IO.MemoryStream()
        Using w = Xml.XmlWriter.Create(ms, New Xml.XmlWriterSettings With {.Encoding = New Text.UTF8Encoding(False)})
            w.WriteStartElement("soap", "Envelope", SoapNs)
            w.WriteStartElement("soap", "Body", SoapNs)
            writeBody(w)
            w.WriteEndElement()
            w.WriteEndElement()
        End Using
        Return ms.ToArray()
    End Function

    Private Shared Function Load() As PlannerData
        Using f = IO.File.OpenRead(_dataFile)
            Return CType(DataSerializer.Deserialize(f), PlannerData)
        End Using
    End Function

    Private Shared Sub Save(ByVal data As PlannerData)
        Using f = IO.File.Create(_dataFile)
            DataSerializer.Serialize(f, data)
        End Using
    End Sub
End Class

' Stand-in for the head office's server, for running and testing this program on one machine.
' Usage: mono HeadOffice.exe <port> <data folder>
' Listens on http://127.0.0.1:<port>/ and answers everything from the data folder, so a second
' one can run as the backup on another port and folder:
'   POST /ServiceImEx.asmx   SOAP 1.1 (the operations of ServiceImExSoap); lists are kept as
'                            <ListClassName>.xml, confirmed documents in <ListClassName>.confirmed,
'                            ids to refuse on a put in refuse.txt, the last branchPing in branchPing.xml
'   POST /upload             stores the posted file in upload/ and answers its length
'   GET  /download/<name>    serves download/<name>
'   GET  /record?file=&sz=   takes a downloaded file's line out of the branch lists in download/
'   GET  /ping?<query>       appends the query to ping.txt and answers {"Result":1}
'   POST /mppa               appends the body to mppa.txt; answers 500 while mppa.fail exists
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports System.Xml.Serialization
Imports ImExStore.ServiceImEx

''' <summary>
''' Serves requests forever: Main queues each incoming HttpListener context on the thread pool, and
''' Handle reads the whole body, then routes on method and lower-cased path under the single Gate
''' lock, so data-folder reads and writes never overlap. A SOAP call is matched by reflection to the
''' ServiceImExSoap method named by the body's first element, with its child elements deserialized
''' as arguments and absent ones left as defaults. Run then acts on that name: branchPing saves its
''' argument, confirm* appends status ids to a .confirmed file, and put* merges records by KeyOf
''' into the stored XML list, refusing ids listed in refuse.txt. Any other name is treated as a get,
''' whose stored records are filtered by Wanted and, where a matching confirm exists, by the
''' confirmed ids. Replies are built with XmlSerializers cached per type and root name, and every
''' request is logged to the console with its status.
''' </summary>
Public Module HeadOffice

    Const Ns As String = "http://tempuri.org/"
    Dim DataDir As String
    ReadOnly Gate As New Object
    ReadOnly Serializers As New Dictionary(Of String, XmlSerializer)
    ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

    Sub Main(ByVal args As String())
        If args.Length < 2 Then
            Console.WriteLine("usage: HeadOffice <port> <data folder>")
            Environment.Exit(2)
        End If
        DataDir = Path.GetFullPath(args(1))
        Directory.CreateDirectory(DataDir)
        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("head office stand-in on http://127.0.0.1:" & args(0) & "/, data " & DataDir)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            ThreadPool.QueueUserWorkItem(Sub(state) Handle(ctx))
        Loop
    End Sub

    ' One request: everything that touches the data folder runs under one lock.
    Sub Handle(ByVal ctx As HttpListenerContext)
        Dim req As HttpListenerRequest = ctx.Request
        Dim status As Integer = 200, type As String = "text/plain", what As String = ""
        Dim answer As Byte() = {}
        Dim route As String = req.HttpMethod & " " & req.Url.AbsolutePath.ToLowerInvariant()
        Try
            Dim body As Byte()
            Using ms As New MemoryStream
                req.InputStream.CopyTo(ms)
                body = ms.ToArray()
            End Using
            SyncLock Gate
                If route = "POST /serviceimex.asmx" Then
                    type = "text/xml; charset=utf-8"
                    Try
                        answer = Encoding.UTF8.GetBytes(Soap(body, what))
                    Catch ex As Exception
                        Dim message As String = ex.Message & If(ex.InnerException Is Nothing, "", " " & ex.InnerException.Message)
                        status = 500
                        what &= " fault: " & message
                        answer = Encoding.UTF8.GetBytes("<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body><s:Fault><faultcode>s:Server</faultcode><faultstring>" & System.Security.SecurityElement.Escape(message) & "</faultstring></s:Fault></s:Body></s:Envelope>")
                    End Try
                ElseIf route = "POST /upload" Then
                    answer = Encoding.ASCII.GetBytes(Upload(body, req.ContentType, what))
                ElseIf req.HttpMethod = "GET" AndAlso route.StartsWith("GET /download/") Then
                    Dim name As String = Uri.UnescapeDataString(req.Url.AbsolutePath.Substring("/download/".Length))
                    Dim fname As String = Path.Combine(DataDir, "download", Path.GetFileName(name))
                    If name <> "" AndAlso File.Exists(fname) Then
                        type = "application/octet-stream"
                        answer = File.ReadAllBytes(fname)
                    Else
                        status = 404
                        answer = Encoding.ASCII.GetBytes("not found")
                    End If
                ElseIf route = "GET /record" Then
                    answer = Encoding.ASCII.GetBytes(Record(req.QueryString("file"), req.QueryString("sz")))
                ElseIf route = "GET /ping" Then
                    File.AppendAllText(Path.Combine(DataDir, "ping.txt"), req.Url.Query.TrimStart("?"c) & Environment.NewLine)
                    type = "application/json"
                    answer = Encoding.ASCII.GetBytes("{""Result"":1}")
                ElseIf route = "POST /mppa" Then
                    If File.Exists(Path.Combine(DataDir, "mppa.fail")) Then
                        status = 500
                        answer = Encoding.ASCII.GetBytes("mppa.fail")
                    Else
                        Dim line As String = Encoding.UTF8.GetString(body).Replace(vbCr, " ").Replace(vbLf, " ")
                        File.AppendAllText(Path.Combine(DataDir, "mppa.txt"), line & Environment.NewLine)
                        answer = Encoding.ASCII.GetBytes("OK")
                    End If
                Else
                    status = 404
                    answer = Encoding.ASCII.GetBytes("not found")
                End If
            End SyncLock
        Catch ex As Exception
            status = 500
            what &= " error: " & ex.Message
            answer = Encoding.UTF8.GetBytes(ex.Message)
        End Try
        Try
            ctx.Response.KeepAlive = False
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = type
            ctx.Response.ContentLength64 = answer.Length
            ctx.Response.OutputStream.Write(answer, 0, answer.Length)
            ctx.Response.Close()
        Catch ex As Exception
            what &= " (reply lost: " & ex.Message & ")"
        End Try
        Console.WriteLine(DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & req.HttpMethod & " " & req.RawUrl & " " & status & " " & what)
    End Sub

    ' ---- SOAP ----

    ' The body's first element names the operation; its children are the parameters in order.
    Function Soap(ByVal request As Byte(), ByRef what As String) As String
        Dim doc As New XmlDocument
        doc.Load(New MemoryStream(request))
        Dim envelopeBody As XmlElement = doc.DocumentElement.ChildNodes.OfType(Of XmlElement)().First(Function(e) e.LocalName = "Body")
        Dim op As XmlElement = envelopeBody.ChildNodes.OfType(Of XmlElement)().First()
        what = op.LocalName
        Dim m As MethodInfo = GetType(ServiceImExSoap).GetMethod(op.LocalName)
        If m Is Nothing Then Throw New Exception("No operation " & op.LocalName)
        Dim args As New List(Of Object)
        For Each p As ParameterInfo In m.GetParameters()
            Dim el As XmlElement = op.ChildNodes.OfType(Of XmlElement)().FirstOrDefault(Function(e) e.LocalName = p.Name)
            If el IsNot Nothing Then
                args.Add(Serializer(p.ParameterType, p.Name).Deserialize(New XmlNodeReader(el)))
            ElseIf p.ParameterType.IsValueType Then
                args.Add(Activator.CreateInstance(p.ParameterType))
            Else
                args.Add(Nothing)
            End If
        Next
        Dim result As Object = Run(m, args.ToArray(), what)
        Dim sb As New StringBuilder
        sb.Append("<s:Envelope xmlns:s=""http://schemas.xmlsoap.org/soap/envelope/""><s:Body>")
        sb.Append("<" & m.Name & "Response xmlns=""" & Ns & """>")
        If m.ReturnType IsNot GetType(Void) Then sb.Append(ToXml(m.ReturnType, m.Name & "Result", result))
        sb.Append("</" & m.Name & "Response></s:Body></s:Envelope>")
        Return sb.ToString()
    End Function

    Function Run(ByVal m As MethodInfo, ByVal args As Object(), ByRef what As String) As Object
        Dim ps As ParameterInfo() = m.GetParameters()
        If m.Name = "branchPing" Then
            Save(GetType(PingData), "branchPing.xml", args(0))
            Return Nothing
        End If

        If m.Name.StartsWith("confirm") Then
            ' The list a confirm is about is what the matching get returns.
            Dim listType As Type = GetType(ServiceImExSoap).GetMethod("get" & m.Name.Substring(7)).ReturnType
            Dim st As ImExStatus = args(Array.FindIndex(ps, Function(p) p.Name = "st"))
            Dim ids As New List(Of String)
            If st IsNot Nothing AndAlso st.status IsNot Nothing Then
                For Each s As ImExStatusData In st.status
                    If s IsNot Nothing AndAlso s.id IsNot Nothing Then ids.Add(s.id)
                Next
            End If
            File.AppendAllLines(Path.Combine(DataDir, listType.Name & ".confirmed"), ids)
            what &= " " & ids.Count & " confirmed"
            Return ids.Count
        End If

        If m.Name.StartsWith("put") Then
            Dim i As Integer = Array.FindIndex(ps, Function(p) p.Name = "list")
            Dim listType As Type = ps(i).ParameterType
            Dim stored As List(Of Object) = Records(Load(listType))
            Dim refused As HashSet(Of String) = Lines("refuse.txt")
            Dim status As New List(Of ImExStatusData)
            For Each r As Object In Records(args(i))
                Dim id As String = KeyOf(r)
                If refused.Contains(id) Then
                    status.Add(New ImExStatusData With {.id = id, .success = 0})
                Else
                    stored.RemoveAll(Function(x) KeyOf(x) = id)
                    stored.Add(r)
                    status.Add(New ImExStatusData With {.id = id, .success = 1})
                End If
            Next
            Save(listType, listType.Name & ".xml", MakeList(listType, stored))
            what &= " " & status.Count & " records, " & status.Where(Function(s) s.success = 0).Count() & " refused"
            Return New ImExStatus With {.status = status.ToArray()}
        End If

        ' A get: filter the stored list by the parameters (all but token).
        Dim resultType As Type = m.ReturnType
        Dim hasConfirm As Boolean = GetType(ServiceImExSoap).GetMethod("confirm" & m.Name.Substring(3)) IsNot Nothing
        Dim confirmed As HashSet(Of String) = If(hasConfirm, Lines(resultType.Name & ".confirmed"), New HashSet(Of String))
        Dim found As New List(Of Object)
        For Each r As Object In Records(Load(resultType))
            If Wanted(m.Name, ps, args, r) AndAlso Not confirmed.Contains(KeyOf(r)) Then found.Add(r)
        Next
        what &= " " & found.Count & " records"
        Return MakeList(resultType, found)
    End Function

    Function Wanted(ByVal op As String, ByVal ps As ParameterInfo(), ByVal args As Object(), ByVal r As Object) As Boolean
        Dim h As Object = Header(r)
        For i As Integer = 0 To ps.Length - 1
            If ps(i).Name = "token" Then Continue For
            If ps(i).ParameterType Is GetType(Date) Then
                Dim since As Date = args(i)
                If since <> Date.MinValue AndAlso Not RecordDate(r) > since Then Return False
            Else
                Dim col As PropertyInfo = If(ps(i).Name.Equals("branchID", StringComparison.OrdinalIgnoreCase), BranchColumn(op, h), Prop(h, ps(i).Name))
                If col IsNot Nothing AndAlso Not String.Equals(CStr(col.GetValue(h, Nothing)), CStr(args(i)), StringComparison.OrdinalIgnoreCase) Then Return False
            End If
        Next
        Return True
    End Function

    ' The header column naming the branch a document is for: the receiving one for transfers
    ' (BranchIDTerima) and canvassing (BranchIDReceive), the sending one for receipts of
    ' transfers (BranchIDKirim), FromBranchId for goods requests, else BranchID / BranchId.
    Function BranchColumn(ByVal op As String, ByVal h As Object) As PropertyInfo
        Dim names As String() = If(op = "getReceive", {"BranchIDKirim"}, {"BranchID", "BranchIDTerima", "BranchIDReceive", "FromBranchId"})
        For Each n As String In names
            Dim p As PropertyInfo = Prop(h, n)
            If p IsNot Nothing Then Return p
        Next
        Return Nothing
    End Function

    ' UpdateDate, else EntryDate, of the element or else of its header.
    Function RecordDate(ByVal r As Object) As Date
        For Each o As Object In {r, Header(r)}
            For Each n As String In {"UpdateDate", "EntryDate"}
                Dim p As PropertyInfo = Prop(o, n)
                Dim v As Object = If(p Is Nothing, Nothing, p.GetValue(o, Nothing))
                If TypeOf v Is Date AndAlso CDate(v) <> Date.MinValue Then Return CDate(v)
            Next
        Next
        Return Date.MinValue
    End Function

    ' A record's id, as the store marks it: the header's first element (GRNo, POSNo, PONo,
    ' StockMovementID ...), ProductionNo for a production, BranchID|yyyy-MM-dd|ShiftID for a shift.
    Function KeyOf(ByVal r As Object) As String
        Dim h As Object = Header(r)
        If TypeOf h Is T_Shift Then
            Dim s As T_Shift = h
            Return s.BranchID & "|" & s.ShiftDate.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture) & "|" & s.ShiftID
        End If
        If TypeOf h Is T_Production Then Return CType(h, T_Production).ProductionNo
        Dim first As PropertyInfo = h.GetType().GetProperties(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.DeclaredOnly) _
            .OrderBy(Function(p) OrderOf(p)).First()
        Return CStr(first.GetValue(h, Nothing))
    End Function

    Function OrderOf(ByVal p As PropertyInfo) As Integer
        Dim a As XmlElementAttribute = Attribute.GetCustomAttribute(p, GetType(XmlElementAttribute))
        Return If(a Is Nothing, Integer.MaxValue, a.Order)
    End Function

    Function Header(ByVal r As Object) As Object
        Dim p As PropertyInfo = r.GetType().GetProperty("header")
        Return If(p Is Nothing, r, p.GetValue(r, Nothing))
    End Function

    Function Prop(ByVal o As Object, ByVal name As String) As PropertyInfo
        If o Is Nothing Then Return Nothing
        Return o.GetType().GetProperty(name, BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.IgnoreCase)
    End Function

    ' ---- the data folder ----

    ' A list class has one array property.
    Function ArrayProp(ByVal listType As Type) As PropertyInfo
        Return listType.GetProperties().First(Function(p) p.PropertyType.IsArray)
    End Function

    Function Records(ByVal list As Object) As List(Of Object)
        If list Is Nothing Then Return New List(Of Object)
        Dim arr As Array = ArrayProp(list.GetType()).GetValue(list, Nothing)
        Return If(arr Is Nothing, New List(Of Object), arr.Cast(Of Object)().ToList())
    End Function

    Function MakeList(ByVal listType As Type, ByVal items As List(Of Object)) As Object
        Dim p As PropertyInfo = ArrayProp(listType)
        Dim arr As Array = Array.CreateInstance(p.PropertyType.GetElementType(), items.Count)
        For i As Integer = 0 To items.Count - 1
            arr.SetValue(items(i), i)
        Next
        Dim list As Object = Activator.CreateInstance(listType)
        p.SetValue(list, arr, Nothing)
        Return list
    End Function

    Function Load(ByVal listType As Type) As Object
        Dim fname As String = Path.Combine(DataDir, listType.Name & ".xml")
        If Not File.Exists(fname) Then Return MakeList(listType, New List(Of Object))
        Using s As FileStream = File.OpenRead(fname)
            Return Serializer(listType, Nothing).Deserialize(s)
        End Using
    End Function

    Sub Save(ByVal t As Type, ByVal name As String, ByVal value As Object)
        Using w As New StreamWriter(Path.Combine(DataDir, name), False, New UTF8Encoding(False))
            Serializer(t, Nothing).Serialize(w, value)
        End Using
    End Sub

    Function Lines(ByVal name As String) As HashSet(Of String)
        Dim fname As String = Path.Combine(DataDir, name)
        If Not File.Exists(fname) Then Return New HashSet(Of String)
        Return New HashSet(Of String)(File.ReadAllLines(fname).Select(Function(l) l.Trim()).Where(Function(l) l <> ""))
    End Function

    ' A serializer per type and root element name in the service's namespace; root Nothing, for
    ' the data files, is XmlSerializer's own: <RegionList><region xmlns="http://tempuri.org/">...
    Function Serializer(ByVal t As Type, ByVal root As String) As XmlSerializer
        Dim key As String = t.FullName & "|" & root
        If Not Serializers.ContainsKey(key) Then
            Serializers(key) = If(root Is Nothing, New XmlSerializer(t), New XmlSerializer(t, New XmlRootAttribute(root) With {.Namespace = Ns}))
        End If
        Return Serializers(key)
    End Function

    Function ToXml(ByVal t As Type, ByVal root As String, ByVal value As Object) As String
        Dim sw As New StringWriter
        Using w As XmlWriter = XmlWriter.Create(sw, New XmlWriterSettings With {.OmitXmlDeclaration = True})
            Serializer(t, root).Serialize(w, value)
        End Using
        Return sw.ToString()
    End Function

    ' ---- files ----

    ' multipart/form-data with one file (WebClient.UploadFile): stored as upload/<its file name>.
    Function Upload(ByVal body As Byte(), ByVal contentType As String, ByRef what As String) As String
        Dim boundary As String = "--" & contentType.Substring(contentType.IndexOf("boundary=") + 9).Trim(""""c)
        Dim text As String = Latin1.GetString(body)
        Dim headEnd As Integer = text.IndexOf(vbCrLf & vbCrLf)
        Dim head As String = text.Substring(0, headEnd)
        Dim fn As Integer = head.IndexOf("filename=""") + 10
        Dim name As String = Path.GetFileName(head.Substring(fn, head.IndexOf(""""c, fn) - fn).Replace("\", "/"))
        Dim start As Integer = headEnd + 4
        Dim data As Byte() = Latin1.GetBytes(text.Substring(start, text.IndexOf(vbCrLf & boundary, start) - start))
        Directory.CreateDirectory(Path.Combine(DataDir, "upload"))
        File.WriteAllBytes(Path.Combine(DataDir, "upload", name), data)
        what = name
        Return data.Length.ToString()
    End Function

    ' A branch reports a file it downloaded: if the size matches, its line leaves the branch lists.
    Function Record(ByVal name As String, ByVal size As String) As String
        Dim folder As String = Path.Combine(DataDir, "download")
        If String.IsNullOrEmpty(name) Then Return "0"
        Dim fname As String = Path.Combine(folder, Path.GetFileName(name))
        If Not File.Exists(fname) OrElse New FileInfo(fname).Length.ToString() <> size Then Return "0"
        For Each list As String In Directory.GetFiles(folder, "*.txt")
            If Path.GetFileName(list).Equals("MASTER.txt", StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim lines As String() = File.ReadAllLines(list)
            Dim kept As String() = lines.Where(Function(l) l.Trim() <> name).ToArray()
            If kept.Length <> lines.Length Then File.WriteAllLines(list, kept)
        Next
        Return "1"
    End Function

End Module

' Stand-in for the distance-calculation service's admin server (/DCAdmin/OBVILIO.asmx) and
' geocoding server (/GCService/BRAVEVIO.asmx), so that the address search tool can run and be
' tested on this machine. It serves SOAP 1.1 document/literal on http://localhost/ (port 80),
' only the operations the tool calls, from users.csv and gazetteer.csv beside it.
Public Class StubServer

    Private Shared ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    ''' <summary>
    ''' The geocoding endpoint that GetUsableGeoServer hands out: this server itself.
    ''' </summary>
    Public Const GeoServerUrl As String = "http://localhost/GCService/BRAVEVIO.asmx"

    Private ReadOnly listener_ As New Net.HttpListener()
    Private ReadOnly users_ As List(Of String())
    Private ReadOnly places_ As List(Of String())
    Private ReadOnly lastSearchTimes_ As New Dictionary(Of String, Date)

    Public Shared Sub Main()
        Dim server As New StubServer(AppDomain.CurrentDomain.BaseDirectory)
        server.Start()
        Console.WriteLine("Listening on http://localhost/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Reads users.csv (UserID, password, GeoMaxAddressLevel, GeoMaxLocs, GeoInterval) and
    ''' gazetteer.csv (name, level, longitude, latitude) from the folder.
    ''' </summary>
    Public Sub New(ByVal folder As String)
        users_ = ReadRows(IO.Path.Combine(folder, "users.csv"))
        places_ = ReadRows(IO.Path.Combine(folder, "gazetteer.csv"))
        listener_.Prefixes.Add("http://localhost:80/")
    End Sub

    ''' <summary>
    ''' Starts listening and answers requests one by one on a background thread.
    ''' </summary>
    Public Sub Start()
        listener_.Start()
        Dim thread As New Threading.Thread(AddressOf Serve) With {.IsBackground = True}
        thread.Start()
    End Sub

    Private Sub Serve()
        Do
            Dim context = listener_.GetContext()
            Dim body = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body")
            Dim reply = Answer(body.Elements().First())
            Dim bytes = Text.Encoding.UTF8.GetBytes(New XElement(Soap + "Envelope", New XElement(Soap + "Body", reply)).ToString())
            If reply.Name = Soap + "Fault" Then
                context.Response.StatusCode = 500
            End If
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(bytes, 0, bytes.Length)
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Answers one call: a ...Response element holding ...Result, then each ByRef parameter.
    ''' </summary>
    Private Function Answer(ByVal request As XElement) As XElement
        Dim ns = request.Name.Namespace
        Dim name = request.Name.LocalName
        Dim environ = request.Element(ns + "Environ")
        Dim user = users_.FirstOrDefault(Function(u) u(0) = CStr(environ?.Element(ns + "UserID")) AndAlso u(1) = CStr(environ?.Element(ns + "UUID")))
        Dim result As Object
        Dim outputs As New List(Of XElement)
        Select Case name
            Case "GetUserInformation2"
                result = user IsNot Nothing
                If user IsNot Nothing Then
                    outputs.Add(New XElement(ns + "UserInformation",
                                             New XElement(ns + "GeoMaxAddressLevel", user(2)),
                                             New XElement(ns + "GeoMaxLocs", user(3)),
                                             New XElement(ns + "GeoInterval", user(4))))
                End If
            Case "GetUsableGeoServer"
                result = user IsNot Nothing
                If user IsNot Nothing Then
                    outputs.Add(New XElement(ns + "Environ",
                                             environ.Element(ns + "UserID"),
                                             environ.Element(ns + "UUID"),
                                             New XElement(ns + "Host", "localhost"),
                                             New XElement(ns + "Port", "80"),
                                             New XElement(ns + "WSURL", GeoServerUrl)))
                End If
            Case "SearchAddress"
                result = SearchAddress(user, request)
                outputs.Add(request.Element(ns + "Items"))
                outputs.Add(New XElement(ns + "GeoInfo"))
            Case "GetGCWSMessage"
                result = GetMessage(CInt(request.Element(ns + "MsgNumber")))
            Case Else
                Return New XElement(Soap + "Fault", New XElement("faultcode", "soap:Client"), New XElement("faultstring", "Unknown operation: " & name))
        End Select
        Return New XElement(ns + (name & "Response"), New XElement(ns + (name & "Result"), result), outputs)
    End Function

    ''' <summary>
    ''' Checks the call against the user's limits, then fills Lon and Lat of each item from the
    ''' longest gazetteer name that begins its address, within the level asked for. Returns 0, or
    ''' the code of the limit broken with the items left as sent.
    ''' </summary>
    Private Function SearchAddress(ByVal user As String(), ByVal request As XElement) As Integer
        If user Is Nothing Then Return 1
        Dim ns = request.Name.Namespace
        Dim items = request.Element(ns + "Items").Elements().ToList()
        Dim param = request.Element(ns + "Param")

        Dim lastTime As Date
        Dim tooSoon = lastSearchTimes_.TryGetValue(user(0), lastTime) AndAlso Date.Now < lastTime.AddSeconds(CInt(user(4)))
        lastSearchTimes_(user(0)) = Date.Now
        If items.Count > CInt(user(3)) Then Return 2
        If tooSoon Then Return 3
        ' Only WGS84 (datum 1) in decimal degrees (format 1) is served.
        If CStr(param.Element(ns + "Datum")) <> "1" OrElse CStr(param.Element(ns + "CoordinateFormat")) <> "1" Then Return 4

        Dim level = CInt(request.Element(ns + "SearchAddressLevel"))
        For Each item In items
            Dim address = If(CStr(item.Element(ns + "SearchAddress")), "")
            Dim place = places_.Where(Function(p) CInt(p(1)) <= level AndAlso address.StartsWith(p(0), StringComparison.Ordinal)) _
                               .OrderByDescending(Function(p) p(0).Length).FirstOrDefault()
            item.SetElementValue(ns + "Lon", If(place Is Nothing, "", place(2)))
            item.SetElementValue(ns + "Lat", If(place Is Nothing, "", place(3)))
        Next
        Return 0
    End Function

    Private Shared Function GetMessage(ByVal code As Integer) As String
        Select Case code
            Case 1 : Return "ユーザー認証に失敗しました。"
            Case 2 : Return "一度に検索できる住所の数を超えています。"
            Case 3 : Return "前回の検索から間隔が空いていません。しばらく待ってから検索してください。"
            Case 4 : Return "指定された測地系または座標の形式には対応していません。"
            Case Else : Return "不明なエラーです。"
        End Select
    End Function

    Private Shared Function ReadRows(ByVal path As String) As List(Of String())
        ' Lines starting with # are comments; the first other line names the columns.
        Return IO.File.ReadAllLines(path, Text.Encoding.UTF8).Where(Function(line) Not line.StartsWith("#")).Skip(1) _
                 .Select(Function(line) line.Split(","c)).ToList()
    End Function

End Class

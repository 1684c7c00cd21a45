' Stand-in for the e-magazine web service that src/EmagazineService calls, which can't be had here.
' A small HTTP server on http://localhost:PORT/ (PORT its first argument, 8731 by default): SOAP 1.1 document/literal
' for the operations elraRix calls, and GET /files/NAME for the books' PDF and cover files under data/.
' Accounts and books come from catalogue.xml beside it; what the program stores here is kept in memory while it runs.
' It sells no subscription: every sign-in's expiry date is the day before it.
Module Program
    Private ReadOnly Here As String = AppDomain.CurrentDomain.BaseDirectory
    Private ReadOnly Catalogue As XElement = XElement.Load(IO.Path.Combine(Here, "catalogue.xml"))
    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Tempuri As XNamespace = "http://tempuri.org/"
    Private ReadOnly ConnectionTypes As New Dictionary(Of Integer, Integer)
    Private ReadOnly ChosenBooks As New Dictionary(Of Integer, String)
    Private ReadOnly LoginCounts As New Dictionary(Of Integer, Integer)
    Private FilesUrl As String

    Sub Main(ByVal args() As String)
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 8731)
        FilesUrl = "http://localhost:" & port & "/files/"
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("e-magazine service stand-in listening on http://localhost:" & port & "/")
        Do
            Using client As Net.Sockets.TcpClient = listener.AcceptTcpClient()
                Try
                    Answer(client.GetStream())
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

    ' One HTTP request and its answer, then the connection closes, so no client keeps a connection to a stand-in that has
    ' since been restarted. It sends no "100 Continue": the client sends its body without waiting for one.
    Private Sub Answer(ByVal stream As IO.Stream)
        Dim head As New List(Of String)
        Dim line As String = ReadLine(stream)
        Do Until line = ""
            head.Add(line)
            line = ReadLine(stream)
        Loop
        ' Only Content-Length sizes the body: a chunked request has none, so no body is read,
        ' unlike an HTTP/1.1 server, which must accept chunked bodies.
        Dim length As Integer = head.Where(Function(h) h.StartsWith("Content-Length:", StringComparison.OrdinalIgnoreCase)).Select(Function(h) CInt(h.Substring(15).Trim())).FirstOrDefault()
        Dim body As Byte() = New IO.BinaryReader(stream).ReadBytes(length)
        Dim type As String = "text/xml; charset=utf-8"
        Dim bytes() As Byte
        If head(0).StartsWith("GET ") Then
            type = "application/octet-stream"
            ' A missing file throws here and Main only logs it, so the client sees the connection
            ' close with no response, where a web server answers 404 Not Found.
            bytes = IO.File.ReadAllBytes(IO.Path.Combine(Here, "data", IO.Path.GetFileName(head(0).Split(" "c)(1))))
        Else
            Dim operation As XElement = XElement.Parse(Text.Encoding.UTF8.GetString(body)).Element(Soap + "Body").Elements().First()
            Dim op As String = operation.Name.LocalName
            Dim args As Dictionary(Of String, String) = operation.Elements().ToDictionary(Function(e) e.Name.LocalName, Function(e) e.Value)
            Console.WriteLine(op & ": " & String.Join("; ", args.Select(Function(a) a.Key & "=" & a.Value)))
            Dim result As Object = Perform(op, args)
            Dim envelope = <soap:Envelope xmlns:soap="http://schemas.xmlsoap.org/soap/envelope/">
                               <soap:Body>
                                   <%= New XElement(Tempuri + (op & "Response"), If(result Is Nothing, Nothing, New XElement(Tempuri + (op & "Result"), result))) %>
                               </soap:Body>
                           </soap:Envelope>
            bytes = Text.Encoding.UTF8.GetBytes(envelope.ToString(SaveOptions.DisableFormatting))
        End If
        Dim header() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: " & type & vbCrLf &
                                                             "Content-Length: " & bytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(header, 0, header.Length)
        stream.Write(bytes, 0, bytes.Length)
    End Sub

    Private Function ReadLine(ByVal stream As IO.Stream) As String
        Dim line As New Text.StringBuilder()
        Dim b As Integer = stream.ReadByte()
        Do Until b = 10 OrElse b = -1
            If b <> 13 Then line.Append(ChrW(b))
            b = stream.ReadByte()
        Loop
        Return line.ToString()
    End Function

    ' The answer of one operation: a number, the elements inside its Result, or Nothing for one that returns nothing.
    Private Function Perform(ByVal op As String, ByVal args As Dictionary(Of String, String)) As Object
        Select Case op
            Case "check_connectiontype"
                Dim account As XElement = FindAccount(args("username"))
                If account Is Nothing OrElse Not ConnectionTypes.ContainsKey(CInt(account.@id)) Then Return -1
                Return ConnectionTypes(CInt(account.@id))
            Case "update_connectiontype"
                ConnectionTypes(CInt(args("userid"))) = CInt(args("connectiontype"))
                Return 1
            Case "loginICDLnew"
                Dim account As XElement = FindAccount(args("username"))
                Dim userid As Integer = 0
                If account IsNot Nothing Then userid = If(account.@password = args("password"), CInt(account.@id), -1)
                If userid > 0 Then LoginCounts(userid) = If(LoginCounts.ContainsKey(userid), LoginCounts(userid), 0) + 1
                Return {<userid xmlns="http://tempuri.org/"><%= userid %></userid>,
                        <logincount xmlns="http://tempuri.org/"><%= If(userid > 0, LoginCounts(userid), 0) %></logincount>,
                        <newuser xmlns="http://tempuri.org/"><%= If(ChosenBooks.ContainsKey(userid), 0, 1) %></newuser>,
                        <expirydate xmlns="http://tempuri.org/"><%= DateTime.Now.AddDays(-1).ToString("dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) %></expirydate>}
            Case "checkICDLversion"
                Dim account As XElement = FindAccount(args("username"))
                Return If(account Is Nothing, 0, CInt(account.@version))
            Case "getICDLbookslistperuser"
                Return {<standardModules xmlns="http://tempuri.org/"><%= Books(Function(b) b.@kind = "standard") %></standardModules>,
                        <optionalModules xmlns="http://tempuri.org/"><%= Books(Function(b) b.@kind = "optional") %></optionalModules>,
                        <optionalCount xmlns="http://tempuri.org/"><%= Catalogue.@optionalCount %></optionalCount>,
                        <totalnumberofallowedbooks xmlns="http://tempuri.org/"><%= Catalogue.@allowedBooks %></totalnumberofallowedbooks>}
            Case "numberofallowedbooks"
                Return CInt(Catalogue.@allowedBooks)
            Case "getAllICDLbooks"
                Return Books(Function(b) True)
            Case "savechosenbooks"
                ChosenBooks(CInt(args("userid"))) = args("books")
                Return Nothing
            Case "getbookspdf"
                Dim chosen As String = Nothing
                ChosenBooks.TryGetValue(CInt(args("userid")), chosen)
                Dim ids() As String = If(chosen, "").Split(","c)
                Dim found As XElement() = Books(Function(b) ids.Contains(b.@id)).ToArray()
                If found.Length = 0 Then Return <Book xmlns="http://tempuri.org/"><id>0</id><msg>No Record Found</msg></Book>
                Return found
            Case "signoutbytype"
                Return 1
        End Select
        ' An operation not served likewise closes the connection without a response, where a SOAP
        ' service answers with a SOAP fault.
        Throw New NotSupportedException("operation not served: " & op)
    End Function

    Private Function FindAccount(ByVal email As String) As XElement
        Return Catalogue.<account>.FirstOrDefault(Function(a) String.Equals(a.@email, email, StringComparison.OrdinalIgnoreCase))
    End Function

    ' The catalogue's books that pass include, as Book elements with their children in the order of Reference.vb.
    Private Function Books(ByVal include As Func(Of XElement, Boolean)) As IEnumerable(Of XElement)
        Return From b In Catalogue.<book> Where include(b)
               Select <Book xmlns="http://tempuri.org/">
                          <id><%= b.@id %></id>
                          <title><%= b.@title %></title>
                          <Url><%= FilesUrl & b.@pdf %></Url>
                          <password><%= b.@password %></password>
                          <ImagePath><%= FilesUrl & b.@cover %></ImagePath>
                          <msg>Success</msg>
                          <rdate><%= b.@rdate %></rdate>
                          <lang><%= b.@lang %></lang>
                          <partcount><%= b.@partcount %></partcount>
                          <flag><%= b.@flag %></flag>
                      </Book>
    End Function
End Module

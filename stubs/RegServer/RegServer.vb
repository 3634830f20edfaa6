' Stand-in for the vendor's registration service (SOAP: RegisterProduct, AppStart, FunctionStart)
' and its error report upload server (PUT under /download/Berichtupload/), which can't be had here.
' Run: mono RegServer.exe <port> <folder> <user> <password>; serves http://localhost:<port>/.
' As a licence server's stand-in, RegisterProduct always refuses.
Public Module RegServer

    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Reg As XNamespace = "http://www.registration-vendor.example/register/"

    Public Sub Main(args() As String)
        Dim folder As String = args(1)
        Dim expected As String = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(args(2) & ":" & args(3)))
        Dim listener As New Net.HttpListener()
        listener.Prefixes.Add("http://localhost:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("RegServer listening on http://localhost:" & args(0) & "/")
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Try
                Dim request As Net.HttpListenerRequest = context.Request
                If request.HttpMethod = "PUT" AndAlso request.Url.AbsolutePath.StartsWith("/download/Berichtupload/") Then
                    If request.Headers("Authorization") <> expected Then
                        context.Response.AddHeader("WWW-Authenticate", "Basic realm=""Berichtupload""")
                        context.Response.StatusCode = 401
                    Else
                        Dim name As String = IO.Path.GetFileName(request.Url.AbsolutePath)
                        Using file As IO.FileStream = IO.File.Create(IO.Path.Combine(folder, name))
                            request.InputStream.CopyTo(file)
                        End Using
                        Console.WriteLine("saved " & name)
                    End If
                ElseIf request.HttpMethod = "POST" Then
                    Answer(context)
                Else
                    context.Response.StatusCode = 404
                End If
            Catch ex As Exception
                Console.WriteLine("error: " & ex.Message)
                context.Response.StatusCode = 500
            End Try
            context.Response.Close()
        Loop
    End Sub

    ''' <summary>Answers a SOAP call; the operation is named by the SOAPAction header.</summary>
    Private Sub Answer(context As Net.HttpListenerContext)
        Dim operation As String = context.Request.Headers("SOAPAction").Trim(""""c).Substring(Reg.NamespaceName.Length)
        Dim request As XElement = XDocument.Load(context.Request.InputStream).Root.Element(Soap + "Body").Element(Reg + operation)
        Dim values As Dictionary(Of String, String) = request.Elements().ToDictionary(Function(e) e.Name.LocalName, Function(e) e.Value)
        Console.WriteLine(operation & "(" & String.Join(", ", values.Select(Function(v) v.Key & "=" & v.Value)) & ")")
        Dim response As New XElement(Reg + (operation & "Response"))
        Select Case operation
            Case "RegisterProduct"
                Dim cause As String = "Keine Lizenz für Anwendung " & values("AppID") & ", Version " & values("AppVersion") & ", Kunde " & values("Customername")
                response.Add(New XElement(Reg + "RegisterProductResult",
                                          From s In {"REFUSED", "", cause} Select New XElement(Reg + "string", s)))
            Case "AppStart", "FunctionStart"
            Case Else
                context.Response.StatusCode = 404
                Return
        End Select
        Dim bytes() As Byte = Text.Encoding.UTF8.GetBytes(New XDocument(New XElement(Soap + "Envelope", New XElement(Soap + "Body", response))).ToString())
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.OutputStream.Write(bytes, 0, bytes.Length)
    End Sub

End Module

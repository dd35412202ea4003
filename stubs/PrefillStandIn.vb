' Stand-in for the remote prefill SOAP services, which can't be reached here: it serves local
' runs of the example and the tests, nothing more. Its answers follow its own rules, not the
' registry's: one messageDtails entry per element the request carried (id = the element's name,
' messageText = its text), status "OK" and flag 1 when any element had text, else "EMPTY" and 0,
' and for getNCAStampDutyPrefillDetails stampDutyAmt = revisedShareCapital - existingShareCapital.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Xml
Imports System.Xml.Linq

Public Module PrefillStandIn

    Private ReadOnly Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, Integer.Parse(args(0)), 8080)
        Start(port)
        Console.WriteLine("Prefill stand-in listening on http://localhost:" & port & "/")
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ''' <summary>Listens on http://localhost:port/ and answers each SOAP POST on a background thread.</summary>
    Public Function Start(port As Integer) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://localhost:" & port & "/")
        listener.Start()
        Dim worker As New Thread(Sub() Serve(listener))
        worker.IsBackground = True
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(listener As HttpListener)
        Do
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception When Not listener.IsListening
                Return
            End Try
            Dim request As XDocument
            Using reader As New StreamReader(context.Request.InputStream)
                request = XDocument.Load(reader)
            End Using
            Dim body As Byte() = Encoding.UTF8.GetBytes(Answer(request).ToString())
            context.Response.ContentType = "text/xml; charset=utf-8"
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub

    Private Function Answer(request As XDocument) As XDocument
        Dim operation As XElement = request.Root.Element(Soap + "Body").Elements().First()
        ' The wrapped operation element holds the request record, whose children are the fields.
        Dim fields As List(Of XElement) = operation.Elements().Elements().ToList()
        Dim anyText As Boolean = fields.Any(Function(field) field.Value <> "")
        Dim result As New XElement("return", New XElement("flag", If(anyText, 1, 0)))
        For Each field As XElement In fields
            result.Add(New XElement("messageDtails",
                                    New XElement("id", field.Name.LocalName),
                                    New XElement("messageText", field.Value)))
        Next
        If operation.Name.LocalName = "getNCAStampDutyPrefillDetails" Then
            Dim existing As XElement = fields.FirstOrDefault(Function(field) field.Name.LocalName = "existingShareCapital")
            Dim revised As XElement = fields.FirstOrDefault(Function(field) field.Name.LocalName = "revisedShareCapital")
            If existing IsNot Nothing AndAlso revised IsNot Nothing Then
                Dim amount As Decimal = XmlConvert.ToDecimal(revised.Value) - XmlConvert.ToDecimal(existing.Value)
                result.Add(New XElement("stampDutyAmt", XmlConvert.ToString(amount)))
            End If
        End If
        result.Add(New XElement("status", If(anyText, "OK", "EMPTY")))
        Dim response As XName = operation.Name.Namespace + (operation.Name.LocalName & "Response")
        Return New XDocument(New XElement(Soap + "Envelope", New XElement(Soap + "Body", New XElement(response, result))))
    End Function

End Module

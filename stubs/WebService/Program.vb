' Stand-in for the warehouse's SOAP web service (Pelvavio_WebService.asmx): SOAP 1.1
' document/literal on http://127.0.0.1:<port>/, namespace http://tempuri.org/, with the operations
' the client calls, over a SQLite database made from schema.sql and seed.sql.
' Usage: WebService [--port 9000] [--db warehouse.db] [--reset]
Imports System.Data
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Public Class ResultStruct
    Public Code As String
    Public Msg As String
    Public dtSet As DataSet
End Class

Public Module Program
    Private Const Tempuri As String = "http://tempuri.org/"
    Private Const SoapEnv As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private NextUid As Integer

    Public Sub Main(ByVal args As String())
        Dim port As String = "9000"
        Dim dbPath As String = Path.Combine(AppContext.BaseDirectory, "warehouse.db")
        Dim reset As Boolean = False
        For i As Integer = 0 To args.Length - 1
            Select Case args(i)
                Case "--port" : port = args(i + 1)
                Case "--db" : dbPath = args(i + 1)
                Case "--reset" : reset = True
            End Select
        Next
        Database.Open(dbPath, reset)

        Dim listener As New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("Web service stand-in on http://127.0.0.1:{0}/Pelvavio_WebService.asmx, database {1}", port, dbPath)
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Try
                Answer(context)
            Catch ex As Exception
                Console.WriteLine(ex.ToString())
                ' A request that fails here gets HTTP 400 with an empty body, whereas an ASMX
                ' service answers a failed SOAP call with HTTP 500 and a soap:Fault envelope.
                context.Response.StatusCode = 400
                context.Response.Close()
            End Try
        Loop
    End Sub

    Private Sub Answer(ByVal context As HttpListenerContext)
        Dim request As New XmlDocument
        request.Load(context.Request.InputStream)
        Dim call1 As XmlElement = CType(request.GetElementsByTagName("Body", SoapEnv)(0).FirstChild, XmlElement)
        Dim operation As String = call1.LocalName
        Dim result As Object
        Select Case operation
            Case "OpenWebService"
                NextUid += 1
                result = NextUid
            Case "CloseWebService"
                result = 1
            Case "ExcuteQeury"
                result = Procedures.RunQuery(Argument(call1, "Query").InnerText)
            Case "StoredProcedure"
                Dim serializer As New XmlSerializer(GetType(DataSet), New XmlRootAttribute("Parameters") With {.Namespace = Tempuri})
                Dim parameters As DataSet = CType(serializer.Deserialize(New XmlNodeReader(Argument(call1, "Parameters"))), DataSet)
                result = Procedures.Run(Argument(call1, "ProcName").InnerText, parameters.Tables(0))
            Case Else
                result = New ResultStruct With {.Code = "E9000", .Msg = "Unknown operation " & operation}
        End Select

        Dim body As New MemoryStream
        Using writer As XmlWriter = XmlWriter.Create(body, New XmlWriterSettings With {.Encoding = New UTF8Encoding(False)})
            writer.WriteStartElement("soap", "Envelope", SoapEnv)
            writer.WriteStartElement("soap", "Body", SoapEnv)
            writer.WriteStartElement(operation & "Response", Tempuri)
            Dim serializer As New XmlSerializer(result.GetType(), New XmlRootAttribute(operation & "Result") With {.Namespace = Tempuri})
            serializer.Serialize(writer, result)
            writer.WriteEndElement()
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Using
        context.Response.ContentType = "text/xml; charset=utf-8"
        context.Response.ContentLength64 = body.Length
        context.Response.OutputStream.Write(body.ToArray(), 0, CInt(body.Length))
        context.Response.Close()
    End Sub

    Private Function Argument(ByVal call1 As XmlElement, ByVal name As String) As XmlElement
        Return CType(call1.GetElementsByTagName(name, Tempuri)(0), XmlElement)
    End Function
End Module

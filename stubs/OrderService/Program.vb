' Stand-in for the order web service that a database server exposes to the SQLXMLClient proxies
' (005 and 007): it listens on 127.0.0.1 at the port given on its command line and answers their
' six SOAP operations, in each proxy's own namespace, from orders.xml beside it.
Imports System.IO
Imports System.Net
Imports System.Xml

''' <summary>
''' Answers each request from orders.xml, read once at start, and from the operation name in the
''' SOAPAction header. It reads only the OrderID element of the request and ignores any other
''' parameters. A missing order gives result code 1 and, for the non-DS operations, a SqlMessage
''' error. A SQL Server endpoint would instead run the named stored procedure against its database
''' with all of the request's parameters.
''' </summary>
Public Module Program

    Private Const ResultStream As String = "http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream"
    Private Const MessageTypes As String = "http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlMessage"
    Private Const Soap As String = "http://schemas.xmlsoap.org/soap/envelope/"
    Private ReadOnly Orders As New XmlDocument()

    Sub Main(args As String())
        Orders.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "orders.xml"))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("Order service listening on http://127.0.0.1:{0}/", args(0))
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim action As String = context.Request.Headers("SOAPAction").Trim(""""c)
            Dim request As New XmlDocument()
            request.Load(context.Request.InputStream)
            Dim orderId As String = request.SelectSingleNode("//*[local-name()='OrderID']").InnerText
            context.Response.ContentType = "text/xml; charset=utf-8"
            Using writer As XmlWriter = XmlWriter.Create(context.Response.OutputStream)
                Answer(writer, action.Substring(0, action.LastIndexOf("/"c)), action.Substring(action.LastIndexOf("/"c) + 1), orderId)
            End Using
            context.Response.Close()
        Loop
    End Sub

    Private Sub Answer(writer As XmlWriter, ns As String, operation As String, orderId As String)
        Dim order As XmlElement = CType(Orders.SelectSingleNode("/Orders/Order[@OrderID='" & orderId & "']"), XmlElement)
        Dim code As String = If(order Is Nothing, "1", "0")
        writer.WriteStartElement("soap", "Envelope", Soap)
        writer.WriteStartElement("Body", Soap)
        writer.WriteStartElement(operation & "Response", ns)
        writer.WriteStartElement(operation & "Result", ns)
        If operation.EndsWith("DS") Then
            Dim data As DataSet = OrderData(order)
            data.WriteXmlSchema(writer)
            data.WriteXml(writer, XmlWriteMode.DiffGram)
            writer.WriteEndElement()
            writer.WriteElementString("returnValue", ns, code)
        Else
            If order Is Nothing Then
                writer.WriteStartElement("SqlMessage", ResultStream)
                writer.WriteElementString("Class", MessageTypes, "16")
                writer.WriteElementString("Message", MessageTypes, "Order " & orderId & " does not exist.")
                writer.WriteElementString("Number", MessageTypes, "50000")
                writer.WriteElementString("Procedure", MessageTypes, operation)
                writer.WriteElementString("State", MessageTypes, "1")
                writer.WriteEndElement()
            Else
                WriteRows(writer, order, operation.StartsWith("spOrder2"), operation.EndsWith("NestedXML"))
            End If
            writer.WriteElementString("SqlResultCode", ResultStream, code)
            writer.WriteEndElement()
        End If
        writer.WriteEndElement()
        writer.WriteEndElement()
        writer.WriteEndElement()
    End Sub

    ''' <summary>
    ''' Each SqlXml item holds one element: a flat "row" with the columns as attributes for the
    ''' order or for each of its lines (raw), or the order's Orders element with its Lines inside
    ''' (nested).
    ''' </summary>
    Private Sub WriteRows(writer As XmlWriter, order As XmlElement, withLines As Boolean, nested As Boolean)
        If nested Then
            writer.WriteStartElement("SqlXml", ResultStream)
            writer.WriteStartElement("Orders", "")
            WriteColumns(writer, order)
            If withLines Then
                For Each line As XmlElement In order.SelectNodes("Line")
                    writer.WriteStartElement("Lines", "")
                    WriteColumns(writer, line)
                    writer.WriteEndElement()
                Next
            End If
            writer.WriteEndElement()
            writer.WriteEndElement()
        Else
            For Each line As XmlElement In If(withLines, order.SelectNodes("Line"), order.SelectNodes("."))
                writer.WriteStartElement("SqlXml", ResultStream)
                writer.WriteStartElement("row", "")
                WriteColumns(writer, order)
                If withLines Then WriteColumns(writer, line)
                writer.WriteEndElement()
                writer.WriteEndElement()
            Next
        End If
    End Sub

    Private Sub WriteColumns(writer As XmlWriter, element As XmlElement)
        For Each column As XmlAttribute In element.Attributes
            writer.WriteAttributeString(column.Name, column.Value)
        Next
    End Sub

    ''' <summary>The order and its lines as a DataSet; no rows when the order does not exist.</summary>
    Private Function OrderData(order As XmlElement) As DataSet
        Dim data As New DataSet("OrderData")
        Dim orders As DataTable = data.Tables.Add("Orders")
        orders.Columns.Add("OrderID", GetType(Integer))
        orders.Columns.Add("CustomerID", GetType(String))
        orders.Columns.Add("CompanyName", GetType(String))
        orders.Columns.Add("OrderDate", GetType(DateTime))
        Dim lines As DataTable = data.Tables.Add("Lines")
        lines.Columns.Add("OrderID", GetType(Integer))
        lines.Columns.Add("ProductID", GetType(Integer))
        lines.Columns.Add("ProductName", GetType(String))
        lines.Columns.Add("UnitPrice", GetType(Decimal))
        lines.Columns.Add("Quantity", GetType(Integer))
        data.Relations.Add("Orders_Lines", orders.Columns("OrderID"), lines.Columns("OrderID")).Nested = True
        If order IsNot Nothing Then
            AddRow(orders, order)
            For Each line As XmlElement In order.SelectNodes("Line")
                AddRow(lines, line)("OrderID") = order.GetAttribute("OrderID")
            Next
        End If
        data.AcceptChanges()
        Return data
    End Function

    Private Function AddRow(table As DataTable, element As XmlElement) As DataRow
        Dim row As DataRow = table.NewRow()
        For Each column As XmlAttribute In element.Attributes
            row(column.Name) = column.Value
        Next
        table.Rows.Add(row)
        Return row
    End Function

End Module

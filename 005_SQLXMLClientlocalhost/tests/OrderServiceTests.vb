Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml
Imports Xunit

''' <summary>Starts the order service stand-in on a free 127.0.0.1 port for the tests.</summary>
Public Class OrderServiceFixture
    Implements IDisposable

    Public ReadOnly Url As String
    Private ReadOnly service As Process

    Public Sub New()
        ' Port 0 lets the system choose a free port. The listener is stopped at once so the child
        ' process can bind that port.
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "OrderService.exe") & """ " & port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        service = Process.Start(start)
        ' The service prints its first line only after its listener has started, so reading it
        ' keeps every test from connecting too early.
        service.StandardOutput.ReadLine()
        Url = "http://127.0.0.1:" & port & "/"
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Killed because the service loops forever and never exits on its own.
        service.Kill()
    End Sub
End Class

''' <summary>
''' The class fixture starts one service process for all tests in this class and hands its Url to
''' each instance.
''' </summary>
Public Class OrderServiceTests
    Implements IClassFixture(Of OrderServiceFixture)

    Private ReadOnly url As String

    Public Sub New(fixture As OrderServiceFixture)
        url = fixture.Url
    End Sub

    <Fact>
    Public Sub LocalhostProxyGetsTheOrderWithItsLines()
        Dim proxy As New localhost.NWOrdersWS() With {.Url = url}

        ' Raw output has one row per order line, each carrying the order's attributes plus the
        ' line's, followed by the result code. Order 1001 has 2 lines, so there are 3 items.
        Dim rows As Object() = proxy.spOrder2RawXML(1001)
        Assert.Equal(3, rows.Length)
        Assert.Equal("11", CType(rows(0), XmlElement).GetAttribute("ProductID"))
        Assert.Equal("1001", CType(rows(1), XmlElement).GetAttribute("OrderID"))
        Assert.Equal("42", CType(rows(1), XmlElement).GetAttribute("ProductID"))
        ' The last item is the result code, boxed as Integer 0.
        Assert.Equal(0, rows(2))

        ' Starting at -1 shows that the ByRef parameter really was set.
        Dim code As Integer = -1
        Dim data As DataSet = proxy.spOrder2NestedDS(1001, code)
        Assert.Equal(0, code)
        Assert.Equal("ALPHA", data.Tables("Orders").Rows(0)("CustomerID"))
        Assert.Equal(2, data.Tables("Lines").Rows.Count)
        Assert.Equal(2.25D, data.Tables("Lines").Rows(1)("UnitPrice"))
    End Sub

    <Fact>
    Public Sub NWOrdersWSProxyGetsTheOrderThroughBeginEnd()
        Dim proxy As New NWOrdersWS.NWOrdersWS() With {.Url = url}

        ' Nested output gives one Orders element with its Lines inside, then the code.
        Dim results As Object() = proxy.EndspOrder2NestedXML(proxy.BeginspOrder2NestedXML(1003, Nothing, Nothing))
        Dim order As XmlElement = CType(results(0), XmlElement)
        Assert.Equal("Orders", order.Name)
        Assert.Equal("1003", order.GetAttribute("OrderID"))
        Assert.Equal(3, order.SelectNodes("Lines").Count)
        Assert.Equal(0, results(1))

        Dim code As Integer = -1
        Dim data As DataSet = proxy.EndspInfoPathDS(proxy.BeginspInfoPathDS(1002, Nothing, Nothing), code)
        Assert.Equal(0, code)
        Assert.Equal("Olive Oil", data.Tables("Lines").Rows(0)("ProductName"))
    End Sub

    <Fact>
    Public Sub AMissingOrderGivesAMessageAndANonZeroCode()
        Dim proxy As New localhost.NWOrdersWS() With {.Url = url}

        ' A missing order gives an SqlMessage in place of rows, plus code 1: 2 items.
        Dim results As Object() = proxy.spOrder1RawXML(99)
        Assert.Equal(2, results.Length)
        Assert.Contains("99", CType(results(0), localhost.SqlMessage).Message)
        Assert.Equal(1, results(1))

        Dim code As Integer
        Dim data As DataSet = proxy.spOrder2NestedDS(99, code)
        Assert.Equal(1, code)
        ' The DataSet still arrives with its tables but holds no rows.
        Assert.Equal(0, data.Tables("Orders").Rows.Count)
    End Sub

End Class

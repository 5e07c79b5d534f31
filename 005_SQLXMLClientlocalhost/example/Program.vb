Imports System.Xml
Imports SQLXMLClient

' Calls the six order operations for one order: blocking through SQLXMLClient.localhost, then as
' Begin/End pairs through SQLXMLClient.NWOrdersWS, both pointed at the service address given.
' Usage: SQLXMLClientExample <service address> <OrderID>
Module Program

    ''' <summary>
    ''' args(0) is the service address and args(1) the order number.
    ''' </summary>
    Sub Main(args As String())
        Dim orderId As Integer = CInt(args(1))
        Dim code As Integer
        ' Setting Url points the proxy at the given address in place of the one it was built with.
        Dim blocking As New localhost.NWOrdersWS() With {.Url = args(0)}
        Console.WriteLine("Blocking calls through SQLXMLClient.localhost")
        Show("spOrder1RawXML", blocking.spOrder1RawXML(orderId))
        Show("spOrder1NestedXML", blocking.spOrder1NestedXML(orderId))
        Show("spOrder2RawXML", blocking.spOrder2RawXML(orderId))
        Show("spOrder2NestedXML", blocking.spOrder2NestedXML(orderId))
        ' Array elements are evaluated left to right, so code is read after the call has set it
        ' through its ByRef parameter. The same variable is reused by every DS call.
        Show("spOrder2NestedDS", {blocking.spOrder2NestedDS(orderId, code), code})
        Show("spInfoPathDS", {blocking.spInfoPathDS(orderId, code), code})

        Dim async As New NWOrdersWS.NWOrdersWS() With {.Url = args(0)}
        Console.WriteLine("Begin/End calls through SQLXMLClient.NWOrdersWS")
        ' Each Begin has no callback or state, and End waits for the reply, so these calls still
        ' run one after another.
        Show("spOrder1RawXML", async.EndspOrder1RawXML(async.BeginspOrder1RawXML(orderId, Nothing, Nothing)))
        Show("spOrder1NestedXML", async.EndspOrder1NestedXML(async.BeginspOrder1NestedXML(orderId, Nothing, Nothing)))
        Show("spOrder2RawXML", async.EndspOrder2RawXML(async.BeginspOrder2RawXML(orderId, Nothing, Nothing)))
        Show("spOrder2NestedXML", async.EndspOrder2NestedXML(async.BeginspOrder2NestedXML(orderId, Nothing, Nothing)))
        Show("spOrder2NestedDS", {async.EndspOrder2NestedDS(async.BeginspOrder2NestedDS(orderId, Nothing, Nothing), code), code})
        Show("spInfoPathDS", {async.EndspInfoPathDS(async.BeginspInfoPathDS(orderId, Nothing, Nothing), code), code})
    End Sub

    ''' <summary>
    ''' results mixes XmlNode rows or trees, a DataSet, Integer return codes and SqlMessage objects
    ''' from either proxy.
    ''' </summary>
    Private Sub Show(operation As String, results As Object())
        Console.WriteLine("  " & operation)
        For Each item As Object In results
            If TypeOf item Is XmlNode Then
                Console.WriteLine("    XmlNode: " & CType(item, XmlNode).OuterXml)
            ElseIf TypeOf item Is DataSet Then
                For Each table As DataTable In CType(item, DataSet).Tables
                    For Each row As DataRow In table.Rows
                        Console.WriteLine("    DataSet {0}: {1}", table.TableName, String.Join(", ", row.ItemArray))
                    Next
                Next
            ElseIf TypeOf item Is Integer Then
                Console.WriteLine("    Integer: {0}", item)
            Else
                ' item is an Object, so Message, Number and Procedure are looked up late-bound.
                ' This lets one line print the SqlMessage type of either proxy.
                Console.WriteLine("    SqlMessage: {0} (number {1}, procedure {2})", item.Message, item.Number, item.Procedure)
            End If
        Next
    End Sub

End Module

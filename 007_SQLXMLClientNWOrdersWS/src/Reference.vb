' A SOAP client for a web service at a local endpoint that runs order queries keyed by an integer
' order ID. Each operation comes in three forms: a blocking call through Invoke, and a Begin/End
' pair through BeginInvoke and EndInvoke, where the End call must get the IAsyncResult its Begin
' call returned. Four operations return an untyped Object array. The XmlSerializer fills each
' element of that array as an XmlNode, DataSet, SqlMessage or Integer, chosen by the element's
' name in the SqlResultStream namespace. The other two return a DataSet plus an integer through a
' ByRef parameter, and SqlMessage holds the fields of a message item in such an array.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' DebuggerStepThrough makes the debugger step over these members. The binding attribute names the
''' WSDL binding and namespace that every operation below is matched against.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="SXSBinding", [Namespace]:="http://localhost/NWOrdersWS/NWOrdersWS")>  _
Public Class NWOrdersWS
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Callers can assign Url again after construction to point the same proxy at another host;
    ''' each later call uses the current value.
    ''' </summary>
    Public Sub New()
        MyBase.New
        Me.Url = "http://localhost/NWOrdersWS/NWOrdersWS"
    End Sub
    
    ''' <summary>
    ''' Document/literal wrapped style sends OrderID as a child element of a wrapper named after the
    ''' operation, and sends the SOAPAction URI given here. The return array maps items by element
    ''' name: SqlXml to XmlNode, SqlRowSet to DataSet, an element of type SqlMessage to SqlMessage,
    ''' and SqlResultCode to Integer. Callers therefore test each element, for example with TypeOf
    ''' item Is DataSet.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localhost/NWOrdersWS/NWOrdersWS/spOrder1RawXML", RequestNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder1RawXML(ByVal OrderID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
        ' Invoke raises a SoapException when the service answers with a fault. Otherwise
        ' results(0) holds the deserialized return element, which is cast to Object().
        Dim results() As Object = Me.Invoke("spOrder1RawXML", New Object() {OrderID})
        Return CType(results(0),Object())
    End Function
    
    ''' <summary>
    ''' Returns at once; the callback runs when the response arrives, and asyncState comes back as
    ''' the IAsyncResult's AsyncState.
    ''' </summary>
    Public Function BeginspOrder1RawXML(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spOrder1RawXML", New Object() {OrderID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' EndInvoke blocks until the request started by the matching Begin call has finished. It
    ''' rethrows any fault or transport error from that request, then unpacks the result the same
    ''' way as the blocking call.
    ''' </summary>
    Public Function EndspOrder1RawXML(ByVal asyncResult As System.IAsyncResult) As Object()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Object())
    End Function
    
    ''' <summary>
    ''' Same four item mappings as spOrder1RawXML, listed in a different order. The type is chosen
    ''' by element name, so a response reads the same either way.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localhost/NWOrdersWS/NWOrdersWS/spOrder1NestedXML", RequestNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder1NestedXML(ByVal OrderID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
        ' Only OrderID is sent; the wrapper element name comes from the operation name string
        ' passed here.
        Dim results() As Object = Me.Invoke("spOrder1NestedXML", New Object() {OrderID})
        Return CType(results(0),Object())
    End Function
    
    Public Function BeginspOrder1NestedXML(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spOrder1NestedXML", New Object() {OrderID}, callback, asyncState)
    End Function
    
    Public Function EndspOrder1NestedXML(ByVal asyncResult As System.IAsyncResult) As Object()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Object())
    End Function
    
    ''' <summary>
    ''' Same request shape and result array mapping as spOrder1RawXML, under a different SOAPAction
    ''' and operation name.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localhost/NWOrdersWS/NWOrdersWS/spOrder2RawXML", RequestNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder2RawXML(ByVal OrderID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
        Dim results() As Object = Me.Invoke("spOrder2RawXML", New Object() {OrderID})
        Return CType(results(0),Object())
    End Function
    
    Public Function BeginspOrder2RawXML(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spOrder2RawXML", New Object() {OrderID}, callback, asyncState)
    End Function
    
    Public Function EndspOrder2RawXML(ByVal asyncResult As System.IAsyncResult) As Object()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Object())
    End Function
    
    ''' <summary>
    ''' Same request and result mapping as the other raw and nested operations, with the item
    ''' attributes in yet another order.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localhost/NWOrdersWS/NWOrdersWS/spOrder2NestedXML", RequestNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder2NestedXML(ByVal OrderID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
        Dim results() As Object = Me.Invoke("spOrder2NestedXML", New Object() {OrderID})
        Return CType(results(0),Object())
    End Function
    
    Public Function BeginspOrder2NestedXML(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spOrder2NestedXML", New Object() {OrderID}, callback, asyncState)
    End Function
    
    Public Function EndspOrder2NestedXML(ByVal asyncResult As System.IAsyncResult) As Object()
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Object())
    End Function
    
    ''' <summary>
    ''' Unlike the array operations, this response has two parts: a DataSet and an integer that is
    ''' handed back through the ByRef returnValue.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localhost/NWOrdersWS/NWOrdersWS/spOrder2NestedDS", RequestNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder2NestedDS(ByVal OrderID As Integer, ByRef returnValue As Integer) As System.Data.DataSet
        ' results(0) is the DataSet return element and results(1) the integer output element, in
        ' the order the response parts are declared.
        Dim results() As Object = Me.Invoke("spOrder2NestedDS", New Object() {OrderID})
        ' returnValue is assigned before the DataSet cast, so the caller's variable is already
        ' overwritten if that cast throws.
        returnValue = CType(results(1),Integer)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' The integer output is not part of the Begin call; it is only available from
    ''' EndspOrder2NestedDS.
    ''' </summary>
    Public Function BeginspOrder2NestedDS(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spOrder2NestedDS", New Object() {OrderID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Pairs with BeginspOrder2NestedDS and fills returnValue from results(1), exactly as the
    ''' blocking call does.
    ''' </summary>
    Public Function EndspOrder2NestedDS(ByVal asyncResult As System.IAsyncResult, ByRef returnValue As Integer) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        returnValue = CType(results(1),Integer)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Same two-part response as spOrder2NestedDS: a DataSet as the return value and an integer in
    ''' returnValue.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://localhost/NWOrdersWS/NWOrdersWS/spInfoPathDS", RequestNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://localhost/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spInfoPathDS(ByVal OrderID As Integer, ByRef returnValue As Integer) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("spInfoPathDS", New Object() {OrderID})
        returnValue = CType(results(1),Integer)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' As with the other Begin methods, returnValue is left for the matching End call.
    ''' </summary>
    Public Function BeginspInfoPathDS(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spInfoPathDS", New Object() {OrderID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Must get the IAsyncResult from BeginspInfoPathDS; the integer output is read from results(1)
    ''' before the DataSet is returned.
    ''' </summary>
    Public Function EndspInfoPathDS(ByVal asyncResult As System.IAsyncResult, ByRef returnValue As Integer) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        returnValue = CType(results(1),Integer)
        Return CType(results(0),System.Data.DataSet)
    End Function
End Class

''' <summary>
''' Deserialized from SqlMessage items in the result arrays. Each public field maps to a child
''' element of the same name in this type namespace.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlMessage")>  _
Public Class SqlMessage
    
    ''' <summary>
    ''' Bracketed because Class is a Visual Basic keyword; the element it reads is still named
    ''' Class.
    ''' </summary>
    Public [Class] As Integer
    
    Public LineNumber As Integer
    
    ''' <summary>
    ''' Message text of the item, with Procedure, Server and Source naming where it came from as the
    ''' service reports them.
    ''' </summary>
    Public Message As String
    
    Public Number As Integer
    
    Public Procedure As String
    
    Public Server As String
    
    Public Source As String
    
    Public State As Integer
    
    ''' <summary>
    ''' Read from an XML attribute in the types namespace, not from a child element like the fields
    ''' above.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types")>  _
    Public IsNested As Boolean
    
    ''' <summary>
    ''' The serializer sets this to True when the IsNested attribute is present while reading. When
    ''' it is False, IsNested is left out while writing, so a default False can't be told apart from
    ''' a missing attribute without this flag.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public IsNestedSpecified As Boolean
End Class

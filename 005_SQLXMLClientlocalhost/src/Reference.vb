' Client proxy for a SOAP web service that looks up orders. Each web method has a blocking call
' and a Begin/End pair for asynchronous use, and all of them go through the Invoke, BeginInvoke
' and EndInvoke methods inherited from SoapHttpClientProtocol. Every request carries one OrderID
' integer, sent in document/literal wrapped form. Four methods return an untyped array whose
' elements XmlSerializer builds as XmlNode, SqlMessage, Integer or DataSet according to each
' element's name. Two return a DataSet plus an integer passed back through a ByRef argument. A
' Begin call must be finished by the matching End call on the same instance, given the
' IAsyncResult that Begin returned.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' The binding attribute ties these methods to one named binding of the service. The instance holds
''' the endpoint, so one object can be reused for many calls to the same host.
''' </summary>
<System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="SXSBinding", [Namespace]:="http://sqlserver.example/NWOrdersWS/NWOrdersWS"),  _
 System.Diagnostics.DebuggerStepThroughAttribute()>  _
Public Class NWOrdersWS
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        ' Invoke reads Url at call time, so a caller can assign a different address after
        ' construction to reach another host without changing this class.
        Me.Url = "http://sqlserver.example/NWOrdersWS/NWOrdersWS"
    End Sub
    
    ''' <summary>
    ''' Wrapped style means the request element is named after the method and holds an OrderID
    ''' child. The four XmlArrayItem attributes on the return type tell XmlSerializer which type to
    ''' create for each child element. That lets the returned array mix types in whatever order the
    ''' server sends them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlserver.example/NWOrdersWS/NWOrdersWS/spOrder1RawXML", RequestNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder1RawXML(ByVal OrderID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
        ' Invoke returns one slot for each return or out value, and slot 0 holds the mixed array.
        ' For example, a response with an SqlXml element followed by an SqlResultCode element
        ' becomes {XmlNode, Integer}. Callers must check each element's type, for instance TypeOf
        ' item Is SqlMessage, before they use it.
        Dim results() As Object = Me.Invoke("spOrder1RawXML", New Object() {OrderID})
        Return CType(results(0),Object())
    End Function
    
    ''' <summary>
    ''' Sends the same request as spOrder1RawXML without blocking. The callback runs when the
    ''' response arrives, and asyncState comes back unchanged as the AsyncState of the returned
    ''' IAsyncResult.
    ''' </summary>
    Public Function BeginspOrder1RawXML(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spOrder1RawXML", New Object() {OrderID}, callback, asyncState)
    End Function
    
    Public Function EndspOrder1RawXML(ByVal asyncResult As System.IAsyncResult) As Object()
        ' If the call has not finished, EndInvoke blocks until it does. It rethrows any SOAP fault
        ' or transport error from the call, and it returns the same slot layout as the blocking
        ' Invoke.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Object())
    End Function
    
    ''' <summary>
    ''' Same request and result shape as spOrder1RawXML but sent under a different SOAP action. The
    ''' accepted item types are identical, so callers can share the code that walks the returned
    ''' elements.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlserver.example/NWOrdersWS/NWOrdersWS/spOrder1NestedXML", RequestNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder1NestedXML(ByVal OrderID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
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
    ''' The item attributes are listed in a different order here, but XmlSerializer matches elements
    ''' by name and type. The order of the attribute list therefore does not change what the array
    ''' contains.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlserver.example/NWOrdersWS/NWOrdersWS/spOrder2RawXML", RequestNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder2RawXML(ByVal OrderID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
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
    ''' Accepts the same four item kinds as the other array-returning methods, so the returned
    ''' elements need the same type checks.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlserver.example/NWOrdersWS/NWOrdersWS/spOrder2NestedXML", RequestNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder2NestedXML(ByVal OrderID As Integer) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false),  _
     System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultStream", IsNullable:=false)> Object()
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
    ''' Unlike the array methods, this response has a typed DataSet result and a separate integer
    ''' return value. The integer cannot share the function's return, so it is passed back through
    ''' the ByRef returnValue argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlserver.example/NWOrdersWS/NWOrdersWS/spOrder2NestedDS", RequestNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spOrder2NestedDS(ByVal OrderID As Integer, ByRef returnValue As Integer) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("spOrder2NestedDS", New Object() {OrderID})
        ' Slot 1 of the results holds the return value element, and slot 0 holds the DataSet. The
        ' copy to returnValue happens before the function returns, so the caller's variable is set
        ' whenever the call completes without an exception.
        returnValue = CType(results(1),Integer)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' No ByRef argument here, because the return value is not known until the response arrives. It
    ''' is delivered by EndspOrder2NestedDS instead.
    ''' </summary>
    Public Function BeginspOrder2NestedDS(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spOrder2NestedDS", New Object() {OrderID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Reads the same two slots as the blocking version. Slot 1 goes to returnValue and slot 0
    ''' becomes the returned DataSet.
    ''' </summary>
    Public Function EndspOrder2NestedDS(ByVal asyncResult As System.IAsyncResult, ByRef returnValue As Integer) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        returnValue = CType(results(1),Integer)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Same result layout as spOrder2NestedDS: a DataSet in slot 0 and an integer return value in
    ''' slot 1, which is copied into the ByRef argument.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sqlserver.example/NWOrdersWS/NWOrdersWS/spInfoPathDS", RequestNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", ResponseNamespace:="http://sqlserver.example/NWOrdersWS/NWOrdersWS", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function spInfoPathDS(ByVal OrderID As Integer, ByRef returnValue As Integer) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("spInfoPathDS", New Object() {OrderID})
        returnValue = CType(results(1),Integer)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    Public Function BeginspInfoPathDS(ByVal OrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("spInfoPathDS", New Object() {OrderID}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Finishes a call started by BeginspInfoPathDS and unpacks the two slots in the same way as
    ''' the blocking version.
    ''' </summary>
    Public Function EndspInfoPathDS(ByVal asyncResult As System.IAsyncResult, ByRef returnValue As Integer) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        returnValue = CType(results(1),Integer)
        Return CType(results(0),System.Data.DataSet)
    End Function
End Class

''' <summary>
''' Holds one message element that can appear among the items of the array-returning methods.
''' XmlSerializer maps each public field to a child element of the same name in the message
''' namespace.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlMessage")>  _
Public Class SqlMessage
    
    ''' <summary>
    ''' Class and Procedure are bracketed because they are Visual Basic keywords. The brackets do
    ''' not change the element names used in the XML.
    ''' </summary>
    Public [Class] As Integer
    
    Public LineNumber As Integer
    
    Public Message As String
    
    Public Number As Integer
    
    Public [Procedure] As String
    
    Public Server As String
    
    Public Source As String
    
    Public State As Integer
    
    ''' <summary>
    ''' IsNested is read from and written to an XML attribute in a separate namespace, not a child
    ''' element like the other fields.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types")>  _
    Public IsNested As Boolean
    
    ''' <summary>
    ''' Follows the XmlSerializer Specified convention. After deserialization it is True only if the
    ''' IsNested attribute was present, so False here means the attribute was missing rather than
    ''' false. On serialization, IsNested is written only when this field is True. XmlIgnore keeps
    ''' the field itself out of the XML.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public IsNestedSpecified As Boolean
End Class

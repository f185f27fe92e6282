' Gives callers typed access to a remote SOAP service. The Alpha class is a client proxy whose
' operations each send six nillable text arguments and get back a mixed array of result items, and
' SqlMessage is the shape that one kind of those items is read into. Every synchronous method
' hands its arguments to the inherited Invoke, which serializes them according to the attributes
' on that method, posts them to Url and deserializes the reply. Each Begin/End pair does the same
' work split across two calls. The constructor fixes the endpoint that all operations share, so
' Url is settled before any call is made.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AlphaLocal
    
    ''' <summary>
    ''' The binding name and namespace tie every operation below to one service contract.
    ''' DebuggerStepThrough makes the debugger step over these members, and the designer category
    ''' keeps the class opening as code rather than on a design surface.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="SXSBinding", [Namespace]:="http://miralix.ws/SQLXML/Alpha"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Alpha
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Url is shared by all operations, so reassigning it after construction redirects every
        ''' later call on this instance, whether synchronous or asynchronous.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The appSettings key SqlXml3.AlphaLocal.Alpha gives the endpoint; without it the
            ' default address stays. Url can still be assigned before the first call.
            Me.Url = "http://miralix.ws/SQLXML/Alpha"
            Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("SqlXml3.AlphaLocal.Alpha")
            If Not (urlSetting Is Nothing) Then Me.Url = urlSetting
        End Sub
        
        ''' <summary>
        ''' Each operation here is document/literal and wrapped: the six Cat arguments travel as
        ''' child elements of one request element named after the operation. IsNullable lets a
        ''' Nothing argument go out as an explicit nil element instead of being dropped. The return
        ''' attributes map four element names in the result-stream namespace to DataSet, XmlNode,
        ''' Integer and SqlMessage, so one returned array can mix those types. The serializer picks
        ''' each item's type by its element name, so the order in which the attributes are listed
        ''' has no effect.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/SQLXML/Alpha/GetTop10", RequestNamespace:="http://miralix.ws/SQLXML/Alpha", ResponseNamespace:="http://miralix.ws/SQLXML/Alpha", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTop10(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat3 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat4 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat5 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat6 As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false)> Object()
            ' Invoke returns the reply's values in an array whose first slot holds the return
            ' value. A SOAP fault from the server surfaces here as an exception, not as a result.
            Dim results() As Object = Me.Invoke("GetTop10", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6})
            ' With Option Strict Off this cast is checked at run time: a Nothing first slot comes
            ' back as Nothing, and a value that is not an object array throws
            ' InvalidCastException. Callers must test each item's type, for example TypeOf item Is
            ' DataSet, before using it.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Starts the same request as GetTop10 without blocking. The callback, if one is given,
        ''' runs when the reply arrives, and asyncState is carried on the returned IAsyncResult so
        ''' the caller can tell calls apart.
        ''' </summary>
        Public Function BeginGetTop10(ByVal Cat1 As String, ByVal Cat2 As String, ByVal Cat3 As String, ByVal Cat4 As String, ByVal Cat5 As String, ByVal Cat6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTop10", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Needs the IAsyncResult that BeginGetTop10 returned on this instance. It blocks until the
        ''' reply is in, and any transport or SOAP error from the call is thrown here rather than in
        ''' Begin.
        ''' </summary>
        Public Function EndGetTop10(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Unwraps the reply the same way as the synchronous form: it takes the first slot and
            ' casts it to an object array.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Identical in shape to GetTop10; only the SOAP action and the operation element name
        ''' differ, so what comes back is decided by the server-side operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/SQLXML/Alpha/GetTop25", RequestNamespace:="http://miralix.ws/SQLXML/Alpha", ResponseNamespace:="http://miralix.ws/SQLXML/Alpha", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTop25(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat3 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat4 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat5 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat6 As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false)> Object()
            ' Invoke looks up the proxy method by this name to read its SOAP attributes, so the
            ' string must match the method name; renaming one without the other breaks the call.
            Dim results() As Object = Me.Invoke("GetTop25", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Arguments are packed in the same order as GetTop25's parameters, which is the order the
        ''' serializer writes them into the request.
        ''' </summary>
        Public Function BeginGetTop25(ByVal Cat1 As String, ByVal Cat2 As String, ByVal Cat3 As String, ByVal Cat4 As String, ByVal Cat5 As String, ByVal Cat6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTop25", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes BeginGetTop25. The IAsyncResult already records which operation was started,
        ''' so no operation name is passed here.
        ''' </summary>
        Public Function EndGetTop25(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Follows the same pattern for the GetTop50 operation: six nillable Cat elements go out,
        ''' and a mixed array of row sets, XML fragments, result codes and messages comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/SQLXML/Alpha/GetTop50", RequestNamespace:="http://miralix.ws/SQLXML/Alpha", ResponseNamespace:="http://miralix.ws/SQLXML/Alpha", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTop50(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat3 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat4 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat5 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat6 As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false)> Object()
            ' Arguments passed as Nothing still reach the server as nil elements, so the server,
            ' not this proxy, decides how missing categories are treated.
            Dim results() As Object = Me.Invoke("GetTop50", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6})
            Return CType(results(0),Object())
        End Function
        
        Public Function BeginGetTop50(ByVal Cat1 As String, ByVal Cat2 As String, ByVal Cat3 As String, ByVal Cat4 As String, ByVal Cat5 As String, ByVal Cat6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTop50", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6}, callback, asyncState)
        End Function
        
        Public Function EndGetTop50(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Follows the same pattern for the GetTop100 operation, with the same four item mappings
        ''' on the returned array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/SQLXML/Alpha/GetTop100", RequestNamespace:="http://miralix.ws/SQLXML/Alpha", ResponseNamespace:="http://miralix.ws/SQLXML/Alpha", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTop100(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat3 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat4 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat5 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat6 As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false)> Object()
            ' Blocks the calling thread until the reply arrives or the proxy's timeout ends the
            ' request with an exception.
            Dim results() As Object = Me.Invoke("GetTop100", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' This is the non-blocking start of GetTop100; pair it with EndGetTop100 to collect the
        ''' result.
        ''' </summary>
        Public Function BeginGetTop100(ByVal Cat1 As String, ByVal Cat2 As String, ByVal Cat3 As String, ByVal Cat4 As String, ByVal Cat5 As String, ByVal Cat6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTop100", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this only with a BeginGetTop100 result. It rethrows any error from the call and
        ''' then unwraps the first slot like the other End methods.
        ''' </summary>
        Public Function EndGetTop100(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
    End Class
    
    ''' <summary>
    ''' Receives one message item from a reply. XmlType places its members in their own namespace,
    ''' separate from the result-stream namespace in which the item element itself appears. It has
    ''' public fields and no logic, and each proxy namespace has its own copy, so the two SqlMessage
    ''' classes are distinct types.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlMessage")>  _
    Public Class SqlMessage
        ''' <summary>
        ''' The brackets escape the keyword Class so that the field, and the XML element it maps to,
        ''' keep that name.
        ''' </summary>
        Public [Class] As Integer
        
        ''' <summary>
        ''' When the reply omits the matching element, Integer fields keep 0 and String fields keep
        ''' Nothing, so a 0 here cannot be told apart from an absent value.
        ''' </summary>
        Public LineNumber As Integer
        
        Public Message As String
        
        Public Number As Integer
        
        Public Procedure As String
        
        Public Server As String
        
        Public Source As String
        
        Public State As Integer
        
        ''' <summary>
        ''' Read and written as an XML attribute rather than an element, in the types namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types")>  _
        Public IsNested As Boolean
        
        ''' <summary>
        ''' Follows the serializer's Specified convention. On reading, it is set True only if the
        ''' IsNested attribute was present; on writing, IsNested is emitted only while this is True.
        ''' A False IsNested with this field False therefore means the attribute was absent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public IsNestedSpecified As Boolean
    End Class
    
End Namespace

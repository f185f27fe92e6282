' Provides a second, separately named SOAP client proxy for the same service contract. It has the
' same four operations, each with a blocking form and a Begin/End asynchronous pair, and its own
' SqlMessage type for message items in replies. Each operation passes six nillable text arguments
' through the inherited Invoke machinery, which builds the request from the method's attributes,
' sends it to Url and turns the reply into an object array. It reads its endpoint from its own
' appSettings key, so it can point somewhere other than the AlphaLocal proxy while sharing the
' same default.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace AlphaRemote
    
    ''' <summary>
    ''' Declares the same binding name and namespace as the AlphaLocal proxy, so both classes speak
    ''' one contract. The debugger steps over these members, and the class opens as code rather than
    ''' in a designer.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="SXSBinding", [Namespace]:="http://miralix.ws/SQLXML/Alpha"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Alpha
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Every operation on an instance sends to the Url set here, so assigning a new Url later
        ''' affects all subsequent requests from that instance.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The appSettings key SqlXml3.AlphaRemote.Alpha gives the endpoint; without it the
            ' default address stays. Url can still be assigned before the first call.
            Me.Url = "http://miralix.ws/SQLXML/Alpha"
            Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("SqlXml3.AlphaRemote.Alpha")
            If Not (urlSetting Is Nothing) Then Me.Url = urlSetting
        End Sub
        
        ''' <summary>
        ''' This is a wrapped document/literal call: the request element carries one child per Cat
        ''' argument, and a Nothing argument is sent as a nil element. The reply array may hold
        ''' XmlNode, SqlMessage, Integer and DataSet items, chosen per item by element name in the
        ''' result-stream namespace. The attribute order listed here differs from the AlphaLocal
        ''' proxy without any effect on how items are read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/SQLXML/Alpha/GetTop10", RequestNamespace:="http://miralix.ws/SQLXML/Alpha", ResponseNamespace:="http://miralix.ws/SQLXML/Alpha", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTop10(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat3 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat4 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat5 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat6 As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false)> Object()
            ' The first slot of Invoke's result is the operation's return value. A server fault
            ' arrives as a thrown exception instead.
            Dim results() As Object = Me.Invoke("GetTop10", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6})
            ' This late-bound cast yields Nothing for a Nothing slot and throws
            ' InvalidCastException for a non-array, so callers must check each returned item's
            ' type themselves.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Returns at once with an IAsyncResult. The optional callback fires on completion, and
        ''' asyncState rides along on that result for the caller's use.
        ''' </summary>
        Public Function BeginGetTop10(ByVal Cat1 As String, ByVal Cat2 As String, ByVal Cat3 As String, ByVal Cat4 As String, ByVal Cat5 As String, ByVal Cat6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTop10", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Waits for the call started by BeginGetTop10 to finish. Errors from the request,
        ''' including SOAP faults, are raised here.
        ''' </summary>
        Public Function EndGetTop10(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Unwraps the reply exactly as the synchronous GetTop10 does.
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Same request and reply shape as GetTop10; only the SOAP action and the wrapper element
        ''' name select a different server operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/SQLXML/Alpha/GetTop25", RequestNamespace:="http://miralix.ws/SQLXML/Alpha", ResponseNamespace:="http://miralix.ws/SQLXML/Alpha", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTop25(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat3 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat4 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat5 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat6 As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false)> Object()
            ' The name string passed to Invoke is how the base class finds this method's SOAP
            ' metadata, so it must stay equal to the method name.
            Dim results() As Object = Me.Invoke("GetTop25", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Packs the arguments in declaration order, matching the element order of the synchronous
        ''' request.
        ''' </summary>
        Public Function BeginGetTop25(ByVal Cat1 As String, ByVal Cat2 As String, ByVal Cat3 As String, ByVal Cat4 As String, ByVal Cat5 As String, ByVal Cat6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTop25", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes only the IAsyncResult, because the pending call already knows its operation; the
        ''' reply is unwrapped like the other End methods.
        ''' </summary>
        Public Function EndGetTop25(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Uses the same shape again for GetTop50: six nillable Cat elements out, and mixed result
        ''' items back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/SQLXML/Alpha/GetTop50", RequestNamespace:="http://miralix.ws/SQLXML/Alpha", ResponseNamespace:="http://miralix.ws/SQLXML/Alpha", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTop50(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat3 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat4 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat5 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat6 As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false)> Object()
            ' Nothing arguments are still sent, as nil elements, leaving their meaning to the
            ' server.
            Dim results() As Object = Me.Invoke("GetTop50", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' This is the non-blocking start of GetTop50; EndGetTop50 must be called to obtain the
        ''' result or see any error.
        ''' </summary>
        Public Function BeginGetTop50(ByVal Cat1 As String, ByVal Cat2 As String, ByVal Cat3 As String, ByVal Cat4 As String, ByVal Cat5 As String, ByVal Cat6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTop50", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the GetTop50 reply is complete, then surfaces any failure from the call.
        ''' </summary>
        Public Function EndGetTop50(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' Uses the same shape for GetTop100, with the four item mappings listed in yet another
        ''' order, which makes no difference to how items are read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://miralix.ws/SQLXML/Alpha/GetTop100", RequestNamespace:="http://miralix.ws/SQLXML/Alpha", ResponseNamespace:="http://miralix.ws/SQLXML/Alpha", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTop100(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat1 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat2 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat3 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat4 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat5 As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal Cat6 As String) As <System.Xml.Serialization.XmlArrayItemAttribute("SqlXml", GetType(System.Xml.XmlNode), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlRowSet", GetType(System.Data.DataSet), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute("SqlResultCode", GetType(Integer), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false), System.Xml.Serialization.XmlArrayItemAttribute(GetType(SqlMessage), [Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlResultS"& _ 
                "tream", IsNullable:=false)> Object()
            ' Blocks until a reply arrives or the request times out with an exception.
            Dim results() As Object = Me.Invoke("GetTop100", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6})
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' This is the asynchronous start of GetTop100; the callback and state behave as in the
        ''' other Begin methods.
        ''' </summary>
        Public Function BeginGetTop100(ByVal Cat1 As String, ByVal Cat2 As String, ByVal Cat3 As String, ByVal Cat4 As String, ByVal Cat5 As String, ByVal Cat6 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTop100", New Object() {Cat1, Cat2, Cat3, Cat4, Cat5, Cat6}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Accepts only a result returned by BeginGetTop100. It rethrows errors from the call and
        ''' returns the unwrapped first slot.
        ''' </summary>
        Public Function EndGetTop100(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
    End Class
    
    ''' <summary>
    ''' Holds one message item from a reply, with members in their own XML namespace. This class is
    ''' a separate type from AlphaLocal.SqlMessage, so instances cannot be passed between the two
    ''' proxies without copying fields.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types/SqlMessage")>  _
    Public Class SqlMessage
        ''' <summary>
        ''' The escaped keyword keeps both the field name and its XML element name as Class.
        ''' </summary>
        Public [Class] As Integer
        
        ''' <summary>
        ''' When a reply leaves out one of these elements, the numeric field stays 0 and the string
        ''' field stays Nothing, so absence and zero look the same.
        ''' </summary>
        Public LineNumber As Integer
        
        Public Message As String
        
        Public Number As Integer
        
        Public Procedure As String
        
        Public Server As String
        
        Public Source As String
        
        Public State As Integer
        
        ''' <summary>
        ''' Mapped to an XML attribute in the types namespace rather than to a child element.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute([Namespace]:="http://schemas.microsoft.com/SQLServer/2001/12/SOAP/types")>  _
        Public IsNested As Boolean
        
        ''' <summary>
        ''' This is the serializer's presence flag for IsNested. It is set True on reading only when
        ''' the attribute appeared, and IsNested is written only while this is True, so a caller who
        ''' sets IsNested must also set this for the value to be sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public IsNestedSpecified As Boolean
    End Class
    
End Namespace

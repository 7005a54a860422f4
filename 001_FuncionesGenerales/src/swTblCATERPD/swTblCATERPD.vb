' Client proxy that forwards calls to a remote SOAP web service and returns its replies. It packs
' the arguments and unpacks the reply, and does no other work. Each operation has three members: a
' blocking call, a Begin member that starts the same request without waiting, and an End member
' that takes the IAsyncResult from Begin and collects the reply. The blocking and End members both
' read the reply from slot 0 of the returned object array and cast it to the declared type. The
' only state is the endpoint Url set by the constructor, which every call on the instance uses.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel

Namespace swTblCATERPD

''' <summary>
''' The binding name and namespace here share one namespace with the SOAP action strings on each
''' method below, so they must stay consistent with what the server publishes. DebuggerStepThrough
''' makes the debugger step over these members.
''' </summary>
<DesignerCategoryAttribute("code"), DebuggerStepThroughAttribute(), System.Web.Services.WebServiceBindingAttribute(Name:="swTblCATERPDSoap", [Namespace]:="http://tempuri.org/swTblCATERPD/Service1")> _
Public Class swTblCATERPD
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        ' The endpoint is fixed at construction. To target another host, set Url on the instance
        ' before the first call, because every Invoke and BeginInvoke reads it.
        Me.Url = "http://localhost/SIA_NET/ServiciosWeb/swTblCATERPD/swTblCATERPD.asmx"
    End Sub
    
    ''' <summary>
    ''' Document/literal with the Bare parameter style sends each argument as its own element in the
    ''' SOAP body, not wrapped in one method element, so the server must expect the same layout.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCATERPD/Service1/SWGetDetalleCatalogos", RequestNamespace:="http://tempuri.org/swTblCATERPD/Service1", ResponseNamespace:="http://tempuri.org/swTblCATERPD/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWGetDetalleCatalogos(ByVal EsquemaSP As String, ByVal EsquemaDatos As String, ByVal Numero_Cia As String, ByVal IndiceCabecero As String, ByVal IndiceDetalle As String) As System.Data.DataSet
        ' The name passed to Invoke selects the method that carries the matching SOAP attribute.
        ' The array must list the arguments in the order of this method's parameter list, because
        ' Invoke serializes them by position against that list.
        Dim results() As Object = Me.Invoke("SWGetDetalleCatalogos", New Object() {EsquemaSP, EsquemaDatos, Numero_Cia, IndiceCabecero, IndiceDetalle})
        ' The reply's single value is at index 0. A missing value casts to Nothing, so callers
        ' should check the result before reading its tables.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Starts the same request without blocking. The callback runs when the reply arrives, and
    ''' asyncState comes back through the IAsyncResult, which the caller then passes to
    ''' EndSWGetDetalleCatalogos.
    ''' </summary>
    Public Function BeginSWGetDetalleCatalogos(ByVal EsquemaSP As String, ByVal EsquemaDatos As String, ByVal Numero_Cia As String, ByVal IndiceCabecero As String, ByVal IndiceDetalle As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWGetDetalleCatalogos", New Object() {EsquemaSP, EsquemaDatos, Numero_Cia, IndiceCabecero, IndiceDetalle}, callback, asyncState)
    End Function
    
    Public Function EndSWGetDetalleCatalogos(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        ' EndInvoke waits if the request is still running. Any SOAP fault or transport error from
        ' the request is raised here, not in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Sends seven strings in the order shown and returns the service's reply as a string; the
    ''' service decides what that string means.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCATERPD/Service1/SWsetInsert_CATERPD", RequestNamespace:="http://tempuri.org/swTblCATERPD/Service1", ResponseNamespace:="http://tempuri.org/swTblCATERPD/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWsetInsert_CATERPD(ByVal EsquemaSP As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PINDICEH As String, ByVal PCLAVE As String, ByVal PDESCRIPCION As String, ByVal PUSUARIO As String) As String
        Dim results() As Object = Me.Invoke("SWsetInsert_CATERPD", New Object() {EsquemaSP, Esquema, PNUMERO_COMPANIA, PINDICEH, PCLAVE, PDESCRIPCION, PUSUARIO})
        Return CType(results(0),String)
    End Function
    
    Public Function BeginSWsetInsert_CATERPD(ByVal EsquemaSP As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PINDICEH As String, ByVal PCLAVE As String, ByVal PDESCRIPCION As String, ByVal PUSUARIO As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWsetInsert_CATERPD", New Object() {EsquemaSP, Esquema, PNUMERO_COMPANIA, PINDICEH, PCLAVE, PDESCRIPCION, PUSUARIO}, callback, asyncState)
    End Function
    
    Public Function EndSWsetInsert_CATERPD(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Unlike the insert, this also sends pcdindiced, placed between pcdindiceh and pclave. That
    ''' position has to match in the signature, the Invoke array and the Begin overload.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCATERPD/Service1/SWSetUpdateClass_CATERPD", RequestNamespace:="http://tempuri.org/swTblCATERPD/Service1", ResponseNamespace:="http://tempuri.org/swTblCATERPD/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWSetUpdateClass_CATERPD(ByVal esquemaSP As String, ByVal esquema As String, ByVal pcdnumcia As String, ByVal pcdindiceh As String, ByVal pcdindiced As String, ByVal pclave As String, ByVal pcddescri As String, ByVal pusuario_registro As String) As String
        Dim results() As Object = Me.Invoke("SWSetUpdateClass_CATERPD", New Object() {esquemaSP, esquema, pcdnumcia, pcdindiceh, pcdindiced, pclave, pcddescri, pusuario_registro})
        Return CType(results(0),String)
    End Function
    
    Public Function BeginSWSetUpdateClass_CATERPD(ByVal esquemaSP As String, ByVal esquema As String, ByVal pcdnumcia As String, ByVal pcdindiceh As String, ByVal pcdindiced As String, ByVal pclave As String, ByVal pcddescri As String, ByVal pusuario_registro As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWSetUpdateClass_CATERPD", New Object() {esquemaSP, esquema, pcdnumcia, pcdindiceh, pcdindiced, pclave, pcddescri, pusuario_registro}, callback, asyncState)
    End Function
    
    Public Function EndSWSetUpdateClass_CATERPD(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The data set argument is serialized into the request body with the other five strings; only
    ''' a string comes back.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCATERPD/Service1/SWSetDeleteClass_CATERPD", RequestNamespace:="http://tempuri.org/swTblCATERPD/Service1", ResponseNamespace:="http://tempuri.org/swTblCATERPD/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWSetDeleteClass_CATERPD(ByVal esquemaSP As String, ByVal esquema As String, ByVal pcdnumcia As String, ByVal pcdindiceh As String, ByVal pusuario_registro As String, ByVal MiDataset As System.Data.DataSet) As String
        Dim results() As Object = Me.Invoke("SWSetDeleteClass_CATERPD", New Object() {esquemaSP, esquema, pcdnumcia, pcdindiceh, pusuario_registro, MiDataset})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' The data set is read only when the request is serialized, so do not change it while the call
    ''' is running.
    ''' </summary>
    Public Function BeginSWSetDeleteClass_CATERPD(ByVal esquemaSP As String, ByVal esquema As String, ByVal pcdnumcia As String, ByVal pcdindiceh As String, ByVal pusuario_registro As String, ByVal MiDataset As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWSetDeleteClass_CATERPD", New Object() {esquemaSP, esquema, pcdnumcia, pcdindiceh, pusuario_registro, MiDataset}, callback, asyncState)
    End Function
    
    Public Function EndSWSetDeleteClass_CATERPD(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
End Class
End Namespace

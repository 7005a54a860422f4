' Client proxy for a second remote SOAP service. It covers one kind of record: a read by key,
' insert, update, delete, and a read that also takes several catalog-key strings. As in the other
' proxy, each operation has a blocking member and a Begin/End pair, and both the blocking and End
' members cast the value at index 0 of the reply array. Arguments travel in a fixed positional
' order, and the endpoint Url chosen in the constructor is the only state an instance holds,
' shared by all its calls. Delete returns an Integer, while insert and update return strings.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.ComponentModel

Namespace swTblCLASE_PERSONAS

''' <summary>
''' The binding name and namespace share one service namespace with the SOAP action URIs on each
''' method, so all of them must stay aligned with the server's description.
''' </summary>
<DesignerCategoryAttribute("code"), DebuggerStepThroughAttribute(), System.Web.Services.WebServiceBindingAttribute(Name:="swTblCLASE_PERSONASSoap", [Namespace]:="http://tempuri.org/swTblCLASE_PERSONAS/Service1")> _
Public Class swTblCLASE_PERSONAS
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    Public Sub New()
        MyBase.New
        ' Default endpoint. To reach another server, assign Url after construction and before any
        ' call starts.
        Me.Url = "http://localhost/SIA_NET/ServiciosWeb/swTblCLASE_PERSONAS/swTblCLASE_PERSONAS.asmx"
    End Sub
    
    ''' <summary>
    ''' Reads by company, object type, object number and instance. Every key travels as a string, so
    ''' the caller does any number formatting before the call.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCLASE_PERSONAS/Service1/SWget_Clase_Personas", RequestNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", ResponseNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWget_Clase_Personas(ByVal EsquemaSp As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PINSTANCIA_OBJETO_PERSONAS As String) As System.Data.DataSet
        ' The array must list the arguments in the same order as this method's parameter list,
        ' because Invoke serializes them by position against that list; swapping two entries sends
        ' each value under the other's name.
        Dim results() As Object = Me.Invoke("SWget_Clase_Personas", New Object() {EsquemaSp, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS})
        ' A missing result casts to Nothing, so check the result before touching Tables.
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the read above. Pass the returned IAsyncResult to
    ''' EndSWget_Clase_Personas to get the data set; the callback and asyncState are handed to
    ''' BeginInvoke unchanged.
    ''' </summary>
    Public Function BeginSWget_Clase_Personas(ByVal EsquemaSp As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PINSTANCIA_OBJETO_PERSONAS As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWget_Clase_Personas", New Object() {EsquemaSp, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS}, callback, asyncState)
    End Function
    
    Public Function EndSWget_Clase_Personas(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        ' EndInvoke blocks until the reply arrives. Any SOAP fault or transport error from the
        ' request is raised here, not in the Begin call.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Insert sends 18 strings and has no instance argument, unlike the update. The date of birth
    ''' goes as a string, so its format is whatever the caller produces.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCLASE_PERSONAS/Service1/SWset_Insert_Clase_Personas", RequestNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", ResponseNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWset_Insert_Clase_Personas(ByVal EsquemaSP As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PAPELLIDO_PATERNO As String, ByVal PAPELLIDO_MATERNO As String, ByVal PNOMBRE As String, ByVal PESTADO_CIVIL As String, ByVal PREGIMEN_EST_CIVIL As String, ByVal PFECHA_NACIMIENTO As String, ByVal PRFC As String, ByVal PCURP As String, ByVal PCEDULA_PROFESIONAL As String, ByVal PACTIVIDAD As String, ByVal PE_MAIL As String, ByVal PTIPO_PERSONA As String, ByVal PUSUARIO_REGISTRO As String) As String
        ' This array repeats the parameter list in full. When a field is added, it must go in at
        ' the same position here, in the signature, and in the Begin overload's array.
        Dim results() As Object = Me.Invoke("SWset_Insert_Clase_Personas", New Object() {EsquemaSP, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PAPELLIDO_PATERNO, PAPELLIDO_MATERNO, PNOMBRE, PESTADO_CIVIL, PREGIMEN_EST_CIVIL, PFECHA_NACIMIENTO, PRFC, PCURP, PCEDULA_PROFESIONAL, PACTIVIDAD, PE_MAIL, PTIPO_PERSONA, PUSUARIO_REGISTRO})
        Return CType(results(0),String)
    End Function
    
    Public Function BeginSWset_Insert_Clase_Personas(ByVal EsquemaSP As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PAPELLIDO_PATERNO As String, ByVal PAPELLIDO_MATERNO As String, ByVal PNOMBRE As String, ByVal PESTADO_CIVIL As String, ByVal PREGIMEN_EST_CIVIL As String, ByVal PFECHA_NACIMIENTO As String, ByVal PRFC As String, ByVal PCURP As String, ByVal PCEDULA_PROFESIONAL As String, ByVal PACTIVIDAD As String, ByVal PE_MAIL As String, ByVal PTIPO_PERSONA As String, ByVal PUSUARIO_REGISTRO As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWset_Insert_Clase_Personas", New Object() {EsquemaSP, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PAPELLIDO_PATERNO, PAPELLIDO_MATERNO, PNOMBRE, PESTADO_CIVIL, PREGIMEN_EST_CIVIL, PFECHA_NACIMIENTO, PRFC, PCURP, PCEDULA_PROFESIONAL, PACTIVIDAD, PE_MAIL, PTIPO_PERSONA, PUSUARIO_REGISTRO}, callback, asyncState)
    End Function
    
    Public Function EndSWset_Insert_Clase_Personas(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Update sends the insert's field list plus PINSTANCIA_OBJETO_PERSONAS, placed right after
    ''' PNUMERO_OBJETO_PERSONAS, for 19 strings in all. Any field shared with the insert must keep
    ''' the same relative order in both.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCLASE_PERSONAS/Service1/SWset_Update_Clase_Personas", RequestNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", ResponseNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWset_Update_Clase_Personas(ByVal EsquemaSP As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PINSTANCIA_OBJETO_PERSONAS As String, ByVal PAPELLIDO_PATERNO As String, ByVal PAPELLIDO_MATERNO As String, ByVal PNOMBRE As String, ByVal PESTADO_CIVIL As String, ByVal PREGIMEN_EST_CIVIL As String, ByVal PFECHA_NACIMIENTO As String, ByVal PRFC As String, ByVal PCURP As String, ByVal PCEDULA_PROFESIONAL As String, ByVal PACTIVIDAD As String, ByVal PE_MAIL As String, ByVal PTIPO_PERSONA As String, ByVal PUSUARIO_REGISTRO As String) As String
        Dim results() As Object = Me.Invoke("SWset_Update_Clase_Personas", New Object() {EsquemaSP, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS, PAPELLIDO_PATERNO, PAPELLIDO_MATERNO, PNOMBRE, PESTADO_CIVIL, PREGIMEN_EST_CIVIL, PFECHA_NACIMIENTO, PRFC, PCURP, PCEDULA_PROFESIONAL, PACTIVIDAD, PE_MAIL, PTIPO_PERSONA, PUSUARIO_REGISTRO})
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' This overload repeats the full update list ahead of callback and asyncState. It must stay in
    ''' step with the blocking member, or the asynchronous path sends values under the wrong names.
    ''' </summary>
    Public Function BeginSWset_Update_Clase_Personas(ByVal EsquemaSP As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PINSTANCIA_OBJETO_PERSONAS As String, ByVal PAPELLIDO_PATERNO As String, ByVal PAPELLIDO_MATERNO As String, ByVal PNOMBRE As String, ByVal PESTADO_CIVIL As String, ByVal PREGIMEN_EST_CIVIL As String, ByVal PFECHA_NACIMIENTO As String, ByVal PRFC As String, ByVal PCURP As String, ByVal PCEDULA_PROFESIONAL As String, ByVal PACTIVIDAD As String, ByVal PE_MAIL As String, ByVal PTIPO_PERSONA As String, ByVal PUSUARIO_REGISTRO As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWset_Update_Clase_Personas", New Object() {EsquemaSP, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS, PAPELLIDO_PATERNO, PAPELLIDO_MATERNO, PNOMBRE, PESTADO_CIVIL, PREGIMEN_EST_CIVIL, PFECHA_NACIMIENTO, PRFC, PCURP, PCEDULA_PROFESIONAL, PACTIVIDAD, PE_MAIL, PTIPO_PERSONA, PUSUARIO_REGISTRO}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Casts slot 0 to String, the same way the blocking update does.
    ''' </summary>
    Public Function EndSWset_Update_Clase_Personas(ByVal asyncResult As System.IAsyncResult) As String
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),String)
    End Function
    
    ''' <summary>
    ''' Delete takes no instance key but does take a data set, which is serialized into the request
    ''' with the six strings. It returns an Integer, not the string the insert and update return.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCLASE_PERSONAS/Service1/SWset_Delete_Clase_Personas", RequestNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", ResponseNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWset_Delete_Clase_Personas(ByVal EsquemaSP As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PUSUARIO_REGISTRO As String, ByVal MiDataset As System.Data.DataSet) As Integer
        Dim results() As Object = Me.Invoke("SWset_Delete_Clase_Personas", New Object() {EsquemaSP, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PUSUARIO_REGISTRO, MiDataset})
        ' Casting Nothing to Integer gives 0, so a reply with no value reads as zero and does not
        ' raise an error.
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' The data set is serialized only when the request is sent, so do not change it until
    ''' EndSWset_Delete_Clase_Personas returns.
    ''' </summary>
    Public Function BeginSWset_Delete_Clase_Personas(ByVal EsquemaSP As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PUSUARIO_REGISTRO As String, ByVal MiDataset As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWset_Delete_Clase_Personas", New Object() {EsquemaSP, Esquema, PNUMERO_COMPANIA, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PUSUARIO_REGISTRO, MiDataset}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Uses the same Integer cast as the blocking delete, so an empty reply also reads as 0 here.
    ''' </summary>
    Public Function EndSWset_Delete_Clase_Personas(ByVal asyncResult As System.IAsyncResult) As Integer
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),Integer)
    End Function
    
    ''' <summary>
    ''' Unlike SWget_Clase_Personas, the object keys come last here. They follow PTIPO_PERSONA, the
    ''' three PCVL_ strings and PTIPO_NOM_PERS, for eleven strings in all, and that order has to
    ''' hold in both Invoke arrays.
    ''' </summary>
    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/swTblCLASE_PERSONAS/Service1/SWget_Join_Clasepers_Y_CaterpD", RequestNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", ResponseNamespace:="http://tempuri.org/swTblCLASE_PERSONAS/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)> _
    Public Function SWget_Join_Clasepers_Y_CaterpD(ByVal EsquemaSp As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_PERSONA As String, ByVal PCVL_ACTIVIDAD As String, ByVal PCVL_ESTADO_CIVIL As String, ByVal PCVL_REGIMEN_EST_CIVIL As String, ByVal PTIPO_NOM_PERS As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PINSTANCIA_OBJETO_PERSONAS As String) As System.Data.DataSet
        Dim results() As Object = Me.Invoke("SWget_Join_Clasepers_Y_CaterpD", New Object() {EsquemaSp, Esquema, PNUMERO_COMPANIA, PTIPO_PERSONA, PCVL_ACTIVIDAD, PCVL_ESTADO_CIVIL, PCVL_REGIMEN_EST_CIVIL, PTIPO_NOM_PERS, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS})
        Return CType(results(0),System.Data.DataSet)
    End Function
    
    ''' <summary>
    ''' Non-blocking form of the read above. The eleven strings go in the same order, followed by
    ''' callback and asyncState.
    ''' </summary>
    Public Function BeginSWget_Join_Clasepers_Y_CaterpD(ByVal EsquemaSp As String, ByVal Esquema As String, ByVal PNUMERO_COMPANIA As String, ByVal PTIPO_PERSONA As String, ByVal PCVL_ACTIVIDAD As String, ByVal PCVL_ESTADO_CIVIL As String, ByVal PCVL_REGIMEN_EST_CIVIL As String, ByVal PTIPO_NOM_PERS As String, ByVal PTIPO_OBJETO_PERSONAS As String, ByVal PNUMERO_OBJETO_PERSONAS As String, ByVal PINSTANCIA_OBJETO_PERSONAS As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("SWget_Join_Clasepers_Y_CaterpD", New Object() {EsquemaSp, Esquema, PNUMERO_COMPANIA, PTIPO_PERSONA, PCVL_ACTIVIDAD, PCVL_ESTADO_CIVIL, PCVL_REGIMEN_EST_CIVIL, PTIPO_NOM_PERS, PTIPO_OBJETO_PERSONAS, PNUMERO_OBJETO_PERSONAS, PINSTANCIA_OBJETO_PERSONAS}, callback, asyncState)
    End Function
    
    ''' <summary>
    ''' Returns Nothing if the reply carries no data set, just as the blocking member does.
    ''' </summary>
    Public Function EndSWget_Join_Clasepers_Y_CaterpD(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0),System.Data.DataSet)
    End Function
End Class
End Namespace

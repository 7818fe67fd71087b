' Declares the SOAP service contract that asks an update service for its list of stations and, for
' a given title, a version string and a link. The attributes tie each method to its SOAP action,
' accept any reply action, and use XML serialization with fault support. Callers reach the service
' through a WCF client or channel built on this interface.
Option Strict On
Option Explicit On


Namespace UpdateService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://203.0.113.20:8085/", ConfigurationName:="UpdateService.WebServiceSoap")>  _
    Public Interface WebServiceSoap
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://203.0.113.20:8085/Stations", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Stations() As Stations()
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://203.0.113.20:8085/Get_Version", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Get_Version(ByVal Title As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://203.0.113.20:8085/Get_Link", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Get_Link(ByVal Title As String) As String
    End Interface
End Namespace

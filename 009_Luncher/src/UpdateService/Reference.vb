' Client proxy for a SOAP web service with three operations: fetching a station list, and looking
' up a version string and a link string by title. Stations is the data record that XmlSerializer
' fills from responses, and each of its setters stores the value and then raises PropertyChanged
' so that bound views can refresh. WebServiceSoap defines the operations, and WebServiceSoapClient
' builds a channel through ClientBase and forwards each call to it unchanged.
' WebServiceSoapChannel joins the contract with IClientChannel for callers that create channels
' themselves.
Option Strict On
Option Explicit On


Namespace UpdateService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://updates.example:8085/")>  _
    Public Class Stations
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing fields hold whatever the serializer or a caller assigns, with no validation; the
        ''' height and coordinates stay as text, so any numeric parsing is left to the consumer.
        ''' </summary>
        Private wMOCodeField As String
        
        Private iKAOCodeField As String
        
        Private nameField As String
        
        Private provinceIDField As String
        
        Private gPSHeightField As String
        
        Private gPSLngField As String
        
        Private gPSLatField As String
        
        Private centerField As Boolean
        
        ''' <summary>
        ''' Order fixes the element sequence XmlSerializer reads and writes, so renumbering or
        ''' reordering these attributes changes the expected payload layout.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property WMOCode() As String
            Get
                Return Me.wMOCodeField
            End Get
            Set
                Me.wMOCodeField = value
                ' The event fires on every assignment, even when the new value equals the old one,
                ' so listeners may see repeated notifications.
                Me.RaisePropertyChanged("WMOCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property IKAOCode() As String
            Get
                Return Me.iKAOCodeField
            End Get
            Set
                Me.iKAOCodeField = value
                Me.RaisePropertyChanged("IKAOCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("Name")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property ProvinceID() As String
            Get
                Return Me.provinceIDField
            End Get
            Set
                Me.provinceIDField = value
                Me.RaisePropertyChanged("ProvinceID")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property GPSHeight() As String
            Get
                Return Me.gPSHeightField
            End Get
            Set
                Me.gPSHeightField = value
                Me.RaisePropertyChanged("GPSHeight")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property GPSLng() As String
            Get
                Return Me.gPSLngField
            End Get
            Set
                Me.gPSLngField = value
                Me.RaisePropertyChanged("GPSLng")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property GPSLat() As String
            Get
                Return Me.gPSLatField
            End Get
            Set
                Me.gPSLatField = value
                Me.RaisePropertyChanged("GPSLat")
            End Set
        End Property
        
        ''' <summary>
        ''' Center is the only non-string member; if the element is absent from a response, it keeps
        ''' the Boolean default of False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Center() As Boolean
            Get
                Return Me.centerField
            End Get
            Set
                Me.centerField = value
                Me.RaisePropertyChanged("Center")
            End Set
        End Property
        
        ''' <summary>
        ''' Raised with the property name after each setter stores its value, for
        ''' INotifyPropertyChanged consumers such as data binding.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the implicit backing delegate of the event; copying it to a
            ' local first means a handler removed on another thread between the check and the call
            ' cannot cause a null reference.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' The name string must match the property name exactly, or binding listeners will
                ' ignore the notification.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://updates.example:8085/", ConfigurationName:="UpdateService.WebServiceSoap")>  _
    Public Interface WebServiceSoap
        
        ''' <summary>
        ''' Action is the SOAP action header sent for this call; ReplyAction "*" accepts any reply
        ''' action, and SupportFaults lets SOAP faults reach the caller as FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://updates.example:8085/Stations", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Stations() As Stations()
        
        ''' <summary>
        ''' Title is sent as the only request parameter, and the reply string is returned without
        ''' interpretation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://updates.example:8085/Get_Version", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Get_Version(ByVal Title As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://updates.example:8085/Get_Link", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Get_Link(ByVal Title As String) As String
    End Interface
End Namespace

Namespace UpdateService

    ''' <summary>
    ''' Lets a ChannelFactory-created channel be used both as the service contract and as a
    ''' closable, abortable client channel.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Interface WebServiceSoapChannel
        Inherits UpdateService.WebServiceSoap, System.ServiceModel.IClientChannel
    End Interface

    ''' <summary>
    ''' The proxy; New() takes the one client endpoint for contract "UpdateService.WebServiceSoap" from
    ''' the application config.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Partial Public Class WebServiceSoapClient
        Inherits System.ServiceModel.ClientBase(Of UpdateService.WebServiceSoap)
        Implements UpdateService.WebServiceSoap

        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Selects a named endpoint element from configuration, for when more than one endpoint for
        ''' this contract is configured.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Uses the supplied binding and address directly, bypassing the configuration file
        ''' entirely.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function Stations() As UpdateService.Stations() Implements UpdateService.WebServiceSoap.Stations
            ' ClientBase creates the channel on first use of Channel; transport and fault errors
            ' propagate to the caller, and a faulted client must be aborted and a new one created.
            Return MyBase.Channel.Stations
        End Function

        Public Function Get_Version(ByVal Title As String) As String Implements UpdateService.WebServiceSoap.Get_Version
            Return MyBase.Channel.Get_Version(Title)
        End Function

        Public Function Get_Link(ByVal Title As String) As String Implements UpdateService.WebServiceSoap.Get_Link
            Return MyBase.Channel.Get_Link(Title)
        End Function
    End Class
End Namespace

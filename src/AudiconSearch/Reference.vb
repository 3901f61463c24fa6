' Defines the XML data types and message contracts a WCF client uses to call a remote search web
' service. Three serializable data classes (an authentication token, a name/value key and a
' collection of keys) raise PropertyChanged from every setter through a shared helper. Four
' request classes each put the token in the SOAP header and their parameters, in a fixed order,
' inside a body wrapper element named after the operation. A caller fills a TokendeAutenticacao,
' builds a request, and for a search also builds a Colecao of Chave pairs, before WCF serializes
' it.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace AudiconSearch
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice")>  _
    Partial Public Class TokendeAutenticacao
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for IdUsuario; a Long that reads 0 until it is assigned or deserialized.
        ''' </summary>
        Private idUsuarioField As Long
        
        ''' <summary>
        ''' Backing store for InnerToken, the Guid half of the credential sent alongside the user
        ''' id.
        ''' </summary>
        Private innerTokenField As System.Guid
        
        ''' <summary>
        ''' Holds XML attributes on the token element that match no property, so they are kept
        ''' across a deserialize and serialize round trip; Nothing when there are none.
        ''' </summary>
        Private anyAttrField() As System.Xml.XmlAttribute
        
        ''' <summary>
        ''' Order 0 writes IdUsuario before InnerToken (Order 1); once one element has an Order,
        ''' XmlSerializer requires it on every element of the type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property IdUsuario() As Long
            Get
                Return Me.idUsuarioField
            End Get
            Set
                Me.idUsuarioField = value
                ' Notifies on every assignment, even one that stores the same value, so listeners
                ' also hear about sets made by XmlSerializer while deserializing.
                Me.RaisePropertyChanged("IdUsuario")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property InnerToken() As System.Guid
            Get
                Return Me.innerTokenField
            End Get
            Set
                Me.innerTokenField = value
                Me.RaisePropertyChanged("InnerToken")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlAnyAttribute collects the leftover attributes on read and writes them back on output.
        ''' </summary>
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
                Me.RaisePropertyChanged("AnyAttr")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called by each setter in this class with the property's name; Protected so derived code
        ''' can raise the same event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' PropertyChangedEvent is the hidden field VB creates for the event; copying it to a
            ' local means a handler removed on another thread between the check and the call
            ' cannot cause a NullReferenceException.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and the set completes silently.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice")>  _
    Partial Public Class Chave
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private nomeField As String
        
        Private valorField As String
        
        ''' <summary>
        ''' One key is written as a nome element followed by a valor element; both strings are sent
        ''' as given, Nothing included.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
                Me.RaisePropertyChanged("nome")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property valor() As String
            Get
                Return Me.valorField
            End Get
            Set
                Me.valorField = value
                Me.RaisePropertyChanged("valor")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice")>  _
    Partial Public Class Colecao
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing until assigned; the array is what PesquisarRequest sends as its collection of
        ''' keys.
        ''' </summary>
        Private chavesField() As Chave
        
        ''' <summary>
        ''' Items are written inside a Chaves wrapper, each as a chave element; IsNullable false
        ''' means a Nothing entry is left out rather than written as a nil element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0),  _
         System.Xml.Serialization.XmlArrayItemAttribute("chave", IsNullable:=false)>  _
        Public Property Chaves() As Chave()
            Get
                Return Me.chavesField
            End Get
            Set
                ' Only replacing the whole array raises a notification; changing an element in
                ' place or editing a Chave does not notify through Colecao.
                Me.chavesField = value
                Me.RaisePropertyChanged("Chaves")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ConsultarEstadodoServico", WrapperNamespace:="http://www.audiconsearch.com.br/webser"& _ 
        "vice", IsWrapped:=true)>  _
    Partial Public Class ConsultarEstadodoServicoRequest
        
        ''' <summary>
        ''' As a message header the token travels in the SOAP header, apart from the operation's
        ''' body parameters; every request class here carries it the same way.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice")>  _
        Public TokendeAutenticacao As TokendeAutenticacao
        
        ''' <summary>
        ''' IsWrapped puts this body member inside a ConsultarEstadodoServico element in the service
        ''' namespace.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public servico As String
        
        ''' <summary>
        ''' Leaves the header and body members Nothing; they must be set before the request is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the arguments as given, with no checks; a Nothing argument stays Nothing in the
        ''' message.
        ''' </summary>
        Public Sub New(ByVal TokendeAutenticacao As TokendeAutenticacao, ByVal servico As String)
            MyBase.New
            Me.TokendeAutenticacao = TokendeAutenticacao
            Me.servico = servico
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="RealizarConsulta", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class RealizarConsultaRequest
        
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice")>  _
        Public TokendeAutenticacao As TokendeAutenticacao
        
        ''' <summary>
        ''' The three strings go into the RealizarConsulta wrapper in Order 0, 1, 2, matching the
        ''' constructor's argument order after the token.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public chaveConsulta As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=1)>  _
        Public tipoPesquisa As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=2)>  _
        Public servico As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal TokendeAutenticacao As TokendeAutenticacao, ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String)
            MyBase.New
            Me.TokendeAutenticacao = TokendeAutenticacao
            Me.chaveConsulta = chaveConsulta
            Me.tipoPesquisa = tipoPesquisa
            Me.servico = servico
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Pesquisar", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class PesquisarRequest
        
        ''' <summary>
        ''' Same SOAP header token as the other requests, sent separately from the Pesquisar body.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice")>  _
        Public TokendeAutenticacao As TokendeAutenticacao
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public grupoServico As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=1)>  _
        Public servico As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=2)>  _
        Public tipoPesquisa As String
        
        ''' <summary>
        ''' Order 3 makes the key collection the last body element, after the three strings.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=3)>  _
        Public colecaoDeChaves As Colecao
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Unlike RealizarConsultaRequest, servico comes before tipoPesquisa here; both are
        ''' strings, so swapped arguments compile and are sent under the wrong element names.
        ''' </summary>
        Public Sub New(ByVal TokendeAutenticacao As TokendeAutenticacao, ByVal grupoServico As String, ByVal servico As String, ByVal tipoPesquisa As String, ByVal colecaoDeChaves As Colecao)
            MyBase.New
            Me.TokendeAutenticacao = TokendeAutenticacao
            Me.grupoServico = grupoServico
            Me.servico = servico
            Me.tipoPesquisa = tipoPesquisa
            Me.colecaoDeChaves = colecaoDeChaves
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ConsultarLayout", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class ConsultarLayoutRequest
        
        ''' <summary>
        ''' Token goes in the SOAP header, as in the other three requests.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice")>  _
        Public TokendeAutenticacao As TokendeAutenticacao
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public grupoServico As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=1)>  _
        Public servico As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets grupoServico then servico, the same order they take in the ConsultarLayout wrapper.
        ''' </summary>
        Public Sub New(ByVal TokendeAutenticacao As TokendeAutenticacao, ByVal grupoServico As String, ByVal servico As String)
            MyBase.New
            Me.TokendeAutenticacao = TokendeAutenticacao
            Me.grupoServico = grupoServico
            Me.servico = servico
        End Sub
    End Class
End Namespace

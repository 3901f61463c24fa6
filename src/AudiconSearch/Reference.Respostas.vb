Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace AudiconSearch
    
    ''' <summary>
    ''' Reply wrapper for ConsultarEstadodoServico. The result is raw XML, passed to the caller as
    ''' received.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ConsultarEstadodoServicoResponse", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class ConsultarEstadodoServicoResponse
        
        ''' <summary>
        ''' The reply's only body member, read at Order 0 inside the
        ''' ConsultarEstadodoServicoResponse wrapper. Because it is typed as XmlNode, the content
        ''' stays an XML tree and nothing here checks its structure; whoever takes the reply must
        ''' read the nodes.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public ConsultarEstadodoServicoResult As System.Xml.XmlNode
        
        ''' <summary>
        ''' Leaves ConsultarEstadodoServicoResult as Nothing. The field is public, so filling it
        ''' afterwards has the same effect as the other constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the node reference as given, without copying or checking it. Passing Nothing
        ''' yields the same state as the parameterless constructor.
        ''' </summary>
        Public Sub New(ByVal ConsultarEstadodoServicoResult As System.Xml.XmlNode)
            MyBase.New
            Me.ConsultarEstadodoServicoResult = ConsultarEstadodoServicoResult
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="RealizarConsultaResponse", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class RealizarConsultaResponse
        
        ''' <summary>
        ''' Same layout as ConsultarEstadodoServicoResponse: one XmlNode at Order 0, here inside a
        ''' RealizarConsultaResponse wrapper, handed on untouched.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public RealizarConsultaResult As System.Xml.XmlNode
        
        ''' <summary>
        ''' RealizarConsultaResult stays Nothing until something sets it.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the caller's node itself, so later changes to that node show through this field.
        ''' </summary>
        Public Sub New(ByVal RealizarConsultaResult As System.Xml.XmlNode)
            MyBase.New
            Me.RealizarConsultaResult = RealizarConsultaResult
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="PesquisarResponse", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class PesquisarResponse
        
        ''' <summary>
        ''' The result of Pesquisar under the PesquisarResponse wrapper, carried like the other
        ''' XmlNode results and not parsed here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public PesquisarResult As System.Xml.XmlNode
        
        ''' <summary>
        ''' PesquisarResult starts as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the node reference; Nothing is accepted.
        ''' </summary>
        Public Sub New(ByVal PesquisarResult As System.Xml.XmlNode)
            MyBase.New
            Me.PesquisarResult = PesquisarResult
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ConsultarLayoutResponse", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class ConsultarLayoutResponse
        
        ''' <summary>
        ''' One XmlNode at Order 0 in ConsultarLayoutResponse. This type does not fix the node's
        ''' structure, so if the reply's elements change, no compile error appears here; only the
        ''' code that reads the node is affected.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public ConsultarLayoutResult As System.Xml.XmlNode
        
        ''' <summary>
        ''' ConsultarLayoutResult starts as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the node as given, with no copy.
        ''' </summary>
        Public Sub New(ByVal ConsultarLayoutResult As System.Xml.XmlNode)
            MyBase.New
            Me.ConsultarLayoutResult = ConsultarLayoutResult
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="Desconectar", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class DesconectarRequest
        
        ''' <summary>
        ''' Desconectar has no body arguments: the wrapper is empty and the token travels only in
        ''' the SOAP header, as with the other requests.
        ''' </summary>
        <System.ServiceModel.MessageHeaderAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice")>  _
        Public TokendeAutenticacao As TokendeAutenticacao
        
        ''' <summary>
        ''' Builds the request with its TokendeAutenticacao header field left as Nothing until it is
        ''' assigned.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the header token, the only member this request carries.
        ''' </summary>
        Public Sub New(ByVal TokendeAutenticacao As TokendeAutenticacao)
            MyBase.New
            Me.TokendeAutenticacao = TokendeAutenticacao
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DesconectarResponse", WrapperNamespace:="http://www.audiconsearch.com.br/webservice", IsWrapped:=true)>  _
    Partial Public Class DesconectarResponse
        
        ''' <summary>
        ''' Unlike the XmlNode results, this is a Boolean value, so a new instance reads False
        ''' rather than Nothing. A False here does not by itself show that the reply said False.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://www.audiconsearch.com.br/webservice", Order:=0)>  _
        Public DesconectarResult As Boolean
        
        ''' <summary>
        ''' DesconectarResult starts as False.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets the flag as given.
        ''' </summary>
        Public Sub New(ByVal DesconectarResult As Boolean)
            MyBase.New
            Me.DesconectarResult = DesconectarResult
        End Sub
    End Class
End Namespace

' Declares the client-side SOAP contract for a remote search web service, which WCF uses to build
' a proxy or channel that turns each method call into a SOAP message. Operations come in pairs: a
' blocking method and a Task-returning Async method that share one Action URI, so both reach the
' same server operation. Some operations wrap their data in request/response message types, while
' others send plain string arguments and get back a raw XmlNode or a Guid.
Option Strict On
Option Explicit On


Namespace AudiconSearch
    
    ''' <summary>
    ''' ConfigurationName must match the contract name of an endpoint in the application config, or
    ''' channel creation finds no endpoint. Namespace sets the XML namespace of the message bodies,
    ''' so the server must use the same value.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://www.audiconsearch.com.br/webservice", ConfigurationName:="AudiconSearch.WebServiceRobosSoap")>  _
    Public Interface WebServiceRobosSoap
        
        ''' <summary>
        ''' XmlSerializerFormat makes WCF use XmlSerializer instead of DataContractSerializer for
        ''' this operation's messages. SupportFaults lets SOAP fault details be read with
        ''' XmlSerializer. ReplyAction "*" means the reply's action header is not checked against a
        ''' fixed value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/ConsultarEstadodoServico", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ConsultarEstadodoServico(ByVal request As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoRequest) As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoResponse
        
        ''' <summary>
        ''' This has the same Action as ConsultarEstadodoServico, so it is the awaitable form of
        ''' that call rather than a separate server operation. The Task completes with the same
        ''' response type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/ConsultarEstadodoServico", ReplyAction:="*")>  _
        Function ConsultarEstadodoServicoAsync(ByVal request As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoResponse)
        
        ''' <summary>
        ''' The request and response wrapper types carry the payload, so new fields go into those
        ''' classes and this signature stays the same.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/RealizarConsulta", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function RealizarConsulta(ByVal request As SIM_Galrovio.AudiconSearch.RealizarConsultaRequest) As SIM_Galrovio.AudiconSearch.RealizarConsultaResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/RealizarConsulta", ReplyAction:="*")>  _
        Function RealizarConsultaAsync(ByVal request As SIM_Galrovio.AudiconSearch.RealizarConsultaRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.RealizarConsultaResponse)
        
        ''' <summary>
        ''' Unlike the wrapped operations, the four strings travel as separate parameters in the
        ''' message body. The result comes back as an untyped XmlNode, so callers must read the
        ''' returned XML themselves.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/RealizarConsultaToken", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function RealizarConsultaToken(ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String, ByVal token As String) As System.Xml.XmlNode
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/RealizarConsultaToken", ReplyAction:="*")>  _
        Function RealizarConsultaTokenAsync(ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String, ByVal token As String) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
        
        ''' <summary>
        ''' The signature matches RealizarConsultaToken, and only the Action URI tells the two apart
        ''' on the wire. Copying the Action between them would send the call to the other server
        ''' operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/RealizarConsultaTokenHtml", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function RealizarConsultaTokenHtml(ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String, ByVal token As String) As System.Xml.XmlNode
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/RealizarConsultaTokenHtml", ReplyAction:="*")>  _
        Function RealizarConsultaTokenHtmlAsync(ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String, ByVal token As String) As System.Threading.Tasks.Task(Of System.Xml.XmlNode)
        
        ''' <summary>
        ''' Takes a user name and password as plain parameters and returns a Guid.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/Autenticar", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Autenticar(ByVal nomeUsuario As String, ByVal senha As String) As System.Guid
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/Autenticar", ReplyAction:="*")>  _
        Function AutenticarAsync(ByVal nomeUsuario As String, ByVal senha As String) As System.Threading.Tasks.Task(Of System.Guid)
        
        ''' <summary>
        ''' Desconectar uses a request/response wrapper pair like RealizarConsulta, so its arguments
        ''' live in DesconectarRequest.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/Desconectar", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Desconectar(ByVal request As SIM_Galrovio.AudiconSearch.DesconectarRequest) As SIM_Galrovio.AudiconSearch.DesconectarResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/Desconectar", ReplyAction:="*")>  _
        Function DesconectarAsync(ByVal request As SIM_Galrovio.AudiconSearch.DesconectarRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.DesconectarResponse)
        
        ''' <summary>
        ''' Pesquisar follows the same wrapped-message pattern, with its inputs and outputs carried
        ''' in PesquisarRequest and PesquisarResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/Pesquisar", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Pesquisar(ByVal request As SIM_Galrovio.AudiconSearch.PesquisarRequest) As SIM_Galrovio.AudiconSearch.PesquisarResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/Pesquisar", ReplyAction:="*")>  _
        Function PesquisarAsync(ByVal request As SIM_Galrovio.AudiconSearch.PesquisarRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.PesquisarResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/ConsultarLayout", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function ConsultarLayout(ByVal request As SIM_Galrovio.AudiconSearch.ConsultarLayoutRequest) As SIM_Galrovio.AudiconSearch.ConsultarLayoutResponse
        
        ''' <summary>
        ''' Awaitable form of ConsultarLayout, sharing its Action. If either method's Action
        ''' changes, the other must change with it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://www.audiconsearch.com.br/webservice/ConsultarLayout", ReplyAction:="*")>  _
        Function ConsultarLayoutAsync(ByVal request As SIM_Galrovio.AudiconSearch.ConsultarLayoutRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.ConsultarLayoutResponse)
        
    End Interface
    
End Namespace

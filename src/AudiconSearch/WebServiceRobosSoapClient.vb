' Wraps a SOAP service contract in a client built on WCF's ClientBase, so every call goes through
' the channel that ClientBase creates and opens for this instance. Most operations come in two
' shapes. The message form takes and returns request and response objects and hands them unchanged
' to the channel. The flat form copies loose arguments into a new request object, calls the
' message form through the interface and unwraps the single result field. Each operation also has
' a Task-returning twin, but the flat async forms return the whole response rather than the
' unwrapped result. RealizarConsultaToken, RealizarConsultaTokenHtml and Autenticar pass their
' arguments straight to the channel with no request object.
Namespace AudiconSearch
    
    ''' <summary>
    ''' In the debugger, Step Into passes over these members instead of entering them, so stepping
    ''' from calling code goes straight through to the channel call.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class WebServiceRobosSoapClient
        Inherits System.ServiceModel.ClientBase(Of SIM_Galrovio.AudiconSearch.WebServiceRobosSoap)
        Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap
        
        ''' <summary>
        ''' Uses the one endpoint configured for the WebServiceRobosSoap contract in the application
        ''' configuration file; ClientBase throws if it finds none or more than one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint element from configuration, which is how to choose among several
        ''' endpoints that share this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named configuration's binding and behaviors but replaces its address with the
        ''' given URI string, so one configuration entry can serve several hosts.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string-address overload, but the EndpointAddress can also carry identity and
        ''' headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file at all, because both binding and address are supplied in
        ''' code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Hidden from IntelliSense so callers see the flat overload first; this is the member the
        ''' interface maps ConsultarEstadodoServico to.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ConsultarEstadodoServico(ByVal request As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoRequest) As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoResponse Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.ConsultarEstadodoServico
            ' The first access to Channel creates and opens the channel. A communication failure
            ' thrown here can leave the client faulted, and after that it must be aborted and
            ' replaced before further calls succeed.
            Return MyBase.Channel.ConsultarEstadodoServico(request)
        End Function
        
        ''' <summary>
        ''' The arguments are copied into the request as given, with no checks, so a Nothing token
        ''' or servico reaches the service unchanged.
        ''' </summary>
        Public Function ConsultarEstadodoServico(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao, ByVal servico As String) As System.Xml.XmlNode
            Dim inValue As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoRequest = New SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            inValue.servico = servico
            ' Calling through the interface reaches whichever member implements the contract
            ' operation, whatever name that member has in this class.
            Dim retVal As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoResponse = CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).ConsultarEstadodoServico(inValue)
            Return retVal.ConsultarEstadodoServicoResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ConsultarEstadodoServicoAsync(ByVal request As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoResponse) Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.ConsultarEstadodoServicoAsync
            Return MyBase.Channel.ConsultarEstadodoServicoAsync(request)
        End Function
        
        ''' <summary>
        ''' Unlike the synchronous flat form, the Task yields the whole response, so awaiting code
        ''' reads ConsultarEstadodoServicoResult itself.
        ''' </summary>
        Public Function ConsultarEstadodoServicoAsync(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao, ByVal servico As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoResponse)
            Dim inValue As SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoRequest = New SIM_Galrovio.AudiconSearch.ConsultarEstadodoServicoRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            inValue.servico = servico
            ' The Task comes straight from the channel; nothing here waits on it or inspects the
            ' response.
            Return CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).ConsultarEstadodoServicoAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function RealizarConsulta(ByVal request As SIM_Galrovio.AudiconSearch.RealizarConsultaRequest) As SIM_Galrovio.AudiconSearch.RealizarConsultaResponse Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.RealizarConsulta
            Return MyBase.Channel.RealizarConsulta(request)
        End Function
        
        ''' <summary>
        ''' Sends chaveConsulta, tipoPesquisa and servico together with the token in one request
        ''' object and returns only the RealizarConsultaResult field of the reply.
        ''' </summary>
        Public Function RealizarConsulta(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao, ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String) As System.Xml.XmlNode
            Dim inValue As SIM_Galrovio.AudiconSearch.RealizarConsultaRequest = New SIM_Galrovio.AudiconSearch.RealizarConsultaRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            inValue.chaveConsulta = chaveConsulta
            inValue.tipoPesquisa = tipoPesquisa
            inValue.servico = servico
            Dim retVal As SIM_Galrovio.AudiconSearch.RealizarConsultaResponse = CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).RealizarConsulta(inValue)
            Return retVal.RealizarConsultaResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function RealizarConsultaAsync(ByVal request As SIM_Galrovio.AudiconSearch.RealizarConsultaRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.RealizarConsultaResponse) Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.RealizarConsultaAsync
            Return MyBase.Channel.RealizarConsultaAsync(request)
        End Function
        
        ''' <summary>
        ''' Returns the full RealizarConsultaResponse, so RealizarConsultaResult must be read from
        ''' it after awaiting.
        ''' </summary>
        Public Function RealizarConsultaAsync(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao, ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.RealizarConsultaResponse)
            Dim inValue As SIM_Galrovio.AudiconSearch.RealizarConsultaRequest = New SIM_Galrovio.AudiconSearch.RealizarConsultaRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            inValue.chaveConsulta = chaveConsulta
            inValue.tipoPesquisa = tipoPesquisa
            inValue.servico = servico
            Return CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).RealizarConsultaAsync(inValue)
        End Function
        
        ''' <summary>
        ''' Takes the token as a plain string and the other three values as separate parameters,
        ''' with no request wrapper, so the interface member is implemented directly under its own
        ''' name.
        ''' </summary>
        Public Function RealizarConsultaToken(ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String, ByVal token As String) As System.Xml.XmlNode Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.RealizarConsultaToken
            Return MyBase.Channel.RealizarConsultaToken(chaveConsulta, tipoPesquisa, servico, token)
        End Function
        
        ''' <summary>
        ''' The async twin returns the XmlNode itself, unlike the wrapped async forms, which return
        ''' a response object.
        ''' </summary>
        Public Function RealizarConsultaTokenAsync(ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String, ByVal token As String) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.RealizarConsultaTokenAsync
            Return MyBase.Channel.RealizarConsultaTokenAsync(chaveConsulta, tipoPesquisa, servico, token)
        End Function
        
        ''' <summary>
        ''' Has the same argument list as RealizarConsultaToken but is bound to a separate contract
        ''' operation, so the two cannot be swapped without changing which operation the service
        ''' runs.
        ''' </summary>
        Public Function RealizarConsultaTokenHtml(ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String, ByVal token As String) As System.Xml.XmlNode Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.RealizarConsultaTokenHtml
            Return MyBase.Channel.RealizarConsultaTokenHtml(chaveConsulta, tipoPesquisa, servico, token)
        End Function
        
        Public Function RealizarConsultaTokenHtmlAsync(ByVal chaveConsulta As String, ByVal tipoPesquisa As String, ByVal servico As String, ByVal token As String) As System.Threading.Tasks.Task(Of System.Xml.XmlNode) Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.RealizarConsultaTokenHtmlAsync
            Return MyBase.Channel.RealizarConsultaTokenHtmlAsync(chaveConsulta, tipoPesquisa, servico, token)
        End Function
        
        ''' <summary>
        ''' Returns the Guid straight from the channel. Nothing in this class stores it or builds a
        ''' TokendeAutenticacao from it, so callers must carry any authentication value between
        ''' calls themselves.
        ''' </summary>
        Public Function Autenticar(ByVal nomeUsuario As String, ByVal senha As String) As System.Guid Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.Autenticar
            Return MyBase.Channel.Autenticar(nomeUsuario, senha)
        End Function
        
        Public Function AutenticarAsync(ByVal nomeUsuario As String, ByVal senha As String) As System.Threading.Tasks.Task(Of System.Guid) Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.AutenticarAsync
            Return MyBase.Channel.AutenticarAsync(nomeUsuario, senha)
        End Function
        
        ''' <summary>
        ''' The interface's Desconectar is implemented under this longer name. On the class itself,
        ''' the name Desconectar therefore refers only to the flat overload below, and the message
        ''' form is reached through the interface.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function AudiconSearch_WebServiceRobosSoap_Desconectar(ByVal request As SIM_Galrovio.AudiconSearch.DesconectarRequest) As SIM_Galrovio.AudiconSearch.DesconectarResponse Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.Desconectar
            Return MyBase.Channel.Desconectar(request)
        End Function
        
        ''' <summary>
        ''' Returns the service's Boolean result. The WCF channel itself stays open, so closing or
        ''' disposing the client is still the caller's job.
        ''' </summary>
        Public Function Desconectar(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao) As Boolean
            Dim inValue As SIM_Galrovio.AudiconSearch.DesconectarRequest = New SIM_Galrovio.AudiconSearch.DesconectarRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            ' The interface cast is required here, because Me.Desconectar would bind to this
            ' class's own overloads, and none of them takes a DesconectarRequest.
            Dim retVal As SIM_Galrovio.AudiconSearch.DesconectarResponse = CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).Desconectar(inValue)
            Return retVal.DesconectarResult
        End Function
        
        ''' <summary>
        ''' Renamed in the same way as the synchronous form, so DesconectarAsync on the class means
        ''' the flat overload.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function AudiconSearch_WebServiceRobosSoap_DesconectarAsync(ByVal request As SIM_Galrovio.AudiconSearch.DesconectarRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.DesconectarResponse) Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.DesconectarAsync
            Return MyBase.Channel.DesconectarAsync(request)
        End Function
        
        ''' <summary>
        ''' Awaiting gives the whole DesconectarResponse, and its DesconectarResult field holds the
        ''' Boolean.
        ''' </summary>
        Public Function DesconectarAsync(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.DesconectarResponse)
            Dim inValue As SIM_Galrovio.AudiconSearch.DesconectarRequest = New SIM_Galrovio.AudiconSearch.DesconectarRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            Return CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).DesconectarAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function Pesquisar(ByVal request As SIM_Galrovio.AudiconSearch.PesquisarRequest) As SIM_Galrovio.AudiconSearch.PesquisarResponse Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.Pesquisar
            Return MyBase.Channel.Pesquisar(request)
        End Function
        
        ''' <summary>
        ''' Takes a whole Colecao of keys plus grupoServico, where RealizarConsulta takes a single
        ''' chaveConsulta. The Colecao reference is placed in the request as is and serialized when
        ''' the call is sent.
        ''' </summary>
        Public Function Pesquisar(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao, ByVal grupoServico As String, ByVal servico As String, ByVal tipoPesquisa As String, ByVal colecaoDeChaves As SIM_Galrovio.AudiconSearch.Colecao) As System.Xml.XmlNode
            Dim inValue As SIM_Galrovio.AudiconSearch.PesquisarRequest = New SIM_Galrovio.AudiconSearch.PesquisarRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            inValue.grupoServico = grupoServico
            inValue.servico = servico
            inValue.tipoPesquisa = tipoPesquisa
            inValue.colecaoDeChaves = colecaoDeChaves
            Dim retVal As SIM_Galrovio.AudiconSearch.PesquisarResponse = CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).Pesquisar(inValue)
            Return retVal.PesquisarResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function PesquisarAsync(ByVal request As SIM_Galrovio.AudiconSearch.PesquisarRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.PesquisarResponse) Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.PesquisarAsync
            Return MyBase.Channel.PesquisarAsync(request)
        End Function
        
        ''' <summary>
        ''' Awaiting yields a PesquisarResponse, and its PesquisarResult field holds the XmlNode
        ''' that the synchronous flat form returns directly.
        ''' </summary>
        Public Function PesquisarAsync(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao, ByVal grupoServico As String, ByVal servico As String, ByVal tipoPesquisa As String, ByVal colecaoDeChaves As SIM_Galrovio.AudiconSearch.Colecao) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.PesquisarResponse)
            Dim inValue As SIM_Galrovio.AudiconSearch.PesquisarRequest = New SIM_Galrovio.AudiconSearch.PesquisarRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            inValue.grupoServico = grupoServico
            inValue.servico = servico
            inValue.tipoPesquisa = tipoPesquisa
            inValue.colecaoDeChaves = colecaoDeChaves
            Return CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).PesquisarAsync(inValue)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ConsultarLayout(ByVal request As SIM_Galrovio.AudiconSearch.ConsultarLayoutRequest) As SIM_Galrovio.AudiconSearch.ConsultarLayoutResponse Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.ConsultarLayout
            Return MyBase.Channel.ConsultarLayout(request)
        End Function
        
        ''' <summary>
        ''' Takes no query key, only grupoServico and servico, and returns the XmlNode found in
        ''' ConsultarLayoutResult.
        ''' </summary>
        Public Function ConsultarLayout(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao, ByVal grupoServico As String, ByVal servico As String) As System.Xml.XmlNode
            Dim inValue As SIM_Galrovio.AudiconSearch.ConsultarLayoutRequest = New SIM_Galrovio.AudiconSearch.ConsultarLayoutRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            inValue.grupoServico = grupoServico
            inValue.servico = servico
            Dim retVal As SIM_Galrovio.AudiconSearch.ConsultarLayoutResponse = CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).ConsultarLayout(inValue)
            Return retVal.ConsultarLayoutResult
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ConsultarLayoutAsync(ByVal request As SIM_Galrovio.AudiconSearch.ConsultarLayoutRequest) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.ConsultarLayoutResponse) Implements SIM_Galrovio.AudiconSearch.WebServiceRobosSoap.ConsultarLayoutAsync
            Return MyBase.Channel.ConsultarLayoutAsync(request)
        End Function
        
        ''' <summary>
        ''' Awaiting yields the whole ConsultarLayoutResponse rather than the XmlNode.
        ''' </summary>
        Public Function ConsultarLayoutAsync(ByVal TokendeAutenticacao As SIM_Galrovio.AudiconSearch.TokendeAutenticacao, ByVal grupoServico As String, ByVal servico As String) As System.Threading.Tasks.Task(Of SIM_Galrovio.AudiconSearch.ConsultarLayoutResponse)
            Dim inValue As SIM_Galrovio.AudiconSearch.ConsultarLayoutRequest = New SIM_Galrovio.AudiconSearch.ConsultarLayoutRequest()
            inValue.TokendeAutenticacao = TokendeAutenticacao
            inValue.grupoServico = grupoServico
            inValue.servico = servico
            Return CType(Me,SIM_Galrovio.AudiconSearch.WebServiceRobosSoap).ConsultarLayoutAsync(inValue)
        End Function
    End Class
End Namespace

Option Strict On
Option Explicit On


Namespace SimMasterIntegration
    
    ''' <summary>
    ''' Reply wrappers not covered by the other files. The single-object replies carry their
    ''' payload in an unqualified "return" element; the void operations reply with an empty
    ''' wrapper element, so these classes have no members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="syncronizeConfigurationsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class syncronizeConfigurationsResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As configurationIntegrationResult
        
        ''' <summary>
        ''' Defines the typed reply messages for a set of SOAP service operations, one class per
        ''' operation, each bound by its MessageContractAttribute to a wrapped response element with
        ''' a fixed name and namespace. When a reply arrives, the WCF runtime matches the wrapper
        ''' element to a class, builds it through the parameterless constructor, and, for the
        ''' classes that declare a body member, fills the single [return] field from the unqualified
        ''' return element. The payload-carrying classes hold a configurationIntegrationResult, an
        ''' integrationResult or a productDTO, while the empty classes only confirm that the call
        ''' completed. The classes share no state and need no particular call order.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Lets code build a reply by hand, for example in a test or a stub service, with the
        ''' payload already in place. The argument is stored as given with no check, so passing
        ''' Nothing yields a reply whose [return] is empty.
        ''' </summary>
        Public Sub New(ByVal [return] As configurationIntegrationResult)
            MyBase.New
            ' Me. is required because the parameter has the same name as the field. Without it the
            ' parameter would be assigned to itself and the field would stay Nothing.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="confirmCommandExecutionResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class confirmCommandExecutionResponse
        
        ''' <summary>
        ''' This wrapper has no body members, so the reply carries no data. The caller learns only
        ''' that the command confirmation was accepted without a fault, and reading a result from it
        ''' is not possible.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="revalidateOrderResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class revalidateOrderResponse
        
        ''' <summary>
        ''' Body-less reply. The caller's revalidate call returns once this empty wrapper is
        ''' received, and it has nothing to inspect afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="syncronizeFapProductsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class syncronizeFapProductsResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As integrationResult
        
        ''' <summary>
        ''' The runtime calls this constructor before filling [return]. If the reply has no return
        ''' element, the field keeps its default of Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This has the same shape as the configuration reply's constructor, but the payload type
        ''' is integrationResult, which is shared with the client, invoice and order synchronisation
        ''' replies.
        ''' </summary>
        Public Sub New(ByVal [return] As integrationResult)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="revalidateInvoiceResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class revalidateInvoiceResponse
        
        ''' <summary>
        ''' Empty reply for invoice revalidation. Adding a member here would change the expected
        ''' message shape, so it must match what the service actually sends.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="syncronizeClientsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class syncronizeClientsResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As integrationResult
        
        ''' <summary>
        ''' The parameterless constructor is needed so the runtime can create the reply before it
        ''' sets the body member. Removing it would break deserialization of
        ''' syncronizeClientsResponse.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Both directions use the same integrationResult type, so a result built here looks the
        ''' same as one received from the service.
        ''' </summary>
        Public Sub New(ByVal [return] As integrationResult)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="findProductByEanResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class findProductByEanResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As productDTO
        
        ''' <summary>
        ''' For an EAN lookup, [return] stays Nothing whenever the reply has no return element.
        ''' Callers should check it before reading productDTO fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' This wraps a productDTO as the single body member. Order 0 on the field makes it the
        ''' first and only element inside findProductByEanResponse.
        ''' </summary>
        Public Sub New(ByVal [return] As productDTO)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="syncronizeInvoicesResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class syncronizeInvoicesResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As integrationResult
        
        ''' <summary>
        ''' The runtime entry point for the invoice synchronisation reply. The result is later read
        ''' from [return], not passed to this constructor.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter's brackets escape the Return keyword. The XML element name stays "return"
        ''' because of the field's attribute, not because of this parameter name.
        ''' </summary>
        Public Sub New(ByVal [return] As integrationResult)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="syncronizeOrdersResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class syncronizeOrdersResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As integrationResult
        
        ''' <summary>
        ''' Used when the order synchronisation reply is read from the wire. Before the body is
        ''' applied, the field is Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The unqualified form on the field means the inner return element is written without the
        ''' service namespace. A result built here therefore serialises the same way the service's
        ''' reply arrives.
        ''' </summary>
        Public Sub New(ByVal [return] As integrationResult)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="revalidateInvoiceAndOrdersFromCustomerResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class revalidateInvoiceAndOrdersFromCustomerResponse
        
        ''' <summary>
        ''' No payload: the customer-wide revalidation of invoices and orders reports completion
        ''' only through this empty wrapper element.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
    '''<remarks/>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="revalidateAnyInvoiceAndOrdersFromCustomerResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class revalidateAnyInvoiceAndOrdersFromCustomerResponse
        
        ''' <summary>
        ''' Empty reply for the revalidateAny variant. Its wrapper name differs from the previous
        ''' class, so each class matches its own operation's reply and the two cannot be swapped.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
    End Class
    
End Namespace

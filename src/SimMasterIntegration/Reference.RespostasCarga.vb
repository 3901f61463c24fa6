' Defines the typed reply messages for four load operations of a SOAP service. Each class wraps
' one DTO array in a response element named by its MessageContract attribute. The service model
' can then read the message body straight into an object. The array lands in a public field called
' return, and the classes share no state.
Namespace SimMasterIntegration
    
    ''' <summary>
    ''' IsWrapped set to true nests the body member inside a loadCommandResponse element in the
    ''' service namespace, so the wrapper name must match the service's reply exactly or the body
    ''' will not be read.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadCommandResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadCommandResponse
        
        ''' <summary>
        ''' XmlSerializer writes this member as an element named return with no namespace
        ''' (Unqualified form), while the wrapper around it is qualified. The brackets are needed
        ''' because return is a Visual Basic keyword.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As integrationCommandDTO()
        
        ''' <summary>
        ''' XmlSerializer needs this parameterless constructor to create the object before it fills
        ''' the field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As integrationCommandDTO())
            MyBase.New
            ' Stores the caller's array reference itself, not a copy, so later changes to that
            ' array show here. Passing Nothing leaves the field Nothing.
            Me.[return] = [return]
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadCoresResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadCoresResponse
        
        ''' <summary>
        ''' Same layout as the command reply, but the array holds coreDTO items under the
        ''' loadCoresResponse wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As coreDTO()
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As coreDTO())
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadTypesResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadTypesResponse
        
        ''' <summary>
        ''' Carries typeDTO items, with the same unqualified return element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As typeDTO()
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As typeDTO())
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadInvoiceCancellationReasonsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadInvoiceCancellationReasonsResponse
        
        ''' <summary>
        ''' Cancellation reasons come back as cancellationReasonDTO items, with the same unqualified
        ''' return element inside their own wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return] As cancellationReasonDTO()
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As cancellationReasonDTO())
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
End Namespace

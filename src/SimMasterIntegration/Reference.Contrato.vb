' Declares the client-side WCF contract for a remote integration service, plus two enums used when
' its messages are XML-serialized. Every operation appears twice: once as a blocking function and
' once as a Task-returning function. Both take the same request type and declare the same Action
' and ReplyAction strings, so one wire operation can be called either way. Only the blocking
' declarations carry the InvalidTokenException fault contract and the XmlSerializer format
' setting. A caller builds a request object, invokes either variant through a channel or client
' for this interface, and reads the matching response object. The interface itself holds no state
' between calls.
Option Strict On
Option Explicit On

Imports System.CodeDom.Compiler
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace SimMasterIntegration
    
    ''' <summary>
    ''' Every Action, ReplyAction and fault action below is written out in full rather than derived
    ''' from the contract namespace set here. A change to this namespace would therefore not carry
    ''' over to those strings. ConfigurationName is the value that an endpoint's contract setting in
    ''' application configuration must name to bind to this interface. Renaming the interface does
    ''' not change it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(Namespace:="http://webservice.master.sim.galrovio.com/", ConfigurationName:="SimMasterIntegration.Integration")>  _
    Public Interface Integration
        
        ''' <summary>
        ''' The Action is split across a line continuation; joined, it ends in
        ''' "Integration/syncronizeConfigurationsRequest", and the reply is expected under the
        ''' matching "Response" action. A fault sent under
        ''' ".../syncronizeConfigurations/Fault/InvalidTokenException" is read into an
        ''' InvalidTokenException detail. SupportFaults:=true lets the XmlSerializer, not the data
        ''' contract serializer, read that detail. The result is tagged with the message part name
        ''' "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeConfigurationsRequ"& _ 
            "est", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeConfigurationsResp"& _ 
            "onse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeConfigurations/F"& _ 
            "ault/InvalidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function syncronizeConfigurations(ByVal request As syncronizeConfigurationsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> syncronizeConfigurationsResponse
        
        ''' <summary>
        ''' WCF matches this Task-returning method to syncronizeConfigurations through the shared
        ''' operation name. When such a pair is matched, both must declare the same Action,
        ''' otherwise loading the contract fails. Any edit to one string must therefore be repeated
        ''' here character for character.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeConfigurationsRequ"& _ 
            "est", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeConfigurationsResp"& _ 
            "onse")>  _
        Function syncronizeConfigurationsAsync(ByVal request As syncronizeConfigurationsRequest) As System.Threading.Tasks.Task(Of syncronizeConfigurationsResponse)
        
        ''' <summary>
        ''' The joined Action reads "...confirmCommandExecutionRe" &amp; "quest" =
        ''' "...confirmCommandExecutionRequest"; the split inside the word is harmless because the
        ''' parts are concatenated at compile time. Unlike most operations in this contract, no
        ''' "return" part name is attached to the result. Token faults are still mapped to
        ''' InvalidTokenException under this operation's own fault action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/confirmCommandExecutionRe"& _ 
            "quest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/confirmCommandExecutionRe"& _ 
            "sponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/confirmCommandExecution/Faul"& _ 
            "t/InvalidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function confirmCommandExecution(ByVal request As confirmCommandExecutionRequest) As confirmCommandExecutionResponse
        
        ''' <summary>
        ''' Asynchronous form of confirmCommandExecution. The same request instance type can be
        ''' passed to either form, and the Task completes with the same response type that the
        ''' blocking call returns directly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/confirmCommandExecutionRe"& _ 
            "quest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/confirmCommandExecutionRe"& _ 
            "sponse")>  _
        Function confirmCommandExecutionAsync(ByVal request As confirmCommandExecutionRequest) As System.Threading.Tasks.Task(Of confirmCommandExecutionResponse)
        
        ''' <summary>
        ''' Here the Action fits on one line and only the ReplyAction is continued. The request and
        ''' reply actions differ only in their last word, "Request" versus "Response". As with
        ''' confirmCommandExecution, the result has no "return" part name. An InvalidTokenException
        ''' fault is recognised only under ".../revalidateOrder/Fault/InvalidTokenException".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateOrderRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/revalidateOrderResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateOrder/Fault/Invali"& _ 
            "dTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function revalidateOrder(ByVal request As revalidateOrderRequest) As revalidateOrderResponse
        
        ''' <summary>
        ''' Must keep the revalidateOrder Action and ReplyAction exactly, because it is paired with
        ''' the blocking declaration above by operation name. It declares no fault contract or
        ''' serializer attribute of its own.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateOrderRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/revalidateOrderResponse"& _ 
            "")>  _
        Function revalidateOrderAsync(ByVal request As revalidateOrderRequest) As System.Threading.Tasks.Task(Of revalidateOrderResponse)
        
        ''' <summary>
        ''' This operation's action name is the singular loadCancellationReason. It is distinct from
        ''' loadInvoiceCancellationReasons further down, so their actions and fault actions must not
        ''' be swapped. The joined Action is "...loadCancellationReasonRequ" &amp; "est" =
        ''' "...loadCancellationReasonRequest". The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCancellationReasonRequ"& _ 
            "est", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCancellationReasonResp"& _ 
            "onse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadCancellationReason/Faul"& _ 
            "t/InvalidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadCancellationReason(ByVal request As loadCancellationReasonRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadCancellationReasonResponse
        
        ''' <summary>
        ''' Task-based counterpart of loadCancellationReason. It reuses the same action strings
        ''' split at the same points, so the joined values are identical.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCancellationReasonRequ"& _ 
            "est", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCancellationReasonResp"& _ 
            "onse")>  _
        Function loadCancellationReasonAsync(ByVal request As loadCancellationReasonRequest) As System.Threading.Tasks.Task(Of loadCancellationReasonResponse)
        
        ''' <summary>
        ''' Fap stays as written in every action string here: the joined Action is
        ''' "...syncronizeFapProductsReque" &amp; "st", and the ReplyAction ends
        ''' "...syncronizeFapProductsRespons" &amp; "e". Token faults arrive under the
        ''' ".../syncronizeFapProducts/Fault/InvalidTokenException" action and are read with the
        ''' XmlSerializer. The return part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeFapProductsReque"& _ 
            "st", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeFapProductsRespons"& _ 
            "e"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeFapProducts/Faul"& _ 
            "t/InvalidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function syncronizeFapProducts(ByVal request As syncronizeFapProductsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> syncronizeFapProductsResponse
        
        ''' <summary>
        ''' Pairs with syncronizeFapProducts by operation name. Its Task yields
        ''' syncronizeFapProductsResponse once the reply with the "...Response" action is received.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeFapProductsReque"& _ 
            "st", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeFapProductsRespons"& _ 
            "e")>  _
        Function syncronizeFapProductsAsync(ByVal request As syncronizeFapProductsRequest) As System.Threading.Tasks.Task(Of syncronizeFapProductsResponse)
        
        ''' <summary>
        ''' revalidateInvoice has no "return" part name, like the other revalidate operations in
        ''' this contract. Its fault action is split inside "InvalidTokenException" ("Inval" &amp;
        ''' "idTokenException"), and the joined value must still equal what the service sends for
        ''' the fault to map to InvalidTokenException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateInvoiceRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/revalidateInvoiceResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateInvoice/Fault/Inval"& _ 
            "idTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function revalidateInvoice(ByVal request As revalidateInvoiceRequest) As revalidateInvoiceResponse
        
        ''' <summary>
        ''' Asynchronous twin of revalidateInvoice. Its two action strings must stay identical to
        ''' those above, or the matched pair fails contract validation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateInvoiceRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/revalidateInvoiceResponse"& _ 
            "")>  _
        Function revalidateInvoiceAsync(ByVal request As revalidateInvoiceRequest) As System.Threading.Tasks.Task(Of revalidateInvoiceResponse)
        
        ''' <summary>
        ''' loadCategories follows the common pattern: a single-line Action and a ReplyAction
        ''' continued at the end. It has a token fault contract, XmlSerializer fault support, and a
        ''' result part named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCategoriesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCategoriesResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadCategories/Fault/Invalid"& _ 
            "TokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadCategories(ByVal request As loadCategoriesRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadCategoriesResponse
        
        ''' <summary>
        ''' Task-returning form of loadCategories. It takes the same loadCategoriesRequest type, so
        ''' a caller can switch between the blocking and awaited styles without changing how the
        ''' request is built.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCategoriesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCategoriesResponse"& _ 
            "")>  _
        Function loadCategoriesAsync(ByVal request As loadCategoriesRequest) As System.Threading.Tasks.Task(Of loadCategoriesResponse)
        
        ''' <summary>
        ''' The ReplyAction is split as "...loadInvoiceTypesRespo" &amp; "nse", giving
        ''' "...loadInvoiceTypesResponse". The fault action for this operation ends
        ''' "loadInvoiceTypes/Fault/InvalidTokenException". The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceTypesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceTypesRespo"& _ 
            "nse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceTypes/Fault/Inva"& _ 
            "lidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadInvoiceTypes(ByVal request As loadInvoiceTypesRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadInvoiceTypesResponse
        
        ''' <summary>
        ''' Matched to loadInvoiceTypes by operation name, so its Action and ReplyAction must equal
        ''' the ones above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceTypesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceTypesRespo"& _ 
            "nse")>  _
        Function loadInvoiceTypesAsync(ByVal request As loadInvoiceTypesRequest) As System.Threading.Tasks.Task(Of loadInvoiceTypesResponse)
        
        ''' <summary>
        ''' loadMeasureUnits joins its ReplyAction as "...loadMeasureUnitsResp" &amp; "onse". Token
        ''' faults map to InvalidTokenException, read by the XmlSerializer because SupportFaults is
        ''' true. The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadMeasureUnitsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadMeasureUnitsResp"& _ 
            "onse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadMeasureUnits/Fault/Inva"& _ 
            "lidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadMeasureUnits(ByVal request As loadMeasureUnitsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadMeasureUnitsResponse
        
        ''' <summary>
        ''' Asynchronous loadMeasureUnits; it carries no fault contract attribute of its own.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadMeasureUnitsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadMeasureUnitsResp"& _ 
            "onse")>  _
        Function loadMeasureUnitsAsync(ByVal request As loadMeasureUnitsRequest) As System.Threading.Tasks.Task(Of loadMeasureUnitsResponse)
        
        ''' <summary>
        ''' syncronizeClients keeps the "syncronize" spelling used by every synchronisation
        ''' operation in this contract. Its action, reply and fault strings are built around that
        ''' exact text. The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeClientsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeClientsResp"& _ 
            "onse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeClients/Fault/Inva"& _ 
            "lidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function syncronizeClients(ByVal request As syncronizeClientsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> syncronizeClientsResponse
        
        ''' <summary>
        ''' Task form of syncronizeClients. The shared operation name ties it to the blocking
        ''' declaration, which requires both to declare the same Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeClientsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeClientsResp"& _ 
            "onse")>  _
        Function syncronizeClientsAsync(ByVal request As syncronizeClientsRequest) As System.Threading.Tasks.Task(Of syncronizeClientsResponse)
        
        ''' <summary>
        ''' findProductByEan is the only lookup operation whose name starts with "find". Its
        ''' ReplyAction joins as "...findProductByEanRespo" &amp; "nse". Token faults use the
        ''' ".../findProductByEan/Fault/InvalidTokenException" action, and the result part is named
        ''' "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/findProductByEanRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/findProductByEanRespo"& _ 
            "nse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/findProductByEan/Fault/Inval"& _ 
            "idTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function findProductByEan(ByVal request As findProductByEanRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> findProductByEanResponse
        
        ''' <summary>
        ''' Asynchronous findProductByEan; its Task result is the same findProductByEanResponse the
        ''' blocking call returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/findProductByEanRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/findProductByEanRespo"& _ 
            "nse")>  _
        Function findProductByEanAsync(ByVal request As findProductByEanRequest) As System.Threading.Tasks.Task(Of findProductByEanResponse)
        
        ''' <summary>
        ''' Departaments is spelled this way in the operation name and in all three action strings.
        ''' Correcting it on the client alone would make the Action differ from the one the service
        ''' expects. The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadDepartamentsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadDepartamentsRespo"& _ 
            "nse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadDepartaments/Fault/Inva"& _ 
            "lidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadDepartaments(ByVal request As loadDepartamentsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadDepartamentsResponse
        
        ''' <summary>
        ''' Paired with loadDepartaments; its action strings carry the same Departaments spelling
        ''' and must match the declaration above exactly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadDepartamentsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadDepartamentsRespo"& _ 
            "nse")>  _
        Function loadDepartamentsAsync(ByVal request As loadDepartamentsRequest) As System.Threading.Tasks.Task(Of loadDepartamentsResponse)
        
        ''' <summary>
        ''' syncronizeInvoices splits its ReplyAction as "...syncronizeInvoicesRes" &amp; "ponse".
        ''' The fault action is split inside "InvalidTokenException" ("Inv" &amp;
        ''' "alidTokenException"). The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeInvoicesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeInvoicesRes"& _ 
            "ponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeInvoices/Fault/Inv"& _ 
            "alidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function syncronizeInvoices(ByVal request As syncronizeInvoicesRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> syncronizeInvoicesResponse
        
        ''' <summary>
        ''' Task-returning form of syncronizeInvoices, with the same request and response message
        ''' types.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeInvoicesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeInvoicesRes"& _ 
            "ponse")>  _
        Function syncronizeInvoicesAsync(ByVal request As syncronizeInvoicesRequest) As System.Threading.Tasks.Task(Of syncronizeInvoicesResponse)
        
        ''' <summary>
        ''' loadClientClassification is split at word boundaries: "...loadClientClassification"
        ''' &amp; "Request" for the Action and "...loadClientClassification" &amp; "Response" for
        ''' the ReplyAction. Its fault action uses the same operation name followed by
        ''' "/Fault/InvalidTokenException". The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadClientClassification"& _ 
            "Request", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadClientClassification"& _ 
            "Response"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadClientClassification/F"& _ 
            "ault/InvalidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadClientClassification(ByVal request As loadClientClassificationRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadClientClassificationResponse
        
        ''' <summary>
        ''' Asynchronous loadClientClassification. Its three-line attribute repeats the same split
        ''' strings, so the joined actions match the blocking declaration.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadClientClassification"& _ 
            "Request", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadClientClassification"& _ 
            "Response")>  _
        Function loadClientClassificationAsync(ByVal request As loadClientClassificationRequest) As System.Threading.Tasks.Task(Of loadClientClassificationResponse)
        
        ''' <summary>
        ''' syncronizeOrders follows the synchronisation pattern: a fault contract for
        ''' InvalidTokenException, XmlSerializer fault support, and a result part named "return".
        ''' The ReplyAction joins as "...syncronizeOrdersRespo" &amp; "nse".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeOrdersRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeOrdersRespo"& _ 
            "nse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeOrders/Fault/Inva"& _ 
            "lidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function syncronizeOrders(ByVal request As syncronizeOrdersRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> syncronizeOrdersResponse
        
        ''' <summary>
        ''' Task form of syncronizeOrders; paired with the blocking method by operation name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/syncronizeOrdersRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/syncronizeOrdersRespo"& _ 
            "nse")>  _
        Function syncronizeOrdersAsync(ByVal request As syncronizeOrdersRequest) As System.Threading.Tasks.Task(Of syncronizeOrdersResponse)
        
        ''' <summary>
        ''' loadCollections joins its ReplyAction as "...loadCollectionsRespon" &amp; "se". The
        ''' fault action ends "loadCollections/Fault/InvalidTokenException". The result part is
        ''' named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCollectionsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCollectionsRespon"& _ 
            "se"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadCollections/Fault/Inval"& _ 
            "idTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadCollections(ByVal request As loadCollectionsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadCollectionsResponse
        
        ''' <summary>
        ''' Asynchronous loadCollections, declared without the fault and serializer attributes that
        ''' the blocking form carries.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCollectionsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCollectionsRespon"& _ 
            "se")>  _
        Function loadCollectionsAsync(ByVal request As loadCollectionsRequest) As System.Threading.Tasks.Task(Of loadCollectionsResponse)
        
        ''' <summary>
        ''' loadColors has a fault action joined as "...loadColors/Fault/InvalidToke" &amp;
        ''' "nException". A fault under any other action string is not mapped to
        ''' InvalidTokenException. The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadColorsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadColorsResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadColors/Fault/InvalidToke"& _ 
            "nException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadColors(ByVal request As loadColorsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadColorsResponse
        
        ''' <summary>
        ''' Task-returning loadColors. Its Action and ReplyAction must stay equal to the blocking
        ''' declaration's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadColorsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadColorsResponse"& _ 
            "")>  _
        Function loadColorsAsync(ByVal request As loadColorsRequest) As System.Threading.Tasks.Task(Of loadColorsResponse)
        
        ''' <summary>
        ''' loadSizes splits its fault action as "...loadSizes/Fault/InvalidToken" &amp;
        ''' "Exception"; joined, it reads ".../loadSizes/Fault/InvalidTokenException". The result
        ''' part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadSizesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadSizesResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadSizes/Fault/InvalidToken"& _ 
            "Exception", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadSizes(ByVal request As loadSizesRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadSizesResponse
        
        ''' <summary>
        ''' Asynchronous loadSizes; it takes the same loadSizesRequest type as the blocking form.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadSizesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadSizesResponse"& _ 
            "")>  _
        Function loadSizesAsync(ByVal request As loadSizesRequest) As System.Threading.Tasks.Task(Of loadSizesResponse)
        
        ''' <summary>
        ''' loadBrands uses the same attribute set as the other load operations: a token fault
        ''' contract, XmlSerializer format with SupportFaults, and a result part named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadBrandsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadBrandsResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadBrands/Fault/InvalidToke"& _ 
            "nException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadBrands(ByVal request As loadBrandsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadBrandsResponse
        
        ''' <summary>
        ''' Task form of loadBrands, matched to it through the shared operation name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadBrandsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadBrandsResponse"& _ 
            "")>  _
        Function loadBrandsAsync(ByVal request As loadBrandsRequest) As System.Threading.Tasks.Task(Of loadBrandsResponse)
        
        ''' <summary>
        ''' loadCommand's fault action joins as "...loadCommand/Fault/InvalidTok" &amp;
        ''' "enException". Its name differs from confirmCommandExecution, which has its own separate
        ''' actions. The result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCommandRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCommandResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadCommand/Fault/InvalidTok"& _ 
            "enException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadCommand(ByVal request As loadCommandRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadCommandResponse
        
        ''' <summary>
        ''' Asynchronous loadCommand; the Task completes with loadCommandResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCommandRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCommandResponse"& _ 
            "")>  _
        Function loadCommandAsync(ByVal request As loadCommandRequest) As System.Threading.Tasks.Task(Of loadCommandResponse)
        
        ''' <summary>
        ''' loadCores is used as named. Its Action, ReplyAction and fault action all embed
        ''' "loadCores", and the result part is named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCoresRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCoresResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadCores/Fault/InvalidToken"& _ 
            "Exception", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadCores(ByVal request As loadCoresRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadCoresResponse
        
        ''' <summary>
        ''' Task-returning loadCores, paired with the blocking declaration, so both must keep
        ''' identical action strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadCoresRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadCoresResponse"& _ 
            "")>  _
        Function loadCoresAsync(ByVal request As loadCoresRequest) As System.Threading.Tasks.Task(Of loadCoresResponse)
        
        ''' <summary>
        ''' loadTypes is a separate operation from loadInvoiceTypes, with its own actions. Its fault
        ''' action joins as "...loadTypes/Fault/InvalidToken" &amp; "Exception". The result part is
        ''' named "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadTypesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadTypesResponse"& _ 
            ""),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadTypes/Fault/InvalidToken"& _ 
            "Exception", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadTypes(ByVal request As loadTypesRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadTypesResponse
        
        ''' <summary>
        ''' Asynchronous loadTypes, declared without fault or serializer attributes.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadTypesRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadTypesResponse"& _ 
            "")>  _
        Function loadTypesAsync(ByVal request As loadTypesRequest) As System.Threading.Tasks.Task(Of loadTypesResponse)
        
        ''' <summary>
        ''' revalidateInvoiceAndOrdersFromCustomer has action strings split mid-word. The Action
        ''' joins as "...revalidateInvoiceAndOrder" &amp; "sFromCustomerRequest", and the
        ''' ReplyAction as "...revalidateInv" &amp; "oiceAndOrdersFromCustomerResponse", which gives
        ''' "...revalidateInvoiceAndOrdersFromCustomerResponse". No "return" part name is set.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateInvoiceAndOrder"& _ 
            "sFromCustomerRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/revalidateInv"& _ 
            "oiceAndOrdersFromCustomerResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateInvoiceAndOrder"& _ 
            "sFromCustomer/Fault/InvalidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function revalidateInvoiceAndOrdersFromCustomer(ByVal request As revalidateInvoiceAndOrdersFromCustomerRequest) As revalidateInvoiceAndOrdersFromCustomerResponse
        
        ''' <summary>
        ''' Task form of revalidateInvoiceAndOrdersFromCustomer. The mid-word splits repeat those
        ''' above, and the joined strings must match exactly for the pair to validate.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateInvoiceAndOrder"& _ 
            "sFromCustomerRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/revalidateInv"& _ 
            "oiceAndOrdersFromCustomerResponse")>  _
        Function revalidateInvoiceAndOrdersFromCustomerAsync(ByVal request As revalidateInvoiceAndOrdersFromCustomerRequest) As System.Threading.Tasks.Task(Of revalidateInvoiceAndOrdersFromCustomerResponse)
        
        ''' <summary>
        ''' loadInvoiceCancellationReasons is plural and distinct from loadCancellationReason. The
        ''' Action joins as "...loadInvoiceCancellationR" &amp; "easonsRequest" and the ReplyAction
        ''' as "...loadInvoiceCancella" &amp; "tionReasonsResponse". The result part is named
        ''' "return".
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceCancellationR"& _ 
            "easonsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceCancella"& _ 
            "tionReasonsResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceCancellationR"& _ 
            "easons/Fault/InvalidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function loadInvoiceCancellationReasons(ByVal request As loadInvoiceCancellationReasonsRequest) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> loadInvoiceCancellationReasonsResponse
        
        ''' <summary>
        ''' Asynchronous loadInvoiceCancellationReasons, matched to the blocking method by operation
        ''' name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceCancellationR"& _ 
            "easonsRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/loadInvoiceCancella"& _ 
            "tionReasonsResponse")>  _
        Function loadInvoiceCancellationReasonsAsync(ByVal request As loadInvoiceCancellationReasonsRequest) As System.Threading.Tasks.Task(Of loadInvoiceCancellationReasonsResponse)
        
        ''' <summary>
        ''' revalidateAnyInvoiceAndOrdersFromCustomer differs from
        ''' revalidateInvoiceAndOrdersFromCustomer only by "Any" in its name. Each has its own
        ''' Action, ReplyAction and fault action, so their request types and strings must not be
        ''' mixed. The ReplyAction joins as "...revalidateA" &amp;
        ''' "nyInvoiceAndOrdersFromCustomerResponse". No "return" part name is set.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateAnyInvoiceAndOr"& _ 
            "dersFromCustomerRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/revalidateA"& _ 
            "nyInvoiceAndOrdersFromCustomerResponse"),  _
         System.ServiceModel.FaultContractAttribute(GetType(InvalidTokenException), Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateAnyInvoiceAndOr"& _ 
            "dersFromCustomer/Fault/InvalidTokenException", Name:="InvalidTokenException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function revalidateAnyInvoiceAndOrdersFromCustomer(ByVal request As revalidateAnyInvoiceAndOrdersFromCustomerRequest) As revalidateAnyInvoiceAndOrdersFromCustomerResponse
        
        ''' <summary>
        ''' Task-returning form of revalidateAnyInvoiceAndOrdersFromCustomer, and the last operation
        ''' of the contract. Its action strings repeat the blocking declaration's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://webservice.master.sim.galrovio.com/Integration/revalidateAnyInvoiceAndOr"& _ 
            "dersFromCustomerRequest", ReplyAction:="http://webservice.master.sim.galrovio.com/Integration/revalidateA"& _ 
            "nyInvoiceAndOrdersFromCustomerResponse")>  _
        Function revalidateAnyInvoiceAndOrdersFromCustomerAsync(ByVal request As revalidateAnyInvoiceAndOrdersFromCustomerRequest) As System.Threading.Tasks.Task(Of revalidateAnyInvoiceAndOrdersFromCustomerResponse)
        
    End Interface
    
    ''' <summary>
    ''' The XmlSerializer writes enum members by name, so an addressType value goes on the wire as
    ''' text such as "DELIVERY". Renaming a member changes the text sent and accepted. An incoming
    ''' value with no matching member makes deserialization throw. An unset field holds 0, which is
    ''' REGISTRATION. contactType below follows the same rules, and its default is EMAIL.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservice.master.sim.galrovio.com/")>  _
    Public Enum addressType
        
        '''<remarks/>
        REGISTRATION
        
        '''<remarks/>
        BILLING
        
        '''<remarks/>
        INVOICE
        
        '''<remarks/>
        DELIVERY
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://webservice.master.sim.galrovio.com/")>  _
    Public Enum contactType
        
        '''<remarks/>
        EMAIL
        
        '''<remarks/>
        MOBILE_PHONE
        
        '''<remarks/>
        COMMERCIAL_PHONE
    End Enum
    
End Namespace

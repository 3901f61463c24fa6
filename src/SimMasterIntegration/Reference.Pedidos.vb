' Describes the XML shapes of an order and of several list-style replies exchanged with a remote
' SOAP service. orderDTO carries an order header and an array of orderItemDTO lines. Both classes
' keep values in private backing fields and raise PropertyChanged from every setter. For
' value-type elements, a paired Boolean "Specified" property tells XmlSerializer whether the
' element is written at all. Each load…Response class is a wrapped message whose body is a single
' array of DTOs; WCF fills it from the wrapper element and the caller reads the array from the
' public return field.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace SimMasterIntegration
    
    ''' <summary>
    ''' Wrapped reply message: the body must arrive inside a loadClientClassificationResponse
    ''' wrapper element in the service namespace. The contents of that wrapper are deserialized into
    ''' the return field. Without IsWrapped the body members would be expected directly under the
    ''' SOAP body, and the reply would not bind.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadClientClassificationResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadClientClassificationResponse
        
        ''' <summary>
        ''' Each clientClassificationDTO is read from its own sibling element named "return", with
        ''' no enclosing list element, because XmlElementAttribute is applied to an array.
        ''' Unqualified form means those child elements carry no namespace. The brackets are needed
        ''' because Return is a Visual Basic keyword.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As clientClassificationDTO
        
        ''' <summary>
        ''' The parameterless constructor lets the message formatter create the instance before it
        ''' assigns the return field during deserialization.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the caller's array reference as is, so later changes to that array's elements are
        ''' visible through this message.
        ''' </summary>
        Public Sub New(ByVal [return]() As clientClassificationDTO)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' One order header as it appears in the service's XML, typed in the service namespace.
    ''' Serializable allows runtime serialization of the private fields. INotifyPropertyChanged lets
    ''' bound UI or other listeners track each assignment. The line items hang off the items
    ''' property as an array of orderItemDTO.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class orderDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Private backing fields hold the values; only the public properties below are seen by
        ''' XmlSerializer. String fields start as Nothing, and a Nothing string is left out of the
        ''' XML because these elements are not marked nullable.
        ''' </summary>
        Private clientIntegrationIdField As String
        
        Private clientSystemIdField As String
        
        Private codeField As String
        
        Private customerEmailField As String
        
        Private customerIdentifierField As String
        
        Private customerPhoneField As String
        
        ''' <summary>
        ''' Date is a value type, so it cannot be Nothing. It defaults to Date.MinValue, and whether
        ''' it is sent depends on the companion flag below, not on its value.
        ''' </summary>
        Private emissionDateField As Date
        
        ''' <summary>
        ''' Starts False, so a new order omits emissionDate until a caller sets
        ''' emissionDateSpecified to True.
        ''' </summary>
        Private emissionDateFieldSpecified As Boolean
        
        Private filialCodeField As String
        
        Private integrationIdField As String
        
        ''' <summary>
        ''' Holds the order's lines. It stays Nothing until assigned, and in that state no items
        ''' elements are written.
        ''' </summary>
        Private itemsField() As orderItemDTO
        
        Private modificationDateOnClientSystemField As Date
        
        Private modificationDateOnClientSystemFieldSpecified As Boolean
        
        Private observationsField As String
        
        Private paymentConditionNameOnClientField As String
        
        Private priceTableNameOnClientField As String
        
        Private responsableInscriptionOnClientField As String
        
        Private typeNameOnClientField As String
        
        ''' <summary>
        ''' Order fixes the position of each element in the written sequence, from 0 for
        ''' clientIntegrationId up to 15 for typeNameOnClient. Once any member uses Order,
        ''' XmlSerializer requires every serialized member of the class to have one, so a new
        ''' property needs a distinct Order that matches where the service expects it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property clientIntegrationId() As String
            Get
                Return Me.clientIntegrationIdField
            End Get
            Set
                Me.clientIntegrationIdField = value
                ' The event fires on every assignment, even when the new value equals the old one,
                ' because the setter does not compare values first.
                Me.RaisePropertyChanged("clientIntegrationId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property clientSystemId() As String
            Get
                Return Me.clientSystemIdField
            End Get
            Set
                Me.clientSystemIdField = value
                Me.RaisePropertyChanged("clientSystemId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set
                Me.codeField = value
                Me.RaisePropertyChanged("code")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property customerEmail() As String
            Get
                Return Me.customerEmailField
            End Get
            Set
                Me.customerEmailField = value
                Me.RaisePropertyChanged("customerEmail")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property customerIdentifier() As String
            Get
                Return Me.customerIdentifierField
            End Get
            Set
                Me.customerIdentifierField = value
                Me.RaisePropertyChanged("customerIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property customerPhone() As String
            Get
                Return Me.customerPhoneField
            End Get
            Set
                Me.customerPhoneField = value
                Me.RaisePropertyChanged("customerPhone")
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this alone does not put the date on the wire; emissionDateSpecified must also be
        ''' True. For example, a date set with the flag left False produces XML with no emissionDate
        ''' element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property emissionDate() As Date
            Get
                Return Me.emissionDateField
            End Get
            Set
                Me.emissionDateField = value
                Me.RaisePropertyChanged("emissionDate")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlSerializer recognises a Boolean named after a member plus "Specified". On write, the
        ''' paired element is skipped when the flag is False. On read, the flag becomes True when
        ''' the element is present. XmlIgnore stops the flag itself from being treated as an element
        ''' and keeps it out of the Order sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property emissionDateSpecified() As Boolean
            Get
                Return Me.emissionDateFieldSpecified
            End Get
            Set
                Me.emissionDateFieldSpecified = value
                Me.RaisePropertyChanged("emissionDateSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 7 directly follows emissionDate's 6, because the Specified flag between them is
        ''' ignored and takes no slot.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property filialCode() As String
            Get
                Return Me.filialCodeField
            End Get
            Set
                Me.filialCodeField = value
                Me.RaisePropertyChanged("filialCode")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property integrationId() As String
            Get
                Return Me.integrationIdField
            End Get
            Set
                Me.integrationIdField = value
                Me.RaisePropertyChanged("integrationId")
            End Set
        End Property
        
        ''' <summary>
        ''' Each line is written as a repeated "items" element directly inside the order, with no
        ''' container element. IsNullable means a Nothing entry inside the array is written as an
        ''' empty element marked xsi:nil, so an array of three with a Nothing in the middle yields
        ''' three items elements, the second of them nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("items", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=9)>  _
        Public Property items() As orderItemDTO()
            Get
                Return Me.itemsField
            End Get
            Set
                Me.itemsField = value
                Me.RaisePropertyChanged("items")
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as emissionDate: the value is sent only when
        ''' modificationDateOnClientSystemSpecified is True. After a read, that flag shows whether
        ''' the reply contained the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property modificationDateOnClientSystem() As Date
            Get
                Return Me.modificationDateOnClientSystemField
            End Get
            Set
                Me.modificationDateOnClientSystemField = value
                Me.RaisePropertyChanged("modificationDateOnClientSystem")
            End Set
        End Property
        
        ''' <summary>
        ''' Raises its own change notification, so a listener can tell that the date was switched on
        ''' or off separately from the date's value changing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property modificationDateOnClientSystemSpecified() As Boolean
            Get
                Return Me.modificationDateOnClientSystemFieldSpecified
            End Get
            Set
                Me.modificationDateOnClientSystemFieldSpecified = value
                Me.RaisePropertyChanged("modificationDateOnClientSystemSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property observations() As String
            Get
                Return Me.observationsField
            End Get
            Set
                Me.observationsField = value
                Me.RaisePropertyChanged("observations")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property paymentConditionNameOnClient() As String
            Get
                Return Me.paymentConditionNameOnClientField
            End Get
            Set
                Me.paymentConditionNameOnClientField = value
                Me.RaisePropertyChanged("paymentConditionNameOnClient")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property priceTableNameOnClient() As String
            Get
                Return Me.priceTableNameOnClientField
            End Get
            Set
                Me.priceTableNameOnClientField = value
                Me.RaisePropertyChanged("priceTableNameOnClient")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property responsableInscriptionOnClient() As String
            Get
                Return Me.responsableInscriptionOnClientField
            End Get
            Set
                Me.responsableInscriptionOnClientField = value
                Me.RaisePropertyChanged("responsableInscriptionOnClient")
            End Set
        End Property
        
        ''' <summary>
        ''' typeNameOnClient holds the highest Order, 15, so it is written last in the order header.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property typeNameOnClient() As String
            Get
                Return Me.typeNameOnClientField
            End Get
            Set
                Me.typeNameOnClientField = value
                Me.RaisePropertyChanged("typeNameOnClient")
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attach here. During deserialization the object is new and has no handlers, so
        ''' notifications only matter after the instance is handed out.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Runs handlers synchronously on the thread that called the setter. RaiseEvent does
        ''' nothing when no handler is attached. The name is passed as a string literal, so renaming
        ''' a property without changing its literal would send listeners a stale name. Protected
        ''' access lets derived classes reuse it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' One order line: quantities, delivery data, tax and discount figures, invoice references and
    ''' product identifiers. It follows the same backing-field, Order and change-notification
    ''' pattern as orderDTO, with twenty elements ordered 0 through 19.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class orderItemDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Every Double and Date field here has a Specified partner, because zero or Date.MinValue
        ''' cannot be told apart from "not sent". Strings need none, because Nothing already means
        ''' absent.
        ''' </summary>
        Private amountField As Double
        
        Private amountFieldSpecified As Boolean
        
        Private cancelationReasonField As String
        
        ''' <summary>
        ''' canceledAmount has its own flag, so a cancelled quantity of 0 is sent only when
        ''' canceledAmountSpecified is True; otherwise the element is omitted entirely.
        ''' </summary>
        Private canceledAmountField As Double
        
        Private canceledAmountFieldSpecified As Boolean
        
        Private cofinsField As Double
        
        Private cofinsFieldSpecified As Boolean
        
        Private deliveredAmountField As Double
        
        Private deliveredAmountFieldSpecified As Boolean
        
        Private deliveryDateField As Date
        
        Private deliveryDateFieldSpecified As Boolean
        
        Private discountField As Double
        
        Private discountFieldSpecified As Boolean
        
        Private eanField As String
        
        Private icmsSubTribValueField As Double
        
        Private icmsSubTribValueFieldSpecified As Boolean
        
        Private icmsValueField As Double
        
        Private icmsValueFieldSpecified As Boolean
        
        Private integrationIdField As String
        
        Private invoiceItemIdentifierField As String
        
        Private invoiceNumberField As String
        
        Private ipiField As Double
        
        Private ipiFieldSpecified As Boolean
        
        Private issField As Double
        
        Private issFieldSpecified As Boolean
        
        Private modelNumberField As String
        
        Private orderItemIdentifierField As String
        
        Private priceField As Double
        
        Private priceFieldSpecified As Boolean
        
        Private productIntegrationIdField As String
        
        Private serieNumberField As String
        
        ''' <summary>
        ''' amount is written only when amountSpecified is True. For example, amount = 3.5 with the
        ''' flag False gives no amount element, while the same value with the flag True writes 3.5
        ''' as the first child of the line.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property amount() As Double
            Get
                Return Me.amountField
            End Get
            Set
                Me.amountField = value
                Me.RaisePropertyChanged("amount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property amountSpecified() As Boolean
            Get
                Return Me.amountFieldSpecified
            End Get
            Set
                Me.amountFieldSpecified = value
                Me.RaisePropertyChanged("amountSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A Nothing reason is simply omitted, and an empty string is written as an empty element,
        ''' so the two are not equivalent on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property cancelationReason() As String
            Get
                Return Me.cancelationReasonField
            End Get
            Set
                Me.cancelationReasonField = value
                Me.RaisePropertyChanged("cancelationReason")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property canceledAmount() As Double
            Get
                Return Me.canceledAmountField
            End Get
            Set
                Me.canceledAmountField = value
                Me.RaisePropertyChanged("canceledAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property canceledAmountSpecified() As Boolean
            Get
                Return Me.canceledAmountFieldSpecified
            End Get
            Set
                Me.canceledAmountFieldSpecified = value
                Me.RaisePropertyChanged("canceledAmountSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property cofins() As Double
            Get
                Return Me.cofinsField
            End Get
            Set
                Me.cofinsField = value
                Me.RaisePropertyChanged("cofins")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cofinsSpecified() As Boolean
            Get
                Return Me.cofinsFieldSpecified
            End Get
            Set
                Me.cofinsFieldSpecified = value
                Me.RaisePropertyChanged("cofinsSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property deliveredAmount() As Double
            Get
                Return Me.deliveredAmountField
            End Get
            Set
                Me.deliveredAmountField = value
                Me.RaisePropertyChanged("deliveredAmount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property deliveredAmountSpecified() As Boolean
            Get
                Return Me.deliveredAmountFieldSpecified
            End Get
            Set
                Me.deliveredAmountFieldSpecified = value
                Me.RaisePropertyChanged("deliveredAmountSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' A Date with the same Specified rule; a deliveryDate left at its default is skipped as
        ''' long as deliveryDateSpecified remains False.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property deliveryDate() As Date
            Get
                Return Me.deliveryDateField
            End Get
            Set
                Me.deliveryDateField = value
                Me.RaisePropertyChanged("deliveryDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property deliveryDateSpecified() As Boolean
            Get
                Return Me.deliveryDateFieldSpecified
            End Get
            Set
                Me.deliveryDateFieldSpecified = value
                Me.RaisePropertyChanged("deliveryDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property discount() As Double
            Get
                Return Me.discountField
            End Get
            Set
                Me.discountField = value
                Me.RaisePropertyChanged("discount")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property discountSpecified() As Boolean
            Get
                Return Me.discountFieldSpecified
            End Get
            Set
                Me.discountFieldSpecified = value
                Me.RaisePropertyChanged("discountSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' ean is a string, so it has no Specified flag and takes Order 7 right after discount's 6.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property ean() As String
            Get
                Return Me.eanField
            End Get
            Set
                Me.eanField = value
                Me.RaisePropertyChanged("ean")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property icmsSubTribValue() As Double
            Get
                Return Me.icmsSubTribValueField
            End Get
            Set
                Me.icmsSubTribValueField = value
                Me.RaisePropertyChanged("icmsSubTribValue")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property icmsSubTribValueSpecified() As Boolean
            Get
                Return Me.icmsSubTribValueFieldSpecified
            End Get
            Set
                Me.icmsSubTribValueFieldSpecified = value
                Me.RaisePropertyChanged("icmsSubTribValueSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property icmsValue() As Double
            Get
                Return Me.icmsValueField
            End Get
            Set
                Me.icmsValueField = value
                Me.RaisePropertyChanged("icmsValue")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property icmsValueSpecified() As Boolean
            Get
                Return Me.icmsValueFieldSpecified
            End Get
            Set
                Me.icmsValueFieldSpecified = value
                Me.RaisePropertyChanged("icmsValueSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' This is the line's own identifier, separate from orderDTO.integrationId. It sits at
        ''' Order 10 in the line's sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property integrationId() As String
            Get
                Return Me.integrationIdField
            End Get
            Set
                Me.integrationIdField = value
                Me.RaisePropertyChanged("integrationId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property invoiceItemIdentifier() As String
            Get
                Return Me.invoiceItemIdentifierField
            End Get
            Set
                Me.invoiceItemIdentifierField = value
                Me.RaisePropertyChanged("invoiceItemIdentifier")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property invoiceNumber() As String
            Get
                Return Me.invoiceNumberField
            End Get
            Set
                Me.invoiceNumberField = value
                Me.RaisePropertyChanged("invoiceNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property ipi() As Double
            Get
                Return Me.ipiField
            End Get
            Set
                Me.ipiField = value
                Me.RaisePropertyChanged("ipi")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ipiSpecified() As Boolean
            Get
                Return Me.ipiFieldSpecified
            End Get
            Set
                Me.ipiFieldSpecified = value
                Me.RaisePropertyChanged("ipiSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property iss() As Double
            Get
                Return Me.issField
            End Get
            Set
                Me.issField = value
                Me.RaisePropertyChanged("iss")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property issSpecified() As Boolean
            Get
                Return Me.issFieldSpecified
            End Get
            Set
                Me.issFieldSpecified = value
                Me.RaisePropertyChanged("issSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property modelNumber() As String
            Get
                Return Me.modelNumberField
            End Get
            Set
                Me.modelNumberField = value
                Me.RaisePropertyChanged("modelNumber")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property orderItemIdentifier() As String
            Get
                Return Me.orderItemIdentifierField
            End Get
            Set
                Me.orderItemIdentifierField = value
                Me.RaisePropertyChanged("orderItemIdentifier")
            End Set
        End Property
        
        ''' <summary>
        ''' price is sent only when priceSpecified is True. Deserialized lines without a price
        ''' element keep 0 and a False flag, which separates "absent" from an actual zero.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property price() As Double
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
                Me.RaisePropertyChanged("price")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property priceSpecified() As Boolean
            Get
                Return Me.priceFieldSpecified
            End Get
            Set
                Me.priceFieldSpecified = value
                Me.RaisePropertyChanged("priceSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property productIntegrationId() As String
            Get
                Return Me.productIntegrationIdField
            End Get
            Set
                Me.productIntegrationIdField = value
                Me.RaisePropertyChanged("productIntegrationId")
            End Set
        End Property
        
        ''' <summary>
        ''' serieNumber closes the line at Order 19, so a new element added after it would take 20.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property serieNumber() As String
            Get
                Return Me.serieNumberField
            End Get
            Set
                Me.serieNumberField = value
                Me.RaisePropertyChanged("serieNumber")
            End Set
        End Property
        
        ''' <summary>
        ''' Each orderItemDTO raises its own event. A listener on an orderDTO is not told when a
        ''' line's property changes, only when the items array itself is replaced.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same behaviour as the order's version: synchronous, a no-op without handlers, and keyed
        ''' by literal property names.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped reply whose body is the loadCollectionsResponse element. It works exactly like
    ''' loadClientClassificationResponse, but the array is typed as collectionDTO.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadCollectionsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadCollectionsResponse
        
        ''' <summary>
        ''' Each collectionDTO maps to one unqualified "return" element under the wrapper, with no
        ''' list container.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As collectionDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the passed array reference directly to return, without copying it.
        ''' </summary>
        Public Sub New(ByVal [return]() As collectionDTO)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped reply for the loadColorsResponse element. Its return array collects every colorDTO
    ''' element named "return" in the body.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadColorsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadColorsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As colorDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return]() As colorDTO)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped reply for the loadSizesResponse element. The parameterless constructor lets the
    ''' formatter build it before filling the sizeDTO array.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadSizesResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadSizesResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As sizeDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return]() As sizeDTO)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped reply for the loadBrandsResponse element, with a return array of brandDTO read from
    ''' repeated "return" elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadBrandsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadBrandsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As brandDTO
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the supplied brandDTO array reference as the message body.
        ''' </summary>
        Public Sub New(ByVal [return]() As brandDTO)
            MyBase.New
            Me.[return] = [return]
        End Sub
    End Class
    
End Namespace

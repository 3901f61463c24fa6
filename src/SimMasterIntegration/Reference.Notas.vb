' Defines two XML data contracts, an invoice record and its line-item record, which XmlSerializer
' turns into elements in one fixed XML namespace and reads back from them. Each public property
' wraps one private field, and its setter stores the value and then calls RaisePropertyChanged,
' which fires the INotifyPropertyChanged event with that property's name. An invoice holds its
' items as an array of the item type, so serializing one invoice also writes every item in the
' same pass. Value-typed members come in pairs with a Specified flag that XmlSerializer reads to
' decide whether the element is written at all, so callers must set both. The Order number on each
' property sets the element sequence.
Namespace SimMasterIntegration
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class invoiceDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for the invoice record, read and written only through the property of the
        ''' same name. The Order values run from additionalInfo at 0 to serie at 35 and set where
        ''' each element appears among the invoice's children. String fields start as Nothing, and
        ''' XmlSerializer writes no element for a Nothing string, while an empty string still
        ''' produces an empty element.
        ''' </summary>
        Private additionalInfoField As String
        
        Private bulkField As String
        
        Private bulkTypeField As String
        
        Private canceledInvoiceNumberField As String
        
        Private cancellationReasonField As String
        
        ''' <summary>
        ''' A Boolean cannot be Nothing, so this starts as False, and that default cannot be told
        ''' apart from an explicit False unless cancelledFieldSpecified is also checked.
        ''' </summary>
        Private cancelledField As Boolean
        
        ''' <summary>
        ''' Presence flag paired with cancelledField. XmlSerializer writes the cancelled element
        ''' only when this is True, and sets it to True when it reads that element, so after
        ''' deserialization it shows whether the sender supplied the flag at all.
        ''' </summary>
        Private cancelledFieldSpecified As Boolean
        
        Private carrierCityField As String
        
        Private carrierDddField As String
        
        Private carrierEmailField As String
        
        Private carrierFoneField As String
        
        Private carrierInscriptionField As String
        
        Private carrierInscriptionOnClientField As String
        
        Private carrierNeighborhoodField As String
        
        Private carrierPhantasyNameField As String
        
        Private carrierPostalCodeField As String
        
        Private carrierSocialReasonField As String
        
        Private carrierStreetField As String
        
        Private cifFobField As String
        
        Private clientInscriptionOnClientField As String
        
        Private clientIntegrationIdField As String
        
        Private clientSystemIdField As String
        
        Private complementarInfoField As String
        
        ''' <summary>
        ''' Holds Date.MinValue until assigned. Its attribute names no DataType, so XmlSerializer
        ''' writes a full date-time value rather than a date-only one.
        ''' </summary>
        Private dateField As Date
        
        ''' <summary>
        ''' Setting the date property alone leaves this False, and the date is then left out of the
        ''' output without any error. For example, assigning a date and serializing without setting
        ''' dateSpecified to True gives an invoice with no date element, and a reader gets back
        ''' Date.MinValue with dateSpecified False.
        ''' </summary>
        Private dateFieldSpecified As Boolean
        
        Private eletronicKeyField As String
        
        Private eletronicProtocolField As String
        
        Private filialCodeField As String
        
        ''' <summary>
        ''' Stored as a Double, so it carries binary floating-point rounding. Nothing in this class
        ''' rounds it to a fixed number of decimal places before it is written.
        ''' </summary>
        Private freightValueField As Double
        
        ''' <summary>
        ''' Same presence rule as the other Specified flags: 0 with this flag False means the
        ''' element was absent, while 0 with it True means the sender sent an explicit zero.
        ''' </summary>
        Private freightValueFieldSpecified As Boolean
        
        Private integrationIdField As String
        
        ''' <summary>
        ''' The property uses XmlElement rather than XmlArray, so each entry becomes its own
        ''' repeated items element directly under the invoice, with no wrapping container. Two items
        ''' give two consecutive items elements between integrationId (Order 27) and model (Order
        ''' 29).
        ''' </summary>
        Private itemsField() As invoiceItemDTO
        
        Private modelField As String
        
        Private numberField As String
        
        Private operationTypeField As String
        
        ''' <summary>
        ''' Serialized in the same flat way as itemsField. Each string becomes one orders element,
        ''' placed after operationType (Order 31) and before outgoingDate (Order 33).
        ''' </summary>
        Private ordersField() As String
        
        ''' <summary>
        ''' Like dateField, this starts at Date.MinValue and is written only when
        ''' outgoingDateFieldSpecified is True.
        ''' </summary>
        Private outgoingDateField As Date
        
        Private outgoingDateFieldSpecified As Boolean
        
        Private paymentConditionNameOnClientField As String
        
        ''' <summary>
        ''' Last serialized invoice member, at Order 35. A member added after it needs Order 36,
        ''' because XmlSerializer rejects a type in which some serialized members carry Order and
        ''' others do not.
        ''' </summary>
        Private serieField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property additionalInfo() As String
            Get
                ' Getters hand back the field exactly as stored, with no defaulting or conversion,
                ' so a Nothing string stays Nothing for callers.
                Return Me.additionalInfoField
            End Get
            Set
                ' The value is stored before the event is raised, so handlers that read
                ' additionalInfo back already see the new value.
                Me.additionalInfoField = value
                ' No equality check guards this call, so the event fires on every assignment,
                ' including one that repeats the current value.
                Me.RaisePropertyChanged("additionalInfo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property bulk() As String
            Get
                Return Me.bulkField
            End Get
            Set
                Me.bulkField = value
                Me.RaisePropertyChanged("bulk")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property bulkType() As String
            Get
                Return Me.bulkTypeField
            End Get
            Set
                Me.bulkTypeField = value
                Me.RaisePropertyChanged("bulkType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property canceledInvoiceNumber() As String
            Get
                Return Me.canceledInvoiceNumberField
            End Get
            Set
                ' No link to cancelled is enforced here: setting a cancelled invoice number does
                ' not set cancelled or cancelledSpecified, and setting those does not touch this
                ' number.
                Me.canceledInvoiceNumberField = value
                Me.RaisePropertyChanged("canceledInvoiceNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property cancellationReason() As String
            Get
                Return Me.cancellationReasonField
            End Get
            Set
                Me.cancellationReasonField = value
                Me.RaisePropertyChanged("cancellationReason")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property cancelled() As Boolean
            Get
                Return Me.cancelledField
            End Get
            Set
                ' Assigning cancelled does not touch cancelledSpecified. Callers that want either
                ' True or False to appear in the XML must also set cancelledSpecified to True.
                Me.cancelledField = value
                Me.RaisePropertyChanged("cancelled")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property cancelledSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML and out of the Order sequence. That is
                ' why cancelled at 5 is followed directly by carrierCity at 6, with no number
                ' spent on the flag.
                Return Me.cancelledFieldSpecified
            End Get
            Set
                ' The flag raises its own notification under its own name, so a listener that
                ' filters on "cancelled" sees nothing when only this flag changes.
                Me.cancelledFieldSpecified = value
                Me.RaisePropertyChanged("cancelledSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property carrierCity() As String
            Get
                Return Me.carrierCityField
            End Get
            Set
                Me.carrierCityField = value
                Me.RaisePropertyChanged("carrierCity")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property carrierDdd() As String
            Get
                Return Me.carrierDddField
            End Get
            Set
                Me.carrierDddField = value
                Me.RaisePropertyChanged("carrierDdd")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property carrierEmail() As String
            Get
                Return Me.carrierEmailField
            End Get
            Set
                Me.carrierEmailField = value
                Me.RaisePropertyChanged("carrierEmail")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property carrierFone() As String
            Get
                Return Me.carrierFoneField
            End Get
            Set
                Me.carrierFoneField = value
                Me.RaisePropertyChanged("carrierFone")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property carrierInscription() As String
            Get
                Return Me.carrierInscriptionField
            End Get
            Set
                Me.carrierInscriptionField = value
                Me.RaisePropertyChanged("carrierInscription")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property carrierInscriptionOnClient() As String
            Get
                Return Me.carrierInscriptionOnClientField
            End Get
            Set
                Me.carrierInscriptionOnClientField = value
                Me.RaisePropertyChanged("carrierInscriptionOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property carrierNeighborhood() As String
            Get
                Return Me.carrierNeighborhoodField
            End Get
            Set
                Me.carrierNeighborhoodField = value
                Me.RaisePropertyChanged("carrierNeighborhood")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property carrierPhantasyName() As String
            Get
                Return Me.carrierPhantasyNameField
            End Get
            Set
                Me.carrierPhantasyNameField = value
                Me.RaisePropertyChanged("carrierPhantasyName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property carrierPostalCode() As String
            Get
                Return Me.carrierPostalCodeField
            End Get
            Set
                Me.carrierPostalCodeField = value
                Me.RaisePropertyChanged("carrierPostalCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property carrierSocialReason() As String
            Get
                Return Me.carrierSocialReasonField
            End Get
            Set
                Me.carrierSocialReasonField = value
                Me.RaisePropertyChanged("carrierSocialReason")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property carrierStreet() As String
            Get
                Return Me.carrierStreetField
            End Get
            Set
                Me.carrierStreetField = value
                Me.RaisePropertyChanged("carrierStreet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property cifFob() As String
            Get
                Return Me.cifFobField
            End Get
            Set
                ' The invoice and each item carry separate cifFob values, and no code here copies
                ' one into the other, so both must be filled if both are expected in the output.
                Me.cifFobField = value
                Me.RaisePropertyChanged("cifFob")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property clientInscriptionOnClient() As String
            Get
                Return Me.clientInscriptionOnClientField
            End Get
            Set
                Me.clientInscriptionOnClientField = value
                Me.RaisePropertyChanged("clientInscriptionOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property clientIntegrationId() As String
            Get
                Return Me.clientIntegrationIdField
            End Get
            Set
                ' Invoice-level identifier. Items have their own integrationId element, and the
                ' two are independent values placed in different elements.
                Me.clientIntegrationIdField = value
                Me.RaisePropertyChanged("clientIntegrationId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property clientSystemId() As String
            Get
                Return Me.clientSystemIdField
            End Get
            Set
                Me.clientSystemIdField = value
                Me.RaisePropertyChanged("clientSystemId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
        Public Property complementarInfo() As String
            Get
                Return Me.complementarInfoField
            End Get
            Set
                Me.complementarInfoField = value
                Me.RaisePropertyChanged("complementarInfo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
        Public Property [date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                ' As with every Date member here, assigning a value does not mark it as present;
                ' dateSpecified has to be set separately.
                Me.dateField = value
                ' The name passed is "date" without brackets. The brackets in the declaration only
                ' escape the Date keyword, so listeners that compare PropertyName with the
                ' property name still match.
                Me.RaisePropertyChanged("date")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property dateSpecified() As Boolean
            Get
                Return Me.dateFieldSpecified
            End Get
            Set
                ' Raising a separate notification for the flag lets a bound view react when the
                ' date becomes present or absent, even if the date value itself does not change.
                Me.dateFieldSpecified = value
                Me.RaisePropertyChanged("dateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
        Public Property eletronicKey() As String
            Get
                Return Me.eletronicKeyField
            End Get
            Set
                Me.eletronicKeyField = value
                Me.RaisePropertyChanged("eletronicKey")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
        Public Property eletronicProtocol() As String
            Get
                Return Me.eletronicProtocolField
            End Get
            Set
                Me.eletronicProtocolField = value
                Me.RaisePropertyChanged("eletronicProtocol")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=25)>  _
        Public Property filialCode() As String
            Get
                Return Me.filialCodeField
            End Get
            Set
                Me.filialCodeField = value
                Me.RaisePropertyChanged("filialCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
        Public Property freightValue() As Double
            Get
                Return Me.freightValueField
            End Get
            Set
                ' Unless freightValueSpecified is True, the freight value assigned here never
                ' reaches the XML. For example, freightValue 12.5 with the flag False serializes
                ' with no freightValue element, and a reader then sees 0.
                Me.freightValueField = value
                Me.RaisePropertyChanged("freightValue")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property freightValueSpecified() As Boolean
            Get
                Return Me.freightValueFieldSpecified
            End Get
            Set
                ' Set this to True alongside freightValue whenever the amount must be sent,
                ' including an intended zero.
                Me.freightValueFieldSpecified = value
                Me.RaisePropertyChanged("freightValueSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=27)>  _
        Public Property integrationId() As String
            Get
                Return Me.integrationIdField
            End Get
            Set
                Me.integrationIdField = value
                Me.RaisePropertyChanged("integrationId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("items", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=28)>  _
        Public Property items() As invoiceItemDTO()
            Get
                ' Returns the same array instance the field holds. Changing an entry through the
                ' returned array therefore alters this invoice's items without raising
                ' PropertyChanged; only replacing the whole array through the setter notifies.
                Return Me.itemsField
            End Get
            Set
                ' Because IsNullable is true on this element, a Nothing entry inside the array is
                ' written as an items element marked xsi:nil instead of being dropped. For
                ' example, a three-entry array whose middle entry is Nothing still yields three
                ' items elements.
                Me.itemsField = value
                Me.RaisePropertyChanged("items")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=29)>  _
        Public Property model() As String
            Get
                Return Me.modelField
            End Get
            Set
                Me.modelField = value
                Me.RaisePropertyChanged("model")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=30)>  _
        Public Property number() As String
            Get
                Return Me.numberField
            End Get
            Set
                Me.numberField = value
                Me.RaisePropertyChanged("number")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=31)>  _
        Public Property operationType() As String
            Get
                Return Me.operationTypeField
            End Get
            Set
                Me.operationTypeField = value
                Me.RaisePropertyChanged("operationType")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("orders", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=32)>  _
        Public Property orders() As String()
            Get
                ' Same aliasing as items: the caller receives the stored array itself, so edits to
                ' its entries bypass the change event.
                Return Me.ordersField
            End Get
            Set
                ' With IsNullable true, a Nothing string inside the array is written as a nil
                ' orders element, so the array keeps its positions when written out.
                Me.ordersField = value
                Me.RaisePropertyChanged("orders")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=33)>  _
        Public Property outgoingDate() As Date
            Get
                Return Me.outgoingDateField
            End Get
            Set
                ' Assigning a value here does not mark it present; outgoingDateSpecified must also
                ' be set to True, or the element is omitted.
                Me.outgoingDateField = value
                Me.RaisePropertyChanged("outgoingDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property outgoingDateSpecified() As Boolean
            Get
                Return Me.outgoingDateFieldSpecified
            End Get
            Set
                ' XmlSerializer sets this to True when an outgoingDate element is read, which lets
                ' code tell a missing date from a real Date.MinValue.
                Me.outgoingDateFieldSpecified = value
                Me.RaisePropertyChanged("outgoingDateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=34)>  _
        Public Property paymentConditionNameOnClient() As String
            Get
                Return Me.paymentConditionNameOnClientField
            End Get
            Set
                Me.paymentConditionNameOnClientField = value
                Me.RaisePropertyChanged("paymentConditionNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=35)>  _
        Public Property serie() As String
            Get
                Return Me.serieField
            End Get
            Set
                ' The final setter of the invoice follows the same store-then-notify order as
                ' every other property in the class.
                Me.serieField = value
                Me.RaisePropertyChanged("serie")
            End Set
        End Property
        
        ''' <summary>
        ''' One event is shared by every invoice property, including the Specified flags, so
        ''' subscribers tell changes apart only by PropertyName.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can raise notifications for its own members through the
        ''' same event. RaiseEvent does nothing when no handler is attached, so setters run without
        ''' error on objects that XmlSerializer has just built.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run on the calling thread before the setter returns. An exception thrown by
            ' a handler propagates out of the setter after the field has already been updated.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class invoiceItemDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing store for one invoice line item, the element type of the invoice's items array.
        ''' It uses the invoice's XML namespace and keeps its own Order sequence, from amount at 0
        ''' to unitValue at 20. Every numeric member is a Double with its own Specified flag, so
        ''' each one can be left out of the output independently of the others.
        ''' </summary>
        Private amountField As Double
        
        ''' <summary>
        ''' For example, an item with amount 2 and amountSpecified True but unitValueSpecified False
        ''' writes an amount element holding 2 and no unitValue element. Reading it back gives
        ''' unitValue 0 with unitValueSpecified False.
        ''' </summary>
        Private amountFieldSpecified As Boolean
        
        Private canceledInvoiceModelField As String
        
        ''' <summary>
        ''' Item-level cancelled invoice number, separate from the invoice's own
        ''' canceledInvoiceNumberField. Nothing here keeps the two in step.
        ''' </summary>
        Private canceledInvoiceNumberField As String
        
        Private canceledInvoiceSerieField As String
        
        Private cfopCodeField As String
        
        Private cifFobField As String
        
        Private clientSystemIdField As String
        
        ''' <summary>
        ''' Like every Double in this class, it holds 0 until assigned, and it reaches the XML only
        ''' when its paired flag is True.
        ''' </summary>
        Private cofinsField As Double
        
        Private cofinsFieldSpecified As Boolean
        
        Private discountField As Double
        
        Private discountFieldSpecified As Boolean
        
        ''' <summary>
        ''' icms and icmss are separate members with separate flags and separate elements (Order 9
        ''' and 10), so setting one never fills or gates the other.
        ''' </summary>
        Private icmsField As Double
        
        Private icmsFieldSpecified As Boolean
        
        Private icmssField As Double
        
        Private icmssFieldSpecified As Boolean
        
        ''' <summary>
        ''' Item-level identifier that sits in the item's own element. The invoice has an
        ''' integrationId of the same name but a separate value.
        ''' </summary>
        Private integrationIdField As String
        
        ''' <summary>
        ''' The item carries two identifier strings, this one and orderItemIdentifierField. No code
        ''' here derives one from the other or checks that either is filled.
        ''' </summary>
        Private invoiceItemIdentifierField As String
        
        Private ipiField As Double
        
        Private ipiFieldSpecified As Boolean
        
        Private issField As Double
        
        Private issFieldSpecified As Boolean
        
        Private orderItemIdentifierField As String
        
        Private pisField As Double
        
        Private pisFieldSpecified As Boolean
        
        Private productEanOnClientField As String
        
        Private productIntegrationIdField As String
        
        ''' <summary>
        ''' Written at Order 19, just before unitValue, and only when suframaValueFieldSpecified is
        ''' True.
        ''' </summary>
        Private suframaValueField As Double
        
        Private suframaValueFieldSpecified As Boolean
        
        Private unitValueField As Double
        
        ''' <summary>
        ''' This is the last flag in the item. Like the others it carries XmlIgnore, so it uses no
        ''' Order number and never appears as an element.
        ''' </summary>
        Private unitValueFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property amount() As Double
            Get
                ' Returns the stored Double unchanged, even when amountSpecified is False and the
                ' value would not be serialized.
                Return Me.amountField
            End Get
            Set
                ' Does not set amountSpecified, so callers that assign an amount must also set
                ' that flag for the amount to be sent.
                Me.amountField = value
                Me.RaisePropertyChanged("amount")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property amountSpecified() As Boolean
            Get
                Return Me.amountFieldSpecified
            End Get
            Set
                ' XmlSerializer also calls this setter while reading, setting it to True when an
                ' amount element is present. On a newly built object no listener is attached yet,
                ' so that event goes nowhere.
                Me.amountFieldSpecified = value
                Me.RaisePropertyChanged("amountSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property canceledInvoiceModel() As String
            Get
                Return Me.canceledInvoiceModelField
            End Get
            Set
                Me.canceledInvoiceModelField = value
                Me.RaisePropertyChanged("canceledInvoiceModel")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property canceledInvoiceNumber() As String
            Get
                Return Me.canceledInvoiceNumberField
            End Get
            Set
                Me.canceledInvoiceNumberField = value
                Me.RaisePropertyChanged("canceledInvoiceNumber")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property canceledInvoiceSerie() As String
            Get
                Return Me.canceledInvoiceSerieField
            End Get
            Set
                Me.canceledInvoiceSerieField = value
                Me.RaisePropertyChanged("canceledInvoiceSerie")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property cfopCode() As String
            Get
                Return Me.cfopCodeField
            End Get
            Set
                Me.cfopCodeField = value
                Me.RaisePropertyChanged("cfopCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property cifFob() As String
            Get
                Return Me.cifFobField
            End Get
            Set
                Me.cifFobField = value
                ' Item-level cifFob, written as its own element at Order 5 inside each items
                ' element.
                Me.RaisePropertyChanged("cifFob")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property clientSystemId() As String
            Get
                Return Me.clientSystemIdField
            End Get
            Set
                Me.clientSystemIdField = value
                Me.RaisePropertyChanged("clientSystemId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property cofins() As Double
            Get
                Return Me.cofinsField
            End Get
            Set
                ' Setting cofins alone does not mark it present; cofinsSpecified must also become
                ' True for the element to be written.
                Me.cofinsField = value
                Me.RaisePropertyChanged("cofins")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property discount() As Double
            Get
                Return Me.discountField
            End Get
            Set
                ' Stored as given, with no sign or range check. A negative discount is written out
                ' exactly as assigned, provided discountSpecified is True.
                Me.discountField = value
                Me.RaisePropertyChanged("discount")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property icms() As Double
            Get
                Return Me.icmsField
            End Get
            Set
                ' The same store-then-notify sequence as the other setters. The icmsSpecified flag
                ' is left unchanged.
                Me.icmsField = value
                Me.RaisePropertyChanged("icms")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property icmsSpecified() As Boolean
            Get
                Return Me.icmsFieldSpecified
            End Get
            Set
                Me.icmsFieldSpecified = value
                Me.RaisePropertyChanged("icmsSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property icmss() As Double
            Get
                Return Me.icmssField
            End Get
            Set
                ' Independent of icms: assigning icmss leaves icmsField and both presence flags
                ' untouched.
                Me.icmssField = value
                Me.RaisePropertyChanged("icmss")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property icmssSpecified() As Boolean
            Get
                Return Me.icmssFieldSpecified
            End Get
            Set
                Me.icmssFieldSpecified = value
                Me.RaisePropertyChanged("icmssSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property integrationId() As String
            Get
                Return Me.integrationIdField
            End Get
            Set
                Me.integrationIdField = value
                Me.RaisePropertyChanged("integrationId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property invoiceItemIdentifier() As String
            Get
                Return Me.invoiceItemIdentifierField
            End Get
            Set
                Me.invoiceItemIdentifierField = value
                Me.RaisePropertyChanged("invoiceItemIdentifier")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property ipi() As Double
            Get
                Return Me.ipiField
            End Get
            Set
                ' As with the other tax-named Doubles, the value and its presence flag are set
                ' through two separate properties, and each raises its own notification.
                Me.ipiField = value
                Me.RaisePropertyChanged("ipi")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property iss() As Double
            Get
                Return Me.issField
            End Get
            Set
                ' The stored value is written out only when issSpecified is True; otherwise the
                ' element is skipped even if the value is not zero.
                Me.issField = value
                Me.RaisePropertyChanged("iss")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property orderItemIdentifier() As String
            Get
                Return Me.orderItemIdentifierField
            End Get
            Set
                Me.orderItemIdentifierField = value
                Me.RaisePropertyChanged("orderItemIdentifier")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property pis() As Double
            Get
                Return Me.pisField
            End Get
            Set
                ' Raises "pis" only. Listeners that track whether the value will be sent must also
                ' watch "pisSpecified".
                Me.pisField = value
                Me.RaisePropertyChanged("pis")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property pisSpecified() As Boolean
            Get
                Return Me.pisFieldSpecified
            End Get
            Set
                Me.pisFieldSpecified = value
                Me.RaisePropertyChanged("pisSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property productEanOnClient() As String
            Get
                Return Me.productEanOnClientField
            End Get
            Set
                Me.productEanOnClientField = value
                Me.RaisePropertyChanged("productEanOnClient")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property suframaValue() As Double
            Get
                Return Me.suframaValueField
            End Get
            Set
                ' As with the other numeric members, a value assigned here without setting
                ' suframaValueSpecified is kept in memory but left out of the XML.
                Me.suframaValueField = value
                Me.RaisePropertyChanged("suframaValue")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property suframaValueSpecified() As Boolean
            Get
                Return Me.suframaValueFieldSpecified
            End Get
            Set
                Me.suframaValueFieldSpecified = value
                Me.RaisePropertyChanged("suframaValueSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property unitValue() As Double
            Get
                ' Returns the stored unit value. No arithmetic with amount or discount happens in
                ' this class, so any total must be worked out elsewhere.
                Return Me.unitValueField
            End Get
            Set
                ' The last serialized member of the item (Order 20). A member added after it needs
                ' Order 21 to keep the sequence complete.
                Me.unitValueField = value
                Me.RaisePropertyChanged("unitValue")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property unitValueSpecified() As Boolean
            Get
                Return Me.unitValueFieldSpecified
            End Get
            Set
                ' Setting this to False removes unitValue from the next serialization without
                ' clearing the stored number.
                Me.unitValueFieldSpecified = value
                Me.RaisePropertyChanged("unitValueSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' The item's own event, separate from the invoice's. A listener on an invoice is not told
        ''' when a property of one of its items changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The same pattern as in the invoice: protected so derived types can reuse it, and it runs
        ''' without error when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously with the item as sender. An exception from a handler
            ' escapes the setter after the new value has already been stored.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace

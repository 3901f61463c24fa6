' Defines the data shapes exchanged with a remote SOAP web service. There is a result holding an
' optional time value, and three reply envelopes that each carry an array of category,
' invoice-type or measure-unit records. There is also a client record with nested address records.
' The envelope classes are read and written through System.ServiceModel message contracts. The
' record classes are mapped to XML by XmlSerializer, using the element order and namespace set in
' their attributes. Every record setter stores the value and then raises PropertyChanged with the
' property's name, and optional value-type members travel with a paired Specified flag that the
' caller must set before the value is written.
Namespace SimMasterIntegration
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class integrationResult
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the value written as the unqualified "time" element. Because it is a Long it reads
        ''' 0 until assigned or received, so 0 alone cannot tell "not sent" from "sent as zero"; the
        ''' flag below makes that distinction.
        ''' </summary>
        Private timeField As Long
        
        ''' <summary>
        ''' Backing store for timeSpecified. XmlSerializer treats a Boolean member named after
        ''' another member plus "Specified" as that member's presence switch. When it is False, time
        ''' is omitted on write. On read it becomes True only when a time element actually appears.
        ''' </summary>
        Private timeFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property time() As Long
            Get
                Return Me.timeField
            End Get
            Set
                ' Assigning time does not touch timeSpecified. A caller that wants the value sent
                ' must also set timeSpecified to True, otherwise the element is left out even
                ' though the field holds a number.
                Me.timeField = value
                ' Raised on every assignment, even when the new value equals the old one, since no
                ' comparison is made first.
                Me.RaisePropertyChanged("time")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property timeSpecified() As Boolean
            Get
                Return Me.timeFieldSpecified
            End Get
            Set
                ' Turning the flag off keeps timeField as it is but drops the element from output;
                ' turning it on with no time assigned sends 0.
                Me.timeFieldSpecified = value
                Me.RaisePropertyChanged("timeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Implements INotifyPropertyChanged. Handlers attached here are called once per setter
        ''' call on this instance.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by every setter in the class. It is Protected so a derived class can announce its
        ''' own members with the same sender.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is always this instance and the argument carries the exact name string
            ' the setter passed. RaiseEvent does nothing when no handler is attached, so setters
            ' work without subscribers.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadCategoriesResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadCategoriesResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As categoryDTO
        
        ''' <summary>
        ''' The parameterless form lets the message-contract machinery create the reply before
        ''' filling it, and the array stays Nothing until the body is read. XmlElement on an array
        ''' means each category is its own unqualified "return" element placed directly inside the
        ''' loadCategoriesResponse wrapper, not under a container element.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Builds a reply around an array the caller already has.
        ''' </summary>
        Public Sub New(ByVal [return] As categoryDTO())
            MyBase.New
            ' Stores the caller's array reference itself, so later changes to that array's
            ' elements are visible through this message. Nothing is accepted without any check.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadInvoiceTypesResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadInvoiceTypesResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As invoiceTypeDTO
        
        ''' <summary>
        ''' Same shape as loadCategoriesResponse. Here the repeated "return" elements inside the
        ''' loadInvoiceTypesResponse wrapper are read into invoiceTypeDTO items.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As invoiceTypeDTO())
            MyBase.New
            ' Keeps the given array reference, not a copy; Nothing passes through unchecked.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadMeasureUnitsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadMeasureUnitsResponse
        
        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As measureUnitDTO
        
        ''' <summary>
        ''' Same shape again, for measureUnitDTO items under the loadMeasureUnitsResponse wrapper.
        ''' The parameterless constructor leaves the array Nothing until the body is read.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal [return] As measureUnitDTO())
            MyBase.New
            ' Keeps the given array reference, not a copy; Nothing passes through unchecked.
            Me.[return] = [return]
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class clientDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each address is written as a separate "addresses" element with no container around the
        ''' group, first in the sequence (Order 0). IsNullable lets a Nothing entry inside the array
        ''' be written as a nil element rather than skipped.
        ''' </summary>
        Private addressesField() As addressDTO
        
        ''' <summary>
        ''' The Order values on the properties, 0 through 28, fix the sequence in which elements are
        ''' written and expected. XmlSerializer needs either all or none of the serialized members
        ''' to carry an Order, so any added property needs one too, placed where the service schema
        ''' puts it.
        ''' </summary>
        Private cityField As String
        
        Private classificationNameOnClientField As String
        
        ''' <summary>
        ''' String members need no Specified flag. A Nothing string is simply not written, and an
        ''' absent element leaves the field Nothing.
        ''' </summary>
        Private clientSystemIdField As String
        
        ''' <summary>
        ''' Handled like addresses: repeated "contacts" elements at Order 4, with nil allowed for
        ''' Nothing entries.
        ''' </summary>
        Private contactsField() As contactDTO
        
        Private corporateNameField As String
        
        Private emailField As String
        
        Private ieField As String
        
        Private inscriptionField As String
        
        Private integrationIdField As String
        
        ''' <summary>
        ''' A Date defaults to Date.MinValue when never assigned. It is sent only when
        ''' modificationDateOnClientFieldSpecified is True.
        ''' </summary>
        Private modificationDateOnClientField As Date
        
        ''' <summary>
        ''' Presence switch for modificationDateOnClient, exposed as
        ''' modificationDateOnClientSpecified and kept out of the XML by XmlIgnore.
        ''' </summary>
        Private modificationDateOnClientFieldSpecified As Boolean
        
        Private neighborhoodField As String
        
        Private phoneField As String
        
        ''' <summary>
        ''' Same rule as the modification date: Date.MinValue until set, and transmitted only with
        ''' its flag on.
        ''' </summary>
        Private registrationDateField As Date
        
        ''' <summary>
        ''' Presence switch for registrationDate. On read it is True only if the reply contained the
        ''' element.
        ''' </summary>
        Private registrationDateFieldSpecified As Boolean
        
        Private responsableField As String
        
        Private responsableCityField As String
        
        Private responsableDddField As String
        
        Private responsableEmailField As String
        
        Private responsableFoneField As String
        
        Private responsableIdentifierField As String
        
        Private responsableInscriptionField As String
        
        Private responsableNeighborhoodField As String
        
        Private responsablePostalCodeField As String
        
        Private responsableSocialReasonField As String
        
        Private responsableStreetField As String
        
        Private stateField As String
        
        Private streetField As String
        
        Private tradeNameField As String
        
        Private zipCodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("addresses", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property addresses() As addressDTO()
            Get
                Return Me.addressesField
            End Get
            Set
                ' Replaces the whole array reference. Changing an item inside the existing array
                ' raises nothing, because only assigning a new array reaches this setter.
                Me.addressesField = value
                Me.RaisePropertyChanged("addresses")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                Me.RaisePropertyChanged("city")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property classificationNameOnClient() As String
            Get
                Return Me.classificationNameOnClientField
            End Get
            Set
                Me.classificationNameOnClientField = value
                Me.RaisePropertyChanged("classificationNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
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
        <System.Xml.Serialization.XmlElementAttribute("contacts", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=4)>  _
        Public Property contacts() As contactDTO()
            Get
                Return Me.contactsField
            End Get
            Set
                ' As with addresses, only swapping the array raises PropertyChanged; edits to
                ' individual contactDTO items are not announced here.
                Me.contactsField = value
                Me.RaisePropertyChanged("contacts")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property corporateName() As String
            Get
                Return Me.corporateNameField
            End Get
            Set
                Me.corporateNameField = value
                Me.RaisePropertyChanged("corporateName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("email")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property ie() As String
            Get
                Return Me.ieField
            End Get
            Set
                Me.ieField = value
                Me.RaisePropertyChanged("ie")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property inscription() As String
            Get
                Return Me.inscriptionField
            End Get
            Set
                Me.inscriptionField = value
                Me.RaisePropertyChanged("inscription")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property modificationDateOnClient() As Date
            Get
                Return Me.modificationDateOnClientField
            End Get
            Set
                ' Assigning a date here leaves modificationDateOnClientSpecified untouched.
                ' Without setting that flag to True, the date is not sent.
                Me.modificationDateOnClientField = value
                Me.RaisePropertyChanged("modificationDateOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property modificationDateOnClientSpecified() As Boolean
            Get
                Return Me.modificationDateOnClientFieldSpecified
            End Get
            Set
                ' Because the flag has its own setter, listeners see two separate notifications
                ' when a caller sets both the date and its flag.
                Me.modificationDateOnClientFieldSpecified = value
                Me.RaisePropertyChanged("modificationDateOnClientSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property neighborhood() As String
            Get
                Return Me.neighborhoodField
            End Get
            Set
                Me.neighborhoodField = value
                Me.RaisePropertyChanged("neighborhood")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property phone() As String
            Get
                Return Me.phoneField
            End Get
            Set
                Me.phoneField = value
                Me.RaisePropertyChanged("phone")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property registrationDate() As Date
            Get
                Return Me.registrationDateField
            End Get
            Set
                ' As with the modification date, this does not set registrationDateSpecified.
                Me.registrationDateField = value
                Me.RaisePropertyChanged("registrationDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property registrationDateSpecified() As Boolean
            Get
                Return Me.registrationDateFieldSpecified
            End Get
            Set
                ' Reading a reply sets this only when registrationDate was present. Check it
                ' before trusting registrationDate, since Date.MinValue otherwise stands in for
                ' absence.
                Me.registrationDateFieldSpecified = value
                Me.RaisePropertyChanged("registrationDateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property responsable() As String
            Get
                Return Me.responsableField
            End Get
            Set
                Me.responsableField = value
                Me.RaisePropertyChanged("responsable")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property responsableCity() As String
            Get
                Return Me.responsableCityField
            End Get
            Set
                Me.responsableCityField = value
                Me.RaisePropertyChanged("responsableCity")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property responsableDdd() As String
            Get
                Return Me.responsableDddField
            End Get
            Set
                Me.responsableDddField = value
                Me.RaisePropertyChanged("responsableDdd")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property responsableEmail() As String
            Get
                Return Me.responsableEmailField
            End Get
            Set
                Me.responsableEmailField = value
                Me.RaisePropertyChanged("responsableEmail")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property responsableFone() As String
            Get
                Return Me.responsableFoneField
            End Get
            Set
                Me.responsableFoneField = value
                Me.RaisePropertyChanged("responsableFone")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property responsableIdentifier() As String
            Get
                Return Me.responsableIdentifierField
            End Get
            Set
                Me.responsableIdentifierField = value
                Me.RaisePropertyChanged("responsableIdentifier")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property responsableInscription() As String
            Get
                Return Me.responsableInscriptionField
            End Get
            Set
                Me.responsableInscriptionField = value
                Me.RaisePropertyChanged("responsableInscription")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
        Public Property responsableNeighborhood() As String
            Get
                Return Me.responsableNeighborhoodField
            End Get
            Set
                Me.responsableNeighborhoodField = value
                Me.RaisePropertyChanged("responsableNeighborhood")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
        Public Property responsablePostalCode() As String
            Get
                Return Me.responsablePostalCodeField
            End Get
            Set
                Me.responsablePostalCodeField = value
                Me.RaisePropertyChanged("responsablePostalCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
        Public Property responsableSocialReason() As String
            Get
                Return Me.responsableSocialReasonField
            End Get
            Set
                Me.responsableSocialReasonField = value
                Me.RaisePropertyChanged("responsableSocialReason")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
        Public Property responsableStreet() As String
            Get
                Return Me.responsableStreetField
            End Get
            Set
                Me.responsableStreetField = value
                Me.RaisePropertyChanged("responsableStreet")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=25)>  _
        Public Property state() As String
            Get
                Return Me.stateField
            End Get
            Set
                ' Each string setter follows the same pattern: store, then notify with the literal
                ' property name. Renaming a property therefore also needs the string passed to
                ' RaisePropertyChanged updated, or listeners will receive the old name.
                Me.stateField = value
                Me.RaisePropertyChanged("state")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
        Public Property street() As String
            Get
                Return Me.streetField
            End Get
            Set
                Me.streetField = value
                Me.RaisePropertyChanged("street")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=27)>  _
        Public Property tradeName() As String
            Get
                Return Me.tradeNameField
            End Get
            Set
                Me.tradeNameField = value
                Me.RaisePropertyChanged("tradeName")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=28)>  _
        Public Property zipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
                Me.RaisePropertyChanged("zipCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Separate from the events in integrationResult and addressDTO. Subscribing to a client
        ''' does not report changes made inside its nested address records.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called by all of clientDTO's setters with the property name. Protected, so a subclass
        ''' can reuse it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Sender is this client instance. With no handlers attached the call has no effect.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class addressDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' addressDTO has its own Order sequence, 0 through 6, independent of clientDTO's, because
        ''' each class maps to its own XML type in the service namespace.
        ''' </summary>
        Private cityField As String
        
        Private integrationIdField As String
        
        Private neighborhoodField As String
        
        Private stateField As String
        
        Private streetField As String
        
        ''' <summary>
        ''' Holds an addressType value. Being a value type it always contains some value, so the
        ''' paired flag, not the field, decides whether a type element exists.
        ''' </summary>
        Private typeField As addressType
        
        ''' <summary>
        ''' Presence switch for type, exposed as typeSpecified and excluded from the XML itself.
        ''' </summary>
        Private typeFieldSpecified As Boolean
        
        Private zipCodeField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
                Me.RaisePropertyChanged("city")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property neighborhood() As String
            Get
                Return Me.neighborhoodField
            End Get
            Set
                Me.neighborhoodField = value
                Me.RaisePropertyChanged("neighborhood")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property state() As String
            Get
                Return Me.stateField
            End Get
            Set
                Me.stateField = value
                Me.RaisePropertyChanged("state")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property street() As String
            Get
                Return Me.streetField
            End Get
            Set
                Me.streetField = value
                Me.RaisePropertyChanged("street")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property type() As addressType
            Get
                Return Me.typeField
            End Get
            Set
                ' Does not set typeSpecified. Set both when an address type should be sent, or the
                ' element is omitted.
                Me.typeField = value
                Me.RaisePropertyChanged("type")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property typeSpecified() As Boolean
            Get
                Return Me.typeFieldSpecified
            End Get
            Set
                ' When a reply omits the type element, this stays False and type keeps its default
                ' value.
                Me.typeFieldSpecified = value
                Me.RaisePropertyChanged("typeSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property zipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                ' A Nothing zipCode is left out of the output entirely rather than written as an
                ' empty element.
                Me.zipCodeField = value
                Me.RaisePropertyChanged("zipCode")
            End Set
        End Property
        
        ''' <summary>
        ''' Per-address event. Changes here are not forwarded to the owning clientDTO's
        ''' PropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Used by every setter in addressDTO to announce the changed member by name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Sender is always this address instance. No handlers means nothing happens.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace

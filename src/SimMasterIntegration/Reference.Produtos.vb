' Defines the data shapes this integration exchanges with a remote service. XmlSerializer writes
' and reads contactDTO and productDTO as child elements in the fixed Order of their properties.
' loadDepartamentsResponse is a WCF message contract whose wrapped body carries an array of
' departmentDTO. Each serialized property reads and writes a private backing field, and every
' setter first stores the value and then raises PropertyChanged with the property's own name.
' Value-typed members that may be absent are paired with an XmlIgnore'd Specified flag:
' XmlSerializer writes such an element only when its flag is True and sets the flag to True when
' it reads the element, so callers must set the flag along with the value.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace SimMasterIntegration
    
    ''' <summary>
    ''' contactDTO is placed in the service namespace by XmlType, while Form Unqualified keeps its
    ''' child elements description, integrationId and type out of any namespace, so the bare element
    ''' names are what must match on the wire. Because Order is used, XmlSerializer requires every
    ''' serialized public member to carry an Order; typeSpecified is exempt only because it is
    ''' XmlIgnore'd.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class contactDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Nothing by default. XmlSerializer leaves out a Nothing string element entirely but
        ''' writes an empty string as an empty element, so the two reach the service differently.
        ''' </summary>
        Private descriptionField As String
        
        ''' <summary>
        ''' Follows the same Nothing-versus-empty rule as descriptionField; strings need no
        ''' Specified flag because Nothing already means absent.
        ''' </summary>
        Private integrationIdField As String
        
        ''' <summary>
        ''' Holds the default of contactType until it is set or read. Because typeFieldSpecified
        ''' starts False, a newly created contact sends no type element whatever this holds.
        ''' </summary>
        Private typeField As contactType
        
        ''' <summary>
        ''' Starts False; XmlSerializer reaches it only through typeSpecified, never directly.
        ''' </summary>
        Private typeFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property description() As String
            Get
                ' A plain read with no side effects; reading a property never raises
                ' PropertyChanged.
                Return Me.descriptionField
            End Get
            Set
                ' The field is assigned before the event is raised, so a handler that reads
                ' description back sees the new value; swapping the two lines would hand listeners
                ' the stale one.
                Me.descriptionField = value
                ' Raised on every set, even when the same value is assigned again, because no
                ' comparison with the old value is made.
                Me.RaisePropertyChanged("description")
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
                ' The string literal must equal the property name exactly; listeners that match by
                ' name, such as data bindings, silently miss a change reported under a misspelled
                ' name.
                Me.RaisePropertyChanged("integrationId")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property [type]() As contactType
            Get
                Return Me.typeField
            End Get
            Set
                ' Assigning type does not touch typeSpecified. A caller who sets type and does not
                ' also set typeSpecified = True still sends no type element.
                Me.typeField = value
                ' The name passed is "type", without the brackets that [type] needs only to escape
                ' the Visual Basic keyword.
                Me.RaisePropertyChanged("type")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property typeSpecified() As Boolean
            Get
                ' XmlSerializer calls this getter while writing to decide whether to emit the type
                ' element: True writes it and False omits it.
                Return Me.typeFieldSpecified
            End Get
            Set
                ' While reading, XmlSerializer sets this to True when a type element is present.
                ' After deserializing, False therefore means the message carried no type, and the
                ' type property holds only its default.
                Me.typeFieldSpecified = value
                ' A flag change raises its own notification, separate from the one for type, so a
                ' listener can tell a change of value from a change of presence.
                Me.RaisePropertyChanged("typeSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared in each class rather than inherited, so contactDTO and productDTO each carry
        ''' their own subscriber list.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise notifications for members it adds, using the
        ''' same rule that the name string equals the property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent with no subscribers does nothing, so an unobserved object, such as one
            ' XmlSerializer is filling while reading, can be set freely. Handlers run
            ' synchronously on the setter's thread before the setter returns.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class productDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' productDTO carries the same class attributes and Order rule as contactDTO, and its
        ''' sequence starts here at Order 0. active has no Specified flag, so it is always written,
        ''' as False when never set.
        ''' </summary>
        Private activeField As Boolean
        
        ''' <summary>
        ''' This and the other string members of productDTO follow the Nothing-means-omitted rule
        ''' and carry no flag, so clearing one to Nothing removes its element from the next message.
        ''' </summary>
        Private brandNameOnClientField As String
        
        Private categoryNameOnClientField As String
        
        Private collectionNameOnClientField As String
        
        Private colorCodeOnClientField As String
        
        ''' <summary>
        ''' Like active, commercialApproved is always written, so False goes out both when it is set
        ''' explicitly and when it was never touched.
        ''' </summary>
        Private commercialApprovedField As Boolean
        
        ''' <summary>
        ''' Holds Date.MinValue until set. While commercialApprovedDateFieldSpecified is False the
        ''' element is not written, so that default never reaches the service unless the flag is
        ''' raised.
        ''' </summary>
        Private commercialApprovedDateField As Date
        
        Private commercialApprovedDateFieldSpecified As Boolean
        
        Private coreNameOnClientField As String
        
        Private departmentNameOnClientField As String
        
        Private descriptionField As String
        
        Private eanField As String
        
        Private gridNameOnClientField As String
        
        ''' <summary>
        ''' Defaults to 0, and the paired flag separates sending 0 from sending nothing. For
        ''' example, icmsAliquot = 0 with icmsAliquotSpecified = True writes an element holding 0,
        ''' while icmsAliquot = 18 with the flag left False writes no element at all.
        ''' </summary>
        Private icmsAliquotField As Double
        
        Private icmsAliquotFieldSpecified As Boolean
        
        Private icmsSubstitutionField As Double
        
        Private icmsSubstitutionFieldSpecified As Boolean
        
        Private inactivationDateField As Date
        
        Private inactivationDateFieldSpecified As Boolean
        
        Private integrationIdField As String
        
        Private ipiAliquotField As Double
        
        Private ipiAliquotFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unlike active, commercialApproved and technicalApproved, this Boolean has a Specified
        ''' flag, which gives three outcomes: no element, True or False.
        ''' </summary>
        Private ipiIncidentOnICMSField As Boolean
        
        Private ipiIncidentOnICMSFieldSpecified As Boolean
        
        Private measureUnitNameOnClientField As String
        
        ''' <summary>
        ''' For Date members, XmlSerializer writes the DateTime Kind into the text: Utc gets a Z
        ''' suffix, Local gets the machine's offset and Unspecified gets none. The Kind assigned
        ''' here therefore decides how the receiving side reads the time.
        ''' </summary>
        Private modificationDateOnClientField As Date
        
        Private modificationDateOnClientFieldSpecified As Boolean
        
        Private galrovioCodeField As String
        
        Private nameField As String
        
        Private ncmField As String
        
        Private referenceField As String
        
        Private registrationDateField As Date
        
        Private registrationDateFieldSpecified As Boolean
        
        Private rejectionReasonField As String
        
        Private sizeNameOnClientField As String
        
        ''' <summary>
        ''' technicalApproved, like active and commercialApproved, has no flag and is always
        ''' written.
        ''' </summary>
        Private technicalApprovedField As Boolean
        
        Private technicalApprovedDateField As Date
        
        Private technicalApprovedDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Backs typeNameOnClient, the last element of the sequence at Order 29.
        ''' </summary>
        Private typeNameOnClientField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
                ' Every setter in productDTO follows the same order of storing and then notifying
                ' as contactDTO's, passing its own property name.
                Me.RaisePropertyChanged("active")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property brandNameOnClient() As String
            Get
                Return Me.brandNameOnClientField
            End Get
            Set
                Me.brandNameOnClientField = value
                Me.RaisePropertyChanged("brandNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property categoryNameOnClient() As String
            Get
                Return Me.categoryNameOnClientField
            End Get
            Set
                Me.categoryNameOnClientField = value
                Me.RaisePropertyChanged("categoryNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property collectionNameOnClient() As String
            Get
                Return Me.collectionNameOnClientField
            End Get
            Set
                Me.collectionNameOnClientField = value
                Me.RaisePropertyChanged("collectionNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property colorCodeOnClient() As String
            Get
                Return Me.colorCodeOnClientField
            End Get
            Set
                Me.colorCodeOnClientField = value
                Me.RaisePropertyChanged("colorCodeOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property commercialApproved() As Boolean
            Get
                Return Me.commercialApprovedField
            End Get
            Set
                Me.commercialApprovedField = value
                Me.RaisePropertyChanged("commercialApproved")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property commercialApprovedDate() As Date
            Get
                Return Me.commercialApprovedDateField
            End Get
            Set
                ' Assigning a date here leaves commercialApprovedDateSpecified unchanged; both the
                ' value and the flag must be set for the date to be sent.
                Me.commercialApprovedDateField = value
                Me.RaisePropertyChanged("commercialApprovedDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property commercialApprovedDateSpecified() As Boolean
            Get
                Return Me.commercialApprovedDateFieldSpecified
            End Get
            Set
                ' Setting the flag back to False after a value was stored keeps the value in
                ' memory but drops the element from the next serialization.
                Me.commercialApprovedDateFieldSpecified = value
                Me.RaisePropertyChanged("commercialApprovedDateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property coreNameOnClient() As String
            Get
                Return Me.coreNameOnClientField
            End Get
            Set
                Me.coreNameOnClientField = value
                Me.RaisePropertyChanged("coreNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property departmentNameOnClient() As String
            Get
                Return Me.departmentNameOnClientField
            End Get
            Set
                Me.departmentNameOnClientField = value
                Me.RaisePropertyChanged("departmentNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("description")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property ean() As String
            Get
                Return Me.eanField
            End Get
            Set
                Me.eanField = value
                Me.RaisePropertyChanged("ean")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property gridNameOnClient() As String
            Get
                Return Me.gridNameOnClientField
            End Get
            Set
                Me.gridNameOnClientField = value
                Me.RaisePropertyChanged("gridNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property icmsAliquot() As Double
            Get
                Return Me.icmsAliquotField
            End Get
            Set
                ' No range check is made, so any Double is stored and notified as given and is
                ' written only when icmsAliquotSpecified is True.
                Me.icmsAliquotField = value
                Me.RaisePropertyChanged("icmsAliquot")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property icmsAliquotSpecified() As Boolean
            Get
                Return Me.icmsAliquotFieldSpecified
            End Get
            Set
                ' Follows the same presence rule as every Specified flag: XmlSerializer reads it
                ' while writing and sets it to True when an icmsAliquot element arrives.
                Me.icmsAliquotFieldSpecified = value
                Me.RaisePropertyChanged("icmsAliquotSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property icmsSubstitution() As Double
            Get
                Return Me.icmsSubstitutionField
            End Get
            Set
                Me.icmsSubstitutionField = value
                Me.RaisePropertyChanged("icmsSubstitution")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property icmsSubstitutionSpecified() As Boolean
            Get
                Return Me.icmsSubstitutionFieldSpecified
            End Get
            Set
                Me.icmsSubstitutionFieldSpecified = value
                Me.RaisePropertyChanged("icmsSubstitutionSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property inactivationDate() As Date
            Get
                Return Me.inactivationDateField
            End Get
            Set
                ' inactivationDate is written only while inactivationDateSpecified is True, so
                ' merely assigning a date sends nothing.
                Me.inactivationDateField = value
                Me.RaisePropertyChanged("inactivationDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property inactivationDateSpecified() As Boolean
            Get
                Return Me.inactivationDateFieldSpecified
            End Get
            Set
                Me.inactivationDateFieldSpecified = value
                Me.RaisePropertyChanged("inactivationDateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property ipiAliquot() As Double
            Get
                Return Me.ipiAliquotField
            End Get
            Set
                ' ipiAliquot likewise needs ipiAliquotSpecified = True to be sent; otherwise its
                ' default of 0 stays local.
                Me.ipiAliquotField = value
                Me.RaisePropertyChanged("ipiAliquot")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ipiAliquotSpecified() As Boolean
            Get
                Return Me.ipiAliquotFieldSpecified
            End Get
            Set
                Me.ipiAliquotFieldSpecified = value
                Me.RaisePropertyChanged("ipiAliquotSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property ipiIncidentOnICMS() As Boolean
            Get
                Return Me.ipiIncidentOnICMSField
            End Get
            Set
                ' Storing False here with ipiIncidentOnICMSSpecified True sends an explicit False.
                ' With the flag False, nothing is sent whatever this value is.
                Me.ipiIncidentOnICMSField = value
                Me.RaisePropertyChanged("ipiIncidentOnICMS")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ipiIncidentOnICMSSpecified() As Boolean
            Get
                Return Me.ipiIncidentOnICMSFieldSpecified
            End Get
            Set
                Me.ipiIncidentOnICMSFieldSpecified = value
                Me.RaisePropertyChanged("ipiIncidentOnICMSSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property measureUnitNameOnClient() As String
            Get
                Return Me.measureUnitNameOnClientField
            End Get
            Set
                Me.measureUnitNameOnClientField = value
                Me.RaisePropertyChanged("measureUnitNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property modificationDateOnClient() As Date
            Get
                Return Me.modificationDateOnClientField
            End Get
            Set
                ' modificationDateOnClient is paired with modificationDateOnClientSpecified, and
                ' the Kind of the assigned Date shapes its written text.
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
                Me.modificationDateOnClientFieldSpecified = value
                Me.RaisePropertyChanged("modificationDateOnClientSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property galrovioCode() As String
            Get
                ' The position of galrovioCode (20), between modificationDateOnClient and name, is
                ' set by Order, not by alphabetical order. Moving it changes the element sequence
                ' sent.
                Return Me.galrovioCodeField
            End Get
            Set
                Me.galrovioCodeField = value
                Me.RaisePropertyChanged("galrovioCode")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("name")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
        Public Property ncm() As String
            Get
                Return Me.ncmField
            End Get
            Set
                Me.ncmField = value
                Me.RaisePropertyChanged("ncm")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
        Public Property reference() As String
            Get
                Return Me.referenceField
            End Get
            Set
                Me.referenceField = value
                Me.RaisePropertyChanged("reference")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
        Public Property registrationDate() As Date
            Get
                Return Me.registrationDateField
            End Get
            Set
                ' registrationDate is sent only when registrationDateSpecified is True; after
                ' reading, a False flag means the date was absent and this holds Date.MinValue.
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
                Me.registrationDateFieldSpecified = value
                Me.RaisePropertyChanged("registrationDateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=25)>  _
        Public Property rejectionReason() As String
            Get
                Return Me.rejectionReasonField
            End Get
            Set
                ' rejectionReason is a plain string with no flag, so Nothing omits it and an empty
                ' string sends an empty element.
                Me.rejectionReasonField = value
                Me.RaisePropertyChanged("rejectionReason")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
        Public Property sizeNameOnClient() As String
            Get
                Return Me.sizeNameOnClientField
            End Get
            Set
                Me.sizeNameOnClientField = value
                Me.RaisePropertyChanged("sizeNameOnClient")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=27)>  _
        Public Property technicalApproved() As Boolean
            Get
                Return Me.technicalApprovedField
            End Get
            Set
                Me.technicalApprovedField = value
                Me.RaisePropertyChanged("technicalApproved")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=28)>  _
        Public Property technicalApprovedDate() As Date
            Get
                Return Me.technicalApprovedDateField
            End Get
            Set
                ' technicalApprovedDate depends on technicalApprovedDateSpecified, which is
                ' independent of the always-written technicalApproved Boolean; setting one does
                ' not set the other.
                Me.technicalApprovedDateField = value
                Me.RaisePropertyChanged("technicalApprovedDate")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property technicalApprovedDateSpecified() As Boolean
            Get
                Return Me.technicalApprovedDateFieldSpecified
            End Get
            Set
                Me.technicalApprovedDateFieldSpecified = value
                Me.RaisePropertyChanged("technicalApprovedDateSpecified")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=29)>  _
        Public Property typeNameOnClient() As String
            Get
                Return Me.typeNameOnClientField
            End Get
            Set
                Me.typeNameOnClientField = value
                ' This is the last of the Order sequence from 0 to 29. A new serialized member
                ' needs its own Order value placed where the service expects it, because
                ' XmlSerializer writes and expects elements strictly by Order.
                Me.RaisePropertyChanged("typeNameOnClient")
            End Set
        End Property
        
        ''' <summary>
        ''' This event is separate from contactDTO's and is raised only by this class's setters
        ''' through RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' As in contactDTO, this does nothing without subscribers and otherwise runs handlers
            ' synchronously inside the setter that called it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Describes the whole reply body. With IsWrapped True, WCF expects one wrapper element with
    ''' exactly the name loadDepartamentsResponse in the given namespace and reads the body members
    ''' from inside it, so that name and namespace must match the service's reply exactly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadDepartamentsResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)>  _
    Public Class loadDepartamentsResponse
        
        ''' <summary>
        ''' The only body member, named "return" by XmlElement. Because it is an array marked with
        ''' XmlElement, each departmentDTO appears as its own repeated "return" element with no
        ''' enclosing list element. The brackets in [return] only escape the keyword.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0),  _
         System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public [return]() As departmentDTO
        
        ''' <summary>
        ''' The parameterless form leaves return as Nothing, for code that creates the message first
        ''' and fills its member afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Builds a reply in one step from an array of departments.
        ''' </summary>
        Public Sub New(ByVal [return] As departmentDTO())
            MyBase.New
            ' Stores the array reference itself, not a copy, so later changes to the caller's
            ' array elements show through this message; passing Nothing leaves return as Nothing.
            Me.[return] = [return]
        End Sub
    End Class
End Namespace

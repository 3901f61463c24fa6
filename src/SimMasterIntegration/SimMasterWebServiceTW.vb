' Defines the data objects exchanged with a SOAP master-data web service, and the attributes that
' tell XmlSerializer and WCF how each maps to XML. basicDTO carries the shared description and
' name elements and lists, through XmlInclude, the subclasses that may stand in for it; colorDTO
' and invoiceTypeDTO are among them, and each adds one string element. productFapDTO is a flat
' product record whose date and number members go on the wire only when their paired Specified
' flag is True. loadCancellationReasonResponse is the reply message body and wraps an array of
' cancellationReasonDTO. Each property setter stores its value and then raises PropertyChanged
' through a protected helper, so bound listeners see every assignment.
Option Strict On
Option Explicit On


Namespace SimMasterIntegration
    ''' <summary>
    ''' Base type for the simple lookup objects. The XmlInclude list tells XmlSerializer which
    ''' subclasses may appear wherever a basicDTO is expected, so it can write and read them with an
    ''' xsi:type marker. A new subclass that must travel in such a slot needs its own entry here, or
    ''' XmlSerializer throws an InvalidOperationException saying the type was not expected. The
    ''' XmlType namespace places the type in the service's schema namespace, and the service's
    ''' messages must use that same namespace to match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(brandDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(collectionDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(categoryDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(measureUnitDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(coreDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(cancellationReasonDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(clientClassificationDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(colorDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(departmentDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(sizeDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(typeDTO)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(invoiceTypeDTO))>  _
    Public Class basicDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private descriptionField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' Implementing INotifyPropertyChanged lets data binding subscribe to this event. When no
        ''' handler is attached, RaiseEvent does nothing, so the setters need no null check before
        ''' raising it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Order fixes the element sequence, so description is written and expected before name.
        ''' Unqualified means the child element carries no namespace of its own. Once any serialized
        ''' member of a class has an Order, XmlSerializer requires one on every serialized member of
        ''' that class, so a new property here must be given one too.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                ' The field is stored before the event fires, so a handler that reads description
                ' in response already sees the new value. There is no equality check, so assigning
                ' the same string again still raises the event.
                Me.descriptionField = value
                Me.RaisePropertyChanged("description")
            End Set
        End Property
        
        ''' <summary>
        ''' name comes at Order 1, after description. A subclass's own elements follow both, because
        ''' XmlSerializer writes inherited members before the members a subclass declares.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("name")
            End Set
        End Property
        
        ''' <summary>
        ''' This helper is Protected so that colorDTO and invoiceTypeDTO can raise the base event
        ''' from their own setters, because VB does not let a derived class use RaiseEvent on an
        ''' event declared in its base class. The argument is a plain string, so renaming a property
        ''' without updating its literal leaves listeners waiting for a name that never arrives.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is built on each call. Handlers run synchronously on
            ' the calling thread before the setter returns.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Adds a code element to the inherited description and name. Its Order starts again at 0
    ''' because ordering is counted per class. For example, a colorDTO with only name and code set
    ''' is written as name and then code; the Nothing description is left out entirely.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class colorDTO
        Inherits basicDTO
        
        Private codeField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property code() As String
            Get
                Return Me.codeField
            End Get
            Set
                ' Uses the inherited protected helper, so the notice reaches subscribers of the
                ' event declared on basicDTO.
                Me.codeField = value
                Me.RaisePropertyChanged("code")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as colorDTO, with a single movimentType string. No element name is given, so
    ''' the property name is the XML element name, and renaming the property also renames the
    ''' element the service must send.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class invoiceTypeDTO
        Inherits basicDTO
        
        Private movimentTypeField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property movimentType() As String
            Get
                Return Me.movimentTypeField
            End Get
            Set
                Me.movimentTypeField = value
                Me.RaisePropertyChanged("movimentType")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Message contract for a reply body. IsWrapped:=True means the body holds one wrapper element
    ''' with this name and namespace, and the members become its children. WCF matches the reply by
    ''' that wrapper, so WrapperName and WrapperNamespace must equal what the service returns.
    ''' EditorBrowsable Advanced hides the type from IntelliSense by default.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="loadCancellationReasonResponse", WrapperNamespace:="http://webservice.master.sim.galrovio.com/", IsWrapped:=true)> _
    Public Class loadCancellationReasonResponse

        ''' <summary>
        ''' [return] is bracketed because Return is a VB keyword, and the XmlElement name keeps the
        ''' element literally as return. An XmlElementAttribute on an array makes each
        ''' cancellationReasonDTO its own return element directly under the wrapper, with no
        ''' container element. A Nothing array and an empty array both write no return elements.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/", Order:=0)> _
        <System.Xml.Serialization.XmlElementAttribute("return", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public [return] As cancellationReasonDTO()

        ''' <summary>
        ''' Leaves [return] as Nothing, so the object can be created first and its field filled in
        ''' afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Stores the caller's array reference as given; arrays are reference types, so later
        ''' changes to that array show through this response.
        ''' </summary>
        Public Sub New(ByVal [return] As cancellationReasonDTO())
            MyBase.New()
            Me.[return] = [return]
        End Sub
    End Class
    
    ''' <summary>
    ''' Flat product record. It has its own description and name but does not derive from basicDTO,
    ''' so it cannot be used where a basicDTO is expected, and it declares its own event and helper.
    ''' Elements are written in Order 0 through 36, the sequence in which the properties are
    ''' declared. A new property must take an Order, and inserting one mid-sequence means
    ''' renumbering the ones after it to match the service schema.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://webservice.master.sim.galrovio.com/")>  _
    Public Class productFapDTO
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private categoryField As String
        
        Private collectionField As String
        
        Private colorField As String
        
        Private complementarInfo1Field As String
        
        Private complementarInfo2Field As String
        
        Private complementarInfo3Field As String
        
        Private complementarInfo4Field As String
        
        Private complementarInfo5Field As String
        
        Private complementarInfo6Field As String
        
        Private complementarInfo7Field As String
        
        Private complementarInfo8Field As String
        
        ''' <summary>
        ''' Each date and Double field is paired with a Specified Boolean. Value types cannot be
        ''' Nothing, so XmlSerializer uses the flag to decide whether the element is present. There
        ''' are six such dates and seven such Doubles; pendent is the only value-type member without
        ''' a flag.
        ''' </summary>
        Private deliverDateField As Date
        
        Private deliverDateFieldSpecified As Boolean
        
        Private descriptionField As String
        
        Private developmentDateField As Date
        
        Private developmentDateFieldSpecified As Boolean
        
        Private eanField As String
        
        Private genreField As String
        
        Private heightField As Double
        
        Private heightFieldSpecified As Boolean
        
        Private integrationIdField As String
        
        Private ipiAliquotField As Double
        
        Private ipiAliquotFieldSpecified As Boolean
        
        Private launchDateField As Date
        
        Private launchDateFieldSpecified As Boolean
        
        Private lengthField As Double
        
        Private lengthFieldSpecified As Boolean
        
        Private measureUnitField As String
        
        Private modificationDateOnClientField As Date
        
        Private modificationDateOnClientFieldSpecified As Boolean
        
        Private nameField As String
        
        Private ncmField As String
        
        Private pendentField As Boolean
        
        Private priceSellInField As Double
        
        Private priceSellInFieldSpecified As Boolean
        
        Private priceSellOutField As Double
        
        Private priceSellOutFieldSpecified As Boolean
        
        Private productTypeField As String
        
        Private productionDateField As Date
        
        Private productionDateFieldSpecified As Boolean
        
        Private referenceField As String
        
        Private registrationDateField As Date
        
        Private registrationDateFieldSpecified As Boolean
        
        Private sizeField As String
        
        Private subCategoryField As String
        
        Private technicalFeaturesField As String
        
        Private weightField As Double
        
        Private weightFieldSpecified As Boolean
        
        Private widthField As Double
        
        Private widthFieldSpecified As Boolean
        
        ''' <summary>
        ''' This event is separate from the one on basicDTO because this class does not inherit from
        ''' it. Subscribers must attach to this object directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' String members need no flag. A Nothing string is left out of the XML, while an empty
        ''' string is written as an empty element, so a receiver can tell the two apart.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=0)>  _
        Public Property category() As String
            Get
                Return Me.categoryField
            End Get
            Set
                Me.categoryField = value
                Me.RaisePropertyChanged("category")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property collection() As String
            Get
                Return Me.collectionField
            End Get
            Set
                Me.collectionField = value
                Me.RaisePropertyChanged("collection")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2)>  _
        Public Property color() As String
            Get
                Return Me.colorField
            End Get
            Set
                Me.colorField = value
                Me.RaisePropertyChanged("color")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property complementarInfo1() As String
            Get
                Return Me.complementarInfo1Field
            End Get
            Set
                Me.complementarInfo1Field = value
                Me.RaisePropertyChanged("complementarInfo1")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=4)>  _
        Public Property complementarInfo2() As String
            Get
                Return Me.complementarInfo2Field
            End Get
            Set
                Me.complementarInfo2Field = value
                Me.RaisePropertyChanged("complementarInfo2")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=5)>  _
        Public Property complementarInfo3() As String
            Get
                Return Me.complementarInfo3Field
            End Get
            Set
                Me.complementarInfo3Field = value
                Me.RaisePropertyChanged("complementarInfo3")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=6)>  _
        Public Property complementarInfo4() As String
            Get
                Return Me.complementarInfo4Field
            End Get
            Set
                Me.complementarInfo4Field = value
                Me.RaisePropertyChanged("complementarInfo4")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=7)>  _
        Public Property complementarInfo5() As String
            Get
                Return Me.complementarInfo5Field
            End Get
            Set
                Me.complementarInfo5Field = value
                Me.RaisePropertyChanged("complementarInfo5")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=8)>  _
        Public Property complementarInfo6() As String
            Get
                Return Me.complementarInfo6Field
            End Get
            Set
                Me.complementarInfo6Field = value
                Me.RaisePropertyChanged("complementarInfo6")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=9)>  _
        Public Property complementarInfo7() As String
            Get
                Return Me.complementarInfo7Field
            End Get
            Set
                Me.complementarInfo7Field = value
                Me.RaisePropertyChanged("complementarInfo7")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=10)>  _
        Public Property complementarInfo8() As String
            Get
                Return Me.complementarInfo8Field
            End Get
            Set
                Me.complementarInfo8Field = value
                Me.RaisePropertyChanged("complementarInfo8")
            End Set
        End Property
        
        ''' <summary>
        ''' Holds Date.MinValue until it is assigned. Setting the date alone does not send it; the
        ''' element is written only when deliverDateSpecified is also True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=11)>  _
        Public Property deliverDate() As Date
            Get
                Return Me.deliverDateField
            End Get
            Set
                Me.deliverDateField = value
                Me.RaisePropertyChanged("deliverDate")
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. XmlSerializer finds it by the name
        ''' pattern member plus Specified and reads it to decide whether to emit deliverDate. When
        ''' reading a message that contains deliverDate, it sets the flag to True. Example:
        ''' deliverDate set to a date with this flag False produces no deliverDate element, so the
        ''' service receives none.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property deliverDateSpecified() As Boolean
            Get
                Return Me.deliverDateFieldSpecified
            End Get
            Set
                Me.deliverDateFieldSpecified = value
                ' The flag raises its own notice under its own name. Setting deliverDate does not
                ' change the flag, so callers must set both, in either order.
                Me.RaisePropertyChanged("deliverDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=12)>  _
        Public Property description() As String
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
                Me.RaisePropertyChanged("description")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=13)>  _
        Public Property developmentDate() As Date
            Get
                Return Me.developmentDateField
            End Get
            Set
                Me.developmentDateField = value
                Me.RaisePropertyChanged("developmentDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property developmentDateSpecified() As Boolean
            Get
                Return Me.developmentDateFieldSpecified
            End Get
            Set
                Me.developmentDateFieldSpecified = value
                Me.RaisePropertyChanged("developmentDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=14)>  _
        Public Property ean() As String
            Get
                Return Me.eanField
            End Get
            Set
                Me.eanField = value
                Me.RaisePropertyChanged("ean")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=15)>  _
        Public Property genre() As String
            Get
                Return Me.genreField
            End Get
            Set
                Me.genreField = value
                Me.RaisePropertyChanged("genre")
            End Set
        End Property
        
        ''' <summary>
        ''' Doubles are written in XML number format, independent of the current culture, so a comma
        ''' decimal-separator setting does not change the value on the wire.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=16)>  _
        Public Property height() As Double
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
                Me.RaisePropertyChanged("height")
            End Set
        End Property
        
        ''' <summary>
        ''' Same gating as deliverDateSpecified. A height of 0 with the flag True sends 0, while the
        ''' flag False sends nothing, which lets a receiver tell zero apart from absent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property heightSpecified() As Boolean
            Get
                Return Me.heightFieldSpecified
            End Get
            Set
                Me.heightFieldSpecified = value
                Me.RaisePropertyChanged("heightSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=17)>  _
        Public Property integrationId() As String
            Get
                Return Me.integrationIdField
            End Get
            Set
                Me.integrationIdField = value
                Me.RaisePropertyChanged("integrationId")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=18)>  _
        Public Property ipiAliquot() As Double
            Get
                Return Me.ipiAliquotField
            End Get
            Set
                Me.ipiAliquotField = value
                Me.RaisePropertyChanged("ipiAliquot")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=19)>  _
        Public Property launchDate() As Date
            Get
                Return Me.launchDateField
            End Get
            Set
                Me.launchDateField = value
                Me.RaisePropertyChanged("launchDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property launchDateSpecified() As Boolean
            Get
                Return Me.launchDateFieldSpecified
            End Get
            Set
                Me.launchDateFieldSpecified = value
                Me.RaisePropertyChanged("launchDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=20)>  _
        Public Property length() As Double
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
                Me.RaisePropertyChanged("length")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property lengthSpecified() As Boolean
            Get
                Return Me.lengthFieldSpecified
            End Get
            Set
                Me.lengthFieldSpecified = value
                Me.RaisePropertyChanged("lengthSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=21)>  _
        Public Property measureUnit() As String
            Get
                Return Me.measureUnitField
            End Get
            Set
                Me.measureUnitField = value
                Me.RaisePropertyChanged("measureUnit")
            End Set
        End Property
        
        ''' <summary>
        ''' Dates are written as XML dateTime values. Whether an offset appears depends on the
        ''' Date's Kind: a Local value carries the machine's offset, while an Unspecified one
        ''' carries none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=22)>  _
        Public Property modificationDateOnClient() As Date
            Get
                Return Me.modificationDateOnClientField
            End Get
            Set
                Me.modificationDateOnClientField = value
                Me.RaisePropertyChanged("modificationDateOnClient")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=23)>  _
        Public Property name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
                Me.RaisePropertyChanged("name")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=24)>  _
        Public Property ncm() As String
            Get
                Return Me.ncmField
            End Get
            Set
                Me.ncmField = value
                Me.RaisePropertyChanged("ncm")
            End Set
        End Property
        
        ''' <summary>
        ''' pendent has no Specified partner, so it is always written, as false when never set. An
        ''' incoming message without it leaves the field at False, so a missing value and an
        ''' explicit false look the same.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=25)>  _
        Public Property pendent() As Boolean
            Get
                Return Me.pendentField
            End Get
            Set
                Me.pendentField = value
                Me.RaisePropertyChanged("pendent")
            End Set
        End Property
        
        ''' <summary>
        ''' priceSellIn and priceSellOut are independent pairs. Sending only one price requires
        ''' setting only that price's own Specified flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=26)>  _
        Public Property priceSellIn() As Double
            Get
                Return Me.priceSellInField
            End Get
            Set
                Me.priceSellInField = value
                Me.RaisePropertyChanged("priceSellIn")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property priceSellInSpecified() As Boolean
            Get
                Return Me.priceSellInFieldSpecified
            End Get
            Set
                Me.priceSellInFieldSpecified = value
                Me.RaisePropertyChanged("priceSellInSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=27)>  _
        Public Property priceSellOut() As Double
            Get
                Return Me.priceSellOutField
            End Get
            Set
                Me.priceSellOutField = value
                Me.RaisePropertyChanged("priceSellOut")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property priceSellOutSpecified() As Boolean
            Get
                Return Me.priceSellOutFieldSpecified
            End Get
            Set
                Me.priceSellOutFieldSpecified = value
                Me.RaisePropertyChanged("priceSellOutSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=28)>  _
        Public Property productType() As String
            Get
                Return Me.productTypeField
            End Get
            Set
                Me.productTypeField = value
                Me.RaisePropertyChanged("productType")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=29)>  _
        Public Property productionDate() As Date
            Get
                Return Me.productionDateField
            End Get
            Set
                Me.productionDateField = value
                Me.RaisePropertyChanged("productionDate")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property productionDateSpecified() As Boolean
            Get
                Return Me.productionDateFieldSpecified
            End Get
            Set
                Me.productionDateFieldSpecified = value
                Me.RaisePropertyChanged("productionDateSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=30)>  _
        Public Property reference() As String
            Get
                Return Me.referenceField
            End Get
            Set
                Me.referenceField = value
                Me.RaisePropertyChanged("reference")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=31)>  _
        Public Property registrationDate() As Date
            Get
                Return Me.registrationDateField
            End Get
            Set
                Me.registrationDateField = value
                Me.RaisePropertyChanged("registrationDate")
            End Set
        End Property
        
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
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=32)>  _
        Public Property size() As String
            Get
                Return Me.sizeField
            End Get
            Set
                Me.sizeField = value
                Me.RaisePropertyChanged("size")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=33)>  _
        Public Property subCategory() As String
            Get
                Return Me.subCategoryField
            End Get
            Set
                Me.subCategoryField = value
                Me.RaisePropertyChanged("subCategory")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=34)>  _
        Public Property technicalFeatures() As String
            Get
                Return Me.technicalFeaturesField
            End Get
            Set
                Me.technicalFeaturesField = value
                Me.RaisePropertyChanged("technicalFeatures")
            End Set
        End Property
        
        ''' <summary>
        ''' Worked case: weight = 2.5 with weightSpecified left False sends no weight element.
        ''' Setting weightSpecified = True as well writes weight with 2.5 in Order 35 position,
        ''' after technicalFeatures and before width.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=35)>  _
        Public Property weight() As Double
            Get
                Return Me.weightField
            End Get
            Set
                Me.weightField = value
                Me.RaisePropertyChanged("weight")
            End Set
        End Property
        
        ''' <summary>
        ''' When reading, this becomes True only if the message contained a weight element. Check it
        ''' before trusting weight, because an absent element leaves weight at 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property weightSpecified() As Boolean
            Get
                Return Me.weightFieldSpecified
            End Get
            Set
                Me.weightFieldSpecified = value
                Me.RaisePropertyChanged("weightSpecified")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=36)>  _
        Public Property width() As Double
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
                Me.RaisePropertyChanged("width")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property widthSpecified() As Boolean
            Get
                Return Me.widthFieldSpecified
            End Get
            Set
                Me.widthFieldSpecified = value
                Me.RaisePropertyChanged("widthSpecified")
            End Set
        End Property
        
        ''' <summary>
        ''' Same behaviour as the basicDTO helper, but declared separately because this class has
        ''' its own event. It is called from each setter here, including the Specified flags.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Because each setter raises the event immediately, filling a record before sending
            ' fires one event per assignment. A listener that reacts to every change sees the
            ' object in partly filled states along the way.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace

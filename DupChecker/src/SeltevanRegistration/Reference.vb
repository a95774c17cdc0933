' Defines five data-contract classes that carry records across a service boundary: a sample pair
' of a Boolean and a string, a US state, a world country, a product registration, and a
' per-machine product usage record. Each class keeps its data in private backing fields and
' exposes it through public properties whose setters store a new value and raise PropertyChanged
' only when the value differs from the stored one. Each class also holds an ExtensionData slot, so
' that elements the serializer does not recognise survive a read-then-write round trip. No setter
' checks or converts its input.
Option Strict On
Option Explicit On


Namespace SeltevanRegistration
    
    ''' <summary>
    ''' DataContractAttribute fixes the contract name and namespace that the serializer writes and
    ''' expects, so they must match the other side of the service even if the VB class is renamed.
    ''' SerializableAttribute also lets field-based formatters handle the type. DebuggerStepThrough
    ''' makes the debugger step over these members rather than into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="CompositeType", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class CompositeType
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' On deserialization, DataContractSerializer parks any elements it has no member for in
        ''' this object and writes them back out on serialization. NonSerialized keeps field-based
        ''' formatters from trying to write it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based formatter read a stream that lacks this field without
        ''' failing. The field then keeps its default, here False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BoolValueField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StringValueField As String
        
        ''' <summary>
        ''' Hidden from property grids and designers by Browsable(false). It has no change check and
        ''' raises no event, because only the serializer is expected to read or replace it.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BoolValue() As Boolean
            Get
                Return Me.BoolValueField
            End Get
            Set
                ' Boolean.Equals compares by value. Assigning True twice raises PropertyChanged
                ' once, on the first assignment only, since the field starts as False.
                If (Me.BoolValueField.Equals(value) <> true) Then
                    Me.BoolValueField = value
                    Me.RaisePropertyChanged("BoolValue")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StringValue() As String
            Get
                Return Me.StringValueField
            End Get
            Set
                ' Strings are compared by reference, not by content. Assigning Nothing while the
                ' field is Nothing raises nothing, and so does assigning the very same instance.
                ' Assigning a different String object holding the same text still counts as a
                ' change and raises the event.
                If (Object.ReferenceEquals(Me.StringValueField, value) <> true) Then
                    Me.StringValueField = value
                    Me.RaisePropertyChanged("StringValue")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners receive the property's name as a plain string. That string must match the
        ''' property name exactly, or data-binding listeners will not refresh the bound value.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent in VB does nothing when no handler is attached, so callers need no null
        ''' check. Every setter in the class calls this only after the backing field is already
        ''' updated, so a handler that reads the property sees the new value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries one state as an abbreviation and a name, both plain strings with no length or format
    ''' check. The contract name matches the class name, so renaming either side alone breaks the
    ''' mapping.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="us_state", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class us_state
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' When this element is absent from an incoming message, the field stays Nothing rather
        ''' than becoming an empty string.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private state_abbrevField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private state_nameField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property state_abbrev() As String
            Get
                Return Me.state_abbrevField
            End Get
            Set
                ' Because the comparison is by reference, setting the same abbreviation text read
                ' from two separate sources raises the event each time.
                If (Object.ReferenceEquals(Me.state_abbrevField, value) <> true) Then
                    Me.state_abbrevField = value
                    Me.RaisePropertyChanged("state_abbrev")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property state_name() As String
            Get
                Return Me.state_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.state_nameField, value) <> true) Then
                    Me.state_nameField = value
                    Me.RaisePropertyChanged("state_name")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Raised from each setter after the stored value has changed. Handlers run on the thread
        ''' that performed the assignment.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pairs a country code with a country name. Both are free strings, and nothing here ties the
    ''' code to the name or checks either one.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="world_country", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class world_country
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private country_codeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private country_nameField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property country_code() As String
            Get
                Return Me.country_codeField
            End Get
            Set
                ' With no Name on DataMember, the element is written as country_code, so renaming
                ' this property changes what goes over the wire.
                If (Object.ReferenceEquals(Me.country_codeField, value) <> true) Then
                    Me.country_codeField = value
                    Me.RaisePropertyChanged("country_code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property country_name() As String
            Get
                Return Me.country_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.country_nameField, value) <> true) Then
                    Me.country_nameField = value
                    Me.RaisePropertyChanged("country_name")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Holds one product registration record: contact and address strings, agreement and
    ''' deactivation flags with their dates, and a few product-related strings. Code fields such as
    ''' country_code and state_code are stored as plain strings, and no lookup against world_country
    ''' or us_state happens here. Without an explicit Order, the serializer writes data members in
    ''' alphabetical order, so the order of these fields in the class does not affect the wire
    ''' format.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="seltevan_product_registration", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class seltevan_product_registration
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private address1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private address2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cityField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private company_nameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private country_codeField As String
        
        ''' <summary>
        ''' The four date fields are nullable, so a record can leave any date unset. An unset date
        ''' is Nothing, which is distinct from a real date value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dateDeactivatedField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private date_expiresField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private date_read_agreementField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private date_registeredField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' Nullable Boolean gives three states: True, False, or Nothing when the flag was never
        ''' supplied.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private deactivatedField As Global.System.Nullable(Of Boolean)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private electronic_signatureField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private email_addressField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seltevan_keyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seltevan_messageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seltevan_productField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private file_imageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private first_nameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ip_addressField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private last_nameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private phone1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private postalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private read_agreementField As Global.System.Nullable(Of Boolean)
        
        ''' <summary>
        ''' Unlike deactivated and read_agreement, this flag is non-nullable. A missing value
        ''' therefore reads as False and cannot be told apart from an explicit False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private registeredField As Boolean
        
        ''' <summary>
        ''' Non-nullable Integer: a record that arrived without an id, or was never given one, reads
        ''' as 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private registration_idField As Integer
        
        ''' <summary>
        ''' Kept as a free string; an empty string and Nothing are both accepted and stored as
        ''' given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private state_codeField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property address1() As String
            Get
                Return Me.address1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.address1Field, value) <> true) Then
                    Me.address1Field = value
                    Me.RaisePropertyChanged("address1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property address2() As String
            Get
                Return Me.address2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.address2Field, value) <> true) Then
                    Me.address2Field = value
                    Me.RaisePropertyChanged("address2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property city() As String
            Get
                Return Me.cityField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cityField, value) <> true) Then
                    Me.cityField = value
                    Me.RaisePropertyChanged("city")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property company_name() As String
            Get
                Return Me.company_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.company_nameField, value) <> true) Then
                    Me.company_nameField = value
                    Me.RaisePropertyChanged("company_name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property country_code() As String
            Get
                Return Me.country_codeField
            End Get
            Set
                ' Same reference comparison as the other string setters. Setting a code from a
                ' newly built string raises PropertyChanged even when the text is unchanged.
                If (Object.ReferenceEquals(Me.country_codeField, value) <> true) Then
                    Me.country_codeField = value
                    Me.RaisePropertyChanged("country_code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property dateDeactivated() As Global.System.Nullable(Of Date)
            Get
                Return Me.dateDeactivatedField
            End Get
            Set
                ' Nullable Equals treats two Nothing values as equal and compares the dates when
                ' both have values. From Nothing, setting a Date raises the event; setting the
                ' same Date again does not; setting Nothing again raises it once more.
                If (Me.dateDeactivatedField.Equals(value) <> true) Then
                    Me.dateDeactivatedField = value
                    Me.RaisePropertyChanged("dateDeactivated")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property date_expires() As Global.System.Nullable(Of Date)
            Get
                Return Me.date_expiresField
            End Get
            Set
                If (Me.date_expiresField.Equals(value) <> true) Then
                    Me.date_expiresField = value
                    Me.RaisePropertyChanged("date_expires")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property date_read_agreement() As Global.System.Nullable(Of Date)
            Get
                Return Me.date_read_agreementField
            End Get
            Set
                If (Me.date_read_agreementField.Equals(value) <> true) Then
                    Me.date_read_agreementField = value
                    Me.RaisePropertyChanged("date_read_agreement")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property date_registered() As Global.System.Nullable(Of Date)
            Get
                Return Me.date_registeredField
            End Get
            Set
                If (Me.date_registeredField.Equals(value) <> true) Then
                    Me.date_registeredField = value
                    Me.RaisePropertyChanged("date_registered")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property deactivated() As Global.System.Nullable(Of Boolean)
            Get
                Return Me.deactivatedField
            End Get
            Set
                ' From Nothing, assigning False counts as a change and raises the event, because
                ' Nothing and False are different values.
                If (Me.deactivatedField.Equals(value) <> true) Then
                    Me.deactivatedField = value
                    Me.RaisePropertyChanged("deactivated")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property electronic_signature() As String
            Get
                Return Me.electronic_signatureField
            End Get
            Set
                If (Object.ReferenceEquals(Me.electronic_signatureField, value) <> true) Then
                    Me.electronic_signatureField = value
                    Me.RaisePropertyChanged("electronic_signature")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property email_address() As String
            Get
                Return Me.email_addressField
            End Get
            Set
                If (Object.ReferenceEquals(Me.email_addressField, value) <> true) Then
                    Me.email_addressField = value
                    Me.RaisePropertyChanged("email_address")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seltevan_key() As String
            Get
                Return Me.seltevan_keyField
            End Get
            Set
                ' Stored and sent exactly as assigned. Neither this class nor its setter
                ' transforms or checks the value.
                If (Object.ReferenceEquals(Me.seltevan_keyField, value) <> true) Then
                    Me.seltevan_keyField = value
                    Me.RaisePropertyChanged("seltevan_key")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seltevan_message() As String
            Get
                Return Me.seltevan_messageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seltevan_messageField, value) <> true) Then
                    Me.seltevan_messageField = value
                    Me.RaisePropertyChanged("seltevan_message")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seltevan_product() As String
            Get
                Return Me.seltevan_productField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seltevan_productField, value) <> true) Then
                    Me.seltevan_productField = value
                    Me.RaisePropertyChanged("seltevan_product")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property file_image() As String
            Get
                Return Me.file_imageField
            End Get
            Set
                ' Another free string member. Its element name on the wire is the property name,
                ' file_image.
                If (Object.ReferenceEquals(Me.file_imageField, value) <> true) Then
                    Me.file_imageField = value
                    Me.RaisePropertyChanged("file_image")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property first_name() As String
            Get
                Return Me.first_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.first_nameField, value) <> true) Then
                    Me.first_nameField = value
                    Me.RaisePropertyChanged("first_name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ip_address() As String
            Get
                Return Me.ip_addressField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ip_addressField, value) <> true) Then
                    Me.ip_addressField = value
                    Me.RaisePropertyChanged("ip_address")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property last_name() As String
            Get
                Return Me.last_nameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.last_nameField, value) <> true) Then
                    Me.last_nameField = value
                    Me.RaisePropertyChanged("last_name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property phone1() As String
            Get
                Return Me.phone1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.phone1Field, value) <> true) Then
                    Me.phone1Field = value
                    Me.RaisePropertyChanged("phone1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property postal() As String
            Get
                Return Me.postalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.postalField, value) <> true) Then
                    Me.postalField = value
                    Me.RaisePropertyChanged("postal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property read_agreement() As Global.System.Nullable(Of Boolean)
            Get
                Return Me.read_agreementField
            End Get
            Set
                ' Compared with Nullable Equals in the same way as deactivated, so moving between
                ' Nothing, True and False each raises one event.
                If (Me.read_agreementField.Equals(value) <> true) Then
                    Me.read_agreementField = value
                    Me.RaisePropertyChanged("read_agreement")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property registered() As Boolean
            Get
                Return Me.registeredField
            End Get
            Set
                ' The field starts as False, so assigning False to a new instance raises nothing.
                ' Only the first change to True does.
                If (Me.registeredField.Equals(value) <> true) Then
                    Me.registeredField = value
                    Me.RaisePropertyChanged("registered")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property registration_id() As Integer
            Get
                Return Me.registration_idField
            End Get
            Set
                ' Integer.Equals compares by value. On a new instance the field is 0, so assigning
                ' 0 raises nothing and assigning 42 raises one event.
                If (Me.registration_idField.Equals(value) <> true) Then
                    Me.registration_idField = value
                    Me.RaisePropertyChanged("registration_id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property state_code() As String
            Get
                Return Me.state_codeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.state_codeField, value) <> true) Then
                    Me.state_codeField = value
                    Me.RaisePropertyChanged("state_code")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by all the setters above; the event name passed in is the exact property name,
        ''' including its underscores.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Records one machine's use of a product: when it was added and last seen, an expiry date,
    ''' version strings, a count, an address string, a machine id and a status string. The dates and
    ''' the count are nullable, so each can be left unset independently of the others.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MachineProductUsage", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class MachineProductUsage
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dateAddedField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dateLastVisitedField As Global.System.Nullable(Of Date)
        
        ''' <summary>
        ''' The misspelled name is part of the data contract. The wire element takes the property
        ''' name, so correcting the spelling would stop matching the other side.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private excelDBTCurrnetVersionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private excelDBTServerVersionField As String
        
        ''' <summary>
        ''' Nullable Long: Nothing means no count was supplied, which differs from a count of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private excelDBToolsCountField As Global.System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seltevan_productField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private expirationDateField As Global.System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ipAddressField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private machineIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private statusField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property dateAdded() As Global.System.Nullable(Of Date)
            Get
                Return Me.dateAddedField
            End Get
            Set
                If (Me.dateAddedField.Equals(value) <> true) Then
                    Me.dateAddedField = value
                    Me.RaisePropertyChanged("dateAdded")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property dateLastVisited() As Global.System.Nullable(Of Date)
            Get
                Return Me.dateLastVisitedField
            End Get
            Set
                If (Me.dateLastVisitedField.Equals(value) <> true) Then
                    Me.dateLastVisitedField = value
                    Me.RaisePropertyChanged("dateLastVisited")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Renaming this property also renames the serialized element, since DataMember has no
        ''' explicit Name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property excelDBTCurrnetVersion() As String
            Get
                Return Me.excelDBTCurrnetVersionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.excelDBTCurrnetVersionField, value) <> true) Then
                    Me.excelDBTCurrnetVersionField = value
                    Me.RaisePropertyChanged("excelDBTCurrnetVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property excelDBTServerVersion() As String
            Get
                Return Me.excelDBTServerVersionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.excelDBTServerVersionField, value) <> true) Then
                    Me.excelDBTServerVersionField = value
                    Me.RaisePropertyChanged("excelDBTServerVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property excelDBToolsCount() As Global.System.Nullable(Of Long)
            Get
                Return Me.excelDBToolsCountField
            End Get
            Set
                ' Nullable Long Equals treats Nothing as differing from 0, so setting 0 on a new
                ' instance raises the event.
                If (Me.excelDBToolsCountField.Equals(value) <> true) Then
                    Me.excelDBToolsCountField = value
                    Me.RaisePropertyChanged("excelDBToolsCount")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seltevan_product() As String
            Get
                Return Me.seltevan_productField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seltevan_productField, value) <> true) Then
                    Me.seltevan_productField = value
                    Me.RaisePropertyChanged("seltevan_product")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property expirationDate() As Global.System.Nullable(Of Date)
            Get
                Return Me.expirationDateField
            End Get
            Set
                ' Follows the same nullable comparison as dateAdded and dateLastVisited, so each
                ' assignment that moves between Nothing and a date raises one event.
                If (Me.expirationDateField.Equals(value) <> true) Then
                    Me.expirationDateField = value
                    Me.RaisePropertyChanged("expirationDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ipAddress() As String
            Get
                Return Me.ipAddressField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ipAddressField, value) <> true) Then
                    Me.ipAddressField = value
                    Me.RaisePropertyChanged("ipAddress")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property machineID() As String
            Get
                Return Me.machineIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.machineIDField, value) <> true) Then
                    Me.machineIDField = value
                    Me.RaisePropertyChanged("machineID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property status() As String
            Get
                Return Me.statusField
            End Get
            Set
                ' Status is an unconstrained string, so any text, empty or Nothing, is stored as
                ' given.
                If (Object.ReferenceEquals(Me.statusField, value) <> true) Then
                    Me.statusField = value
                    Me.RaisePropertyChanged("status")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' As in the other classes, this runs only after a setter has already stored the changed
        ''' value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace

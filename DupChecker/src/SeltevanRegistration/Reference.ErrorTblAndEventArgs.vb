' Defines the data shape of an error record and the completion results of a set of asynchronous
' service calls. errorTbl holds one error report: a date, an id, session and address text, and six
' numbered message and line-number slots. DataContractSerializer reads and writes it by property
' name, and any incoming members it does not declare are kept in ExtensionData. Each setter raises
' PropertyChanged through one shared helper, but only when it sees a different value. Each
' remaining class wraps the object array handed over when a call finishes; reading Result first
' rethrows any recorded error or cancellation, then casts array element 0 to that call's return
' type.
Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization
Imports System.Xml.Serialization

Namespace SeltevanRegistration
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members. The DataContract Name pins
    ''' the contract name to errorTbl whatever the class is called, so renaming the class leaves the
    ''' exchanged data unchanged. Serializable also lets field-based formatters handle the object
    ''' through its private fields rather than its properties.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="errorTbl", [Namespace]:="http://schemas.datacontract.org/2004/07/SeltevanRegistration"),  _
     System.SerializableAttribute()>  _
    Public Class errorTbl
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds members found in received data that this contract does not declare, so that
        ''' writing the object back out returns them instead of dropping them. NonSerialized keeps
        ''' it out of the field-based formatter path, which has no use for it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets field-based formatters read older payloads that lack this field
        ''' without throwing; the field keeps its default (Nothing here, 0 for id). The same holds
        ''' for every field below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private actionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private commandField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private dateReceivedField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seltevan_produtField As String
        
        ''' <summary>
        ''' A plain Long, unlike the nullable fields, so a missing id reads as 0 and cannot be told
        ''' apart from an explicit 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private idField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ipaddressField As String
        
        ''' <summary>
        ''' This and the five lineNumberN fields below are independent slots, as are the six message
        ''' fields. Nothing in this class ties lineNumberN to messageN or requires the slots to be
        ''' filled in order.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private lineNumberField As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private lineNumber0Field As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private lineNumber1Field As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private lineNumber2Field As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private lineNumber3Field As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private lineNumber4Field As System.Nullable(Of Integer)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private messageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private message0Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private message1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private message2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private message3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private message4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private sessionIdField As String
        
        ''' <summary>
        ''' Plain get and set with no change notification; the serializer fills this during reading,
        ''' and it is not one of the notifying data members.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember with no Name uses the property name, casing included, as the element name, so
        ''' renaming a property changes what is exchanged. With no Order given,
        ''' DataContractSerializer writes the members in alphabetical order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property action() As String
            Get
                Return Me.actionField
            End Get
            Set
                ' ReferenceEquals compares instances, not text. Assigning a different String
                ' instance with the same characters still stores it and raises PropertyChanged.
                ' Reassigning the same instance, or Nothing over Nothing, does neither. Every
                ' String property in this class follows this rule.
                If (Object.ReferenceEquals(Me.actionField, value) <> true) Then
                    Me.actionField = value
                    Me.RaisePropertyChanged("action")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property command() As String
            Get
                Return Me.commandField
            End Get
            Set
                If (Object.ReferenceEquals(Me.commandField, value) <> true) Then
                    Me.commandField = value
                    Me.RaisePropertyChanged("command")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Notification for this property depends on Nullable equality, not reference identity.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property dateReceived() As System.Nullable(Of Date)
            Get
                Return Me.dateReceivedField
            End Get
            Set
                ' Nullable Equals compares the wrapped values: Nothing against Nothing is equal
                ' and raises nothing, while Nothing against a date, or two different dates, is
                ' unequal. Clearing a set date therefore raises the event.
                If (Me.dateReceivedField.Equals(value) <> true) Then
                    Me.dateReceivedField = value
                    Me.RaisePropertyChanged("dateReceived")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seltevan_produt() As String
            Get
                Return Me.seltevan_produtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seltevan_produtField, value) <> true) Then
                    Me.seltevan_produtField = value
                    Me.RaisePropertyChanged("seltevan_produt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property id() As Long
            Get
                Return Me.idField
            End Get
            Set
                ' Long.Equals compares values: setting 5 when the field already holds 5 does
                ' nothing, while setting 6 stores it and raises PropertyChanged("id").
                If (Me.idField.Equals(value) <> true) Then
                    Me.idField = value
                    Me.RaisePropertyChanged("id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ipaddress() As String
            Get
                Return Me.ipaddressField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ipaddressField, value) <> true) Then
                    Me.ipaddressField = value
                    Me.RaisePropertyChanged("ipaddress")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property lineNumber() As System.Nullable(Of Integer)
            Get
                Return Me.lineNumberField
            End Get
            Set
                ' Worked case: with the field at 12, setting 12 is ignored; setting Nothing makes
                ' Equals return False, so the field becomes Nothing and the event fires; setting
                ' Nothing again is then ignored.
                If (Me.lineNumberField.Equals(value) <> true) Then
                    Me.lineNumberField = value
                    Me.RaisePropertyChanged("lineNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property lineNumber0() As System.Nullable(Of Integer)
            Get
                Return Me.lineNumber0Field
            End Get
            Set
                If (Me.lineNumber0Field.Equals(value) <> true) Then
                    Me.lineNumber0Field = value
                    Me.RaisePropertyChanged("lineNumber0")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property lineNumber1() As System.Nullable(Of Integer)
            Get
                Return Me.lineNumber1Field
            End Get
            Set
                If (Me.lineNumber1Field.Equals(value) <> true) Then
                    Me.lineNumber1Field = value
                    Me.RaisePropertyChanged("lineNumber1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property lineNumber2() As System.Nullable(Of Integer)
            Get
                Return Me.lineNumber2Field
            End Get
            Set
                If (Me.lineNumber2Field.Equals(value) <> true) Then
                    Me.lineNumber2Field = value
                    Me.RaisePropertyChanged("lineNumber2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property lineNumber3() As System.Nullable(Of Integer)
            Get
                Return Me.lineNumber3Field
            End Get
            Set
                If (Me.lineNumber3Field.Equals(value) <> true) Then
                    Me.lineNumber3Field = value
                    Me.RaisePropertyChanged("lineNumber3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property lineNumber4() As System.Nullable(Of Integer)
            Get
                Return Me.lineNumber4Field
            End Get
            Set
                If (Me.lineNumber4Field.Equals(value) <> true) Then
                    Me.lineNumber4Field = value
                    Me.RaisePropertyChanged("lineNumber4")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The message fields use the same instance rule as the other strings: two equal texts
        ''' built separately still count as a change and raise the event.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property message() As String
            Get
                Return Me.messageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.messageField, value) <> true) Then
                    Me.messageField = value
                    Me.RaisePropertyChanged("message")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property message0() As String
            Get
                Return Me.message0Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.message0Field, value) <> true) Then
                    Me.message0Field = value
                    Me.RaisePropertyChanged("message0")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property message1() As String
            Get
                Return Me.message1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.message1Field, value) <> true) Then
                    Me.message1Field = value
                    Me.RaisePropertyChanged("message1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property message2() As String
            Get
                Return Me.message2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.message2Field, value) <> true) Then
                    Me.message2Field = value
                    Me.RaisePropertyChanged("message2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property message3() As String
            Get
                Return Me.message3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.message3Field, value) <> true) Then
                    Me.message3Field = value
                    Me.RaisePropertyChanged("message3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property message4() As String
            Get
                Return Me.message4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.message4Field, value) <> true) Then
                    Me.message4Field = value
                    Me.RaisePropertyChanged("message4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property sessionId() As String
            Get
                Return Me.sessionIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.sessionIdField, value) <> true) Then
                    Me.sessionIdField = value
                    Me.RaisePropertyChanged("sessionId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' VB backs this event with a hidden field named PropertyChangedEvent, which
        ''' RaisePropertyChanged reads directly to find the current handlers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by every notifying setter. The name passed must match the property name exactly,
        ''' because listeners match on the string; a misspelled name compiles but no listener reacts
        ''' to it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Copying the delegate to a local means a handler removed on another thread between
            ' the check and the call cannot leave a Nothing to invoke.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' With no subscribers the delegate is Nothing and the method returns without doing
            ' anything.
            If (Not (propertyChanged) Is Nothing) Then
                ' Sends this instance as the sender, so one handler can serve several errorTbl
                ' objects.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries the outcome of an asynchronous call whose Result is a String. This class and every
    ''' class below share one pattern: the constructor stores the results, and Result checks the
    ''' base class state before it reads anything.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class test_wcf_serviceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Kept as the same array reference the caller passed, not a copy; only element 0 is ever
        ''' read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The exception, cancelled flag and user state go to the base class, which exposes them as
        ''' Error, Cancelled and UserState and checks them when Result is read.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Throws a TargetInvocationException wrapping Error when Error is set; otherwise
                ' throws InvalidOperationException when Cancelled is True. So Result never hands
                ' back a value from a failed or cancelled call.
                Me.RaiseExceptionIfNecessary
                ' Reads only element 0. A Nothing element yields Nothing; a Nothing or empty array
                ' throws while indexing, after the error and cancel checks have passed.
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same pattern as the class above: Result is a String taken from element 0 after the error and
    ''' cancellation checks.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class getLatestVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' Guards this Result in the same way: a recorded error is rethrown wrapped, and a
                ' cancellation becomes InvalidOperationException.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Another String-returning completion wrapper; its Result gives back element 0 exactly as the
    ''' call stored it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class getMachineExpirationDateAndVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Any parsing of the returned text is left to the caller; nothing here examines or splits
        ''' it.
        ''' </summary>
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion wrapper whose Result is a CompositeType object instead of text.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetDataUsingDataContractCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CompositeType
            Get
                Me.RaiseExceptionIfNecessary
                ' A CType to a class type is a reference cast: an element of any other type throws
                ' InvalidCastException, while Nothing passes through as Nothing.
                Return CType(Me.results(0),CompositeType)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion wrapper whose Result is an array of us_state.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_Get_us_statesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As us_state()
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the stored array itself, so changing its elements also changes what any
                ' later read of Result sees.
                Return CType(Me.results(0),us_state())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion wrapper whose Result is an array of world_country; it behaves like the us_state
    ''' wrapper above.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_Get_world_countriesCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As world_country()
            Get
                Me.RaiseExceptionIfNecessary
                ' As above, this is the same array instance on every read, not a fresh copy.
                Return CType(Me.results(0),world_country())
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' String-returning completion wrapper, following the same guard-then-cast steps as the others.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_get_product_registrationCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion wrapper whose Result is a single seltevan_product_registration object.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_placeholderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As seltevan_product_registration
            Get
                Me.RaiseExceptionIfNecessary
                ' A reference cast: an element of another type throws InvalidCastException, and
                ' Nothing is returned as Nothing.
                Return CType(Me.results(0),seltevan_product_registration)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion wrapper whose Result is a MachineProductUsage object.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_placeholderForMachineCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As MachineProductUsage
            Get
                Me.RaiseExceptionIfNecessary
                ' Each read returns the same object from element 0, so changes made through one
                ' read are visible to later reads.
                Return CType(Me.results(0),MachineProductUsage)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' String-returning completion wrapper; reading Result before checking Error or Cancelled is
    ''' allowed, because the property performs those checks itself.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_register_productCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' String-returning completion wrapper, with the same error-then-cancel check order as every
    ''' class here.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_deauthorize_productCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' String-returning completion wrapper; its stored array is read only at index 0, like all the
    ''' others.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_report_errorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Last String-returning completion wrapper, built on the same steps as the classes above.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SeltevanWS_dummy_errorCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As String
            Get
                ' If the call failed, this line throws, and the cast below never runs.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
    End Class
End Namespace

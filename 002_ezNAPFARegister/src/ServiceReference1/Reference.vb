' Declares the data contracts that carry student and activation records between this client and
' the WCF_SYNC sync service: a flat students row, and a tbl_student_quadevel /
' tbl_activation_quadevel pair that point at each other. Each type keeps its state in private
' backing fields and exposes them as DataMember properties. Each setter writes the field and then
' raises PropertyChanged, but only when the new value differs from the old one. Value-typed
' members are compared with Equals, while string, array and object members are compared by
' reference, so for those the change test is about identity, not content. No setter validates
' anything: Nothing, 0, negative numbers and any text are stored exactly as given. Elements the
' serializer does not recognise are kept in ExtensionData so that the same instance can write them
' back out later.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' Flat student record exchanged with the sync service under the "students" contract name in
    ''' the WCF_SYNC namespace. Its ActivationID, Age and RegNo are plain Long, unlike the nullable
    ''' ones in tbl_student_quadevel, so "no value" cannot be told apart from 0 here. Copying
    ''' between the two types needs an explicit rule for Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="students", [Namespace]:="http://schemas.datacontract.org/2004/07/WCF_SYNC"),  _
     System.SerializableAttribute()>  _
    Public Class students
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements from incoming XML that match no member here; the data contract serializer
        ''' writes them out again when this same instance is serialized. NonSerialized keeps the
        ''' field out of the [Serializable] formatter path, so an object copied that way loses them.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets the [Serializable] formatter path accept a stream that lacks this
        ''' field, leaving it at the Long default of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivationIDField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AgeField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BJ_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BJ_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GenderField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NR_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NR_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PU_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PU_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegNoField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SR_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SR_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SU_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SU_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShuR_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShuR_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StudentNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private studentcodeField As String
        
        ''' <summary>
        ''' Browsable(false) hides this member from property grids and designer binding lists; it is
        ''' filled by the serializer on read, and copying the other properties into a new object
        ''' does not carry it along.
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
        
        ''' <summary>
        ''' The DataMember has no Name or Order, so the XML element name is the property name and
        ''' members are written in alphabetical order. Renaming a property therefore changes both
        ''' the element name and its position, and the service would no longer match it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActivationID() As Long
            Get
                Return Me.ActivationIDField
            End Get
            Set
                ' Long.Equals compares values, so assigning the same number again is ignored. For
                ' example, setting ActivationID to 5 twice raises PropertyChanged only once.
                If (Me.ActivationIDField.Equals(value) <> true) Then
                    Me.ActivationIDField = value
                    Me.RaisePropertyChanged("ActivationID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Age() As Long
            Get
                Return Me.AgeField
            End Get
            Set
                ' No range check is made: a negative or zero Age is stored and sent exactly like
                ' any other number.
                If (Me.AgeField.Equals(value) <> true) Then
                    Me.AgeField = value
                    Me.RaisePropertyChanged("Age")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BJ_Pt() As String
            Get
                Return Me.BJ_PtField
            End Get
            Set
                ' ReferenceEquals, not string equality: a new String instance with the same text
                ' still counts as a change and raises the event, while assigning Nothing over
                ' Nothing does not.
                If (Object.ReferenceEquals(Me.BJ_PtField, value) <> true) Then
                    Me.BJ_PtField = value
                    Me.RaisePropertyChanged("BJ_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BJ_Rep() As String
            Get
                Return Me.BJ_RepField
            End Get
            Set
                ' Each _Pt property has a _Rep partner, but the two are set independently;
                ' changing one raises an event naming only that property, and nothing ties their
                ' values together.
                If (Object.ReferenceEquals(Me.BJ_RepField, value) <> true) Then
                    Me.BJ_RepField = value
                    Me.RaisePropertyChanged("BJ_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ClassName() As String
            Get
                Return Me.ClassNameField
            End Get
            Set
                ' Going from Nothing to any string, or from a string back to Nothing, always
                ' raises the event, because only one side holds a reference.
                If (Object.ReferenceEquals(Me.ClassNameField, value) <> true) Then
                    Me.ClassNameField = value
                    Me.RaisePropertyChanged("ClassName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Gender() As String
            Get
                Return Me.GenderField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GenderField, value) <> true) Then
                    Me.GenderField = value
                    Me.RaisePropertyChanged("Gender")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NR_Pt() As String
            Get
                Return Me.NR_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NR_PtField, value) <> true) Then
                    Me.NR_PtField = value
                    Me.RaisePropertyChanged("NR_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NR_Rep() As String
            Get
                Return Me.NR_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NR_RepField, value) <> true) Then
                    Me.NR_RepField = value
                    Me.RaisePropertyChanged("NR_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PU_Pt() As String
            Get
                Return Me.PU_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PU_PtField, value) <> true) Then
                    Me.PU_PtField = value
                    Me.RaisePropertyChanged("PU_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PU_Rep() As String
            Get
                Return Me.PU_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PU_RepField, value) <> true) Then
                    Me.PU_RepField = value
                    Me.RaisePropertyChanged("PU_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RegNo() As Long
            Get
                Return Me.RegNoField
            End Get
            Set
                ' A value copied in from tbl_student_quadevel.RegNo is Nullable(Of Long). Under
                ' Option Strict it cannot be assigned here implicitly, and reading .Value when it
                ' is Nothing throws InvalidOperationException, so the caller must decide what a
                ' missing number becomes.
                If (Me.RegNoField.Equals(value) <> true) Then
                    Me.RegNoField = value
                    Me.RaisePropertyChanged("RegNo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SR_Pt() As String
            Get
                Return Me.SR_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SR_PtField, value) <> true) Then
                    Me.SR_PtField = value
                    Me.RaisePropertyChanged("SR_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SR_Rep() As String
            Get
                Return Me.SR_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SR_RepField, value) <> true) Then
                    Me.SR_RepField = value
                    Me.RaisePropertyChanged("SR_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SU_Pt() As String
            Get
                Return Me.SU_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SU_PtField, value) <> true) Then
                    Me.SU_PtField = value
                    Me.RaisePropertyChanged("SU_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SU_Rep() As String
            Get
                Return Me.SU_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SU_RepField, value) <> true) Then
                    Me.SU_RepField = value
                    Me.RaisePropertyChanged("SU_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ShuR_Pt() As String
            Get
                Return Me.ShuR_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShuR_PtField, value) <> true) Then
                    Me.ShuR_PtField = value
                    Me.RaisePropertyChanged("ShuR_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ShuR_Rep() As String
            Get
                Return Me.ShuR_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShuR_RepField, value) <> true) Then
                    Me.ShuR_RepField = value
                    Me.RaisePropertyChanged("ShuR_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StudentName() As String
            Get
                Return Me.StudentNameField
            End Get
            Set
                ' No trimming or length check is done, so the text is sent exactly as stored,
                ' including leading or trailing spaces.
                If (Object.ReferenceEquals(Me.StudentNameField, value) <> true) Then
                    Me.StudentNameField = value
                    Me.RaisePropertyChanged("StudentName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' studentcode is text. This type has no studentid, CreatedDate, LastModifiedDate or
        ''' activation link, so a record carried as students cannot keep those values from
        ''' tbl_student_quadevel.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property studentcode() As String
            Get
                Return Me.studentcodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.studentcodeField, value) <> true) Then
                    Me.studentcodeField = value
                    Me.RaisePropertyChanged("studentcode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' In VB, RaiseEvent does nothing when no handler is attached, so the setters work without
        ''' subscribers. A handler that throws does so after the backing field has already changed,
        ''' so the new value stays in place.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a derived class can raise the event for its own members. The name passed
        ''' must match the property name exactly, because INotifyPropertyChanged listeners such as
        ''' data binding match on that string.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Uses the WCF_SYNC.Domain namespace rather than WCF_SYNC, so it is a separate contract from
    ''' students even though most member names are the same; XML written for one will not
    ''' deserialize as the other.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="tbl_student_quadevel", [Namespace]:="http://schemas.datacontract.org/2004/07/WCF_SYNC.Domain"),  _
     System.SerializableAttribute()>  _
    Public Class tbl_student_quadevel
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each instance keeps its own unknown-element data. Building a new object and copying the
        ''' properties across leaves this empty unless it is assigned explicitly.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Nullable(Of Long): Nothing means the element was missing or sent as nil, and HasValue
        ''' tells that apart from an actual 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivationIDField As System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AgeField As System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BJ_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BJ_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClassNameField As String
        
        ''' <summary>
        ''' A Date carries a Kind, and the serializer writes Utc values with a Z marker, Local
        ''' values with an offset and Unspecified values with neither, so the Kind set here changes
        ''' the instant the receiver reads.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CreatedDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GenderField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastModifiedDateField As System.Nullable(Of Date)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NR_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NR_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PU_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PU_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegNoField As System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SR_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SR_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SU_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SU_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShuR_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ShuR_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StudentNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private studentcodeField As String
        
        ''' <summary>
        ''' Plain Long, unlike the other numeric ids in this type: a record whose id was never set
        ''' goes out as 0, which looks the same as an explicit id of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private studentidField As Long
        
        ''' <summary>
        ''' Back-reference to the owning activation, whose tbl_student_quadeveles array can list
        ''' this same student again. The contract does not set IsReference, so a graph where a
        ''' student and its activation point at each other forms a cycle. The data contract
        ''' serializer refuses to write a cycle and throws, so one side of the link must be Nothing
        ''' before the object is sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tbl_activation_quadevelField As tbl_activation_quadevel
        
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
        Public Property ActivationID() As System.Nullable(Of Long)
            Get
                Return Me.ActivationIDField
            End Get
            Set
                ' Nullable.Equals treats two Nothing values as equal and Nothing versus 0 as
                ' different. So changing ActivationID from Nothing to 0 raises PropertyChanged,
                ' but assigning Nothing over Nothing does not.
                If (Me.ActivationIDField.Equals(value) <> true) Then
                    Me.ActivationIDField = value
                    Me.RaisePropertyChanged("ActivationID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Age() As System.Nullable(Of Long)
            Get
                Return Me.AgeField
            End Get
            Set
                If (Me.AgeField.Equals(value) <> true) Then
                    Me.AgeField = value
                    Me.RaisePropertyChanged("Age")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BJ_Pt() As String
            Get
                Return Me.BJ_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BJ_PtField, value) <> true) Then
                    Me.BJ_PtField = value
                    Me.RaisePropertyChanged("BJ_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BJ_Rep() As String
            Get
                Return Me.BJ_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BJ_RepField, value) <> true) Then
                    Me.BJ_RepField = value
                    Me.RaisePropertyChanged("BJ_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ClassName() As String
            Get
                Return Me.ClassNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ClassNameField, value) <> true) Then
                    Me.ClassNameField = value
                    Me.RaisePropertyChanged("ClassName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property CreatedDate() As System.Nullable(Of Date)
            Get
                Return Me.CreatedDateField
            End Get
            Set
                ' Date equality compares ticks and ignores Kind. Reassigning the same instant with
                ' a different Kind is therefore not seen as a change, and the old value, with its
                ' old Kind, stays.
                If (Me.CreatedDateField.Equals(value) <> true) Then
                    Me.CreatedDateField = value
                    Me.RaisePropertyChanged("CreatedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Gender() As String
            Get
                Return Me.GenderField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GenderField, value) <> true) Then
                    Me.GenderField = value
                    Me.RaisePropertyChanged("Gender")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LastModifiedDate() As System.Nullable(Of Date)
            Get
                Return Me.LastModifiedDateField
            End Get
            Set
                ' Nothing compared with any set date is unequal, so the first real assignment
                ' always raises the event.
                If (Me.LastModifiedDateField.Equals(value) <> true) Then
                    Me.LastModifiedDateField = value
                    Me.RaisePropertyChanged("LastModifiedDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NR_Pt() As String
            Get
                Return Me.NR_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NR_PtField, value) <> true) Then
                    Me.NR_PtField = value
                    Me.RaisePropertyChanged("NR_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NR_Rep() As String
            Get
                Return Me.NR_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NR_RepField, value) <> true) Then
                    Me.NR_RepField = value
                    Me.RaisePropertyChanged("NR_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PU_Pt() As String
            Get
                Return Me.PU_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PU_PtField, value) <> true) Then
                    Me.PU_PtField = value
                    Me.RaisePropertyChanged("PU_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property PU_Rep() As String
            Get
                Return Me.PU_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PU_RepField, value) <> true) Then
                    Me.PU_RepField = value
                    Me.RaisePropertyChanged("PU_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RegNo() As System.Nullable(Of Long)
            Get
                Return Me.RegNoField
            End Get
            Set
                ' Same rule as ActivationID: going from Nothing to 0 counts as a change, and going
                ' from 0 to 0 does not.
                If (Me.RegNoField.Equals(value) <> true) Then
                    Me.RegNoField = value
                    Me.RaisePropertyChanged("RegNo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SR_Pt() As String
            Get
                Return Me.SR_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SR_PtField, value) <> true) Then
                    Me.SR_PtField = value
                    Me.RaisePropertyChanged("SR_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SR_Rep() As String
            Get
                Return Me.SR_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SR_RepField, value) <> true) Then
                    Me.SR_RepField = value
                    Me.RaisePropertyChanged("SR_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SU_Pt() As String
            Get
                Return Me.SU_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SU_PtField, value) <> true) Then
                    Me.SU_PtField = value
                    Me.RaisePropertyChanged("SU_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SU_Rep() As String
            Get
                Return Me.SU_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SU_RepField, value) <> true) Then
                    Me.SU_RepField = value
                    Me.RaisePropertyChanged("SU_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ShuR_Pt() As String
            Get
                Return Me.ShuR_PtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShuR_PtField, value) <> true) Then
                    Me.ShuR_PtField = value
                    Me.RaisePropertyChanged("ShuR_Pt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ShuR_Rep() As String
            Get
                Return Me.ShuR_RepField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ShuR_RepField, value) <> true) Then
                    Me.ShuR_RepField = value
                    Me.RaisePropertyChanged("ShuR_Rep")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property StudentName() As String
            Get
                Return Me.StudentNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StudentNameField, value) <> true) Then
                    Me.StudentNameField = value
                    Me.RaisePropertyChanged("StudentName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property studentcode() As String
            Get
                Return Me.studentcodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.studentcodeField, value) <> true) Then
                    Me.studentcodeField = value
                    Me.RaisePropertyChanged("studentcode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property studentid() As Long
            Get
                Return Me.studentidField
            End Get
            Set
                ' Compared by value, so re-saving the same id raises no event.
                If (Me.studentidField.Equals(value) <> true) Then
                    Me.studentidField = value
                    Me.RaisePropertyChanged("studentid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this does not add the student to value.tbl_student_quadeveles, and does not
        ''' remove it from a previous activation's array. The two sides stay in step only if the
        ''' caller assigns both of them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tbl_activation_quadevel() As tbl_activation_quadevel
            Get
                Return Me.tbl_activation_quadevelField
            End Get
            Set
                ' Compared by reference, so assigning a different activation object that has the
                ' same ActivationID still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.tbl_activation_quadevelField, value) <> true) Then
                    Me.tbl_activation_quadevelField = value
                    Me.RaisePropertyChanged("tbl_activation_quadevel")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' School activation record in WCF_SYNC.Domain, holding the activation code, the Active flag as
    ''' a string, the device count and the students under it. It is the other end of the cycle
    ''' described on tbl_student_quadevel.tbl_activation_quadevel.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="tbl_activation_quadevel", [Namespace]:="http://schemas.datacontract.org/2004/07/WCF_SYNC.Domain"),  _
     System.SerializableAttribute()>  _
    Public Class tbl_activation_quadevel
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivationCodeField As String
        
        ''' <summary>
        ''' A plain Long, while a student's ActivationID is nullable. Nothing here checks that a
        ''' linked student's ActivationID equals this value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivationIDField As Long
        
        ''' <summary>
        ''' Active is text, not Boolean. Any string, including Nothing, is accepted, and no
        ''' particular form of the value is enforced.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveField As String
        
        ''' <summary>
        ''' Nullable, so Nothing (no count known) is kept distinct from a count of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HowManyIpadField As System.Nullable(Of Long)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SchoolNameField As String
        
        ''' <summary>
        ''' The serializer writes Nothing as a nil element and an empty array as an element with no
        ''' children, so a receiver sees "no list" and "empty list" as different.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tbl_student_quadevelesField() As tbl_student_quadevel
        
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
        Public Property ActivationCode() As String
            Get
                Return Me.ActivationCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ActivationCodeField, value) <> true) Then
                    Me.ActivationCodeField = value
                    Me.RaisePropertyChanged("ActivationCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActivationID() As Long
            Get
                Return Me.ActivationIDField
            End Get
            Set
                ' Compared by value, as with the other Long members, so the same id assigned twice
                ' raises the event only once.
                If (Me.ActivationIDField.Equals(value) <> true) Then
                    Me.ActivationIDField = value
                    Me.RaisePropertyChanged("ActivationID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Active() As String
            Get
                Return Me.ActiveField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ActiveField, value) <> true) Then
                    Me.ActiveField = value
                    Me.RaisePropertyChanged("Active")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property HowManyIpad() As System.Nullable(Of Long)
            Get
                Return Me.HowManyIpadField
            End Get
            Set
                ' Nothing versus 0 counts as a change here, so clearing the count and setting it
                ' to 0 each raise an event.
                If (Me.HowManyIpadField.Equals(value) <> true) Then
                    Me.HowManyIpadField = value
                    Me.RaisePropertyChanged("HowManyIpad")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SchoolName() As String
            Get
                Return Me.SchoolNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SchoolNameField, value) <> true) Then
                    Me.SchoolNameField = value
                    Me.RaisePropertyChanged("SchoolName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The array is stored as passed, not copied, so the caller and this object share the same
        ''' array instance.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tbl_student_quadeveles() As tbl_student_quadevel()
            Get
                Return Me.tbl_student_quadevelesField
            End Get
            Set
                ' Only replacing the whole array raises PropertyChanged. Writing into an element,
                ' as in arr(0) = s, changes the contents without any event, so listeners are not
                ' told about it.
                If (Object.ReferenceEquals(Me.tbl_student_quadevelesField, value) <> true) Then
                    Me.tbl_student_quadevelesField = value
                    Me.RaisePropertyChanged("tbl_student_quadeveles")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as in the other two types: the event is raised only from setters, after the
        ''' backing field has been updated.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace

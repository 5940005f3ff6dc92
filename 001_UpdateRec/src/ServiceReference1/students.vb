Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceReference1
    
    ''' <summary>
    ''' Maps the service's "students" data contract to a bindable client object:
    ''' DataContractSerializer matches each DataMember property to an XML element of the same name
    ''' in the contract namespace above. ExtensionData keeps any elements the class does not know so
    ''' they can be sent back unchanged. Each setter raises PropertyChanged only when its check
    ''' finds a new value. SerializableAttribute also lets classic formatters handle the private
    ''' fields directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="students", [Namespace]:="http://schemas.datacontract.org/2004/07/WCF_SYNC"),  _
     System.SerializableAttribute()>  _
    Public Class students
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements received from the service that match no member here, so that a received
        ''' object sent back keeps them; NonSerialized excludes it only from classic formatter
        ''' serialization, not from the data contract path, which reads and writes it through
        ''' ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a classic formatter read a stream that lacks this field without
        ''' error, leaving the default (0 for Long, Nothing for String); every field below carries
        ''' the same attribute for the same reason.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivationIDField As Long
        
        ''' <summary>
        ''' Long, like ActivationIDField and RegNoField, so its setter compares by value rather than
        ''' by reference.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AgeField As Long
        
        ''' <summary>
        ''' The _Pt and _Rep fields come in pairs of Strings; none of them is checked or converted,
        ''' so any text, including Nothing, is stored as given.
        ''' </summary>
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
        
        ''' <summary>
        ''' Long field kept in RegNo; a missing element on deserialization leaves it at 0.
        ''' </summary>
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
        
        ''' <summary>
        ''' Plain String; an empty string and Nothing are different values here and both are stored
        ''' as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StudentNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private studentcodeField As String
        
        ''' <summary>
        ''' Browsable(False) hides this member from property grids and designers; it is storage for
        ''' the serializer, not data to edit.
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
        ''' DataMember with no Name gives the element name "ActivationID"; IsRequired defaults to
        ''' False, so an incoming message without it leaves the value at 0 instead of failing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActivationID() As Long
            Get
                Return Me.ActivationIDField
            End Get
            Set
                ' Long.Equals compares by value, so setting 5 when the field already holds 5 does
                ' nothing, while 5 to 6 stores 6 and raises PropertyChanged once with
                ' "ActivationID".
                If (Me.ActivationIDField.Equals(value) <> true) Then
                    Me.ActivationIDField = value
                    Me.RaisePropertyChanged("ActivationID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as ActivationID; the wire name is "Age".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Age() As Long
            Get
                Return Me.AgeField
            End Get
            Set
                ' Value comparison, as in ActivationID: only a different number stores and
                ' notifies.
                If (Me.AgeField.Equals(value) <> true) Then
                    Me.AgeField = value
                    Me.RaisePropertyChanged("Age")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' First of the String properties; each one serializes under its own property name and
        ''' notifies under that same name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BJ_Pt() As String
            Get
                Return Me.BJ_PtField
            End Get
            Set
                ' ReferenceEquals tests identity, not text: a different String instance holding
                ' the same characters counts as a change and raises the event, while assigning
                ' Nothing to a field that is already Nothing does not.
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
                ' Same identity check as BJ_Pt, so equal text in a new instance still notifies
                ' bindings.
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
        
        ''' <summary>
        ''' The value this property stores and the "RegNo" name it serializes under follow the same
        ''' rules as ActivationID.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property RegNo() As Long
            Get
                Return Me.RegNoField
            End Get
            Set
                ' Value comparison: repeated assignments of the same number do not notify.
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
        
        ''' <summary>
        ''' The element name is "StudentName" exactly; renaming the property changes the wire name
        ''' unless a Name is given in DataMember.
        ''' </summary>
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
        
        ''' <summary>
        ''' Lower-case name is kept as it stands because XML element names are case-sensitive;
        ''' renaming it to any other casing would stop it matching the service contract.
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
        ''' Raised by every setter above after its field changes; data binding subscribes here to
        ''' refresh controls.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so derived classes can notify too; the name passed must match the property
        ''' name exactly, or listeners that filter by name miss the change. RaiseEvent with no
        ''' subscribers does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace

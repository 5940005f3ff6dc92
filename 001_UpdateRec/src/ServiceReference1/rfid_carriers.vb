Option Strict On
Option Explicit On

Imports System.Runtime.Serialization

Namespace ServiceReference1
    
    ''' <summary>
    ''' Carries one student's run result to RFID_MassReg; the serializer matches this type to the
    ''' service's by the Name and Namespace given here, so changing either breaks the match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="rfid_carriers", [Namespace]:="http://schemas.datacontract.org/2004/07/WCF_SYNC"),  _
     System.SerializableAttribute()>  _
    Public Class rfid_carriers
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds any members the sender includes that this class does not declare, so they survive
        ''' a round trip; NonSerialized keeps it out of the binary form that Serializable allows.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a binary stream that lacks this field still deserialize, leaving the
        ''' field at its default.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActivationIDField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NR_PtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NR_RepField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private studentcodeField As String
        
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
        ''' Each DataMember property is written and read by the serializer; a reply that omits
        ''' ActivationID leaves it at 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ActivationID() As Long
            Get
                Return Me.ActivationIDField
            End Get
            Set
                ' Equals compares values, so assigning the value already held raises no
                ' PropertyChanged.
                If (Me.ActivationIDField.Equals(value) <> true) Then
                    Me.ActivationIDField = value
                    Me.RaisePropertyChanged("ActivationID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NR_Pt() As String
            Get
                Return Me.NR_PtField
            End Get
            Set
                ' ReferenceEquals compares instances, not text: two separately built strings that
                ' both read "09:30.00" count as a change and raise PropertyChanged again.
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
        
        ''' <summary>
        ''' Service1.RFID_MassReg matches on this value alone: a carrier with "S001" updates every
        ''' held student whose studentcode equals "S001".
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
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raised synchronously on the setter's thread; with no handler attached, RaiseEvent does
        ''' nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace

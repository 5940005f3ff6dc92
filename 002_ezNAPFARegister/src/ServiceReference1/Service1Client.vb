' Provides the concrete WCF proxy for the contract: ClientBase builds a channel from a binding and
' an endpoint address, and each contract method forwards its argument to that channel and returns
' the remote reply unchanged. The constructors choose where the binding and address come from: the
' single configured endpoint, a named endpoint, a named endpoint with an overriding address, or a
' binding and address built in code. The channel opens on first use, each call blocks until its
' reply arrives, and communication failures and faults reach the caller as exceptions because
' nothing here catches them.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of ezNAPFA_Register.ServiceReference1.IService1)
        Implements ezNAPFA_Register.ServiceReference1.IService1
        
        ''' <summary>
        ''' Works only when the application configuration defines exactly one client endpoint for
        ''' this contract; otherwise construction throws.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The name must match the name attribute of a client endpoint in the application
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' The binding still comes from the named configured endpoint, while this string replaces
        ''' its address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file at all, since both the binding and the address are supplied
        ''' by the caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Every method uses the same channel from MyBase.Channel, so once that channel faults, all
        ''' later calls on this client fail and a new client must be created.
        ''' </summary>
        Public Function EasyPFT_Sync(ByVal lstsi As String) As String Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_Sync
            Return MyBase.Channel.EasyPFT_Sync(lstsi)
        End Function
        
        Public Function EasyPFT_Upd(ByVal jsonstring As String) As String Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_Upd
            Return MyBase.Channel.EasyPFT_Upd(jsonstring)
        End Function
        
        Public Function EasyPFT_Activate(ByVal actstr As String) As String Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_Activate
            Return MyBase.Channel.EasyPFT_Activate(actstr)
        End Function
        
        Public Function EasyPFT_DataUpd(ByVal jsonstring As String) As String Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_DataUpd
            Return MyBase.Channel.EasyPFT_DataUpd(jsonstring)
        End Function
        
        Public Function EasyPFT_NRUpd(ByVal jsonstring As String) As String Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_NRUpd
            Return MyBase.Channel.EasyPFT_NRUpd(jsonstring)
        End Function
        
        ''' <summary>
        ''' The array is passed to the channel as given and sent whole in one request.
        ''' </summary>
        Public Function EasyPFT_MassReg(ByVal stud() As students) As String Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_MassReg
            Return MyBase.Channel.EasyPFT_MassReg(stud)
        End Function
        
        Public Function EasyPFT_GetStudentData(ByVal ActivationID As String) As tbl_student_quadevel() Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_GetStudentData
            Return MyBase.Channel.EasyPFT_GetStudentData(ActivationID)
        End Function
        
        Public Function EasyPFT_IsActivate(ByVal jsonstring As String) As String Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_IsActivate
            Return MyBase.Channel.EasyPFT_IsActivate(jsonstring)
        End Function
        
        Public Function EasyPFT_GrabIt(ByVal smthcode As String) As students() Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_GrabIt
            Return MyBase.Channel.EasyPFT_GrabIt(smthcode)
        End Function
        
        ''' <summary>
        ''' The Boolean comes straight from the reply message, with no conversion here.
        ''' </summary>
        Public Function EasyPFT_mjleague(ByVal League As String) As Boolean Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_mjleague
            Return MyBase.Channel.EasyPFT_mjleague(League)
        End Function
        
        Public Function EasyPFT_MassRegMultiple(ByVal stud() As students) As String Implements ezNAPFA_Register.ServiceReference1.IService1.EasyPFT_MassRegMultiple
            Return MyBase.Channel.EasyPFT_MassRegMultiple(stud)
        End Function
    End Class
End Namespace

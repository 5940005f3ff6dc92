Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' Synchronous client for IService1, reading its endpoint from the config file.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of UpdateRec.ServiceReference1.IService1)
        Implements UpdateRec.ServiceReference1.IService1
        
        ''' <summary>
        ''' Takes the endpoint configured for the contract ServiceReference1.IService1 from the
        ''' config file; Service1.Start listens at that same endpoint's address, so clients and host
        ''' meet.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Under Mono a call made on a form's thread can wait for a reply that is posted back to
        ''' that same blocked thread, so each call goes out with no synchronization context.
        ''' </summary>
        Private Function Send(Of T)(ByVal request As System.Func(Of UpdateRec.ServiceReference1.IService1, T)) As T
            ' Kept so the Finally can put it back; without that, the form's thread would be left
            ' with no context after the call.
            Dim context As System.Threading.SynchronizationContext = System.Threading.SynchronizationContext.Current
            System.Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
            Try
                ' The call blocks until the reply or a fault arrives; an exception passes out of
                ' Send after the context is restored.
                Return request(MyBase.Channel)
            Finally
                System.Threading.SynchronizationContext.SetSynchronizationContext(context)
            End Try
        End Function
        
        ''' <summary>
        ''' Each operation below hands Send a lambda that captures its arguments and runs the same
        ''' operation on the channel, returning its result or exception unchanged.
        ''' </summary>
        Public Function EasyPFT_IsActivate(ByVal jsonstring As String) As String Implements UpdateRec.ServiceReference1.IService1.EasyPFT_IsActivate
            Return Send(Function(service) service.EasyPFT_IsActivate(jsonstring))
        End Function
        
        Public Function EasyPFT_GrabIt(ByVal smthcode As String) As students() Implements UpdateRec.ServiceReference1.IService1.EasyPFT_GrabIt
            Return Send(Function(service) service.EasyPFT_GrabIt(smthcode))
        End Function
        
        Public Function EasyPFT_mjleague(ByVal League As String) As Boolean Implements UpdateRec.ServiceReference1.IService1.EasyPFT_mjleague
            Return Send(Function(service) service.EasyPFT_mjleague(League))
        End Function
        
        Public Function EasyPFT_MassRegMultiple(ByVal stud() As students) As String Implements UpdateRec.ServiceReference1.IService1.EasyPFT_MassRegMultiple
            ' The whole array goes in one request; Service1 appends every element to the students
            ' it holds, so sending the same code twice holds it twice.
            Return Send(Function(service) service.EasyPFT_MassRegMultiple(stud))
        End Function
        
        Public Function RFID_MassReg(ByVal rfid() As rfid_carriers) As String Implements UpdateRec.ServiceReference1.IService1.RFID_MassReg
            Return Send(Function(service) service.RFID_MassReg(rfid))
        End Function
    End Class
End Namespace

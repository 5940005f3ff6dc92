' Declares the client-side WCF service contract, a request/reply operation per method, which the
' proxy in this namespace implements. Each operation is matched to the remote service by its
' Action and ReplyAction URIs, not by the method name. Most operations send one string and get one
' string back. Two send an array of students and get a string. The others return an array of
' tbl_student_quadevel, an array of students, or a Boolean.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' The empty Namespace and this ConfigurationName must agree with the service's contract and
    ''' with the contract attribute on the endpoint in the application configuration, or the proxy
    ''' can't be built or the messages won't match.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="", ConfigurationName:="ServiceReference1.IService1")>  _
    Public Interface IService1
        
        ''' <summary>
        ''' The server routes a request by its Action header, so renaming a method keeps working
        ''' only while the Action and ReplyAction strings stay unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_Sync", ReplyAction:="urn:IService1/EasyPFT_SyncResponse")>  _
        Function EasyPFT_Sync(ByVal lstsi As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_Upd", ReplyAction:="urn:IService1/EasyPFT_UpdResponse")>  _
        Function EasyPFT_Upd(ByVal jsonstring As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_Activate", ReplyAction:="urn:IService1/EasyPFT_ActivateResponse")>  _
        Function EasyPFT_Activate(ByVal actstr As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_DataUpd", ReplyAction:="urn:IService1/EasyPFT_DataUpdResponse")>  _
        Function EasyPFT_DataUpd(ByVal jsonstring As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_NRUpd", ReplyAction:="urn:IService1/EasyPFT_NRUpdResponse")>  _
        Function EasyPFT_NRUpd(ByVal jsonstring As String) As String
        
        ''' <summary>
        ''' The whole array is serialized into a single message, so its size is limited by the
        ''' binding's message size settings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_MassReg", ReplyAction:="urn:IService1/EasyPFT_MassRegResponse")>  _
        Function EasyPFT_MassReg(ByVal stud() As students) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_GetStudentData", ReplyAction:="urn:IService1/EasyPFT_GetStudentDataResponse")>  _
        Function EasyPFT_GetStudentData(ByVal ActivationID As String) As tbl_student_quadevel()
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_IsActivate", ReplyAction:="urn:IService1/EasyPFT_IsActivateResponse")>  _
        Function EasyPFT_IsActivate(ByVal jsonstring As String) As String
        
        ''' <summary>
        ''' The reply array is deserialized from the response message before the call returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_GrabIt", ReplyAction:="urn:IService1/EasyPFT_GrabItResponse")>  _
        Function EasyPFT_GrabIt(ByVal smthcode As String) As students()
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_mjleague", ReplyAction:="urn:IService1/EasyPFT_mjleagueResponse")>  _
        Function EasyPFT_mjleague(ByVal League As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_MassRegMultiple", ReplyAction:="urn:IService1/EasyPFT_MassRegMultipleResponse")>  _
        Function EasyPFT_MassRegMultiple(ByVal stud() As students) As String
    End Interface
End Namespace

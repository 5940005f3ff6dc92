Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' The operations UpdateRec calls. The empty namespace and the Actions are those of the
    ''' register program's IService1; ConfigurationName must equal the endpoint's contract attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="", ConfigurationName:="ServiceReference1.IService1")>  _
    Public Interface IService1
        
        ''' <summary>
        ''' The reply is a string, not a Boolean; Service1 in this process answers "FALSE" to every
        ''' call, which the programs take as a refused licence.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_IsActivate", ReplyAction:="urn:IService1/EasyPFT_IsActivateResponse")>  _
        Function EasyPFT_IsActivate(ByVal jsonstring As String) As String
        
        ''' <summary>
        ''' Service1 ignores smthcode and returns every student it holds, in the order they were
        ''' added.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_GrabIt", ReplyAction:="urn:IService1/EasyPFT_GrabItResponse")>  _
        Function EasyPFT_GrabIt(ByVal smthcode As String) As students()
        
        ''' <summary>
        ''' League carries an encrypted request; Service1 clears all its students and returns True
        ''' only when it decrypts to text framed by "avaBegin|delete|" and "|avaEnd", and returns
        ''' False when decrypting fails.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_mjleague", ReplyAction:="urn:IService1/EasyPFT_mjleagueResponse")>  _
        Function EasyPFT_mjleague(ByVal League As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/EasyPFT_MassRegMultiple", ReplyAction:="urn:IService1/EasyPFT_MassRegMultipleResponse")>  _
        Function EasyPFT_MassRegMultiple(ByVal stud() As students) As String
        
        ''' <summary>
        ''' Service1 copies NR_Rep and NR_Pt onto each held student with the carrier's studentcode;
        ''' a carrier matching none changes nothing.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="urn:IService1/RFID_MassReg", ReplyAction:="urn:IService1/RFID_MassRegResponse")>  _
        Function RFID_MassReg(ByVal rfid() As rfid_carriers) As String
    End Interface
End Namespace

' Stand-in for the ezNAPFA web service, which is not to be had here. It hosts the service contract
' on this machine (basicHttpBinding, at the address of the programs' App.config), keeps the
' students in memory and has only the operations the two programs call. EasyPFT_IsActivate stands
' in for the licence server: it always refuses.
Imports System.ServiceModel
Imports UpdateRec
Imports UpdateRec.ServiceReference1

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, UseSynchronizationContext:=False)>
Public Class Service1
    Implements IService1

    Private ReadOnly held As New List(Of students)

    ' Listens where the programs' client endpoint points.
    Public Shared Function Start() As ServiceHost
        Dim host As New ServiceHost(New Service1())
        host.AddServiceEndpoint(GetType(IService1), New BasicHttpBinding(), New Service1Client().Endpoint.Address.Uri)
        host.Open()
        Return host
    End Function

    Shared Sub Main()
        Start()
        Console.WriteLine("Service stand-in listening")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Function EasyPFT_IsActivate(ByVal jsonstring As String) As String Implements IService1.EasyPFT_IsActivate
        Return "FALSE"
    End Function

    Public Function EasyPFT_MassRegMultiple(ByVal stud() As students) As String Implements IService1.EasyPFT_MassRegMultiple
        held.AddRange(stud)
        Return "True"
    End Function

    Public Function EasyPFT_GrabIt(ByVal smthcode As String) As students() Implements IService1.EasyPFT_GrabIt
        Return held.ToArray()
    End Function

    ' The delete request is encrypted with the parameters that fmezNAPFA.bnDelete_Click uses.
    Public Function EasyPFT_mjleague(ByVal League As String) As Boolean Implements IService1.EasyPFT_mjleague
        Dim request As String
        Try
            request = fmezNAPFA.Decrypt(League, "PASSPHRASE_PLACEHOLDER", "SALT_PLACEHOLDER", "SHA1", 2, "IV_PLACEHOLDER16", 256)
        Catch ex As Exception
            Return False
        End Try
        If request.StartsWith("avaBegin|delete|") AndAlso request.EndsWith("|avaEnd") Then
            held.Clear()
            Return True
        End If
        Return False
    End Function

    Public Function RFID_MassReg(ByVal rfid() As rfid_carriers) As String Implements IService1.RFID_MassReg
        For Each carrier In rfid
            For Each student In held.Where(Function(s) s.studentcode = carrier.studentcode)
                student.NR_Rep = carrier.NR_Rep
                student.NR_Pt = carrier.NR_Pt
            Next
        Next
        Return "True"
    End Function
End Class

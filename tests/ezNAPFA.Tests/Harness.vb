Imports UpdateRec
Imports UpdateRec.ServiceReference1

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

' What the tests share: the program's folder (the test's own), the service stand-in started once
' in this process, and the main screen, opened directly as it lies behind the licence check.
Friend Module Harness
    Private host As ServiceModel.ServiceHost

    Public Function Server() As Service1Client
        If host Is Nothing Then host = Service.Service1.Start()
        Return New Service1Client()
    End Function

    Public Function Beside(name As String) As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name)
    End Function

    Public Function OpenMainScreen() As fmezNAPFA
        File.WriteAllText(Beside("SchoolCode.txt"), "S123" & vbCrLf)
        Dim form As New fmezNAPFA()
        form.Show()
        Return form
    End Function

    Public Function NewFolder(ParamArray files() As String) As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For i = 0 To files.Length - 1 Step 2
            File.WriteAllText(Path.Combine(folder, files(i)), files(i + 1))
        Next
        Return folder
    End Function

    ' Students as Upload sends them, with results as the iPads would have set them.
    Public Function Student(code As String, name As String, Optional run As String = "-") As students
        Return New students With {.ActivationID = -1, .RegNo = 1, .StudentName = name, .studentcode = code,
            .Age = 10, .ClassName = "P4A", .Gender = "MALE", .SU_Rep = "30", .SU_Pt = "-", .BJ_Rep = "180",
            .BJ_Pt = "-", .SR_Rep = "35", .SR_Pt = "-", .PU_Rep = "10", .PU_Pt = "-", .ShuR_Rep = "10.5",
            .ShuR_Pt = "-", .NR_Rep = run, .NR_Pt = "-"}
    End Function
End Module

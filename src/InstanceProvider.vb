''' <summary>
''' Hands out the program's My.Application, My.Computer and My.Forms objects.
''' </summary>
Friend Module InstanceProvider
    Friend Function GetApplication() As Global.My.MyApplication
        Return Global.My.Application
    End Function

    Friend Function GetComputer() As Global.My.MyComputer
        Return Global.My.Computer
    End Function

    Friend Function GetForms() As Global.My.MyProject.MyForms
        Return Global.My.Forms
    End Function
End Module

''' <summary>
''' The program's start: the project lives in the program's folder, Initial builds and shows its
''' forms, and the message loop runs with no main form until a close handler calls Application.Exit.
''' </summary>
Public Module Start
    Sub Main()
        RunProj.pPath = AppDomain.CurrentDomain.BaseDirectory
        Initial()
        Application.Run()
    End Sub
End Module

''' <summary>
''' Runs every test of this assembly in this process through xunit's console runner, on one
''' thread: the forms keep their default instances per thread. Started with AS_CHILD set, the
''' process is instead one of the programs started with switches by a test (see Gui.RunChild).
''' </summary>
Module Program

    Function Main() As Integer
        If Environment.GetEnvironmentVariable("AS_CHILD") <> "" Then
            Return Child.Run(Environment.GetEnvironmentVariable("AS_CHILD"))
        End If
        Dim Runner As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "xunit.console.exe")
        Return AppDomain.CurrentDomain.ExecuteAssembly(Runner, {Reflection.Assembly.GetExecutingAssembly().Location, "-noappdomain", "-parallel", "none", "-maxthreads", "1"})
    End Function

End Module

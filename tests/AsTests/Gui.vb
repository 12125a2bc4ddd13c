''' <summary>
''' Drives the forms in this process: answers message boxes from a timer, pumps events, and
''' starts this assembly as a child program with switches.
''' </summary>
Module Gui

    ''' <summary>Each message box answered, as "caption | text".</summary>
    Public Boxes As New List(Of String)
    Private ReadOnly Answers As New Queue(Of DialogResult)
    Private WithEvents Closer As Timer

    ''' <summary>Answers the next message boxes in turn; once these run out, with OK.</summary>
    Sub Answer(ParamArray Results() As DialogResult)
        For Each Result As DialogResult In Results
            Answers.Enqueue(Result)
        Next
        If Closer Is Nothing Then
            Closer = New Timer With {.Interval = 50, .Enabled = True}
        End If
    End Sub

    Private Sub Closer_Tick(sender As Object, e As EventArgs) Handles Closer.Tick
        For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Box.GetType().Name = "MessageBoxForm" AndAlso Box.Visible Then
                Dim Text As Object = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)
                Boxes.Add(Box.Text & " | " & Text)
                Console.Out.WriteLine("BOX " & Box.Text & " | " & Replace(Text, vbCrLf, " "))
                Console.Out.Flush()
                Box.DialogResult = If(Answers.Count > 0, Answers.Dequeue(), DialogResult.OK)
            End If
        Next
    End Sub

    ''' <summary>Handles events until Done holds, for at most Milliseconds.</summary>
    Sub Pump(Milliseconds As Integer, Optional Done As Func(Of Boolean) = Nothing)
        Dim Clock As Stopwatch = Stopwatch.StartNew()
        Do While Clock.ElapsedMilliseconds < Milliseconds AndAlso Not (Done IsNot Nothing AndAlso Done())
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Starts this assembly as the program named (see Child.Run) with the switches, as a user
    ''' starts it, and returns what it printed once it has ended, then its exit code.
    ''' </summary>
    Function RunChild(Program As String, ParamArray Switches() As String) As String
        Return RunChildAs("'.\AsTests.exe'", Program, Switches)
    End Function

    ''' <summary>RunChild, with the program's file named as Exe on the command line.</summary>
    Function RunChildAs(Exe As String, Program As String, ParamArray Switches() As String) As String
        Dim Start As New ProcessStartInfo("mono", Exe & " " & String.Join(" ", Switches)) With {
            .UseShellExecute = False, .RedirectStandardOutput = True,
            .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        Start.EnvironmentVariables("AS_CHILD") = Program
        Using Started As Process = Process.Start(Start)
            Dim Output As String = Started.StandardOutput.ReadToEnd()
            Assert.True(Started.WaitForExit(60000), Output)
            Return Output & "EXIT " & Started.ExitCode
        End Using
    End Function

    ''' <summary>The newest file on the Desktop whose name holds Part, as text.</summary>
    Function DesktopFile(Part As String) As String
        Dim Desktop As String = Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)
        Dim Found As FileInfo = New DirectoryInfo(Desktop).GetFiles("*" & Part & "*").OrderBy(Function(f) f.LastWriteTime).LastOrDefault()
        Return If(Found Is Nothing, "", File.ReadAllText(Found.FullName, Text.Encoding.GetEncoding("Shift_JIS")))
    End Function

End Module

''' <summary>
''' Tests that open forms: each starts from the default settings and closes what it opened.
''' </summary>
Public MustInherit Class FormTests
    Implements IDisposable

    Sub New()
        AsWindowsExit.My.Settings.Reset()
        AsProcessGet.My.Settings.Reset()
        AsWindowsExit.ModuleInitialize.TestModeFlag = False
        Gui.Boxes.Clear()
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        For Each Open As Form In Application.OpenForms.Cast(Of Form).ToList()
            Open.Dispose()
        Next
    End Sub

    ''' <summary>Calls a control's protected On… method, as a user's action would.</summary>
    Shared Sub Raise(Target As Control, Method As String, Args As EventArgs)
        Target.GetType().GetMethod(Method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {Args.GetType()}, Nothing).Invoke(Target, {Args})
    End Sub

End Class

''' <summary>
''' Holds only one empty routine, Memorandum, which takes no arguments.
''' </summary>
Module 更新履歴

    Public Sub Memorandum()

    End Sub

End Module

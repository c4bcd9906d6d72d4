'Commit, undo and redo, save, print, e-mail (placeholders until that issue lands)
Partial Public Class Form1

    Public Sub savetemppage()
        Throw New NotImplementedException()
    End Sub

    Public Sub savefinalizepage()
        Throw New NotImplementedException()
    End Sub

    Public Sub undo()
        Throw New NotImplementedException()
    End Sub

    Public Sub redo()
        Throw New NotImplementedException()
    End Sub

    Public Sub savefile()
        Throw New NotImplementedException()
    End Sub

    Public Sub printimage(ByVal filename As String, ByVal ask As Boolean)
        Throw New NotImplementedException()
    End Sub

    Public Sub email(ByVal filename As String)
        Throw New NotImplementedException()
    End Sub

End Class

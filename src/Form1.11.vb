'Viewing: open, pages, display size, thumbnails, panning (placeholders until the viewing issue lands)
Partial Public Class Form1

    Public Sub openfile()
        Throw New NotImplementedException()
    End Sub

    Public Sub openfileprelim(ByVal filename As String)
        Throw New NotImplementedException()
    End Sub

    Public Sub openfile2()
        Throw New NotImplementedException()
    End Sub

    Public Sub createblanksheet()
        Throw New NotImplementedException()
    End Sub

    Public Sub closefile()
        Throw New NotImplementedException()
    End Sub

    Public Function NextPrior(ByVal direction As Integer) As Boolean
        Throw New NotImplementedException()
    End Function

    Public Sub openpage(ByVal page As Integer, ByVal flag As Boolean)
        Throw New NotImplementedException()
    End Sub

    Public Sub openotherpage()
        Throw New NotImplementedException()
    End Sub

    Public Function zoom(ByVal stp As Integer) As Boolean
        Throw New NotImplementedException()
    End Function

    Public Sub size2width()
        Throw New NotImplementedException()
    End Sub

    Public Sub size2actual()
        Throw New NotImplementedException()
    End Sub

    Public Sub size2fit()
        Throw New NotImplementedException()
    End Sub

    Public Sub RotateDisplay(ByVal degrees As Integer)
        Throw New NotImplementedException()
    End Sub

    Public Sub scrolllock(ByVal mode As Integer)
        Throw New NotImplementedException()
    End Sub

    Public Sub setpanscroll(ByVal mode As Integer)
        Throw New NotImplementedException()
    End Sub

    Public Sub showthumbnails()
        Throw New NotImplementedException()
    End Sub

    Public Sub readrecentfiles()
        Throw New NotImplementedException()
    End Sub

End Class

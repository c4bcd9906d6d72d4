Partial Public Class FormMarkup

    ''' <summary>
    ''' The option panel of the processing operationtype: rotation, deskew, resolution, other, utils.
    ''' </summary>
    Private Sub processpanel()
        Throw New NotImplementedException()
    End Sub

End Class

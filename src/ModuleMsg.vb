''' <summary>
''' Holds one public shared string, globalmsg, which starts as "hello".
''' </summary>
Public Module ModuleMsg

    Public globalmsg As String = "hello"

End Module

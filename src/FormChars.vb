''' <summary>
''' No code of its own; layout and Close button come from the designer file.
''' </summary>
Public Class FormChars  ' V. 8.21.12.0010

End Class

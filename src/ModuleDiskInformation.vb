' Reads the serial number of the C:\ volume through the Windows GetVolumeInformation call and
' returns it as an Integer. It returns 0 when the call reports failure.
Imports System.Runtime.InteropServices
Imports System.Text

Module ModuleDiskInformation

#Region "Disk Information"
    Function getDiskInfo() As Integer

        Dim VolName As String = "C:\"
        Dim VolNameBuff As New StringBuilder(256)
        Dim ProgFileBuff As New StringBuilder(256)

        Dim SerialNumber As Integer = 0
        Dim MaxCompLength As Integer = 0
        Dim FuncFlags As Integer = 0

        Dim Arr() As String = {"", "", "", "", ""}
        Dim Y As Boolean

        ' The volume label and file system name are written into the two 256-character buffers,
        ' whose sizes are passed alongside. Only the serial number is used.
        Y = GetVolumeInformation(VolName, VolNameBuff, 256, SerialNumber, MaxCompLength, FuncFlags, ProgFileBuff, 256)
        If Y Then
            Return SerialNumber
        Else
            ' Failure is reported as 0, so a volume whose serial number really is 0 cannot be told
            ' apart from a failed call.
            Return 0
        End If

    End Function


    <DllImport("kernel32.dll", EntryPoint:="GetVolumeInformation")>
    Private Function GetVolumeInformation(ByVal lpRootPathName As String,
    ByVal lpVolumeNameBuffer As StringBuilder, ByVal nVolumeNameSize As Integer,
    ByRef lpVolumeSerialNumber As Integer,
    ByRef lpMaximumComponentLength As Integer,
    ByRef lpFileSystemFlags As Integer,
    ByVal lpFileSystemNameBuffer As StringBuilder,
    ByVal nFileSystemNameSize As Integer) As Boolean
    End Function

#End Region



End Module

' Stand-in for OpenNETCF.Win32.Core: the device ID is this machine's name, the same on every
' call and never empty.
Namespace OpenNETCF.Win32

    Public Class Core
        Public Shared Function GetDeviceID() As String
            Return Environment.MachineName
        End Function
    End Class

End Namespace

' Stand-in for OpenNETCF.Win32.Registry and RegistryKey: only the members that Form1 calls.
' The work is handed on to the framework's Microsoft.Win32 registry (Mono keeps it under
' ~/.mono/registry). A key path names the same key as on the device, so a leading or trailing
' backslash is ignored.
Namespace OpenNETCF.Win32

    Public Class Registry
        Public Shared ReadOnly CurrentUser As New RegistryKey(Microsoft.Win32.Registry.CurrentUser)
    End Class

    Public Class RegistryKey
        Private ReadOnly Key As Microsoft.Win32.RegistryKey

        Friend Sub New(ByVal Key As Microsoft.Win32.RegistryKey)
            Me.Key = Key
        End Sub

        Private Shared Function Wrap(ByVal Key As Microsoft.Win32.RegistryKey) As RegistryKey
            If Key Is Nothing Then Return Nothing
            Return New RegistryKey(Key)
        End Function

        Public Function CreateSubKey(ByVal Name As String) As RegistryKey
            Return Wrap(Key.CreateSubKey(Name.Trim("\"c)))
        End Function

        Public Function OpenSubKey(ByVal Name As String, Optional ByVal Writable As Boolean = False) As RegistryKey
            Return Wrap(Key.OpenSubKey(Name.Trim("\"c), Writable))
        End Function

        Public Sub SetValue(ByVal Name As String, ByVal Value As Object)
            Key.SetValue(Name, Value)
        End Sub

        Public Function GetValue(ByVal Name As String) As Object
            Return Key.GetValue(Name)
        End Function

        Public Sub DeleteValue(ByVal Name As String)
            Key.DeleteValue(Name)
        End Sub

        Public Function GetValueNames() As String()
            Return Key.GetValueNames()
        End Function

        Public ReadOnly Property ValueCount() As Integer
            Get
                Return Key.ValueCount
            End Get
        End Property

        Public Sub Close()
            Key.Close()
        End Sub
    End Class

End Namespace

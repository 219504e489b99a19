' Stand-in for OpenNETCF.Diagnostics.Process: hands on to System.Diagnostics.Process. A bare file
' name is looked up in the program's own folder, which stands in for the device's \Windows.
Namespace OpenNETCF.Diagnostics

    Public Class Process
        Public Shared Function Start(ByVal FileName As String, ByVal Arguments As String) As System.Diagnostics.Process
            If Not IO.Path.IsPathRooted(FileName) Then
                FileName = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, FileName)
            End If
            Return System.Diagnostics.Process.Start(New System.Diagnostics.ProcessStartInfo(FileName, Arguments) With {.UseShellExecute = False})
        End Function
    End Class

End Namespace

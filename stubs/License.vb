' STAND-IN for the maker's licence library (fenlaVio.Security.License), which cannot be had here.
' It issues no valid key: every SerialNumber call returns a new random value, so no key a user
' or a caller supplies can ever match it, and License.Check and the activation window always
' refuse. GetHddNumber reports five parts of this machine's identity.
Namespace fenlaVio.Security

Public NotInheritable Class License

    Private Sub New()
    End Sub

    Public Shared Function SerialNumber(ByVal code As Integer) As String
        Return "NON-DISPONIBILE-" & Guid.NewGuid().ToString("N").ToUpper()
    End Function

    ''' <summary>Machine name, machine id, operating system, processor count and user domain.</summary>
    Public Shared Function GetHddNumber() As String()
        Dim machineId As String = String.Empty
        If IO.File.Exists("/etc/machine-id") Then machineId = IO.File.ReadAllText("/etc/machine-id").Trim()
        Return {Environment.MachineName, machineId, Environment.OSVersion.VersionString, CStr(Environment.ProcessorCount), Environment.UserDomainName}
    End Function

End Class

End Namespace

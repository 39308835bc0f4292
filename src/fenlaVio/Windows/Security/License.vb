' Checks a license string against the serial number computed from a numeric code and, when they
' differ, can fall back to an activation dialog.
Imports fenlaVio.Windows.Form
Imports fenlaVio.Windows
Imports fenlaVio.Security

Namespace Global.fenlaVio.Windows.Security
Public Module License

    Public Function Check(ByRef license As String, ByVal code As Integer, Optional ByVal title As String = "", Optional ByVal ShowForm As Boolean = True) As Boolean
        Try
            Dim result_license As String = fenlaVio.Security.License.SerialNumber(code)

            If license <> result_license Then
                If ShowForm = True Then
                    Dim FormLicense As New frmLicense(code)
                    If title <> String.Empty Then FormLicense.Title = "Attivazione di: " & title

                    If FormLicense.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                        ' Only an OK from the dialog replaces the caller's value, through ByRef,
                        ' with the computed serial, so later calls pass without prompting.
                        license = result_license
                        Return True
                    End If

                    FormLicense = Nothing
                    Return False
                Else
                    Return False
                End If
            End If

            Return True
        Catch ex As Exception
            ' Any exception counts as unlicensed.
            Return False
        End Try
    End Function

End Module
End Namespace

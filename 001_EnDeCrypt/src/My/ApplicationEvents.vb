Imports Microsoft.Win32
Imports System.Security.Cryptography

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' Check the license stored in the registry; without a valid one show frmLicense and end
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Dim key As RegistryKey = Registry.LocalMachine.CreateSubKey("SOFTWARE\Dordevan\Endecrypt")
            Dim strLicenseKey As String = CStr(key.GetValue("systemroot", String.Empty))
            key.Close()

            Dim licensed As Boolean = False
            Try
                'Decrypt the stored license, reversed it must be the serial number
                Dim keystartup As String = EnDeCrypLib.Security.Decrypt(strLicenseKey.Substring(0, strLicenseKey.Length - 3), _
                    strLicenseKey.Substring(strLicenseKey.Length - 3), Rijndael.Create())
                licensed = (StrReverse(keystartup) = New general().getHDDSerialNumber())
            Catch ex As Exception
            End Try

            If Not licensed Then
                My.Forms.frmLicense.ShowDialog()
                e.Cancel = True
            End If
        End Sub
    End Class
End Namespace

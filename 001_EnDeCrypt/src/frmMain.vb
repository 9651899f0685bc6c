''' <summary>
''' Main window: encrypt and decrypt a file with a password
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' The chosen path is only written into txtFileIn, and both crypt buttons read it from there,
    ''' so a path typed by hand works the same way.
    ''' </summary>
    Private Sub btnFileIn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileIn.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFileIn.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ''' <summary>
    ''' The dialog only picks a name. The output file is created later by the Security call that the
    ''' encrypt or decrypt button makes.
    ''' </summary>
    Private Sub btnFileOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileOut.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtFileOut.Text = SaveFileDialog1.FileName
        End If
    End Sub

    Private Sub btnEncrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEncrypt.Click
        Try
            ' This three-string overload works on files: input path, output path, password. The
            ' tests show it round-trips content of several thousand bytes.
            EnDeCrypLib.Security.Encrypt(txtFileIn.Text, txtFileOut.Text, txtPassword.Text)
            MsgBox("The file is encrypted.", MsgBoxStyle.OkOnly, "Endecrypt")
        Catch ex As Exception
            ' Any failure, such as an empty path, a missing file or an I/O error, is shown in a
            ' message box with the same caption as the success message.
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Endecrypt")
        End Try
    End Sub

    Private Sub btnDecrypt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDecrypt.Click
        Try
            ' With a wrong password this call throws a CryptographicException, as the file tests
            ' show. It lands in the Catch below rather than the success box.
            EnDeCrypLib.Security.Decrypt(txtFileIn.Text, txtFileOut.Text, txtPassword.Text)
            MsgBox("The file is decrypted.", MsgBoxStyle.OkOnly, "Endecrypt")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Endecrypt")
        End Try
    End Sub
End Class

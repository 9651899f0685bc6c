Imports Microsoft.Win32
Imports EnDeCrypLib
Imports System.Security.Cryptography
Imports System.Runtime.CompilerServices
Imports System.IO

''' <summary>
''' This is normal windows form for input license key and validation
''' </summary>
Public Class frmLicense

    Private Sub linkLicense_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linkLicense.LinkClicked
        System.Diagnostics.Process.Start("http://www.softvendor.example/license.aspx?nm=Endecrypt")
    End Sub

    ''' <summary>
    ''' Get Product ID for client to activate our product
    ''' </summary>
    Private Sub frmLicense_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim gen As New general
        Dim strProductNoEncrypt As String
        Dim alg As SymmetricAlgorithm = Rijndael.Create()

        'Gen Product ID
        Dim strProductNo As String
        Dim strKey As String
        Dim keygen As String

        'Get last 3 characters of product serial number
        strKey = gen.getHDDSerialNumber()
        strProductNo = strKey.Substring(strKey.Length - 3)

        'Shift the character code of each char by 14 and append the number
        Dim strProductNo_translate As String = String.Empty

        For i As Integer = 0 To strProductNo.Length - 1
            strProductNo_translate &= Asc(strProductNo.Chars(i)) + 14
        Next

        'Translate product number with char specify
        '32 = 20, this is represent char of space
        Dim strKeyChar As String = String.Empty
        Dim intProdNo As Integer

        For x As Integer = 0 To strProductNo_translate.Length - 1 Step 2
            intProdNo = CInt(strProductNo_translate.Substring(x, 2))
            'exclude space char. Replace it with the next char
            If intProdNo = 32 Then
                strKeyChar &= Chr(intProdNo + 1)
            Else
                strKeyChar &= Chr(intProdNo)
            End If
        Next

        'Encrypt new Key for user to activate the product
        'Encrypt Hdd drive serial number
        keygen = gen.getHDDSerialNumber()

        strProductNoEncrypt = EnDeCrypLib.Security.Encrypt(keygen, strKeyChar, alg)
        txtProductNo.Text = String.Format("{0}{1}", strProductNoEncrypt, strKeyChar)

    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        Try
            Dim gen As New general
            Dim strSerialNumber As String
            Dim strLicenseKey As String = txtLicense.Text.Trim
            Dim alg As SymmetricAlgorithm = Rijndael.Create()
            Dim keystartup As String
            Dim serialdecrypt As String

            Dim strLicenseChar, strLicenseNo As String
            strLicenseChar = strLicenseKey.Substring(0, strLicenseKey.Length - 3)
            strLicenseNo = strLicenseKey.Substring(strLicenseKey.Length - 3)

            keystartup = String.Empty
            Try
                'Decrypyt key char for product Serial number
                keystartup = EnDeCrypLib.Security.Decrypt(strLicenseChar, strLicenseNo, alg)
            Catch ex As Exception
                MsgBox("Invalid License Code!", MsgBoxStyle.OkOnly, "Endecrypt")
                Exit Sub
            End Try

            'Reversing the char of serial number for decryption
            serialdecrypt = String.Empty
            For i As Integer = keystartup.Length - 1 To 0 Step -1
                serialdecrypt &= keystartup(i)
            Next

            'System Serial Number
            strSerialNumber = gen.getHDDSerialNumber()

            If serialdecrypt = strSerialNumber Then
                'write value to registry
                Dim key As RegistryKey, keySetSoftware, keyDordevan As RegistryKey
                keySetSoftware = Registry.LocalMachine.OpenSubKey("SOFTWARE", True)
                keyDordevan = keySetSoftware.OpenSubKey("Dordevan", True)

                key = keyDordevan.OpenSubKey("Endecrypt", True)
                key.SetValue("systemroot", strLicenseKey)

                MsgBox("Thank you for your trust to use our product. Run the application again and enjoy with it.", MsgBoxStyle.OkOnly, "Endecrypt")
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                MsgBox("Invalid License Code!", MsgBoxStyle.OkOnly, "Endecrypt")
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Endecrypt")
        End Try
    End Sub
End Class

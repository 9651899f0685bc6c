Imports EnDeCrypLib
Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.Win32

Public Class FormTests

    ''' <summary>
    ''' Runs the action and closes each window that it opens, returning their captions.
    ''' </summary>
    Private Shared Function CloseWindows(ByVal action As Action) As List(Of String)
        ' Records the forms that are already open, so the timer closes only windows the action
        ' opens and leaves the test's own form alone.
        Dim before As Form() = Application.OpenForms.Cast(Of Form)().ToArray()
        Dim captions As New List(Of String)
        ' The action blocks while a modal box is up. The Tick handler still runs every 300 ms on
        ' the UI thread's message loop, records each new form's caption and closes it, which lets
        ' the action return.
        Using timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick, Sub()
                                       For Each f As Form In Application.OpenForms.Cast(Of Form)().Except(before).ToArray()
                                           captions.Add(f.Text)
                                           f.Close()
                                       Next
                                   End Sub
            timer.Start()
            ' The action runs synchronously. The timer is disposed by Using once it returns, so
            ' windows opened afterwards are not closed.
            action()
        End Using
        Return captions
    End Function

    <Fact>
    Public Sub StartWithoutLicenseShowsOnlyTheLicenseWindow()
        ' MyApplication is Friend, so it is created by reflection with nonPublic True. Run raises
        ' Startup, which without a stored license shows frmLicense and cancels, so frmMain never
        ' opens.
        Dim app As WindowsFormsApplicationBase = CType(Activator.CreateInstance(GetType(frmMain).Assembly.GetType("EnDeCrypt.My.MyApplication"), True), WindowsFormsApplicationBase)
        Assert.Equal({"License Agreement - softvendor.example"}, CloseWindows(Sub() app.Run(New String() {})))
    End Sub

    <Fact>
    Public Sub LicenseWindowShowsProductNoOfTheSerial()
        Dim serial As String = New general().getHDDSerialNumber()
        Using form As New frmLicense()
            form.Show()
            Dim productNo As String = form.Controls("txtProductNo").Text
            ' The product number is split like the stored license in Startup: the last 3
            ' characters are the password and the rest is the cipher text.
            Dim password As String = productNo.Substring(productNo.Length - 3)

            Assert.Equal(serial, Security.Decrypt(productNo.Substring(0, productNo.Length - 3), password, Rijndael.Create()))
            ' Each of the serial's last three characters is shifted by 14 code points. For example
            ' "A1F" becomes 'O' (65+14), '?' (49+14) and 'T' (70+14), giving "O?T".
            Assert.Equal(String.Concat(serial.Substring(serial.Length - 3).Select(Function(c) ChrW(AscW(c) + 14))), password)
        End Using
    End Sub

    <Fact>
    Public Sub SubmitRefusesWrongCodesAndStoresNothing()
        Using form As New frmLicense()
            form.Show()
            'empty, not a cipher text, and a cipher text that is not the reversed serial
            For Each code As String In {"", "abcdef", form.Controls("txtProductNo").Text}
                form.Controls("txtLicense").Text = code
                ' Each refused code must show exactly one message box captioned "Endecrypt".
                Assert.Equal({"Endecrypt"}, CloseWindows(Sub() CType(form.Controls("btnSubmit"), Button).PerformClick()))
            Next
        End Using
        Dim key As RegistryKey = Registry.LocalMachine.OpenSubKey("SOFTWARE\Dordevan\Endecrypt")
        ' Passes when the key does not exist or has no systemroot value, so no refused code wrote
        ' one.
        Assert.True(key Is Nothing OrElse key.GetValue("systemroot") Is Nothing)
    End Sub

    Private Shared Function Click(ByVal form As frmMain, ByVal button As String, ByVal fileIn As String, ByVal fileOut As String, ByVal password As String) As List(Of String)
        form.Controls("txtFileIn").Text = fileIn
        form.Controls("txtFileOut").Text = fileOut
        form.Controls("txtPassword").Text = password
        Return CloseWindows(Sub() CType(form.Controls(button), Button).PerformClick())
    End Function

    <Fact>
    Public Sub MainWindowEncryptsAndDecryptsAFile()
        ' Dim data(5000) gives 5001 bytes, and the seed 2 makes them the same on every run.
        Dim data(5000) As Byte
        Call New Random(2).NextBytes(data)
        Dim clear As String = Path.GetTempFileName(), crypted As String = Path.GetTempFileName(), back As String = Path.GetTempFileName()
        File.WriteAllBytes(clear, data)
        Using form As New frmMain()
            form.Show()
            Assert.Equal({"Endecrypt"}, Click(form, "btnEncrypt", clear, crypted, "p4ssword"))
            Assert.Equal({"Endecrypt"}, Click(form, "btnDecrypt", crypted, back, "p4ssword"))
            Assert.NotEqual(data, File.ReadAllBytes(crypted))
            Assert.Equal(data, File.ReadAllBytes(back))

            ' Deleting it first means whatever ReadAllBytes finds next was produced by the
            ' wrong-password click, not left over from the correct decryption.
            File.Delete(back)
            Assert.Equal({"Endecrypt"}, Click(form, "btnDecrypt", crypted, back, "other"))
            Assert.NotEqual(data, File.ReadAllBytes(back))
        End Using
    End Sub

End Class

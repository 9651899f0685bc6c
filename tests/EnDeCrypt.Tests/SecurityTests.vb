Imports EnDeCrypLib

Public Class SecurityTests

    ''' <summary>
    ''' Each row gives the algorithm name and the key and IV lengths in bytes that the password
    ''' overload must leave set on the algorithm object.
    ''' </summary>
    <Theory>
    <InlineData("Rijndael", 32, 16)>
    <InlineData("AES", 32, 16)>
    <InlineData("TripleDES", 24, 8)>
    <InlineData("DES", 8, 8)>
    Public Sub PasswordRoundTripsUseTheKeySizeOfEachAlgorithm(ByVal name As String, ByVal keySize As Integer, ByVal ivSize As Integer)
        Dim alg As SymmetricAlgorithm = SymmetricAlgorithm.Create(name)
        ' The string overload returns Base64 text, which FromBase64String checks below.
        Dim cipherText As String = Security.Encrypt("Attack at dawn", "p4ssword", alg)

        Assert.Equal(keySize, alg.Key.Length)
        Assert.Equal(ivSize, alg.IV.Length)
        Assert.NotEqual("Attack at dawn", cipherText)
        Assert.NotEmpty(Convert.FromBase64String(cipherText))
        Assert.Equal("Attack at dawn", Security.Decrypt(cipherText, "p4ssword", alg))

        Dim wrong As String = Nothing
        ' A wrong password either throws CryptographicException or yields different text, and the
        ' test accepts both outcomes.
        Try
            wrong = Security.Decrypt(cipherText, "other", alg)
        Catch ex As CryptographicException
        End Try
        Assert.NotEqual("Attack at dawn", wrong)

        Dim data As Byte() = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17}
        ' Encryption uses a fresh instance and decryption uses the earlier one, so key and IV must
        ' come from the password alone, not from state left on the object.
        Dim crypted As Byte() = Security.Encrypt(data, "p4ssword", SymmetricAlgorithm.Create(name))
        Assert.NotEqual(data, crypted)
        Assert.Equal(data, Security.Decrypt(crypted, "p4ssword", alg))
        Assert.Equal(keySize, alg.Key.Length)
    End Sub

    <Fact>
    Public Sub FileRoundTripOverSeveralBuffersAndWrongPasswordThrows()
        ' Dim data(10000) gives 10001 bytes, and the seed 1 makes them repeatable.
        Dim data(10000) As Byte
        Call New Random(1).NextBytes(data)
        Dim clear As String = Path.GetTempFileName(), crypted As String = Path.GetTempFileName(), back As String = Path.GetTempFileName()
        File.WriteAllBytes(clear, data)

        Security.Encrypt(clear, crypted, "p4ssword")
        Security.Decrypt(crypted, back, "p4ssword")

        Assert.NotEqual(data, File.ReadAllBytes(crypted))
        Assert.Equal(data, File.ReadAllBytes(back))
        ' Unlike the string overload, the file overload is required to throw on a wrong password.
        Assert.ThrowsAny(Of CryptographicException)(Sub() Security.Decrypt(crypted, back, "other"))
    End Sub

    <Fact>
    Public Sub ByteArrayRoundTripWithKeyAndIV()
        Dim data As Byte() = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17}
        ' key(31) is 32 bytes and iv(15) is 16, matching the Rijndael key and IV lengths checked
        ' in the theory above.
        Dim key(31) As Byte, iv(15) As Byte
        key(0) = 7 : iv(0) = 9
        Dim crypted As Byte() = Security.Encrypt(data, key, iv, Rijndael.Create())
        Assert.NotEqual(data, crypted)
        Assert.Equal(data, Security.Decrypt(crypted, key, iv, Rijndael.Create()))
    End Sub

End Class

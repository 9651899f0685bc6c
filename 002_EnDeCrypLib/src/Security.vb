Option Explicit On

Imports System
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Provides password based encryption and decryption.
''' </summary>
''' <remarks>Used for strings and Stream encryption/decryption,
''' you can use this class in your project like so:
''' String; Security.Encrypt(Text,Password,Algorithm)
''' File; Security.Encrypt(FileName, NewFileName, Password)</remarks>
Public Class Security : Implements IDisposable
	''' <summary>
	''' Decrypts a string using the supplied password. Review MS
	''' documenation to find the default Key size for the crypto algorithm. 
	''' </summary>
	''' <param name="cipherText">Base64 encoded string to decrypt.</param>
	''' <param name="Password">Password to use for decryption. This is not
	''' the same as the decryption Key</param>
	''' <param name="alg">System.Security.Cryptography.SymmetricAlgorithm to 
	''' use for decryption. Note that this implementation has only been tested
	''' with Rijndael and TripleDES.</param>
	''' <returns>The cleartext string.</returns>
	''' <remarks>This version derives the IV and Key using the
	''' Rfc2898DeriveBytes class.</remarks>
	Shared Function Decrypt(ByVal cipherText As String, _
	ByVal Password As String, _
	ByVal alg As SymmetricAlgorithm) As String

		Dim clearBytes As Byte()
		Dim cipherBytes As Byte() = Convert.FromBase64String(cipherText)

		Dim crypto As New Rfc2898DeriveBytes(Password, _
		New Byte() {&H0, &H0, &H0, &H0, &H0, _
			   &H0, &H0, &H0, &H0, &H0, _
			   &H0, &H0, &H0})

		If TypeOf alg Is Rijndael OrElse TypeOf alg Is Aes Then
			'AES
			clearBytes = Decrypt(cipherBytes, crypto.GetBytes(32), crypto.GetBytes(16), alg)
		ElseIf alg.GetType Is GetType(TripleDESCryptoServiceProvider) Then
			'3DES
			clearBytes = Decrypt(cipherBytes, crypto.GetBytes(24), crypto.GetBytes(8), alg)
		Else
			'DES RC2
			clearBytes = Decrypt(cipherBytes, crypto.GetBytes(8), crypto.GetBytes(8), alg)
		End If

		Return Encoding.Unicode.GetString(clearBytes)

	End Function

	Shared Sub Decrypt(ByVal fileIn As String, _
		ByVal fileOut As String, _
		ByVal Password As String)

		' Create the file streams to handle the input and output files.
		Dim fsin As New FileStream(fileIn, FileMode.Open, FileAccess.Read)
		Dim fsout As New FileStream(fileOut, FileMode.Create, FileAccess.Write)

		' Create a Rfc2898DeriveBytes object using the Password supplied.
		Dim crypto As New Rfc2898DeriveBytes(Password, _
				New Byte() {&H0, &H0, &H0, &H0, &H0, _
						   &H0, &H0, &H0, &H0, &H0, _
						   &H0, &H0, &H0})

		Dim RMCrypto As Rijndael = Rijndael.Create()

		RMCrypto.Key = crypto.GetBytes(32)

		RMCrypto.IV = crypto.GetBytes(16)

		Dim cs As CryptoStream = Nothing

		cs = New CryptoStream(fsout, _
			RMCrypto.CreateDecryptor(), _
			CryptoStreamMode.Write)

		' Read the input file, write it to the output file.
		Dim bufferLen As Integer = 4096
		Dim buffer(bufferLen - 1) As Byte
		Dim bytesRead As Integer
		' Read the file to the end of file
		Do
			bytesRead = fsin.Read(buffer, 0, bufferLen)
			cs.Write(buffer, 0, bytesRead)
		Loop While bytesRead <> 0

		Try
			' Close the stream objects.
			fsin.Close()
			cs.Close()
		Catch ex As System.Exception
			Throw ex
		Finally
			fsout.Close()
		End Try

	End Sub

	''' <summary>
	''' Decrypts a byte array using the supplied password and algorithm. 
	''' Returns the plaintext bytes. Review MS documenation to find the
	''' default Key size for the crypto algorithm. 
	''' </summary>
	''' <param name="cipherData">Byte array to decrypt.</param>
	''' <param name="Password">Password to use for decryption.</param>
	''' <param name="alg">System.Security.Cryptography.SymmetricAlgorithm to 
	''' use for decryption. Note that this implementation has only been tested
	''' with Rijndael and TripleDES.</param>
	''' <returns>The cleartext bytes.</returns>
	Shared Function Decrypt(ByVal cipherData As Byte(), _
	ByVal Password As String, _
	ByVal alg As SymmetricAlgorithm) As Byte()

		Dim crypto As New Rfc2898DeriveBytes(Password, _
					New Byte() {&H0, &H0, &H0, &H0, &H0, _
							   &H0, &H0, &H0, &H0, &H0, _
							   &H0, &H0, &H0})

		Return Decrypt(cipherData, crypto.GetBytes(alg.KeySize \ 8), crypto.GetBytes(alg.BlockSize \ 8), alg)

	End Function

	''' <summary>
	''' Decrypts the supplied byte array using the Key, IV, and
	''' SymmetricAlgorithm based on provided values.
	''' </summary>
	''' <param name="cipherData">Byte array to decrypt.</param>
	''' <param name="Key">Key of the SymmetricAlgorithm.</param>
	''' <param name="IV">Initialization Vector.</param>
	''' <param name="alg">SymmetricAlgorithm instance.</param>
	''' <returns>Decrypted bytes.</returns>
	Shared Function Decrypt(ByVal cipherData As Byte(), _
		ByVal Key As Byte(), _
		ByVal IV As Byte(), _
		ByVal alg As SymmetricAlgorithm) As Byte()
		Dim ms As New MemoryStream()
		alg.Key = Key
		alg.IV = IV
		Dim cs As New CryptoStream(ms, alg.CreateDecryptor(), CryptoStreamMode.Write)

		cs.Write(cipherData, 0, cipherData.Length)
		cs.Close()

		Dim decryptedData As Byte() = ms.ToArray()

		Return decryptedData
	End Function

	''' <summary>
	''' Encrypts a string using the supplied password. Review MS
	''' documenation to find the default Key size for the crypto algorithm. 
	''' </summary>
	''' <param name="clearText">String to encrypt.</param>
	''' <param name="Password">Password to use for encryption. This is not
	''' the same as the decryption Key</param>
	''' <param name="alg">System.Security.Cryptography.SymmetricAlgorithm to 
	''' use for encryption. Note that this implementation has only been tested
	''' with Rijndael and TripleDES.</param>
	''' <returns>The resulting cipher string Base64 encoded.</returns>
	Shared Function Encrypt(ByVal clearText As String, _
	ByVal Password As String, _
	ByVal alg As SymmetricAlgorithm) As String

		Dim clearBytes As Byte() = _
		   Encoding.Unicode.GetBytes(clearText)

		Dim crypto As New Rfc2898DeriveBytes(Password, _
			New Byte() {&H0, &H0, &H0, &H0, &H0, _
					   &H0, &H0, &H0, &H0, &H0, _
					   &H0, &H0, &H0})

		Dim encryptedData As Byte()

		If TypeOf alg Is Rijndael OrElse TypeOf alg Is Aes Then
			'AES
			encryptedData = Encrypt(clearBytes, crypto.GetBytes(32), crypto.GetBytes(16), alg)
		ElseIf alg.GetType Is GetType(TripleDESCryptoServiceProvider) Then
			'3DES
			encryptedData = Encrypt(clearBytes, crypto.GetBytes(24), crypto.GetBytes(8), alg)
		Else
			'DES RC2
			encryptedData = Encrypt(clearBytes, crypto.GetBytes(8), crypto.GetBytes(8), alg)
		End If

		Return Convert.ToBase64String(encryptedData)

	End Function

	Shared Sub Encrypt(ByVal fileIn As String, _
	ByVal fileOut As String, _
	ByVal Password As String)

		' Create the file streams to handle the input and output files.
		Dim fsin As New FileStream(fileIn, FileMode.Open, FileAccess.Read)
		Dim fsout As New FileStream(fileOut, FileMode.Create, FileAccess.Write)

		' Create variables to help with read and write.
		Dim bin As Integer
		Dim bufferLen As Integer = 4096
		Dim buffer(bufferLen - 1) As Byte

		Dim crypto As New Rfc2898DeriveBytes(Password, _
				New Byte() {&H0, &H0, &H0, &H0, &H0, _
						   &H0, &H0, &H0, &H0, &H0, _
						   &H0, &H0, &H0})

		Dim RMCrypto As Rijndael = Rijndael.Create()

		RMCrypto.Key = crypto.GetBytes(32)

		RMCrypto.IV = crypto.GetBytes(16)

		' Create the stream.
		Dim cs As New CryptoStream(fsout, _
			RMCrypto.CreateEncryptor(), _
			CryptoStreamMode.Write)


		' Read from the input file, then encrypt and write to the output file.

		Do
			bin = fsin.Read(buffer, 0, bufferLen)
			cs.Write(buffer, 0, bin)
		Loop While bin <> 0
		' Close the streams.
		cs.Close()
		fsin.Close()

	End Sub

	''' <summary>
	''' Encrypts a byte array using the supplied password and algorithm. 
	''' Returns the cipher bytes. Review MS documenation to find the
	''' default Key size for the crypto algorithm. 
	''' </summary>
	''' <param name="clearData">Byte array to encrypt.</param>
	''' <param name="Password">Password to use for encryption.</param>
	''' <param name="alg">System.Security.Cryptography.SymmetricAlgorithm to 
	''' use for encryption. Note that this implementation has only been tested
	''' with Rijndael and TripleDES.</param>
	''' <returns>The encrypted byte array.</returns>
	Shared Function Encrypt(ByVal clearData As Byte(), _
	ByVal Password As String, _
	ByVal alg As SymmetricAlgorithm) As Byte()
		Dim crypto As New Rfc2898DeriveBytes(Password, _
				New Byte() {&H0, &H0, &H0, &H0, &H0, _
							   &H0, &H0, &H0, &H0, &H0, _
							   &H0, &H0, &H0})

		Return Encrypt(clearData, crypto.GetBytes(alg.KeySize \ 8), crypto.GetBytes(alg.BlockSize \ 8), alg)

	End Function

	''' <summary>
	''' Encrypts the supplied byte array using the Key, IV, and
	''' SymmetricAlgorithm based on provided values.
	''' </summary>
	''' <param name="clearData">Byte array to encrypt.</param>
	''' <param name="Key">Key of the SymmetricAlgorithm.</param>
	''' <param name="IV">Initialization Vector.</param>
	''' <param name="alg">SymmetricAlgorithm instance.</param>
	''' <returns>Encrypted Data.</returns>
	Shared Function Encrypt(ByVal clearData As Byte(), _
		ByVal Key As Byte(), _
		ByVal IV As Byte(), _
		ByVal alg As SymmetricAlgorithm) As Byte()
		Dim ms As New MemoryStream()
		alg.Key = Key
		alg.IV = IV
		Dim cs As New CryptoStream(ms, alg.CreateEncryptor(), CryptoStreamMode.Write)

		cs.Write(clearData, 0, clearData.Length)
		cs.Close()

		Dim encryptedData As Byte() = ms.ToArray()

		Return encryptedData
	End Function

	Private disposedValue As Boolean = False        ' To detect redundant calls

	' IDisposable
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		If Not Me.disposedValue Then
		End If
		Me.disposedValue = True
	End Sub

#Region " IDisposable Support "
	' This code added by Visual Basic to correctly implement the disposable pattern.
	Public Sub Dispose() Implements IDisposable.Dispose
		' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
#End Region

End Class

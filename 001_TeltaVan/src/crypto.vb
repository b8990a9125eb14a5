Imports System.IO
Imports System.Security.Cryptography
Imports System.Text


Public Class crypto

	Private SEncryptionKey As String = "YOUR_ENCRYPTION_KEY"
	Private IV As Byte() = New Byte() {&H0, &H0, &H0, &H0, &H0, &H0, &H0, &H0}

	Dim mkey As Byte() = New Byte() {}

	Public Function Decrypt(ByVal stringToDecrypt As String) As String

		Try
			mkey = System.Text.Encoding.UTF8.GetBytes(Left(SEncryptionKey, 8))

			' Create a new DES-CBC cryptoservice provider
			Dim DESProvider As DESCryptoServiceProvider = New DESCryptoServiceProvider()

			' Create a decryptor from the provider using the key and IV 
			Dim Transform As ICryptoTransform = DESProvider.CreateDecryptor(mkey, IV)

			Dim output As Byte() = Convert.FromBase64String(stringToDecrypt)

			' Create a stream to decrypt 
			Dim stream As MemoryStream = New MemoryStream()
			Dim crypt As CryptoStream = New CryptoStream(stream, Transform, CryptoStreamMode.Write)
			crypt.Write(output, 0, output.Length)
			crypt.FlushFinalBlock()

			Return System.Text.Encoding.UTF8.GetString(stream.ToArray())

		Catch e As System.Exception
			Return e.Message
		End Try

	End Function


	Public Function Encrypt(ByVal stringToEncrypt As String) As String

		Try
			' The key is the first 8 characters of the secret key 
			mkey = System.Text.Encoding.UTF8.GetBytes(Left(SEncryptionKey, 8))


			' Create a new DES-CBC cryptoservice provider
			Dim DESProvider As DESCryptoServiceProvider = New DESCryptoServiceProvider()

			' Create a encryptor from the provider using the key and IV 
			Dim Transform As ICryptoTransform = DESProvider.CreateEncryptor(mkey, IV)

			' Get the bytes for the string to encode 
			Dim StrBytes As Byte() = Encoding.UTF8.GetBytes(stringToEncrypt)

			' Create a stream to store the encrypted result 
			Dim stream As MemoryStream = New MemoryStream()
			Dim crypt As CryptoStream = New CryptoStream(stream, Transform, CryptoStreamMode.Write)
			crypt.Write(StrBytes, 0, StrBytes.Length)
			crypt.FlushFinalBlock()

			Return Convert.ToBase64String(stream.ToArray())

		Catch e As System.Exception
			Return e.Message
		End Try

	End Function

End Class

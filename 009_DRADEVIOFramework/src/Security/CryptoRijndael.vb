Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Security
   ''' <summary>
   ''' Encrypts and decrypts strings with Rijndael (AES); the key string is hashed into the
   ''' cipher key and IV, and the cipher text is Base64.
   ''' </summary>
   Public Class CryptoRijndael
      Implements ICryptoString

      Public Shared Function Encode(ByVal key As String, ByVal str As String) As String
         ' UTF-8 lets any string round-trip. Because the key and the IV both come only from the
         ' key string, the same key and text give the same Base64 text each time.
         Dim data As Byte() = Encoding.UTF8.GetBytes(str)
         Using rij As RijndaelManaged = createCipher(key)
            Return Convert.ToBase64String(rij.CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
         End Using
      End Function

      ''' <summary>
      ''' A wrong key raises CryptographicException.
      ''' </summary>
      Public Shared Function Decode(ByVal key As String, ByVal str As String) As String
         ' Text that is not Base64 raises FormatException here, before the key is used.
         Dim data As Byte() = Convert.FromBase64String(str)
         Using rij As RijndaelManaged = createCipher(key)
            Return Encoding.UTF8.GetString(rij.CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
         End Using
      End Function

      Private Shared Function createCipher(ByVal key As String) As RijndaelManaged
         Dim rij As New RijndaelManaged()
         Dim keyBytes As Byte() = Encoding.UTF8.GetBytes(key)
         ' SHA-256 yields 32 bytes, so the cipher runs with a 256-bit key. MD5 of the same bytes
         ' yields the 16-byte IV that Rijndael's default 128-bit block needs. Mode and padding
         ' stay at RijndaelManaged's defaults, CBC and PKCS7.
         rij.Key = SHA256.Create().ComputeHash(keyBytes)
         rij.IV = MD5.Create().ComputeHash(keyBytes)
         Return rij
      End Function

      ''' <summary>
      ''' The interface members forward to the shared methods, so the class also works through
      ''' ICryptoString.
      ''' </summary>
      Private Function encodeString(ByVal key As String, ByVal str As String) As String Implements ICryptoString.Encode
         Return Encode(key, str)
      End Function

      Private Function decodeString(ByVal key As String, ByVal str As String) As String Implements ICryptoString.Decode
         Return Decode(key, str)
      End Function

   End Class
End Namespace

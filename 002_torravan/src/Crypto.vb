Imports Microsoft.VisualBasic
Imports System
Imports System.Text
Imports System.Security.Cryptography

''' <summary>
''' Shared helpers that turn text into Base64 TripleDES ciphertext and back. Both directions build
''' the key the same way, so only DecryptTripleDES reverses what EncryptTripleDES produces.
''' </summary>
Public Class Crypto
    'CLASE CRYPTO
    'Propiedades
    'sIn    input clear text per encrypt
    'sOut   output encrypted text
    Public Shared Function EncryptTripleDES(ByVal sIn As String) As String
        Dim bIV() As Byte
        Dim DESalg As TripleDESCryptoServiceProvider = New TripleDESCryptoServiceProvider()
        Dim encryptor As ICryptoTransform
        Dim md5hasher As New MD5CryptoServiceProvider
        Dim sKey As String = "CHANGE_ME_KEY"
        ' The literal is reversed by ScrambleKey, and its ASCII bytes are hashed with MD5 into 16
        ' bytes, a two-key TripleDES length. DecryptTripleDES must repeat exactly these steps.
        sKey = ScrambleKey(sKey)
        DESalg.Key = md5hasher.ComputeHash(System.Text.Encoding.ASCII.GetBytes(sKey))
        ' ECB takes no IV, so the decryptor needs nothing but the same key.
        DESalg.Mode = CipherMode.ECB
        encryptor = DESalg.CreateEncryptor()
        ' The input is encoded as UTF-8 to match the UTF-8 decoding in DecryptTripleDES.
        bIV = Encoding.UTF8.GetBytes(sIn)
        Dim bRet As Byte() = encryptor.TransformFinalBlock(bIV, 0, bIV.Length)
        Dim sOut As String = Convert.ToBase64String(bRet)
        Return sOut
    End Function
    'DECRYPT
    'Propiedades
    'sOut   input encrypted text per decrypt
    'sIn    output clear text
    Public Shared Function DecryptTripleDES(ByVal sOut As String) As String
        Dim bResult() As Byte
        Dim DESWrapper As New TripleDESCryptoServiceProvider
        Dim decryptor As ICryptoTransform
        Dim md5hasher As New MD5CryptoServiceProvider
        Dim sKey As String = "CHANGE_ME_KEY"
        sKey = ScrambleKey(sKey)
        DESWrapper.Key = md5hasher.ComputeHash(System.Text.Encoding.ASCII.GetBytes(sKey))
        DESWrapper.Mode = CipherMode.ECB
        decryptor = DESWrapper.CreateDecryptor()
        ' Input that is not valid Base64 throws here. Bytes made with another key usually fail the
        ' padding check in TransformFinalBlock.
        bResult = Convert.FromBase64String(sOut)
        Dim sIn As String = Encoding.UTF8.GetString(decryptor.TransformFinalBlock(bResult, 0, bResult.Length))
        Return sIn
    End Function
    Private Shared Function ScrambleKey(ByVal v_strKey As String) As String
        Dim builder As New StringBuilder
        Dim intCount As Integer
        Dim intPos As Integer
        Dim strRtn As String
        Dim strScramble As String
        ' Copies the characters from last to first, so "abc" gives "cba" (intCount 1 reads
        ' position 3). An empty key gives an empty string.
        For intCount = 1 To v_strKey.Length
            intPos = v_strKey.Length - intCount + 1
            builder.Append(Mid(v_strKey, intPos, 1))
        Next
        strScramble = builder.ToString()
        strRtn = builder.ToString()
        Return strRtn
    End Function
End Class

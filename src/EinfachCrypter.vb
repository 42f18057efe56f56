Imports System.Security.Cryptography
Imports System.Text
Imports System.IO

Friend NotInheritable Class EinfachCrypter

    ' Dies ist das Objekt welches für die Triple-DES-Verschlüsselung verwendet wird.
    Private TripleDes As TripleDESCryptoServiceProvider

    ' Um sicher zu sein, dass ein falscher Schlüssel nicht zu Code-Fehlern oder sogar Angriffen führt,
    ' benötigen wir eine Möglichkeit, den Schlüssel zu beschränken. Diese Funktion erfortigt einen Hash,
    ' wie auch immer die Länge es verlangt. Weiterhin kodiert sie die Schlüsselzeichen.
    '
    Private Function TruncateHash(ByVal key As String, ByVal length As Integer) As Byte()
        Dim sha1 As New SHA1CryptoServiceProvider

        ' Stelle sicher, dass der Hash immer gleich „erzeugt" wird.
        Dim hash() As Byte = sha1.ComputeHash(Encoding.Unicode.GetBytes(key))

        ' Ändert die Hashlänge auf die des Privaten Schlüssels
        ReDim Preserve hash(length - 1)

        Return hash
    End Function

    ' Der Konstrukteur. Dieser initialisiert die Triple-DES-Verschlüsselung mit dem Schlüssel.
    Sub New(ByVal key As String)
        ' Initialisiere die Triple-DES-Verschlüsselung
        TripleDes = New TripleDESCryptoServiceProvider

        ' Truncate the key so that it fits in the fixed size required by the TripleDESCryptoServiceProvider
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    ' Diese Funktion  Verschlüsselungsfunktion. Wir erwarten einen Klartext und 
    ' erhalten eine Verschlüsselungsstring zurück.
    Public Function EncryptData(ByVal plaintext As String) As String
        ' Konvertiere den Klartext in ein Byte-Array (Unicode-Kodierung).
        Dim plaintextBytes() As Byte = Encoding.Unicode.GetBytes(plaintext)

        ' Wir benötigen einen MemoryStream und einen zu verwendenden Kryptografie-Stream.
        ' Der MemoryStream enthällt die schlussendlichen Daten. Der Kryptografie-Stream
        ' implementiert die Verschlüsselung selbst.
        Dim ms As New MemoryStream
        Dim encStream As New CryptoStream(ms, TripleDes.CreateEncryptor, _
            CryptoStreamMode.Write)

        ' Unser Kryptografie-Stream möchte, dass das Byte-Array vollständig eingeordnet werden kann.
        encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
        encStream.FlushFinalBlock()

        ' Da wir einen String verwalten möchten, konvertieren wir die Verschlüsselung in einen Base64-String.
        ' Dieser kann leicht übertragen und angezeigt werden.
        Return Convert.ToBase64String(ms.ToArray)
    End Function

    ' This function will decrypt an encrypted string in base64 and output it as a Unicode string.
    Public Function DecryptData(ByVal encryptedtext As String) As String


        ' Convert our ciphtertext into a byte array.
        Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

        ' Just as before, we need a crypto stream and a memory stream. This time,
        ' the crypto stream will be used to decrypt.
        Dim ms As New MemoryStream

        Dim decStream As New CryptoStream(ms, TripleDes.CreateDecryptor, _
            CryptoStreamMode.Write)

        ' Just as before, write the bytes of data, but this time, they will be
        ' decrypted.
        decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
        decStream.FlushFinalBlock()

        ' Another trivial matter. Just read the memory stream into a string and convert
        ' back from Unicode encoded bytes to a string.
        Return Encoding.Unicode.GetString(ms.ToArray)
    End Function

End Class

Imports System.Windows.Forms
Imports System.Data.SqlServerCe
Imports System.Collections
Imports System.Security.Cryptography
Imports System.Text

Public NotInheritable Class Simple3Des
    Private TripleDes As New TripleDESCryptoServiceProvider()

    Private Function TruncateHash( _
        ByVal key As String, _
        ByVal length As Integer) _
        As Byte()

        Dim sha1 As New SHA1CryptoServiceProvider()

        Try
            ' Hash the key
            Dim keyBytes() As Byte = _
            System.Text.Encoding.Unicode.GetBytes(key)
            Dim hash() As Byte = sha1.ComputeHash(keyBytes)

            ' Truncate or pad the hash (8*allowable key size for TripleDES)
            ReDim Preserve hash(length - 1)
            Return hash

        Catch FormatException As System.FormatException
            MsgBox("Data could not be decrypted. Incorrect or corrupt file.")
        End Try
    End Function

    Sub New(ByVal key As String)
        'Initialize the keys of the service provider
        TripleDes.Key = TruncateHash(key, TripleDes.KeySize \ 8)
        TripleDes.IV = TruncateHash("", TripleDes.BlockSize \ 8)
    End Sub

    '-----EncryptData-----
    'parameter: String. Expects a text string to be passed to it.
    'returns: String. Returns the encrypted string.
    '--------------------
    Public Function EncryptData( _
    ByVal plaintext As String) _
        As String

        ' Convert the plaintext string to a byte array  
        Try
            Dim plaintextBytes() As Byte = _
                System.Text.Encoding.Unicode.GetBytes(plaintext)

            ' Create the stream.
            Dim ms As New System.IO.MemoryStream()
            ' Create the encoder to write to the stream.
            Dim encStream As New CryptoStream(ms, _
                TripleDes.CreateEncryptor(), _
                System.Security.Cryptography.CryptoStreamMode.Write)

            ' Use the crypto stream to write the byte array to the stream.
            encStream.Write(plaintextBytes, 0, plaintextBytes.Length)
            encStream.FlushFinalBlock()

            ' Convert the encrypted stream to a printable string.
            Return Convert.ToBase64String(ms.ToArray)

        Catch FormatException As System.FormatException
            MsgBox("Data could not be decrypted. Incorrect or corrupt file.")
        End Try
    End Function

    '-----DecryptData-----
    'parameter: String. Expects an encrypted string to be passed to it.
    'returns: String. Returns the decrypted string.
    '--------------------
    Public Function DecryptData( _
ByVal encryptedtext As String) _
    As String

        ' Convert the encrypted text string to a byte array.
        Try
            Dim encryptedBytes() As Byte = Convert.FromBase64String(encryptedtext)

            ' Create the stream.
            Dim ms As New System.IO.MemoryStream()
            ' Create the decoder to write to the stream.
            Dim decStream As New CryptoStream(ms, _
                TripleDes.CreateDecryptor(), _
                System.Security.Cryptography.CryptoStreamMode.Write)

            ' Use the crypto stream to write the byte array to the stream.
            decStream.Write(encryptedBytes, 0, encryptedBytes.Length)
            decStream.FlushFinalBlock()

            ' Convert the plaintext stream to a string.
            Return System.Text.Encoding.Unicode.GetChars(ms.ToArray)

        Catch FormatException As System.FormatException
            MsgBox("Data could not be decrypted. Incorrect or corrupt file.")
        End Try
    End Function
End Class

Public Class SortWrapper
    Friend sortItem As ListViewItem
    Friend sortColumn As Integer

    Sub New(ByVal Item As ListViewItem, ByVal iColumn As Integer)
        sortItem = Item
        sortColumn = iColumn
    End Sub

    ' Property to easily retrieve the text to sort by.
    Public ReadOnly Property Text() As String
        Get
            Return sortItem.SubItems(sortColumn).Text
        End Get
    End Property

    Public Class SortComparer : Implements IComparer
        Private ascending As Boolean
        Sub New(ByVal asc As Boolean)
            ascending = asc
        End Sub

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            ' Casting
            Dim swX As SortWrapper = CType(x, SortWrapper)
            Dim swY As SortWrapper = CType(y, SortWrapper)

            ' Get the text to compare
            Dim sX As String = swX.sortItem.SubItems(swX.sortColumn).Text
            Dim sY As String = swY.sortItem.SubItems(swY.sortColumn).Text

            ' Compare items
            Return sX.CompareTo(sY) * IIf(ascending, 1, -1)
        End Function
    End Class
End Class

Imports System.Security.Cryptography

Module modIdGeneration


    ''' <summary>
    '''    A key generator using the MD5 CSP. See MSDN: "HOW TO: Generate
    '''    Identification Keys at Runtime in Visual Basic .NET".
    ''' </summary>
    Class KeyGenerator
        Private Shared random As New Random
        Private Shared md5 As New MD5CryptoServiceProvider

        ''' <summary>
        '''    Generates a new key (the key's length is random). 
        ''' </summary>
        ''' <returns>
        '''    The newly generated key Is returned As Base64-encoded
        '''    String.
        ''' </returns>
#Disable Warning BC42301 ' XML comment block must be immediately preceded by a language element
#Disable Warning BC42314 ' XML comment parameter must match an existing parameter
        ''' <summary>
        ''' Whatever KeyLength is, the result is the Base64 form of a 16-byte MD5 hash, so it is
        ''' always 24 characters. KeyLength only sets how many random bytes (KeyLength + 1) feed the
        ''' hash.
        ''' </summary>
        Public Function GenerateKey(KeyLength As Integer) As String
#Enable Warning BC42314 ' XML comment parameter must match an existing parameter
#Enable Warning BC42301 ' XML comment block must be immediately preceded by a language element

            ' Generate random bytes
            Dim data(KeyLength) As Byte
            random.NextBytes(data)

            ' Return base64-encoded MD5 hash code 
            Return Convert.ToBase64String(md5.ComputeHash(data))
        End Function
    End Class

End Module

Public Class Config
#Region " Variables "

    Private Shared _Encoding As System.Text.Encoding = System.Text.Encoding.UTF8
    Private Shared _Hexa As Boolean
    Private Shared _Key As String = System.Configuration.ConfigurationManager.AppSettings("passPhrase")
    Private Shared _IV As Byte() = New Byte() {1, 3, 10, 55, 70, 90, 240, 2}
    Private Shared _AutoAdjustKeyLength As Boolean = True

#End Region

#Region " Properties "

    Public Shared Property Encoding() As System.Text.Encoding
        Get
            Return Config._Encoding
        End Get

        Set(ByVal value As System.Text.Encoding)
            Config._Encoding = value
        End Set
    End Property

    Public Shared Property Hexa() As Boolean
        Get
            Return Config._Hexa
        End Get

        Set(ByVal value As Boolean)
            Config._Hexa = value
        End Set
    End Property

    Public Shared Property Key() As String
        Get
            Return Config._Key
        End Get

        Set(ByVal value As String)
            Config._Key = value
        End Set
    End Property

    Public Shared Property IV() As Byte()
        Get
            Return Config._IV
        End Get

        Set(ByVal value As Byte())
            Config._IV = value
        End Set
    End Property

    Public Shared Property AutoAdjustKeyLength() As Boolean
        Get
            Return Config._AutoAdjustKeyLength
        End Get

        Set(ByVal value As Boolean)
            Config._AutoAdjustKeyLength = value
        End Set
    End Property

#End Region
End Class
Public Class EncryptDecrypt
#Region " Encrypt "

    Private Shared Function GenerateSalt(ByVal password As String) As Byte()


        'quebrar o padrao com um salt e senha
        Return System.Text.Encoding.Default.GetBytes("SALT_PLACEHOLDER" & password)
    End Function

    ''' <summary>
    '''     Encrypt function : Encode a string into Rijndael Base64
    ''' </summary>
    ''' <param name="password"> Passphrase </param>
    ''' <param name="textToEncrypt"> The string to encode </param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function Encrypt(ByVal password As String, ByVal textToEncrypt As String) As String
        Dim encrypted As String = String.Empty
        Dim rijndael As System.Security.Cryptography.Rijndael = Nothing
        Dim clearData As Byte() = Nothing


        Try
            'Convert the data to a byte array.
            clearData = System.Text.Encoding.Default.GetBytes(textToEncrypt)

            'Create a new class for key derivation
            Dim saltObj As System.Security.Cryptography.Rfc2898DeriveBytes = New System.Security.Cryptography.Rfc2898DeriveBytes(password, GenerateSalt(password))

            'Create a new Rijndael object to encrypt the data with.  
            rijndael = System.Security.Cryptography.Rijndael.Create()

            'padrao AnsiX9.23
            rijndael.Padding = System.Security.Cryptography.PaddingMode.ANSIX923

            'cria o cripto com os bytes do par de senha e salt
            Dim cryptograph As System.Security.Cryptography.ICryptoTransform = rijndael.CreateEncryptor(saltObj.GetBytes(32), saltObj.GetBytes(16))

            'Save the encrypted data as a byte array.
            Dim bytEncrypted As Byte() = cryptograph.TransformFinalBlock(clearData, 0, clearData.Length)

            'retorna string tipo base64
            encrypted = Convert.ToBase64String(bytEncrypted)

        Finally

            If rijndael IsNot Nothing Then rijndael.Clear()
            If clearData IsNot Nothing Then
                Dim p As Integer = 0
                Do While p < (clearData.Length)
                    clearData(p) = 0
                    Math.Max(Threading.Interlocked.Increment(p), p - 1)
                Loop
            End If
        End Try

        Return encrypted
    End Function

#End Region

#Region " Decrypt "
    Public Shared Function Decrypt(ByVal password As String, ByVal textToDecrypt As String) As String

        Dim decrypted As String = String.Empty
        Dim rijndael As System.Security.Cryptography.Rijndael = Nothing
        Dim cipherData As Byte() = Convert.FromBase64String(textToDecrypt)


        Try

            'Create a new class for key derivation
            Dim saltObj As System.Security.Cryptography.Rfc2898DeriveBytes = New System.Security.Cryptography.Rfc2898DeriveBytes(password, GenerateSalt(password))

            rijndael = System.Security.Cryptography.Rijndael.Create()

            'padrao AnsiX9.23
            rijndael.Padding = System.Security.Cryptography.PaddingMode.ANSIX923

            'cria o decriptograph com os bytes do par de senha e salt
            Dim decriptograph As System.Security.Cryptography.ICryptoTransform = rijndael.CreateDecryptor(saltObj.GetBytes(32), saltObj.GetBytes(16))

            Dim bytEncrypted As Byte() = decriptograph.TransformFinalBlock(cipherData, 0, cipherData.Length)

            decrypted = System.Text.Encoding.Default.GetString(bytEncrypted)

        Finally

            If rijndael IsNot Nothing Then rijndael.Clear()

        End Try

        Return decrypted
    End Function
#End Region

    ' <summary>
    ' Get a hash value from the provided string
    ' </summary>
    ' <param name="data">String to compute the hash for</param>
    ' <returns>Hash value as a base64 encoded string</returns>
    Public Shared Function [MD5](ByVal data As String) As String
        Dim objMd5 As New System.Security.Cryptography.MD5CryptoServiceProvider()

        ' Base64 encode the hash, for ease of storage / portability.
        Return System.Convert.ToBase64String(objMd5.ComputeHash(System.Text.Encoding.Default.GetBytes(data)))

    End Function

End Class
Public Class Hash
    ' <summary>
    ' Get the SHA-1 hash value for the supplied string using the default value of Config.Hexa
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function SHA1(ByVal value As String) As String
        Dim crypto As New System.Security.Cryptography.SHA1Managed()
        Return Hash.ComputeHash(crypto, value, Config.Hexa)
    End Function

    ' <summary>
    ' Get the SHA-1 hash value for the supplied string
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <param name="useHexa">Return string as hexa decimal or as a Base64 string</param>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function SHA1(ByVal value As String, ByVal useHexa As Boolean) As String
        Dim crypto As New System.Security.Cryptography.SHA1Managed()
        Return Hash.ComputeHash(crypto, value, useHexa)
    End Function

    ' <summary>
    ' Get the SHA-256 hash value for the supplied string using the default value of Config.Hexa
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function SHA256(ByVal value As String) As String
        Dim crypto As New System.Security.Cryptography.SHA256Managed()
        Return Hash.ComputeHash(crypto, value, Config.Hexa)
    End Function

    ' <summary>
    ' Get the SHA-256 hash value for the supplied string
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <param name="useHexa">Return string as hexa decimal or as a Base64 string</param>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function SHA256(ByVal value As String, ByVal useHexa As Boolean) As String
        Dim crypto As New System.Security.Cryptography.SHA256Managed()
        Return Hash.ComputeHash(crypto, value, useHexa)
    End Function

    ' <summary>
    ' Get the SHA-384 hash value for the supplied string using the default value of Config.Hexa
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function SHA384(ByVal value As String) As String
        Dim crypto As New System.Security.Cryptography.SHA384Managed()
        Return Hash.ComputeHash(crypto, value, Config.Hexa)
    End Function

    ' <summary>
    ' Get the SHA-384 hash value for the supplied string
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <param name="useHexa">Return string as hexa decimal or as a Base64 string</param>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function SHA384(ByVal value As String, ByVal useHexa As Boolean) As String
        Dim crypto As New System.Security.Cryptography.SHA384Managed()
        Return Hash.ComputeHash(crypto, value, useHexa)
    End Function

    ' <summary>
    ' Get the SHA-512 hash value for the supplied string using the default value of Config.Hexa
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function SHA512(ByVal value As String) As String
        Dim crypto As New System.Security.Cryptography.SHA512Managed()
        Return Hash.ComputeHash(crypto, value, Config.Hexa)
    End Function

    ' <summary>
    ' Get the SHA-512 hash value for the supplied string
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <param name="useHexa">Return string as hexa decimal or as a Base64 string</param>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function SHA512(ByVal value As String, ByVal useHexa As Boolean) As String
        Dim crypto As New System.Security.Cryptography.SHA512Managed()
        Return Hash.ComputeHash(crypto, value, useHexa)
    End Function

    ' <summary>
    ' Get the MD5 hash value for the supplied string using the default value of Config.Hexa
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <remarks>Note, MD5 only generates a 16 bytes/128 bit hash!</remarks>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function MD5(ByVal value As String) As String
        Dim crypto As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Return Hash.ComputeHash(crypto, value, Config.Hexa)
    End Function

    ' <summary>
    ' Get the MD5 hash value for the supplied string
    ' </summary>
    ' <param name="value">String to compute the hash value for</param>
    ' <param name="useHexa">Return string as hexa decimal or as a Base64 string</param>
    ' <remarks>Note, MD5 only generates a 16 bytes/128 bit hash!</remarks>
    ' <returns>A string representing the hash value of the supplied string</returns>
    Public Shared Function MD5(ByVal value As String, ByVal useHexa As Boolean) As String
        Dim crypto As New System.Security.Cryptography.MD5CryptoServiceProvider()
        Return Hash.ComputeHash(crypto, value, useHexa)
    End Function

    ' <summary>
    ' Get a hash value from the provided string usings the provided HashAlgorithm type
    ' </summary>
    ' <param name="objHash">Valid HashAlgorithm class</param>
    ' <param name="value">String to compute the hash for</param>
    ' <param name="useHexa">Return string as hexa decimal or as a Base64 string</param>
    ' <returns>Hash value as a base64 or hexadecimal encoded string</returns>
    Private Shared Function ComputeHash(ByVal objHash As System.Security.Cryptography.HashAlgorithm, ByVal value As String, ByVal useHexa As Boolean) As String
        Dim returnString As String = String.Empty
        Dim hexaMe As New System.Text.StringBuilder()

        If value.Length > 0 Then
            Dim byteToHash() As Byte = Config.Encoding.GetBytes(value)
            Dim hashvalue() As Byte = objHash.ComputeHash(byteToHash)

            If Not useHexa Then
                returnString = Convert.ToBase64String(hashvalue)
            Else
                Dim lenBytes As Integer = hashvalue.Length - 1
                For i As Integer = 0 To lenBytes
                    hexaMe.Append(hashvalue(i).ToString("x2"))
                Next
                returnString = hexaMe.ToString
            End If
        End If

        Return returnString
    End Function
End Class
Public Class DeliveryAddress

#Region "Private Variables"
    Private m_AddressType As String
    Private m_AddressName As String
    Private m_AddressStreet As String
    Private m_AddressNumber As String
    Private m_AddressComplement As String
    Private m_AddressDistrict As String
    Private m_AddressCity As String
    Private m_AddressState As String
    Private m_AddressZipCode As String
    Private m_AddressZipCodeValid As Boolean
    Private m_AddressReference As String
    Private m_AddressPhone As String
    Private m_AddressCompanyName As String
    Private m_AddressCpf As String
    Private m_AddressRg As String
#End Region

#Region "Public Properties"
    Public Property AddressType() As String
        Get
            Return m_AddressType
        End Get
        Set(ByVal value As String)
            m_AddressType = value
        End Set
    End Property
    Public Property AddressName() As String
        Get
            Return m_AddressName
        End Get
        Set(ByVal value As String)
            m_AddressName = value
        End Set
    End Property
    Public Property AddressStreet() As String
        Get
            Return m_AddressStreet
        End Get
        Set(ByVal value As String)
            m_AddressStreet = value
        End Set
    End Property
    Public Property AddressNumber() As String
        Get
            Return m_AddressNumber
        End Get
        Set(ByVal value As String)
            m_AddressNumber = value
        End Set
    End Property
    Public Property AddressComplement() As String
        Get
            Return m_AddressComplement
        End Get
        Set(ByVal value As String)
            m_AddressComplement = value
        End Set
    End Property
    Public Property AddressDistrict() As String
        Get
            Return m_AddressDistrict
        End Get
        Set(ByVal value As String)
            m_AddressDistrict = value
        End Set
    End Property
    Public Property AddressCity() As String
        Get
            Return m_AddressCity
        End Get
        Set(ByVal value As String)
            m_AddressCity = value
        End Set
    End Property
    Public Property AddressState() As String
        Get
            Return m_AddressState
        End Get
        Set(ByVal value As String)
            m_AddressState = value
        End Set
    End Property
    Public Property AddressZipCode() As String
        Get
            Return m_AddressZipCode
        End Get
        Set(ByVal value As String)
            m_AddressZipCode = value
        End Set
    End Property
    Public Property AddressZipCodeValid() As Boolean
        Get
            Return m_AddressZipCodeValid
        End Get
        Set(ByVal value As Boolean)
            m_AddressZipCodeValid = value
        End Set
    End Property
    Public Property AddressReference() As String
        Get
            Return m_AddressReference
        End Get
        Set(ByVal value As String)
            m_AddressReference = value
        End Set
    End Property
    Public Property AddressPhone() As String
        Get
            Return m_AddressPhone
        End Get
        Set(ByVal value As String)
            m_AddressPhone = value
        End Set
    End Property
    Public Property AddressCompanyName() As String
        Get
            Return m_AddressCompanyName
        End Get
        Set(ByVal value As String)
            m_AddressCompanyName = value
        End Set
    End Property
    Public Property AddressCpf() As String
        Get
            Return m_AddressCpf
        End Get
        Set(ByVal value As String)
            m_AddressCpf = value
        End Set
    End Property
    Public Property AddressRg() As String
        Get
            Return m_AddressRg
        End Get
        Set(ByVal value As String)
            m_AddressRg = value
        End Set
    End Property


#End Region

End Class

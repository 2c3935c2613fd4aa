Imports System.Web
Imports System.Security.Cryptography
Imports Cyvonia.Core.Config.Reader
Imports System.IO

''' ----------------------------------------------------------------------------------------
''' <class>
''' <name>Cyvonia.Core.Common.Cryptography</name>
''' <date>10/18/2004</date>
''' <summary>
''' Increases the security of data being passed around in Cyvonia
''' </summary>
''' <usages>
'''    <BMWeb>UserManager.vb</BMWeb>
'''    <BMWeb>Logon.aspx.vb</BMWeb>
''' </usages>
''' </class>
''' ----------------------------------------------------------------------------------------
Public Class Cryptography
    ''' <summary>
    ''' Returns the compiled-in constant on every access, with no configuration lookup, so both
    ''' symmetric methods use the same key. Its UTF-8 bytes become the TripleDES key, which must
    ''' come to 16 or 24 bytes or setting Key fails.
    ''' </summary>
    Private Shared ReadOnly Property SECRET_KEY() As String
        Get
            SECRET_KEY = SECRET_KEY_DEFAULT
        End Get
    End Property

    ''' <summary>
    ''' This value is also fixed in code. Its UTF-8 bytes become the IV, and TripleDES needs exactly
    ''' 8 bytes, matching its 64-bit block.
    ''' </summary>
    Private Shared ReadOnly Property INITIALIZATION_VECTOR() As String
        Get
            INITIALIZATION_VECTOR = INITIALIZATION_VECTOR_DEFAULT
        End Get
    End Property

    Private Shared ReadOnly Property PUBLIC_KEY_XML_FILE() As String
        Get
            ' The relative path of the RSA public key XML is read from configuration on each
            ' access, with the constant passed as the fallback argument. EncryptCreditCard joins
            ' it to a customer directory.
            PUBLIC_KEY_XML_FILE = GetInstance().GetSetting("BusinessObjects.CC.PublicKeyXMLFile", False, PUBLIC_KEY_XML_FILE_DEFAULT)
        End Get
    End Property

    Private Shared ReadOnly Property CIPHER_MODE() As CipherMode
        Get
            ' The configured integer is converted to the CipherMode enumeration, so the setting
            ' stores the enum's numeric value. Encryption and decryption read the same setting, so
            ' changing it leaves earlier ciphertexts unreadable.
            CIPHER_MODE = GetInstance().GetSettingInt("BusinessObjects.CC.CipherMode", False, CIPHER_MODE_DEFAULT)
        End Get
    End Property

    Private Shared ReadOnly Property PADDING_MODE() As PaddingMode
        Get
            ' Padding works the same way: after a padding change, decrypting older values fails at
            ' TransformFinalBlock with a CryptographicException.
            PADDING_MODE = GetInstance().GetSettingInt("BusinessObjects.CC.PaddingMode", False, PADDING_MODE_DEFAULT)
        End Get
    End Property

    Private Const SECRET_KEY_DEFAULT As String = "REPLACE_WITH_24CHAR_KEY!"
    Private Const INITIALIZATION_VECTOR_DEFAULT As String = "IV_PLACE"
    Private Const PUBLIC_KEY_XML_FILE_DEFAULT As String = "cert\cyvonia-key-pub.xml"
    Private Const CIPHER_MODE_DEFAULT As CipherMode = CipherMode.CBC
    Private Const PADDING_MODE_DEFAULT As PaddingMode = PaddingMode.PKCS7

    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>EncryptUserInfo</function>
    '''     <date>10/18/2004</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>toEncrypt</name>
    '''             <value>String to Encrypt</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Removes key values that cause problems when stored in cookies or database
    '''     </guarantee>
    '''     <description>
    ''' Uses some common algorithms for consistency
    '''     </description>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Overloads Shared Function EncryptUserInfo(ByVal toEncrypt As String) As String
        ' A new provider is created for each call, so no key or transform state carries over from
        ' one call to the next.
        Dim DES As SymmetricAlgorithm = New TripleDESCryptoServiceProvider
        Dim encryptedString As Byte()
        Dim encryptor As ICryptoTransform
        Dim stringKey, stringInitialVector As Byte()
        Dim byteToEncrypt As Byte()
        Dim exp As CryptographicException
        Try
            ' Each group uses AndAlso inside, so a Nothing string is never dereferenced. Nothing
            ' or empty input yields String.Empty rather than an exception.
            If (Not IsNothing(toEncrypt) AndAlso Not toEncrypt.Equals(String.Empty)) And _
                   Not IsNothing(DES) And _
                   (Not IsNothing(SECRET_KEY) AndAlso Not SECRET_KEY.Equals("")) And _
                   (Not IsNothing(INITIALIZATION_VECTOR) AndAlso Not INITIALIZATION_VECTOR.Equals("")) Then
                byteToEncrypt = System.Text.Encoding.UTF8.GetBytes(toEncrypt)
                stringKey = System.Text.Encoding.UTF8.GetBytes(SECRET_KEY)
                stringInitialVector = System.Text.Encoding.UTF8.GetBytes(INITIALIZATION_VECTOR)
                ' Key and IV must be set before CreateEncryptor, which takes them as they stand.
                ' An unsupported length throws a CryptographicException here, which the Catch
                ' wraps.
                DES.Key = stringKey
                DES.IV = stringInitialVector
                If Not IsNothing(CIPHER_MODE) Then
                    DES.Mode = CIPHER_MODE
                End If
                If Not IsNothing(PADDING_MODE) Then
                    DES.Padding = PADDING_MODE
                End If
                encryptor = DES.CreateEncryptor
                ' With PKCS7 and an 8-byte block, the output is the input rounded up to the next
                ' multiple of 8. For example, "hello" (5 bytes) gives 8 bytes, and an exact 8-byte
                ' input gives 16 because a full padding block is added.
                encryptedString = encryptor.TransformFinalBlock(byteToEncrypt, 0, byteToEncrypt.Length)
                DES.Clear()
                ' Base64 turns the bytes into text at 4 characters per 3 bytes, rounded up, so 8
                ' bytes become 12 characters and 16 bytes become 24.
                EncryptUserInfo = System.Convert.ToBase64String(encryptedString, 0, encryptedString.Length)
            Else
                EncryptUserInfo = String.Empty
            End If
        Catch exp
            EncryptUserInfo = String.Empty

            ' Only a CryptographicException reaches this point. Its message and source are carried
            ' into a BMException of kind LikelyBug.
            Throw New BMException( _
                BMException.exType.LikelyBug, _
                exp.Message, _
                exp.Source, _
                "", _
                "", _
                0, _
                "", _
                "" _
            )
        End Try
    End Function


    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>DecryptUserInfo</function>
    '''     <date>10/18/2004</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>cipherString</name>
    '''             <value>String to Decrypt</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Removes key values that cause problems when stored in cookies or database
    '''     </guarantee>
    '''     <description>
    ''' Uses some common algorithms for consistency
    '''     </description>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Overloads Shared Function DecryptUserInfo(ByVal cipherString As String) As String
        Dim DES As SymmetricAlgorithm = New TripleDESCryptoServiceProvider
        Dim decryptedString As Byte()
        Dim decryptor As ICryptoTransform
        Dim stringKey, stringInitialVector As Byte()
        Dim byteToDecrypt As Byte()
        Dim exp As CryptographicException
        Try
            ' The guard matches the one in EncryptUserInfo, so an empty value round-trips:
            ' encrypting "" gives "" and decrypting "" gives "".
            If (Not IsNothing(cipherString) AndAlso Not cipherString.Equals("")) And _
                   Not IsNothing(DES) And _
                   (Not IsNothing(SECRET_KEY) AndAlso Not SECRET_KEY.Equals("")) And _
                   (Not IsNothing(INITIALIZATION_VECTOR) AndAlso Not INITIALIZATION_VECTOR.Equals("")) Then
                ' The input must be Base64 text as EncryptUserInfo produces it. Malformed text
                ' raises a FormatException, which the Catch below does not handle, so it reaches
                ' the caller unwrapped.
                byteToDecrypt = System.Convert.FromBase64String(cipherString)
                stringKey = System.Text.Encoding.UTF8.GetBytes(SECRET_KEY)
                stringInitialVector = System.Text.Encoding.UTF8.GetBytes(INITIALIZATION_VECTOR)
                DES.Key = stringKey
                DES.IV = stringInitialVector
                If Not IsNothing(CIPHER_MODE) Then
                    DES.Mode = CIPHER_MODE
                End If
                If Not IsNothing(PADDING_MODE) Then
                    DES.Padding = PADDING_MODE
                End If
                decryptor = DES.CreateDecryptor
                ' A wrong key, IV, mode or padding usually shows up here as a padding
                ' CryptographicException, which is wrapped below.
                decryptedString = decryptor.TransformFinalBlock(byteToDecrypt, 0, byteToDecrypt.Length)
                DES.Clear()
                ' This reverses the UTF-8 encoding done on the encrypt side, so non-ASCII text
                ' survives the round trip.
                DecryptUserInfo = System.Text.Encoding.UTF8.GetString(decryptedString, 0, decryptedString.Length)
            Else
                DecryptUserInfo = ""
            End If
        Catch exp
            DecryptUserInfo = String.Empty

            Throw New BMException( _
                BMException.exType.LikelyBug, _
                exp.Message, _
                exp.Source, _
                "", _
                "", _
                0, _
                "", _
                "" _
            )
        End Try
    End Function


    ''' ----------------------------------------------------------------------------------------
    ''' <header>
    '''     <function>EncryptCreditCard</function>
    '''     <date>10/25/2004</date>
    '''     <arglist>
    '''         <arg>
    '''             <name>toEncrypt</name>
    '''             <value>String to Encrypt</value>
    '''         </arg>
    '''     </arglist>
    '''     <guarantee>
    ''' Removes key values that cause problems when stored in cookies or database
    '''     </guarantee>
    '''     <description>
    ''' Uses an asymmetric algorithm (RSA) so that Cyvonia can only encrypt, not decrypt.
    '''     </description>
    ''' </header>
    ''' ----------------------------------------------------------------------------------------
    Public Overloads Shared Function EncryptCreditCard( _
            ByVal toEncrypt As String, _
            Optional ByVal appServer As System.Web.HttpServerUtility = Nothing _
    ) As String
        Dim RSA As RSACryptoServiceProvider = New RSACryptoServiceProvider
        Dim encryptedString As Byte()
        Dim strPublicKeyFile As String = ""
        Dim publicKey As String
        Dim publicKeyFile As StreamReader
        Dim byteToEncrypt As Byte()
        Dim exp As CryptographicException
        ' The key path is worked out before the input check, so configuration lookups and MapPath
        ' run even for empty input. Their errors are not CryptographicException, so they pass
        ' through unwrapped.
        Try
            ' Without an HttpServerUtility, the customer directory setting is concatenated
            ' straight onto the relative file name, so it must end with a path separator. With the
            ' default name, a directory of D:\customers\ gives
            ' D:\customers\cert\cyvonia-key-pub.xml. With an HttpServerUtility, the virtual
            ' directory and file name are joined with "/" and mapped to a physical path.
            If IsNothing(appServer) Then
                strPublicKeyFile = GetInstance.GetSettingDefaultToCommon("Common.ServerCustomerDirectory") & PUBLIC_KEY_XML_FILE
            Else
                strPublicKeyFile = appServer.MapPath(GetInstance.GetSetting("BlastWizard.CustomerVirtualDirectory", True) & "/" & PUBLIC_KEY_XML_FILE)
            End If
            ' A missing key file is not treated as an error; the method returns String.Empty, just
            ' as it does for empty input.
            If (Not IsNothing(toEncrypt) AndAlso Not toEncrypt.Equals("")) And _
                    Not IsNothing(RSA) And _
                    (Not IsNothing(strPublicKeyFile) AndAlso _
                    Not strPublicKeyFile.Equals("") AndAlso System.IO.File.Exists(strPublicKeyFile)) Then
                publicKeyFile = New StreamReader(strPublicKeyFile)
                publicKey = publicKeyFile.ReadToEnd()
                publicKeyFile.Close()
                ' Loading only the public parameters gives an RSA object that can encrypt but not
                ' decrypt.
                RSA.FromXmlString(publicKey)
                byteToEncrypt = System.Text.Encoding.UTF8.GetBytes(toEncrypt)
                ' False selects PKCS#1 v1.5 padding, which limits the plaintext to the key size in
                ' bytes minus 11 (117 bytes for a 1024-bit key); longer input throws a
                ' CryptographicException. The padding is random, so the same card number encrypts
                ' differently on each call, and stored values cannot be matched by re-encrypting.
                encryptedString = RSA.Encrypt(byteToEncrypt, False)
                RSA.Clear()
                ' The ciphertext always has the key's length, so a 1024-bit key gives 128 bytes,
                ' which Base64 turns into 172 characters.
                EncryptCreditCard = System.Convert.ToBase64String(encryptedString, 0, encryptedString.Length)
            Else
                EncryptCreditCard = String.Empty
            End If
        Catch exp
            EncryptCreditCard = String.Empty
            Throw New BMException( _
                BMException.exType.LikelyBug, _
                exp.Message, _
                exp.Source, _
                "", _
                "", _
                0, _
                "", _
                "" _
            )
        End Try
    End Function

End Class

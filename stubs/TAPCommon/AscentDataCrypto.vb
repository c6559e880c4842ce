' Stand-in for the helper library's encryption of the saved login (TAPEncryption).
' AES-256 (CBC, PKCS7, a random IV per text); the stored text is Base64 of IV + cipher text.
' The setup side makes a random key, or uses the one already saved; SaveObjectID keeps the key
' (Base64) in the setup's custom property "TAPEncryption_Key", where the release side reads it.

Namespace TAPEncryption

    Public Class AscentDataCrypto
        Private Const KeyProperty As String = "TAPEncryption_Key"
        Private ReadOnly m_setupData As TAPLib.IReleaseSetupDataNet
        Private ReadOnly m_key As Byte()

        Public Sub New(setupData As TAPLib.IReleaseSetupDataNet)
            m_setupData = setupData
            m_key = ReadKey(setupData.CustomProperties)
            If m_key Is Nothing Then
                m_key = New Byte(31) {}
                Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                    rng.GetBytes(m_key)
                End Using
            End If
        End Sub

        ''' <summary>Release side: decrypts with the key the setup saved (no key: Decrypt gives empty text).</summary>
        Public Sub New(releaseData As TAPLib.IReleaseDataNet)
            m_key = ReadKey(releaseData.CustomProperties)
        End Sub

        Private Shared Function ReadKey(properties As TAPLib.CustomPropertiesAdapter) As Byte()
            Try
                Dim key As Byte() = Convert.FromBase64String(TAPLib.CustomPropsUtil.ReadCustomProperty(properties, KeyProperty))
                Return If(key.Length = 32, key, Nothing)
            Catch ex As FormatException
                Return Nothing
            End Try
        End Function

        Public Function Encrypt(plainText As String) As String
            Using aes As Aes = Aes.Create()
                aes.Key = m_key
                aes.GenerateIV()
                Using encryptor As ICryptoTransform = aes.CreateEncryptor()
                    Dim plain As Byte() = Encoding.UTF8.GetBytes(If(plainText, ""))
                    Return Convert.ToBase64String(aes.IV.Concat(encryptor.TransformFinalBlock(plain, 0, plain.Length)).ToArray())
                End Using
            End Using
        End Function

        ''' <summary>The plain text, or empty text when cipherText is empty or cannot be decrypted with this key.</summary>
        Public Function Decrypt(cipherText As String) As String
            If m_key Is Nothing OrElse String.IsNullOrEmpty(cipherText) Then Return ""
            Try
                Dim data As Byte() = Convert.FromBase64String(cipherText)
                Using aes As Aes = Aes.Create()
                    aes.Key = m_key
                    aes.IV = data.Take(16).ToArray()
                    Using decryptor As ICryptoTransform = aes.CreateDecryptor()
                        Return Encoding.UTF8.GetString(decryptor.TransformFinalBlock(data, 16, data.Length - 16))
                    End Using
                End Using
            Catch ex As Exception
                Return ""
            End Try
        End Function

        ''' <summary>Saves the key in the setup's custom properties (does nothing on the release side).</summary>
        Public Sub SaveObjectID()
            If m_setupData IsNot Nothing Then
                TAPLib.CustomPropsUtil.WriteCustomProperty(m_setupData.CustomProperties, KeyProperty, Convert.ToBase64String(m_key))
            End If
        End Sub
    End Class

End Namespace

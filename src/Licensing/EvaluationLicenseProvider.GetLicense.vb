Namespace Licensing
Partial Friend Class EvaluationLicenseProvider

    ''' <summary>
    ''' The evaluation record's key and IV, derived the same way on every run from the product key and
    ''' never stored.
    ''' </summary>
    Private Shared ReadOnly RecordKeys As New Rfc2898DeriveBytes(ConfigKeys.ProductKey, Text.Encoding.UTF8.GetBytes(ConfigKeys.HeaderKey), 1000)
    Friend Shared ReadOnly RecordKey As Byte() = RecordKeys.GetBytes(32)
    Friend Shared ReadOnly RecordIV As Byte() = RecordKeys.GetBytes(16)

    ''' <summary>
    ''' Grants a licence file whose signature passes, else the evaluation recorded in the licence
    ''' folder; the first run starts one of LicenseOptions.GracePeriodDays. A refusal throws
    ''' LicenseException with the reason when allowExceptions, else returns Nothing.
    ''' </summary>
    Public Overrides Function GetLicense(context As LicenseContext, type As Type, instance As Object, allowExceptions As Boolean) As License
        Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), ConfigKeys.ProductKey)
        Dim licenceFile As String = Path.Combine(folder, ConfigKeys.LicenseeKey)
        Dim recordFile As String = Path.Combine(folder, ConfigKeys.HeaderKey)
        Dim state As New EvaluationState

        If File.Exists(licenceFile) Then
            If Not New LicenseOptions().VerifySignature(File.ReadAllBytes(licenceFile)) Then
                Return Refuse(type, instance, allowExceptions, "The licence file's signature is not valid.")
            End If
            state.Licensed = True
            Return state
        End If

        If Not File.Exists(recordFile) Then
            state.ExpiryDate = DateTime.Now.AddDays(New LicenseOptions().GracePeriodDays)
            state.ComputerName = Environment.MachineName
        Else
            Dim loaded As Boolean
            Try
                loaded = state.LoadEncrypted(File.ReadAllText(recordFile), RecordKey, RecordIV)
            Catch
            End Try
            If Not loaded Then Return Refuse(type, instance, allowExceptions, "The evaluation record can't be read.")
            If DateTime.Now > state.ExpiryDate Then Return Refuse(type, instance, allowExceptions, "The evaluation period ended on " & state.ExpiryDate.ToString("yyyy-MM-dd") & ".")
            If Not state.IsActive Then Return Refuse(type, instance, allowExceptions, "The evaluation is no longer active.")
        End If

        state.UpdateDate = DateTime.Now
        Directory.CreateDirectory(folder)
        File.WriteAllText(recordFile, state.SaveEncrypted(RecordKey, RecordIV))
        Return state
    End Function

    Private Shared Function Refuse(type As Type, instance As Object, allowExceptions As Boolean, reason As String) As License
        If allowExceptions Then
            Throw New LicenseException(type, instance, reason)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' An RSA public key that licence signatures are checked against.
    ''' </summary>
    Friend Class LicenseRsa
        Friend Key As RSA
    End Class

    Partial Friend Class LicenseOptions
        ''' <summary>
        ''' Loads the public key, given in RSA's XML form; a key that can't be loaded throws.
        ''' </summary>
        Private Shared Function CreateRsa(publicKey As String, keySize As Integer) As LicenseRsa
            Dim rsa As New LicenseRsa With {.Key = New RSACryptoServiceProvider(keySize)}
            rsa.Key.FromXmlString(publicKey)
            Return rsa
        End Function

        ''' <summary>
        ''' True when signature is key's SHA-256 RSA signature of data.
        ''' </summary>
        Private Shared Function VerifyHash(key As LicenseRsa, data As Byte(), signature As Byte()) As Boolean
            Return key.Key.VerifyData(data, signature, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1)
        End Function
    End Class

    ''' <summary>
    ''' A granted licence: the running evaluation, or a signed licence file.
    ''' </summary>
    Partial Friend Class EvaluationState
        Inherits License
        Friend Licensed As Boolean

        Public Overrides ReadOnly Property LicenseKey As String
            Get
                Return If(Licensed, "Licensed", "Evaluation until " & ExpiryDate.ToString("yyyy-MM-dd HH:mm"))
            End Get
        End Property

        Public Overrides Sub Dispose()
        End Sub
    End Class

    Friend Class LocalizedStrings
        Friend Class ResourceLookup
            ''' <summary>
            ''' The evaluation record's cipher; the record sets its mode.
            ''' </summary>
            Friend Shared Function CreateCipher() As SymmetricAlgorithm
                Return Aes.Create()
            End Function
        End Class
    End Class
End Class
End Namespace

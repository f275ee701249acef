' Holds the provider's string keys, a set of license options with a signature check, and an
' evaluation state that round-trips through an encrypted, pipe-delimited text form.
' EvaluationState.SaveEncrypted builds "tag|value|tag|value" text through AppendText and
' AppendValue into one per-instance buffer, encrypts its UTF-16 bytes in CBC mode and returns
' Base64. LoadEncrypted reverses this with the same key and IV and assigns each recognised pair
' back to its field. The one-letter ConfigKeys tags name each field, so both directions must use
' the same tag set. VerifySignature splits a length-prefixed signature from its payload and passes
' both to VerifyHash.
Imports System.ComponentModel
Imports System.IO

Namespace Licensing
Partial Friend Class EvaluationLicenseProvider
    Inherits LicenseProvider

    Partial Friend Class ConfigKeys
        Friend Shared HeaderKey As String
        Friend Shared LicenseeKey As String
        Friend Shared ProductKey As String
        Friend Shared IssuedOnKey As String
        Friend Shared ExpiresOnKey As String
        Friend Shared MaxUsersKey As String
        Friend Shared EditionKey As String
        Friend Shared ModuleKey As String
        Friend Shared SerialKey As String
        Friend Shared EmailKey As String
        Friend Shared CompanyKey As String
        Friend Shared CountryKey As String
        Friend Shared PhoneKey As String
        Friend Shared DefaultValue As String
        Friend Shared AddressKey As String
        Friend Shared CityKey As String
        Friend Shared ZipKey As String
        Friend Shared StateKey As String
        Friend Shared NotesKey As String
        Friend Shared ReferenceKey As String
        Friend Shared SignatureKey As String
        Friend Shared TimestampKey As String
        Friend Shared VendorKey As String
        Friend Shared RegionKey As String
        Friend Shared ChannelKey As String
        Friend Shared TrialKey As String
        Friend Shared MajorVersionKey As String
        Friend Shared MinorVersionKey As String
        Friend Shared BuildKey As String
        Friend Shared RevisionKey As String
        Friend Shared FeatureMaskKey As String
        Friend Shared CreatedKey As String
        Friend Shared UpdatedKey As String
        Friend Shared ComputerNameKey As String
        Friend Shared ExpirationKey As String
        Friend Shared IsActiveKey As String
        Friend Shared HostIdKey As String
        Friend Shared LocationKey As String
        Friend Shared ProviderKey As String
        Friend Shared OwnerKey As String

        ''' <summary>
        ''' The shared constructor runs once before any ConfigKeys member is first used, so every
        ''' field is set before LicenseOptions reads DefaultValue or EvaluationState compares tags.
        ''' MajorVersionKey through OwnerKey are the tags written into serialized state. Changing
        ''' one leaves earlier saved text unreadable into that field, because LoadEncrypted silently
        ''' skips tags it does not recognise.
        ''' </summary>
        Shared Sub New()
            HeaderKey = "savelic.xml"
            LicenseeKey = "keyfile.xml"
            ProductKey = "RenleTro"
            IssuedOnKey = "LicenseDLL"
            ExpiresOnKey = "SavedLicenses"
            MaxUsersKey = "License"
            EditionKey = "LicenseActivation"
            ModuleKey = "LicenseSerial"
            SerialKey = "ActivationKey"
            EmailKey = "Serial"
            CompanyKey = "SerialCheckDateTime"
            CountryKey = "SerialExpirationDateTime"
            PhoneKey = "DaysLicense"
            DefaultValue = "SerialOwned"
            AddressKey = "ModCount"
            CityKey = "ModDay"
            ZipKey = "ModName"
            StateKey = "ModSerialBytes"
            NotesKey = "ModSNNeeded"
            ReferenceKey = "GUID"
            SignatureKey = "MCHash"
            TimestampKey = "EXEName"
            VendorKey = "LicensedUser"
            RegionKey = "UsedCounter1"
            ChannelKey = "UsedCounter2"
            TrialKey = "UsedCounter3"
            MajorVersionKey = "A"
            MinorVersionKey = "B"
            BuildKey = "C"
            RevisionKey = "D"
            FeatureMaskKey = "E"
            CreatedKey = "F"
            UpdatedKey = "G"
            ComputerNameKey = "H"
            ExpirationKey = "I"
            IsActiveKey = "J"
            HostIdKey = "K"
            LocationKey = "L"
            ProviderKey = "N"
            OwnerKey = "M"
        End Sub
    End Class

    #Region "Internal Classes"
	Partial Friend Class LicenseOptions
		Friend DisplayName As String = ""
		Friend Modules As ArrayList = New ArrayList()
		Friend AllowOffline As Boolean = True
		Friend AllowTrial As Boolean = True
		Friend AllowRenewal As Boolean
		Friend AllowExport As Boolean
		Friend AllowPrint As Boolean
		Friend ContactEmail As String = ""
		Friend ContactPhone As String = ""
		Friend ShowWatermark As Boolean
		Friend AllowNetwork As Boolean
		Friend AllowEmail As Boolean = True
		Friend CheckPeriodically As Boolean
		Friend ShowNagScreen As Boolean
		Friend AllowLocalFiles As Boolean = True
		Friend AllowCloud As Boolean
		Friend AllowPlugins As Boolean
		Friend AllowScripting As Boolean
		Friend Footer As String = ""
		Friend LogUsage As Boolean = True
		Friend LogErrors As Boolean
		Friend ShowSplash As Boolean
		Friend SupportUrl As String = ""
		Friend EnforceLimits As Boolean
		Friend GracePeriodDays As Integer = 28
		''' <summary>
		''' Taken from ConfigKeys.DefaultValue, which the shared constructor has already assigned
		''' when this initialiser runs.
		''' </summary>
		Friend Suffix As String = ConfigKeys.DefaultValue
		Friend RetryCount As Integer = 5
		Friend ReminderDays As Integer
		Friend AutoRenew As Boolean
		Friend AllowDowngrade As Boolean
		Friend WarnDays As Integer = 31
		Friend UseProxy As Boolean
		''' <summary>
		''' This is evaluated per instance at construction, so each LicenseOptions schedules its
		''' next check one day after the object was created.
		''' </summary>
		Friend NextCheck As DateTime = DateTime.Now.AddDays(1)
		Friend SkipChecksum As Boolean
		Friend MaxUsers As Integer = 20
		Friend RequireSignature As Boolean
		Friend PollIntervalMinutes As Integer = 10
		Friend LogVerbose As Boolean
		Friend TimeoutSeconds As Integer = 60
		Friend AllowOfflineCache As Boolean
		Friend MinVersion As Integer = 1
		Friend AllowDebug As Boolean
		Friend AllowTelemetry As Boolean = True
		Friend AllowUpdates As Boolean = True
		Friend AllowBeta As Boolean = True
		Friend AllowReports As Boolean = True
		Friend AllowImport As Boolean = True
		Friend AllowSync As Boolean = True
		Friend AllowShare As Boolean = True
		Friend AllowBackup As Boolean = True
		Friend AllowRestore As Boolean = True
		Friend AllowArchive As Boolean = True
		Friend AllowExtensions As Boolean = True
		Friend AllowThemes As Boolean = True
		Friend AllowLanguages As Boolean
		Friend AllowSearch As Boolean = True
		Friend AllowFilters As Boolean = True
		Friend AllowGrouping As Boolean = True
		Friend HelpUrl As String = ""
		Friend TermsUrl As String = ""
		Friend PrivacyUrl As String = ""
		Friend ProductUrl As String = ""
		Friend UpdateUrl As String = ""
		Friend ActivationUrl As String = ""
		Friend DeactivationUrl As String = ""
		Friend ValidationUrl As String = ""
		Friend RenewalUrl As String = ""
		Friend PurchaseUrl As String = ""
		Friend ContactUrl As String = ""
		Friend ShowAbout As Boolean = True
		Friend CacheMinutes As Integer = 90
		Friend Tag As String = ""
		Friend BannerText As String = ""
		Friend Extras As Hashtable = New Hashtable()
		Friend Shared Rsa As LicenseRsa

		#Region "Constructor"
		Public Sub New()
		End Sub
		#End Region

		''' <summary>
		''' Expects a 4-byte length, then that many signature bytes, then the signed payload filling
		''' the rest of the array. Returns True only when VerifyHash accepts the payload against
		''' that signature.
		''' </summary>
		Friend Function VerifySignature(byteLic() As Byte) As Boolean
            Try
                Dim m As New IO.MemoryStream(byteLic)
                Dim b As New BinaryReader(m)
                m.Position = 0
                ' BinaryReader reads the Int32 little-endian. A negative count makes ReadBytes
                ' throw, which the Catch turns into False. A count larger than the remaining bytes
                ' yields a short signature and an empty payload.
                Dim llength As Integer = b.ReadInt32
                Dim lbyteLicFileHash As Byte() = b.ReadBytes(llength)
                ' The payload length is total minus prefix minus signature. For example, a
                ' 300-byte array with prefix 256 gives 256 signature bytes and 300 - 4 - 256 = 40
                ' payload bytes.
                Dim lbyteLIC As Byte() = b.ReadBytes(CType(m.Length - 4 - lbyteLicFileHash.Length, Integer))
                b.Close()
                Dim key1 = CreateRsa("YOUR_LICENSE_PUBLIC_KEY", 2048)
                Dim lenchash As Byte() = lbyteLIC
                Dim res As Boolean = VerifyHash(key1, lenchash, lbyteLicFileHash)

                If res = True Then
                    Return True
                Else
                    Return False
                End If
            Catch
                ' Any exception from parsing, key creation or verification is reported as a failed
                ' check rather than propagated.
                Return False
			End Try
		End Function

        ''' <summary>
        ''' Reads one length-prefixed block: the byte at index parts is the count, and the block
        ''' follows it. The ByRef index is advanced past both, so successive calls walk consecutive
        ''' blocks. For example, parts = 0 and p = {3, a, b, c, ...} returns {a, b, c} and leaves
        ''' parts = 4. A prefix of 0 returns an empty array and advances by 1. A block running past
        ''' the end of p throws.
        ''' </summary>
        Private Shared Function ReadPrefixedBytes(ByRef parts As Integer, p() As Byte) As Byte()
            Dim laz() As Byte
            ReDim laz(CType(p(parts), Integer) - 1)
            Array.Copy(p, parts + 1, laz, 0, laz.Length)
            parts = parts + laz.Length + 1
            Return laz
        End Function

	End Class

	Partial Friend Class EvaluationState
		''' <summary>
		''' IssueDate and UpdateDate default to construction time, and ExpiryDate defaults to the
		''' year 1700. A state that never loads an expiration tag is therefore already past its
		''' expiry.
		''' </summary>
		Friend IssueDate As DateTime = DateTime.Now
		Friend UpdateDate As DateTime = DateTime.Now
		Friend ExpiryDate As DateTime = New DateTime(1700, 1, 1)
		Friend MajorVersion As Integer
		Friend MinorVersion As Integer
		Friend Build As Integer = 1
		Friend FeatureMask As ULong
		Friend Revision As Integer
		Friend ComputerName As String = ""
		Friend IsActive As Boolean = True
		Friend HostId As String = ""
		Friend Location As String = ""
		''' <summary>
		''' Scratch text shared by SaveEncrypted, AppendText and AppendValue. After SaveEncrypted
		''' finishes, it holds the returned Base64 string.
		''' </summary>
		Private _serializedBuffer As String = ""
		Public Sub New()
		End Sub

		''' <summary>
		''' p and q are the key and IV for CreateDecryptor and must match those given to
		''' SaveEncrypted. Decoding and decryption sit outside the Try, so bad Base64 or a failed
		''' final block throws to the caller instead of returning False.
		''' </summary>
		Friend Function LoadEncrypted(ByVal e As String, ByVal p() As Byte, ByVal q() As Byte) As Boolean
            Dim r() As Byte = Convert.FromBase64String(e)
            Dim s As Security.Cryptography.SymmetricAlgorithm = LocalizedStrings.ResourceLookup.CreateCipher()

			s.Mode = Security.Cryptography.CipherMode.CBC
			Dim t As Security.Cryptography.ICryptoTransform = s.CreateDecryptor(p, q)
			Dim u As New System.IO.MemoryStream
			Dim v As New Security.Cryptography.CryptoStream(u, t, Security.Cryptography.CryptoStreamMode.Write)
			v.Write(r, 0, r.Length)
			v.FlushFinalBlock()
			Dim w() As Byte = u.ToArray
			u.Close()
			v.Close()
			' UTF-16 decoding mirrors the Text.Encoding.Unicode encoding used in SaveEncrypted.
			e = Text.Encoding.Unicode.GetString(w, 0, w.Length)
            Dim x() As String
            Dim y As Integer
            Try
				' Items pair up as tag then value. For example, "A|2|B|0" splits into 4 items and
				' the loop runs y = 0 to 1. An odd trailing item is ignored, and a value that
				' itself contains "|" would shift the pairing of every later tag.
				x = e.Split(CChar("|"))
				For y = 0 To x.Length \ 2 - 1
                    ' Unrecognised tags are skipped. When a conversion throws, the method returns
                    ' False, but fields assigned by earlier pairs keep their new values.
                    If x(y * 2) = ConfigKeys.MajorVersionKey Then
                        MajorVersion = ParseInt(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.MinorVersionKey Then
                        MinorVersion = ParseInt(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.BuildKey Then
                        Build = ParseInt(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.RevisionKey Then
                        Revision = ParseInt(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.FeatureMaskKey Then
                        FeatureMask = ParseULong(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.CreatedKey Then
                        IssueDate = ParseDate(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.UpdatedKey Then
                        UpdateDate = ParseDate(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.ExpirationKey Then
                        ExpiryDate = ParseDate(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.IsActiveKey Then
                        IsActive = ParseBool(x(y * 2 + 1))
                    ElseIf x(y * 2) = ConfigKeys.ComputerNameKey Then
                        ComputerName = x(y * 2 + 1)
                    ElseIf x(y * 2) = ConfigKeys.HostIdKey Then
                        HostId = x(y * 2 + 1)
                    ElseIf x(y * 2) = ConfigKeys.LocationKey Then
                        Location = x(y * 2 + 1)
					End If
				Next y
            Catch
                Return False
			End Try
			Return True
		End Function

		''' <summary>
		''' Only the exact text "1" is True, matching the "1"/"0" that AppendValue writes for
		''' Booleans.
		''' </summary>
		Friend Function ParseBool(ByVal e As String) As Boolean
			If e = "1" Then
				Return True
			Else
				Return False
			End If
		End Function

		Friend Function ParseInt(ByVal e As String) As Integer
            Return Convert.ToInt32(e)
        End Function
		Friend Function ParseULong(ByVal e As String) As ULong
            Return Convert.ToUInt64(e)
        End Function
		''' <summary>
		''' Reads fixed positions yyyyMMdd and optionally HHmm. For example, "202403151230" gives
		''' 2024-03-15 12:30. "20240315" uses hour 0 and minute 1 from the defaults below.
		''' </summary>
		Friend Function ParseDate(ByVal e As String) As DateTime
            Dim p As String = e.Substring(0, 4)
            Dim q As String = e.Substring(4, 2)
            Dim r As String = e.Substring(6, 2)
            Dim s As String = "0"
            Dim t As String = "1"
            ' Any text longer than 8 characters must have at least 12, or the minute Substring
            ' throws.
            If e.Length > 8 Then
                s = e.Substring(8, 2)
                t = e.Substring(10, 2)
            End If

            ' Text ending in "|U" is taken as UTC and converted to local time. Otherwise the
            ' values form a DateTime of unspecified kind.
            Dim u As Boolean = e.EndsWith("|U")
            If u = True Then
                Return New DateTime(Convert.ToInt32(p), Convert.ToInt32(q), Convert.ToInt32(r), Convert.ToInt32(s), Convert.ToInt32(t), 0, DateTimeKind.Utc).ToLocalTime
            Else
                Return New DateTime(Convert.ToInt32(p), Convert.ToInt32(q), Convert.ToInt32(r), Convert.ToInt32(s), Convert.ToInt32(t), 0)
            End If

        End Function

		''' <summary>
		''' e and p are the encryption key and IV. The same pair must be given to LoadEncrypted to
		''' read the result back.
		''' </summary>
		Friend Function SaveEncrypted(ByVal e() As Byte, ByVal p() As Byte) As String
            ' Resetting the buffer first stops text from an earlier call leaking into this
            ' serialization.
            _serializedBuffer = ""
            ' Each tag is followed immediately by its value, so the text alternates tag and value
            ' as LoadEncrypted expects. For example, MajorVersion 2 and MinorVersion 0 start the
            ' text as "A|2|B|0".
            AppendText(ConfigKeys.MajorVersionKey)
            AppendValue(MajorVersion)
            AppendText(ConfigKeys.MinorVersionKey)
            AppendValue(MinorVersion)
            AppendText(ConfigKeys.BuildKey)
            AppendValue(Build)
            AppendText(ConfigKeys.RevisionKey)
            AppendValue(Revision)
            AppendText(ConfigKeys.FeatureMaskKey)
            AppendValue(FeatureMask)
            AppendText(ConfigKeys.CreatedKey)
            AppendValue(IssueDate)
            AppendText(ConfigKeys.UpdatedKey)
            AppendValue(UpdateDate)
            AppendText(ConfigKeys.ExpirationKey)
            AppendValue(ExpiryDate)
            AppendText(ConfigKeys.IsActiveKey)
            AppendValue(IsActive)
            AppendText(ConfigKeys.ComputerNameKey)
            AppendValue(ComputerName)
            AppendText(ConfigKeys.HostIdKey)
            AppendValue(HostId)
            AppendText(ConfigKeys.LocationKey)
            AppendValue(Location)
            ' The buffer is encrypted as UTF-16 bytes in CBC mode and the ciphertext is returned
            ' as Base64.
            Dim q() As Byte = Text.Encoding.Unicode.GetBytes(_serializedBuffer)
            Dim r As Security.Cryptography.SymmetricAlgorithm = LocalizedStrings.ResourceLookup.CreateCipher()
            r.Mode = Security.Cryptography.CipherMode.CBC
            Dim s As Security.Cryptography.ICryptoTransform = r.CreateEncryptor(e, p)
            Dim t As New System.IO.MemoryStream
            Dim u As New Security.Cryptography.CryptoStream(t, s, Security.Cryptography.CryptoStreamMode.Write)
            u.Write(q, 0, q.Length)
            u.FlushFinalBlock()
            Dim v() As Byte = t.ToArray
            t.Close()
            u.Close()
            _serializedBuffer = Convert.ToBase64String(v)
            Return _serializedBuffer
        End Function
		''' <summary>
		''' Adds a separator only when text already exists, so the buffer never starts with "|".
		''' </summary>
		Friend Sub AppendText(ByVal e As String)
			If (_serializedBuffer.Length > 0) Then
				_serializedBuffer &= "|"
			End If
			_serializedBuffer &= e
		End Sub
        ''' <summary>
        ''' Always prefixes "|", so it must follow an AppendText call to keep tag/value pairs
        ''' aligned. The boxed argument is dispatched on its runtime type, and FeatureMask reaches
        ''' the ULong branch.
        ''' </summary>
        Friend Sub AppendValue(ByVal e As Object)
            _serializedBuffer &= "|"
            If TypeOf e Is Integer Then
                _serializedBuffer &= CType(e, Integer).ToString
            ElseIf TypeOf e Is DateTime Then
                ' Writes yyyyMMddHHmm without a UTC marker and drops seconds. For example,
                ' 2024-03-15 12:30:45 becomes "202403151230", and ParseDate reads it back as
                ' 12:30:00.
                _serializedBuffer &= CType(e, DateTime).Year.ToString("0000") & CType(e, DateTime).Month.ToString("00") & CType(e, DateTime).Day.ToString("00") & CType(e, DateTime).Hour.ToString("00") & CType(e, DateTime).Minute.ToString("00")
            ElseIf TypeOf e Is ULong Then
                _serializedBuffer &= CType(e, ULong).ToString
            ElseIf TypeOf e Is String Then
                _serializedBuffer &= e.ToString
            ElseIf TypeOf e Is Boolean Then
                If CType(e, Boolean) = True Then
                    _serializedBuffer &= "1"
                Else
                    _serializedBuffer &= "0"
				End If
            Else
                ' Any other type, including Long or Nothing, throws, so a new field needs a
                ' matching branch here and a parser in LoadEncrypted.
                Throw New Exception("Invalid Object Type in Serial number")
            End If
        End Sub

	End Class
	#End Region
End Class
End Namespace

' Each test begins on a new profile of the test run's own and leaves a new one for the next.
Public Class LicensingTests
    Implements IDisposable

    ''' <summary>
    ''' The same folder the harness's licence check uses, inside the run's own application data.
    ''' </summary>
    Private ReadOnly _folder As String = MainFormTest.LicenceFolder

    Public Sub New()
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Removes the whole licence folder, so the provider next sees a first start; a folder that
        ' is already gone is left alone.
        If Directory.Exists(_folder) Then Directory.Delete(_folder, True)
    End Sub

    Private Sub Save(state As EvaluationState)
        Directory.CreateDirectory(_folder)
        ' Writes the record encrypted, to the file the provider reads it from.
        File.WriteAllText(Path.Combine(_folder, "savelic.xml"), state.SaveEncrypted(RecordKey, RecordIV))
    End Sub

    <Fact>
    Public Sub FirstStartGrantsATwentyEightDayEvaluationThatKeepsRunning()
        LicenseManager.Validate(GetType(FrmMain))
        Dim record As New EvaluationState
        Assert.True(record.LoadEncrypted(File.ReadAllText(Path.Combine(_folder, "savelic.xml")), RecordKey, RecordIV))
        ' The record keeps its expiry only to the minute, so a window two minutes below the full
        ' 28 days covers that truncation and the time the run takes.
        Assert.InRange(record.ExpiryDate, DateTime.Now.AddDays(28).AddMinutes(-2), DateTime.Now.AddDays(28))
        Assert.Equal(Environment.MachineName, record.ComputerName)
        ' The running evaluation is granted again.
        Dim granted As License = New Licensing.EvaluationLicenseProvider().GetLicense(LicenseManager.CurrentContext, GetType(FrmMain), Nothing, True)
        Assert.Equal("Evaluation until " & record.ExpiryDate.ToString("yyyy-MM-dd HH:mm"), granted.LicenseKey)
    End Sub

    <Fact>
    Public Sub ExpiredInactiveOrUnreadableRecordsAndUnsignedLicenceFilesAreRefused()
        ' Each key is the start of the refusal message and each action sets up the folder. The
        ' keyfile bytes don't verify as signed, as the signature test shows too.
        Dim cases As New Dictionary(Of String, Action) From {
            {"The evaluation period ended on", Sub() Save(New EvaluationState With {.ExpiryDate = DateTime.Now.AddDays(-1)})},
            {"The evaluation is no longer active.", Sub() Save(New EvaluationState With {.ExpiryDate = DateTime.Now.AddDays(5), .IsActive = False})},
            {"The evaluation record can't be read.", Sub() File.WriteAllText(Path.Combine(Directory.CreateDirectory(_folder).FullName, "savelic.xml"), "not a record")},
            {"The licence file's signature is not valid.", Sub() File.WriteAllBytes(Path.Combine(Directory.CreateDirectory(_folder).FullName, "keyfile.xml"), {4, 0, 0, 0, 9, 9, 9, 9, 1, 2, 3})}}
        For Each refusal In cases
            Dispose()
            refusal.Value.Invoke()
            ' StartsWith is used because the expiry message goes on after its opening words.
            Assert.StartsWith(refusal.Key, Assert.Throws(Of LicenseException)(Sub() LicenseManager.Validate(GetType(FrmMain))).Message)
            ' Without exceptions allowed, the provider refuses the same state by returning
            ' Nothing.
            Assert.Null(New Licensing.EvaluationLicenseProvider().GetLicense(LicenseManager.CurrentContext, GetType(FrmMain), Nothing, False))
        Next
    End Sub

    <Fact>
    Public Sub RecordRoundTripsToTheMinuteAndAShiftedOneIsRefused()
        Dim saved As New EvaluationState With {.ExpiryDate = New DateTime(2027, 1, 12, 8, 30, 45), .IsActive = False, .ComputerName = "ws-7", .FeatureMask = ULong.MaxValue, .MajorVersion = 3}
        Dim loaded As New EvaluationState
        Assert.True(loaded.LoadEncrypted(saved.SaveEncrypted(RecordKey, RecordIV), RecordKey, RecordIV))
        ' The 45 seconds are dropped, while the mask at its largest value and the other fields
        ' come back unchanged.
        Assert.Equal(New DateTime(2027, 1, 12, 8, 30, 0), loaded.ExpiryDate)
        Assert.Equal({"False", "ws-7", ULong.MaxValue.ToString(), "3"}, {loaded.IsActive.ToString(), loaded.ComputerName, loaded.FeatureMask.ToString(), loaded.MajorVersion.ToString()})
        ' A "|" in a value shifts the later pairs, so a number reads as text.
        saved.ComputerName = "ws|A|x"
        ' The shifted record is refused with False, but text that isn't Base64 throws
        ' FormatException instead.
        Assert.False(New EvaluationState().LoadEncrypted(saved.SaveEncrypted(RecordKey, RecordIV), RecordKey, RecordIV))
        Assert.Throws(Of FormatException)(Function() New EvaluationState().LoadEncrypted("not base64!", RecordKey, RecordIV))
    End Sub

    <Fact>
    Public Sub ParseDateReadsTheDateOnlyAndTheDateAndTimeForms()
        Dim state As New EvaluationState
        ' The eight-digit form reads as one minute past midnight. The twelve-digit form also reads
        ' the hour and minute, and ten digits throws.
        Assert.Equal(New DateTime(2024, 3, 15, 0, 1, 0), state.ParseDate("20240315"))
        Assert.Equal(New DateTime(2024, 3, 15, 9, 30, 0), state.ParseDate("202403150930"))
        Assert.Throws(Of ArgumentOutOfRangeException)(Function() state.ParseDate("2024031509"))
    End Sub

    <Fact>
    Public Sub VerifySignatureRefusesShortAndUnverifiableBuffers()
        ' A buffer that is too short gives False rather than an exception, as does the buffer
        ' written as an unsigned licence file.
        Assert.False(New LicenseOptions().VerifySignature({1, 2}))
        Assert.False(New LicenseOptions().VerifySignature({4, 0, 0, 0, 9, 9, 9, 9, 1, 2, 3}))
    End Sub
End Class

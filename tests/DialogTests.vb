''' <summary>
''' Drives the options and submission dialogs with steps queued through OnDialog and Answer. The
''' harness runs these steps in queue order as each matching dialog or message box comes to the top,
''' while the click that opens the dialog waits in its modal loop. Values read inside a step are
''' kept in locals and asserted once the dialog has closed. The options tests start the main form
''' first, and the submission test shows its dialog on its own.
''' </summary>
Public Class DialogTests
    Inherits MainFormTest

    ''' <summary>
    ''' Read before and after the refused submit; a missing file counts as empty text, so the
    ''' comparison still holds when no settings have been saved yet.
    ''' </summary>
    Private ReadOnly _settingsFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BackorderManager.settings.xml")

    <Fact>
    Public Sub OptionsSavesEndpointAndUserAndRestartsTheClientOnIt()
        Start("U01")
        ' The new endpoint is the old one with "2" appended, and its store is a copy with NEW-002
        ' added, so NEW-002 in the item combo shows the client was restarted on it.
        Dim endpoint As String = App.Configuration.CoreEndPointName & "2"
        File.Copy(Store, endpoint & ".xml")
        Dim other = XDocument.Load(endpoint & ".xml")
        other.Root.Add(New XElement("ItemMaster", New XAttribute("ItemID", "NEW-002")))
        other.Save(endpoint & ".xml")
        Dim key As String = Nothing, users As String() = Nothing, preselected As String = Nothing, typing As Boolean
        OnDialog(Function(f) TypeOf f Is FrmOptions,
                 Sub(f)
                     Dim options = DirectCast(f, FrmOptions)
                     options.oskbMain.PerformClick()
                     typing = options.txtCoreName.Focused
                     key = options.lblActivationKey.Text
                     users = options.cbUsers.Properties.Items.Cast(Of String)().ToArray()
                     preselected = options.cbUsers.SelectedText
                     options.txtCoreName.Text = endpoint
                     ' Index 2 is the third user, which the status bar and the saved user ID U03
                     ' are then checked against.
                     options.cbUsers.SelectedIndex = 2
                     options.btnSubmit.PerformClick()
                 End Sub)
        Form.btnOptions.PerformClick()
        Assert.True(typing)
        Assert.Contains("Hardware ID: " & key, File.ReadAllText(LogFile))
        Assert.Equal({"Ann Walker", "Ben Ortiz", "Cara Lund"}, users)
        Assert.Equal("Ann Walker", preselected)
        Assert.Equal("Current User: Cara Lund", Form.bsiUserStatus.Caption)
        Dim saved As App.Settings = App.Settings.Load()
        Assert.Equal({endpoint, "U03"}, {saved.CoreEndPointName, saved.SavedUserID})
        ' The reload can come after the click returns, so pump until NEW-002 appears or 15 seconds
        ' pass; the next assert reports a timeout.
        Pump(Function() Form.cbItemIDs.Properties.Items.Contains("NEW-002"))
        Assert.Contains("NEW-002", Form.cbItemIDs.Properties.Items.Cast(Of String)())
    End Sub

    <Fact>
    Public Sub OptionsRefusesAnEmptyEndpointAndSavesNothing()
        Start("U01")
        Dim endpoint As String = App.Configuration.CoreEndPointName
        Dim settings As String = If(File.Exists(_settingsFile), File.ReadAllText(_settingsFile), "")
        OnDialog(Function(f) TypeOf f Is FrmOptions,
                 Sub(f)
                     ' Selects the second user and submits without typing a core name, which is
                     ' refused with the "Invalid Core Name Format" box answered next; the dialog,
                     ' still open, is then closed.
                     DirectCast(f, FrmOptions).cbUsers.SelectedIndex = 1
                     DirectCast(f, FrmOptions).btnSubmit.PerformClick()
                 End Sub)
        Answer("OK")
        OnDialog(Function(f) TypeOf f Is FrmOptions, Sub(f) f.Close())
        Form.btnOptions.PerformClick()
        Assert.Equal({"Invalid Core Name Format"}, Captions)
        Assert.Equal({endpoint, "U01"}, {App.Configuration.CoreEndPointName, App.Configuration.SavedUserID})
        Assert.Equal(settings, If(File.Exists(_settingsFile), File.ReadAllText(_settingsFile), ""))
        Assert.Equal("Current User: Ann Walker", Form.bsiUserStatus.Caption)
    End Sub

    <Fact>
    Public Sub SubmissionClosesWithOkOnlyForTheAssignedQuantity()
        ' sentQty 5 is the only count that closes the dialog: 3 below it and 15 above it each
        ' bring up an "Invalid Field" box, answered with OK before the next step retypes the
        ' count.
        Dim submission As New FrmSubmission With {.sentQty = 5}, typing As Boolean
        OnDialog(Function(f) f Is submission,
                 Sub(f)
                     submission.oskbMain.PerformClick()
                     typing = submission.txtInfo.Focused
                     submission.txtInfo.Text = "3"
                     submission.btnSubmit.PerformClick()
                 End Sub)
        Answer("OK")
        OnDialog(Function(f) f Is submission,
                 Sub(f)
                     submission.txtInfo.Text = "15"
                     submission.btnSubmit.PerformClick()
                 End Sub)
        Answer("OK")
        OnDialog(Function(f) f Is submission,
                 Sub(f)
                     submission.txtInfo.Text = "5"
                     submission.btnSubmit.PerformClick()
                 End Sub)
        Assert.Equal(DialogResult.OK, submission.ShowDialog())
        Assert.Equal({"Invalid Field", "Invalid Field"}, Captions)
        Assert.True(typing)
    End Sub
End Class

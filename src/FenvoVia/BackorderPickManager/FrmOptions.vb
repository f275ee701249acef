' Options dialog where the user sets the core endpoint name and picks a saved user, with both
' settings persisted to App.Configuration. The constructor stores the activation key and the user
' list before designer setup. OnLoad then fills the user combo box, preselects the user whose ID
' matches the saved one, and builds the validator. Submit checks txtCoreName against a regex rule,
' writes the configuration and closes with OK.
Imports NorthernApex.Windows.Forms
Imports NorthernApex.GalaxyTrack.FenvoVia.Core

Namespace FenvoVia.BackorderPickManager
Public Class FrmOptions
    Private mValidator As FormValidator
    Private mstrActivationKey As String
    Private mlUsers As List(Of UserRecord)
    Private mActiveUser As UserRecord
    Public initID As String

    Public Sub New(ActivationKey As String, CurUserList As List(Of UserRecord))

        Me.mlUsers = CurUserList
        Me.mstrActivationKey = ActivationKey

        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)

        ' If the key contains "Unknown", the label keeps its designer text.
        If Not mstrActivationKey.Contains("Unknown") Then
            Me.lblActivationKey.Text = mstrActivationKey
        End If

        For Each UserRec As UserRecord In mlUsers
            cbUsers.Properties.Items.Add(UserRec.UserName)
        Next

        cbUsers.Enabled = True

        ' When several records share the saved ID, the last one wins; if none match, mActiveUser
        ' stays Nothing until the user picks one.
        For Each UserRec As UserRecord In mlUsers
            If UserRec.UserID = App.Configuration.SavedUserID Then
                mActiveUser = UserRec
                cbUsers.SelectedItem = mActiveUser.UserName
                cbUsers.SelectedText = mActiveUser.UserName
            End If
        Next

        'Instantiate FormValidator.
        mValidator = New FormValidator()

        'Add control validators.
        AddControlValidators()

    End Sub

    ''' <summary>
    ''' Needs mValidator to exist already, so OnLoad calls this only after creating it.
    ''' </summary>
    Private Sub AddControlValidators()

        'Start valeditors.
        mValidator.AddCustomRegEx(Me.txtCoreName, App.Configuration.CoreEndPointName, "<core-endpoint-name-pattern>", False)

    End Sub

    Private Function IsFormValid() As Boolean

        'Check for all validation errors.
        If Not mValidator.IsControlValid(Me.txtCoreName) Then
            BigMessageBox.Show("Each screen must have a unique number assigned to it. Try 401 or 501.", "Invalid Core Name Format", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0)
            'We found an error.
            Me.txtCoreName.Select()
            ' Focus has been moved back to the failing box so the user can correct it.
            Return False
        Else
            'No errors found.
            Return True
        End If

    End Function

    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click

        'Ensure the form has no validation errors.
        If (IsFormValid() = False) Then

            'Not valid.
            Exit Sub

        End If

        ' Reached only after validation passes, so an invalid name is never written.
        App.Configuration.CoreEndPointName = txtCoreName.Text
        ' With no matched or chosen user, the previously saved user ID is left unchanged.
        If Not mActiveUser Is Nothing Then
            App.Configuration.SavedUserID = mActiveUser.UserID
        End If
        App.Configuration.Write()

        Me.DialogResult = DialogResult.OK
        Me.Close()


    End Sub

    Private Sub cbUsers_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbUsers.SelectedIndexChanged
        For Each UserRec As UserRecord In mlUsers
            ' Matches by user name, so duplicate names resolve to the last matching record.
            If Me.cbUsers.SelectedItem = UserRec.UserName Then
                mActiveUser = UserRec
            End If
        Next
    End Sub
End Class
End Namespace

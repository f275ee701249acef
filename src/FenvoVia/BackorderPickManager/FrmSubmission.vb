' Accepts the dialog only when the text box holds exactly sentQty, otherwise showing a message and
' refocusing the box.
Namespace FenvoVia.BackorderPickManager
Public Class FrmSubmission
    Inherits DevExpress.XtraEditors.XtraForm

    Private validator As NorthernApex.Windows.Forms.FormValidator
    ''' <summary>
    ''' Set this before the form loads, because OnLoad builds the pattern from its value at that
    ''' moment.
    ''' </summary>
    Public sentQty As Integer

    Protected Overrides Sub OnLoad(e As EventArgs)
        MyBase.OnLoad(e)
        validator = New NorthernApex.Windows.Forms.FormValidator
        CreateRegexes()
    End Sub

#Region "Validation Regex"
    Private Sub CreateRegexes()
        ' The anchored pattern means that with sentQty 5, "5" passes but "4" or "05" fails.
        Me.validator.AddCustomRegEx(Me.txtInfo, "^" & CStr(sentQty) & "$", "Pick quantity is different than assigned quantity.", False)
    End Sub

    Private Function FormValid() As Boolean
        If Not validator.IsControlValid(Me.txtInfo) Then
            NorthernApex.Windows.Forms.BigMessageBox.Show("Must be INT LESS THAN or EQUAL to the assigned quantity.", "Invalid Field", MessageBoxButtons.OK, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button1, 0)
            Me.txtInfo.Select()
            Return False
        Else
            Return True
        End If
    End Function
#End Region

    Private Sub btnSubmit_Click(sender As Object, e As EventArgs) Handles btnSubmit.Click
        If FormValid() Then
            ' OK lets the caller tell a confirmed submission from a dismissed dialog.
            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub
End Class
End Namespace

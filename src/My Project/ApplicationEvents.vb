Namespace My
    Partial Friend Class MyApplication

        ''' <summary>
        ''' The licence is checked before the main form opens; a refusal shows its reason and cancels the start.
        ''' </summary>
        Private Sub MyApplication_Startup(sender As Object, e As Global.Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            Try
                LicenseManager.Validate(GetType(FenvoVia.BackorderPickManager.FrmMain))
            Catch ex As LicenseException
                NorthernApex.Windows.Forms.BigMessageBox.Show(ex.Message, "Licence", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, 0)
                e.Cancel = True
            End Try
        End Sub
    End Class
End Namespace

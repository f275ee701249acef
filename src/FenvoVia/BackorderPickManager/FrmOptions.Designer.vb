Namespace FenvoVia.BackorderPickManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptions
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblActivationKey = New DevExpress.XtraEditors.LabelControl()
        Me.lblActivationKeyTitle = New DevExpress.XtraEditors.LabelControl()
        Me.txtCoreName = New DevExpress.XtraEditors.TextEdit()
        Me.lblCoreName = New DevExpress.XtraEditors.LabelControl()
        Me.lblSeparator = New System.Windows.Forms.Label()
        Me.btnSubmit = New DevExpress.XtraEditors.SimpleButton()
        Me.oskbMain = New NorthernApex.OnScreenKeyboardButton()
        Me.lblCurrentUser = New DevExpress.XtraEditors.LabelControl()
        Me.cbUsers = New DevExpress.XtraEditors.ComboBoxEdit()
        CType(Me.txtCoreName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbUsers.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblActivationKey
        '
        Me.lblActivationKey.Appearance.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationKey.Appearance.Options.UseFont = True
        Me.lblActivationKey.Location = New System.Drawing.Point(186, 83)
        Me.lblActivationKey.Name = "lblActivationKey"
        Me.lblActivationKey.Size = New System.Drawing.Size(0, 19)
        Me.lblActivationKey.TabIndex = 153
        '
        'lblActivationKeyTitle
        '
        Me.lblActivationKeyTitle.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationKeyTitle.Appearance.Options.UseFont = True
        Me.lblActivationKeyTitle.Location = New System.Drawing.Point(20, 76)
        Me.lblActivationKeyTitle.Name = "lblActivationKeyTitle"
        Me.lblActivationKeyTitle.Size = New System.Drawing.Size(155, 29)
        Me.lblActivationKeyTitle.TabIndex = 152
        Me.lblActivationKeyTitle.Text = "Activation Key:"
        '
        'txtCoreName
        '
        Me.txtCoreName.Location = New System.Drawing.Point(277, 17)
        Me.txtCoreName.Name = "txtCoreName"
        Me.txtCoreName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoreName.Properties.Appearance.Options.UseFont = True
        Me.txtCoreName.Size = New System.Drawing.Size(305, 36)
        Me.txtCoreName.TabIndex = 147
        '
        'lblCoreName
        '
        Me.lblCoreName.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoreName.Appearance.Options.UseFont = True
        Me.lblCoreName.Location = New System.Drawing.Point(39, 20)
        Me.lblCoreName.Name = "lblCoreName"
        Me.lblCoreName.Size = New System.Drawing.Size(232, 29)
        Me.lblCoreName.TabIndex = 146
        Me.lblCoreName.Text = "Core Endpoint Name:"
        '
        'lblSeparator
        '
        Me.lblSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSeparator.Location = New System.Drawing.Point(115, 183)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(470, 2)
        Me.lblSeparator.TabIndex = 145
        '
        'btnSubmit
        '
        Me.btnSubmit.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnSubmit.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.Appearance.Options.UseBackColor = True
        Me.btnSubmit.Appearance.Options.UseFont = True
        Me.btnSubmit.Location = New System.Drawing.Point(461, 203)
        Me.btnSubmit.Margin = New System.Windows.Forms.Padding(5)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(121, 41)
        Me.btnSubmit.TabIndex = 144
        Me.btnSubmit.Text = "Submit"
        '
        'oskbMain
        '
        Me.oskbMain.FocusControl = Me.txtCoreName
        Me.oskbMain.Location = New System.Drawing.Point(406, 203)
        Me.oskbMain.Margin = New System.Windows.Forms.Padding(4)
        Me.oskbMain.Name = "oskbMain"
        Me.oskbMain.Size = New System.Drawing.Size(43, 41)
        Me.oskbMain.TabIndex = 143
        Me.oskbMain.TabStop = False
        '
        'lblCurrentUser
        '
        Me.lblCurrentUser.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentUser.Appearance.Options.UseFont = True
        Me.lblCurrentUser.Location = New System.Drawing.Point(129, 131)
        Me.lblCurrentUser.Name = "lblCurrentUser"
        Me.lblCurrentUser.Size = New System.Drawing.Size(142, 29)
        Me.lblCurrentUser.TabIndex = 157
        Me.lblCurrentUser.Text = "Current User:"
        '
        'cbUsers
        '
        Me.cbUsers.Location = New System.Drawing.Point(277, 128)
        Me.cbUsers.Name = "cbUsers"
        Me.cbUsers.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUsers.Properties.Appearance.Options.UseFont = True
        Me.cbUsers.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbUsers.Properties.AppearanceDropDown.Options.UseFont = True
        Me.cbUsers.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.cbUsers.Size = New System.Drawing.Size(305, 36)
        Me.cbUsers.TabIndex = 158
        '
        'FrmOptions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 258)
        Me.Controls.Add(Me.cbUsers)
        Me.Controls.Add(Me.lblCurrentUser)
        Me.Controls.Add(Me.lblActivationKey)
        Me.Controls.Add(Me.lblActivationKeyTitle)
        Me.Controls.Add(Me.txtCoreName)
        Me.Controls.Add(Me.lblCoreName)
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.oskbMain)
        Me.IconOptions.Image = My.Resources.Resources.RenleTro
        Me.Name = "FrmOptions"
        Me.Text = "Options"
        CType(Me.txtCoreName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbUsers.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblActivationKey As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblActivationKeyTitle As DevExpress.XtraEditors.LabelControl
    Friend WithEvents txtCoreName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCoreName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSeparator As Label
    Friend WithEvents btnSubmit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents oskbMain As NorthernApex.OnScreenKeyboardButton
    Friend WithEvents lblCurrentUser As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cbUsers As DevExpress.XtraEditors.ComboBoxEdit
End Class
End Namespace

Namespace FenvoVia.BackorderPickManager
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSubmission
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblSeparator = New System.Windows.Forms.Label()
        Me.txtInfo = New DevExpress.XtraEditors.TextEdit()
        Me.btnSubmit = New DevExpress.XtraEditors.SimpleButton()
        Me.oskbMain = New NorthernApex.OnScreenKeyboardButton()
        Me.lblPrompt = New DevExpress.XtraEditors.LabelControl()
        CType(Me.txtInfo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblSeparator
        '
        Me.lblSeparator.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeparator.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSeparator.Location = New System.Drawing.Point(20, 59)
        Me.lblSeparator.Name = "lblSeparator"
        Me.lblSeparator.Size = New System.Drawing.Size(470, 2)
        Me.lblSeparator.TabIndex = 113
        '
        'txtInfo
        '
        Me.txtInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtInfo.Location = New System.Drawing.Point(19, 75)
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInfo.Properties.Appearance.Options.UseFont = True
        Me.txtInfo.Properties.MaxLength = 50
        Me.txtInfo.Size = New System.Drawing.Size(278, 32)
        Me.txtInfo.TabIndex = 112
        '
        'btnSubmit
        '
        Me.btnSubmit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSubmit.Appearance.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btnSubmit.Appearance.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSubmit.Appearance.Options.UseBackColor = True
        Me.btnSubmit.Appearance.Options.UseFont = True
        Me.btnSubmit.Location = New System.Drawing.Point(369, 70)
        Me.btnSubmit.Margin = New System.Windows.Forms.Padding(5)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(121, 41)
        Me.btnSubmit.TabIndex = 111
        Me.btnSubmit.Text = "Submit"
        '
        'oskbMain
        '
        Me.oskbMain.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.oskbMain.FocusControl = Me.txtInfo
        Me.oskbMain.Location = New System.Drawing.Point(314, 70)
        Me.oskbMain.Margin = New System.Windows.Forms.Padding(4)
        Me.oskbMain.Name = "oskbMain"
        Me.oskbMain.Size = New System.Drawing.Size(43, 41)
        Me.oskbMain.TabIndex = 110
        Me.oskbMain.TabStop = False
        '
        'lblPrompt
        '
        Me.lblPrompt.Appearance.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrompt.Appearance.Options.UseFont = True
        Me.lblPrompt.Location = New System.Drawing.Point(14, 13)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(476, 37)
        Me.lblPrompt.TabIndex = 109
        Me.lblPrompt.Text = "How many did you pick?"
        '
        'FrmSubmission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 125)
        Me.Controls.Add(Me.lblSeparator)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.oskbMain)
        Me.Controls.Add(Me.lblPrompt)
        Me.IconOptions.Image = My.Resources.Resources.RenleTro
        Me.Name = "FrmSubmission"
        Me.Text = "Quantity Picked"
        CType(Me.txtInfo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSeparator As Label
    Friend WithEvents txtInfo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnSubmit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents oskbMain As NorthernApex.OnScreenKeyboardButton
    Friend WithEvents lblPrompt As DevExpress.XtraEditors.LabelControl
End Class
End Namespace

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmResaveCredentials
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResaveCredentials))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxID = New System.Windows.Forms.TextBox()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.JnButtonCancel = New jnWindowsControlsLibrary.jnButtonControl()
        Me.JnButtonUpdate = New jnWindowsControlsLibrary.jnButtonControl()
        Me.TextBoxStartsWith = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabelCount = New System.Windows.Forms.Label()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.JnButtonControlFileList = New jnWindowsControlsLibrary.jnButtonControl()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(345, 13)
        Me.Label1.TabIndex = 430
        Me.Label1.Text = "Overwrite the saved Windows credentials in the AE Scheduled Tasks."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 13)
        Me.Label2.TabIndex = 432
        Me.Label2.Text = "Windows User ID"
        '
        'TextBoxID
        '
        Me.TextBoxID.Location = New System.Drawing.Point(224, 51)
        Me.TextBoxID.Name = "TextBoxID"
        Me.TextBoxID.Size = New System.Drawing.Size(321, 20)
        Me.TextBoxID.TabIndex = 433
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Location = New System.Drawing.Point(224, 77)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPassword.Size = New System.Drawing.Size(321, 20)
        Me.TextBoxPassword.TabIndex = 437
        '
        'JnButtonCancel
        '
        Me.JnButtonCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.JnButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JnButtonCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonCancel.DialogResult = System.Windows.Forms.DialogResult.None
        Me.JnButtonCancel.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JnButtonCancel.Location = New System.Drawing.Point(780, 215)
        Me.JnButtonCancel.Name = "JnButtonCancel"
        Me.JnButtonCancel.Size = New System.Drawing.Size(155, 39)
        Me.JnButtonCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonCancel.TabIndex = 440
        Me.JnButtonCancel.Text = "Cancel"
        '
        'JnButtonUpdate
        '
        Me.JnButtonUpdate.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.JnButtonUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JnButtonUpdate.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonUpdate.DialogResult = System.Windows.Forms.DialogResult.None
        Me.JnButtonUpdate.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JnButtonUpdate.Location = New System.Drawing.Point(600, 12)
        Me.JnButtonUpdate.Name = "JnButtonUpdate"
        Me.JnButtonUpdate.Size = New System.Drawing.Size(155, 39)
        Me.JnButtonUpdate.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonUpdate.TabIndex = 439
        Me.JnButtonUpdate.Text = "Update Scheduled Tasks"
        '
        'TextBoxStartsWith
        '
        Me.TextBoxStartsWith.Location = New System.Drawing.Point(224, 128)
        Me.TextBoxStartsWith.Name = "TextBoxStartsWith"
        Me.TextBoxStartsWith.Size = New System.Drawing.Size(321, 20)
        Me.TextBoxStartsWith.TabIndex = 441
        Me.TextBoxStartsWith.Text = "ClaimPat"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 13)
        Me.Label3.TabIndex = 442
        Me.Label3.Text = "Scheduled Task Name starts with:"
        '
        'LabelCount
        '
        Me.LabelCount.AutoSize = True
        Me.LabelCount.Location = New System.Drawing.Point(224, 154)
        Me.LabelCount.Name = "LabelCount"
        Me.LabelCount.Size = New System.Drawing.Size(0, 13)
        Me.LabelCount.TabIndex = 456
        Me.LabelCount.Text = ""
        '
        'LabelStatus
        '
        Me.LabelStatus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelStatus.ForeColor = System.Drawing.Color.Navy
        Me.LabelStatus.Location = New System.Drawing.Point(13, 175)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(532, 72)
        Me.LabelStatus.TabIndex = 455
        Me.LabelStatus.Text = "All done."
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'JnButtonControlFileList
        '
        Me.JnButtonControlFileList.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.JnButtonControlFileList.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JnButtonControlFileList.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.JnButtonControlFileList.DialogResult = System.Windows.Forms.DialogResult.None
        Me.JnButtonControlFileList.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.JnButtonControlFileList.Location = New System.Drawing.Point(780, 12)
        Me.JnButtonControlFileList.Name = "JnButtonControlFileList"
        Me.JnButtonControlFileList.Size = New System.Drawing.Size(155, 39)
        Me.JnButtonControlFileList.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.JnButtonControlFileList.TabIndex = 459
        Me.JnButtonControlFileList.TabStop = False
        Me.JnButtonControlFileList.Text = "Open Log File"
        '
        'frmResaveCredentials
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(970, 266)
        Me.Controls.Add(Me.JnButtonControlFileList)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.LabelCount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBoxStartsWith)
        Me.Controls.Add(Me.JnButtonUpdate)
        Me.Controls.Add(Me.JnButtonCancel)
        Me.Controls.Add(Me.TextBoxPassword)
        Me.Controls.Add(Me.TextBoxID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmResaveCredentials"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Change credentials for AE Scheduled Tasks"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxID As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents JnButtonCancel As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents JnButtonUpdate As jnWindowsControlsLibrary.jnButtonControl
    Friend WithEvents TextBoxStartsWith As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LabelCount As System.Windows.Forms.Label
    Friend WithEvents LabelStatus As System.Windows.Forms.Label
    Friend WithEvents JnButtonControlFileList As jnWindowsControlsLibrary.jnButtonControl
End Class

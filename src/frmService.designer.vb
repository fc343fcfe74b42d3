<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmService
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmService))
        Me.GroupBoxServiceControl = New System.Windows.Forms.GroupBox()
        Me.cmdSaveServiceControl = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtServiceDescription = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtServiceDisplayName = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.label23423 = New System.Windows.Forms.Label()
        Me.txtServiceServiceName = New System.Windows.Forms.TextBox()
        Me.cmdServiceMe = New System.Windows.Forms.Button()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.lblServiceStatus = New System.Windows.Forms.Label()
        Me.txtServicePassword = New System.Windows.Forms.TextBox()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.txtServiceUserName = New System.Windows.Forms.TextBox()
        Me.rbServiceAsUser = New System.Windows.Forms.RadioButton()
        Me.rbServiceAsSystem = New System.Windows.Forms.RadioButton()
        Me.cmdServiceRestart = New System.Windows.Forms.Button()
        Me.cmdServiceRemove = New System.Windows.Forms.Button()
        Me.cmdServiceStop = New System.Windows.Forms.Button()
        Me.cmdServiceStart = New System.Windows.Forms.Button()
        Me.cmdServiceInstall = New System.Windows.Forms.Button()
        Me.cmdServiceOpenServices = New System.Windows.Forms.Button()
        Me.GroupBoxServiceControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxServiceControl
        '
        Me.GroupBoxServiceControl.Controls.Add(Me.cmdSaveServiceControl)
        Me.GroupBoxServiceControl.Controls.Add(Me.Label10)
        Me.GroupBoxServiceControl.Controls.Add(Me.txtServiceDescription)
        Me.GroupBoxServiceControl.Controls.Add(Me.Label8)
        Me.GroupBoxServiceControl.Controls.Add(Me.cmdServiceRestart)
        Me.GroupBoxServiceControl.Controls.Add(Me.txtServiceDisplayName)
        Me.GroupBoxServiceControl.Controls.Add(Me.Label15)
        Me.GroupBoxServiceControl.Controls.Add(Me.label23423)
        Me.GroupBoxServiceControl.Controls.Add(Me.txtServiceServiceName)
        Me.GroupBoxServiceControl.Controls.Add(Me.cmdServiceRemove)
        Me.GroupBoxServiceControl.Controls.Add(Me.cmdServiceMe)
        Me.GroupBoxServiceControl.Controls.Add(Me.cmdServiceStop)
        Me.GroupBoxServiceControl.Controls.Add(Me.Label84)
        Me.GroupBoxServiceControl.Controls.Add(Me.cmdServiceStart)
        Me.GroupBoxServiceControl.Controls.Add(Me.lblServiceStatus)
        Me.GroupBoxServiceControl.Controls.Add(Me.txtServicePassword)
        Me.GroupBoxServiceControl.Controls.Add(Me.cmdServiceInstall)
        Me.GroupBoxServiceControl.Controls.Add(Me.Label79)
        Me.GroupBoxServiceControl.Controls.Add(Me.cmdServiceOpenServices)
        Me.GroupBoxServiceControl.Controls.Add(Me.txtServiceUserName)
        Me.GroupBoxServiceControl.Controls.Add(Me.rbServiceAsUser)
        Me.GroupBoxServiceControl.Controls.Add(Me.rbServiceAsSystem)
        Me.GroupBoxServiceControl.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxServiceControl.Name = "GroupBoxServiceControl"
        Me.GroupBoxServiceControl.Size = New System.Drawing.Size(689, 322)
        Me.GroupBoxServiceControl.TabIndex = 1
        Me.GroupBoxServiceControl.TabStop = False
        Me.GroupBoxServiceControl.Text = "Service Control"
        '
        'cmdSaveServiceControl
        '
        Me.cmdSaveServiceControl.Location = New System.Drawing.Point(516, 267)
        Me.cmdSaveServiceControl.Name = "cmdSaveServiceControl"
        Me.cmdSaveServiceControl.Size = New System.Drawing.Size(147, 26)
        Me.cmdSaveServiceControl.TabIndex = 115
        Me.cmdSaveServiceControl.Text = "Save Changes"
        Me.cmdSaveServiceControl.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(22, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Description"
        '
        'txtServiceDescription
        '
        Me.txtServiceDescription.Location = New System.Drawing.Point(122, 110)
        Me.txtServiceDescription.Multiline = True
        Me.txtServiceDescription.Name = "txtServiceDescription"
        Me.txtServiceDescription.Size = New System.Drawing.Size(269, 88)
        Me.txtServiceDescription.TabIndex = 2
        Me.txtServiceDescription.Text = "RensaTix is used to see all the NIC on a PC and also allows to change the type of c" &
    "onnection from Public to Private and back." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(22, 74)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(72, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Display Name"
        '
        'txtServiceDisplayName
        '
        Me.txtServiceDisplayName.Location = New System.Drawing.Point(122, 71)
        Me.txtServiceDisplayName.Name = "txtServiceDisplayName"
        Me.txtServiceDisplayName.Size = New System.Drawing.Size(269, 20)
        Me.txtServiceDisplayName.TabIndex = 1
        Me.txtServiceDisplayName.Text = "RensaTix Service"
        Me.txtServiceDisplayName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(22, 37)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "Service Name"
        '
        'label23423
        '
        Me.label23423.AutoSize = True
        Me.label23423.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label23423.Location = New System.Drawing.Point(433, 208)
        Me.label23423.Name = "label23423"
        Me.label23423.Size = New System.Drawing.Size(110, 16)
        Me.label23423.TabIndex = 13
        Me.label23423.Text = "Status of Service:"
        Me.label23423.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtServiceServiceName
        '
        Me.txtServiceServiceName.Location = New System.Drawing.Point(122, 34)
        Me.txtServiceServiceName.Name = "txtServiceServiceName"
        Me.txtServiceServiceName.Size = New System.Drawing.Size(269, 20)
        Me.txtServiceServiceName.TabIndex = 0
        Me.txtServiceServiceName.Text = "RensaTixService"
        Me.txtServiceServiceName.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdServiceMe
        '
        Me.cmdServiceMe.Enabled = False
        Me.cmdServiceMe.Location = New System.Drawing.Point(370, 243)
        Me.cmdServiceMe.Name = "cmdServiceMe"
        Me.cmdServiceMe.Size = New System.Drawing.Size(21, 23)
        Me.cmdServiceMe.TabIndex = 14
        Me.cmdServiceMe.Text = "<"
        Me.cmdServiceMe.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Location = New System.Drawing.Point(79, 272)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(53, 13)
        Me.Label84.TabIndex = 11
        Me.Label84.Text = "Password"
        '
        'lblServiceStatus
        '
        Me.lblServiceStatus.AutoSize = True
        Me.lblServiceStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceStatus.Location = New System.Drawing.Point(433, 232)
        Me.lblServiceStatus.Name = "lblServiceStatus"
        Me.lblServiceStatus.Size = New System.Drawing.Size(30, 16)
        Me.lblServiceStatus.TabIndex = 14
        Me.lblServiceStatus.Text = "N/A"
        Me.lblServiceStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtServicePassword
        '
        Me.txtServicePassword.Enabled = False
        Me.txtServicePassword.Location = New System.Drawing.Point(153, 271)
        Me.txtServicePassword.Name = "txtServicePassword"
        Me.txtServicePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtServicePassword.Size = New System.Drawing.Size(211, 20)
        Me.txtServicePassword.TabIndex = 6
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(72, 246)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(60, 13)
        Me.Label79.TabIndex = 9
        Me.Label79.Text = "User Name"
        '
        'txtServiceUserName
        '
        Me.txtServiceUserName.Enabled = False
        Me.txtServiceUserName.Location = New System.Drawing.Point(153, 245)
        Me.txtServiceUserName.Name = "txtServiceUserName"
        Me.txtServiceUserName.Size = New System.Drawing.Size(211, 20)
        Me.txtServiceUserName.TabIndex = 5
        Me.txtServiceUserName.Text = "Administrator"
        '
        'rbServiceAsUser
        '
        Me.rbServiceAsUser.AutoSize = True
        Me.rbServiceAsUser.Location = New System.Drawing.Point(220, 219)
        Me.rbServiceAsUser.Name = "rbServiceAsUser"
        Me.rbServiceAsUser.Size = New System.Drawing.Size(131, 17)
        Me.rbServiceAsUser.TabIndex = 4
        Me.rbServiceAsUser.Text = "Run as Specified User"
        Me.rbServiceAsUser.UseVisualStyleBackColor = True
        '
        'rbServiceAsSystem
        '
        Me.rbServiceAsSystem.AutoSize = True
        Me.rbServiceAsSystem.Checked = True
        Me.rbServiceAsSystem.Location = New System.Drawing.Point(72, 219)
        Me.rbServiceAsSystem.Name = "rbServiceAsSystem"
        Me.rbServiceAsSystem.Size = New System.Drawing.Size(106, 17)
        Me.rbServiceAsSystem.TabIndex = 3
        Me.rbServiceAsSystem.TabStop = True
        Me.rbServiceAsSystem.Text = "Run as SYSTEM"
        Me.rbServiceAsSystem.UseVisualStyleBackColor = True
        '
        'cmdServiceRestart
        '
        Me.cmdServiceRestart.Image = CType(resources.GetObject("cmdServiceRestart.Image"), System.Drawing.Image)
        Me.cmdServiceRestart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdServiceRestart.Location = New System.Drawing.Point(433, 69)
        Me.cmdServiceRestart.Name = "cmdServiceRestart"
        Me.cmdServiceRestart.Size = New System.Drawing.Size(230, 29)
        Me.cmdServiceRestart.TabIndex = 9
        Me.cmdServiceRestart.Text = "Restart Service"
        Me.cmdServiceRestart.UseVisualStyleBackColor = True
        '
        'cmdServiceRemove
        '
        Me.cmdServiceRemove.Image = CType(resources.GetObject("cmdServiceRemove.Image"), System.Drawing.Image)
        Me.cmdServiceRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdServiceRemove.Location = New System.Drawing.Point(552, 132)
        Me.cmdServiceRemove.Name = "cmdServiceRemove"
        Me.cmdServiceRemove.Size = New System.Drawing.Size(111, 26)
        Me.cmdServiceRemove.TabIndex = 11
        Me.cmdServiceRemove.Text = "Remove Service"
        Me.cmdServiceRemove.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdServiceRemove.UseVisualStyleBackColor = True
        '
        'cmdServiceStop
        '
        Me.cmdServiceStop.Image = CType(resources.GetObject("cmdServiceStop.Image"), System.Drawing.Image)
        Me.cmdServiceStop.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdServiceStop.Location = New System.Drawing.Point(552, 30)
        Me.cmdServiceStop.Name = "cmdServiceStop"
        Me.cmdServiceStop.Size = New System.Drawing.Size(111, 26)
        Me.cmdServiceStop.TabIndex = 8
        Me.cmdServiceStop.Text = "Stop Service"
        Me.cmdServiceStop.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdServiceStop.UseVisualStyleBackColor = True
        '
        'cmdServiceStart
        '
        Me.cmdServiceStart.Image = CType(resources.GetObject("cmdServiceStart.Image"), System.Drawing.Image)
        Me.cmdServiceStart.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdServiceStart.Location = New System.Drawing.Point(433, 30)
        Me.cmdServiceStart.Name = "cmdServiceStart"
        Me.cmdServiceStart.Size = New System.Drawing.Size(111, 26)
        Me.cmdServiceStart.TabIndex = 7
        Me.cmdServiceStart.Text = "Start Service"
        Me.cmdServiceStart.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdServiceStart.UseVisualStyleBackColor = True
        '
        'cmdServiceInstall
        '
        Me.cmdServiceInstall.Image = CType(resources.GetObject("cmdServiceInstall.Image"), System.Drawing.Image)
        Me.cmdServiceInstall.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdServiceInstall.Location = New System.Drawing.Point(433, 132)
        Me.cmdServiceInstall.Name = "cmdServiceInstall"
        Me.cmdServiceInstall.Size = New System.Drawing.Size(111, 26)
        Me.cmdServiceInstall.TabIndex = 10
        Me.cmdServiceInstall.Text = "Install Service"
        Me.cmdServiceInstall.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdServiceInstall.UseVisualStyleBackColor = True
        '
        'cmdServiceOpenServices
        '
        Me.cmdServiceOpenServices.Image = CType(resources.GetObject("cmdServiceOpenServices.Image"), System.Drawing.Image)
        Me.cmdServiceOpenServices.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdServiceOpenServices.Location = New System.Drawing.Point(433, 167)
        Me.cmdServiceOpenServices.Name = "cmdServiceOpenServices"
        Me.cmdServiceOpenServices.Size = New System.Drawing.Size(230, 29)
        Me.cmdServiceOpenServices.TabIndex = 12
        Me.cmdServiceOpenServices.Text = "Windows Services"
        Me.cmdServiceOpenServices.UseVisualStyleBackColor = True
        '
        'frmService
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(709, 345)
        Me.Controls.Add(Me.GroupBoxServiceControl)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmService"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Service"
        Me.GroupBoxServiceControl.ResumeLayout(False)
        Me.GroupBoxServiceControl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxServiceControl As GroupBox
    Friend WithEvents cmdSaveServiceControl As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents txtServiceDescription As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents cmdServiceRestart As Button
    Friend WithEvents txtServiceDisplayName As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents label23423 As Label
    Friend WithEvents txtServiceServiceName As TextBox
    Friend WithEvents cmdServiceRemove As Button
    Friend WithEvents cmdServiceMe As Button
    Friend WithEvents cmdServiceStop As Button
    Friend WithEvents Label84 As Label
    Friend WithEvents cmdServiceStart As Button
    Friend WithEvents lblServiceStatus As Label
    Friend WithEvents txtServicePassword As TextBox
    Friend WithEvents cmdServiceInstall As Button
    Friend WithEvents Label79 As Label
    Friend WithEvents cmdServiceOpenServices As Button
    Friend WithEvents txtServiceUserName As TextBox
    Friend WithEvents rbServiceAsUser As RadioButton
    Friend WithEvents rbServiceAsSystem As RadioButton
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New String() {"Ethernet", "Down", "Some Name", "Full Name in Description", "192.168.88.123", "192.168.88.123", "192.168.88.123", "1", "1,000,000,000"}, -1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdRefresh = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cboReadAllNic = New System.Windows.Forms.ToolStripComboBox()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdService = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblServiceStatusLabel = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblServiceStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblAutoFix_Label = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblAuto = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Type_col = New System.Windows.Forms.ColumnHeader()
        Me.Status_col = New System.Windows.Forms.ColumnHeader()
        Me.Name_col = New System.Windows.Forms.ColumnHeader()
        Me.Description_col = New System.Windows.Forms.ColumnHeader()
        Me.IP_Address_col = New System.Windows.Forms.ColumnHeader()
        Me.Gateway_col = New System.Windows.Forms.ColumnHeader()
        Me.DNS_col = New System.Windows.Forms.ColumnHeader()
        Me.Metric_col = New System.Windows.Forms.ColumnHeader()
        Me.Speed_col = New System.Windows.Forms.ColumnHeader()
        Me.Index_c = New System.Windows.Forms.ColumnHeader()
        Me.Type_c = New System.Windows.Forms.ColumnHeader()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSwitchToPublic = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSwitchToPrivate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerService = New System.Windows.Forms.Timer(Me.components)
        Me.TimerAuto = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBoxAutoModeWarning = New System.Windows.Forms.GroupBox()
        Me.lblAutoModeWarning = New System.Windows.Forms.Label()
        Me.TimerBlink = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cboInterval = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.GroupBoxAutoModeWarning.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdRefresh, Me.toolStripSeparator1, Me.ToolStripLabel1, Me.cboReadAllNic, Me.cmdUpdate, Me.ToolStripSeparator2, Me.cmdService, Me.ToolStripSeparator3, Me.ToolStripLabel2, Me.cboInterval, Me.ToolStripLabel3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(997, 25)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = My.Resources.Resources.REFRESH
        Me.cmdRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(125, 22)
        Me.cmdRefresh.Text = "Refresh Everything"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(77, 22)
        Me.ToolStripLabel1.Text = "Type Reading"
        '
        'cboReadAllNic
        '
        Me.cboReadAllNic.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReadAllNic.Items.AddRange(New Object() {"Only Read Active NICs", "Read All NICs"})
        Me.cboReadAllNic.Name = "cboReadAllNic"
        Me.cboReadAllNic.Size = New System.Drawing.Size(170, 25)
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdUpdate.Image = My.Resources.Resources.Download2
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(65, 22)
        Me.cmdUpdate.Text = "Update"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdService
        '
        Me.cmdService.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cmdService.Image = My.Resources.Resources.Service
        Me.cmdService.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdService.Name = "cmdService"
        Me.cmdService.Size = New System.Drawing.Size(64, 22)
        Me.cmdService.Text = "Service"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblTime, Me.ToolStripStatusLabel2, Me.lblServiceStatusLabel, Me.lblServiceStatus, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel1, Me.lblStatus, Me.ProgressBar1, Me.ToolStripStatusLabel4, Me.lblAutoFix_Label, Me.lblAuto})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 194)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(997, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'lblTime
        '
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(13, 17)
        Me.lblTime.Text = "0"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'lblServiceStatusLabel
        '
        Me.lblServiceStatusLabel.Name = "lblServiceStatusLabel"
        Me.lblServiceStatusLabel.Size = New System.Drawing.Size(47, 17)
        Me.lblServiceStatusLabel.Text = "Service:"
        '
        'lblServiceStatus
        '
        Me.lblServiceStatus.Name = "lblServiceStatus"
        Me.lblServiceStatus.Size = New System.Drawing.Size(29, 17)
        Me.lblServiceStatus.Text = "N/A"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel3.Text = "|"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(42, 17)
        Me.ToolStripStatusLabel1.Text = "Status:"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(29, 17)
        Me.lblStatus.Text = "N/A"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ProgressBar1.Visible = False
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel4.Text = "|"
        '
        'lblAutoFix_Label
        '
        Me.lblAutoFix_Label.Name = "lblAutoFix_Label"
        Me.lblAutoFix_Label.Size = New System.Drawing.Size(54, 17)
        Me.lblAutoFix_Label.Text = "Auto Fix:"
        '
        'lblAuto
        '
        Me.lblAuto.Name = "lblAuto"
        Me.lblAuto.Size = New System.Drawing.Size(24, 17)
        Me.lblAuto.Text = "Off"
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Type_col, Me.Status_col, Me.Name_col, Me.Description_col, Me.IP_Address_col, Me.Gateway_col, Me.DNS_col, Me.Metric_col, Me.Speed_col, Me.Index_c, Me.Type_c})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1})
        Me.ListView1.Location = New System.Drawing.Point(0, 25)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(997, 169)
        Me.ListView1.TabIndex = 5
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Type_col
        '
        Me.Type_col.Text = "Type"
        Me.Type_col.Width = 91
        '
        'Status_col
        '
        Me.Status_col.Text = "Status"
        Me.Status_col.Width = 44
        '
        'Name_col
        '
        Me.Name_col.Text = "Name"
        Me.Name_col.Width = 122
        '
        'Description_col
        '
        Me.Description_col.Text = "Description"
        Me.Description_col.Width = 208
        '
        'IP_Address_col
        '
        Me.IP_Address_col.Text = "IP Address"
        Me.IP_Address_col.Width = 91
        '
        'Gateway_col
        '
        Me.Gateway_col.Text = "Gateway"
        Me.Gateway_col.Width = 92
        '
        'DNS_col
        '
        Me.DNS_col.Text = "DNS"
        Me.DNS_col.Width = 96
        '
        'Metric_col
        '
        Me.Metric_col.Text = "Metric"
        Me.Metric_col.Width = 42
        '
        'Speed_col
        '
        Me.Speed_col.Text = "Speed"
        Me.Speed_col.Width = 79
        '
        'Index_c
        '
        Me.Index_c.Text = "Index"
        Me.Index_c.Width = 40
        '
        'Type_c
        '
        Me.Type_c.Text = "Type"
        Me.Type_c.Width = 56
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSwitchToPublic, Me.mnuSwitchToPrivate, Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(269, 54)
        '
        'mnuSwitchToPublic
        '
        Me.mnuSwitchToPublic.Name = "mnuSwitchToPublic"
        Me.mnuSwitchToPublic.Size = New System.Drawing.Size(268, 22)
        Me.mnuSwitchToPublic.Text = "Switch Network Category To PUBLIC"
        '
        'mnuSwitchToPrivate
        '
        Me.mnuSwitchToPrivate.Name = "mnuSwitchToPrivate"
        Me.mnuSwitchToPrivate.Size = New System.Drawing.Size(268, 22)
        Me.mnuSwitchToPrivate.Text = "Switch Network Category To PRIVATE"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(265, 6)
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TimerService
        '
        Me.TimerService.Enabled = True
        Me.TimerService.Interval = 2000
        '
        'TimerAuto
        '
        Me.TimerAuto.Enabled = True
        Me.TimerAuto.Interval = 1000
        '
        'GroupBoxAutoModeWarning
        '
        Me.GroupBoxAutoModeWarning.Controls.Add(Me.lblAutoModeWarning)
        Me.GroupBoxAutoModeWarning.Location = New System.Drawing.Point(36, 33)
        Me.GroupBoxAutoModeWarning.Name = "GroupBoxAutoModeWarning"
        Me.GroupBoxAutoModeWarning.Size = New System.Drawing.Size(163, 80)
        Me.GroupBoxAutoModeWarning.TabIndex = 6
        Me.GroupBoxAutoModeWarning.TabStop = False
        Me.GroupBoxAutoModeWarning.Text = "In Auto Mode"
        '
        'lblAutoModeWarning
        '
        Me.lblAutoModeWarning.AutoSize = True
        Me.lblAutoModeWarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAutoModeWarning.Location = New System.Drawing.Point(18, 26)
        Me.lblAutoModeWarning.Name = "lblAutoModeWarning"
        Me.lblAutoModeWarning.Size = New System.Drawing.Size(129, 25)
        Me.lblAutoModeWarning.TabIndex = 0
        Me.lblAutoModeWarning.Text = "In Auto Mode"
        '
        'TimerBlink
        '
        Me.TimerBlink.Enabled = True
        Me.TimerBlink.Interval = 500
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(46, 22)
        Me.ToolStripLabel2.Text = "Interval"
        '
        'cboInterval
        '
        Me.cboInterval.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInterval.Items.AddRange(New Object() {"10", "30", "60", "120", "360"})
        Me.cboInterval.Name = "cboInterval"
        Me.cboInterval.Size = New System.Drawing.Size(75, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripLabel3.Text = "Seconds"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(997, 216)
        Me.Controls.Add(Me.GroupBoxAutoModeWarning)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmMain"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.GroupBoxAutoModeWarning.ResumeLayout(False)
        Me.GroupBoxAutoModeWarning.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents lblStatus As ToolStripStatusLabel
    Friend WithEvents ListView1 As ListView
    Friend WithEvents Type_col As ColumnHeader
    Friend WithEvents Status_col As ColumnHeader
    Friend WithEvents Name_col As ColumnHeader
    Friend WithEvents Description_col As ColumnHeader
    Friend WithEvents IP_Address_col As ColumnHeader
    Friend WithEvents Gateway_col As ColumnHeader
    Friend WithEvents DNS_col As ColumnHeader
    Friend WithEvents Metric_col As ColumnHeader
    Friend WithEvents Speed_col As ColumnHeader
    Friend WithEvents Index_c As ColumnHeader
    Friend WithEvents Type_c As ColumnHeader
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents mnuSwitchToPublic As ToolStripMenuItem
    Friend WithEvents mnuSwitchToPrivate As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents cmdRefresh As ToolStripButton
    Friend WithEvents toolStripSeparator1 As ToolStripSeparator
    Friend WithEvents lblTime As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents cboReadAllNic As ToolStripComboBox
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents cmdUpdate As ToolStripButton
    Friend WithEvents ProgressBar1 As ToolStripProgressBar
    Friend WithEvents lblServiceStatusLabel As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As ToolStripStatusLabel
    Friend WithEvents lblServiceStatus As ToolStripStatusLabel
    Friend WithEvents TimerService As Timer
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents cmdService As ToolStripButton
    Friend WithEvents TimerAuto As Timer
    Friend WithEvents ToolStripStatusLabel4 As ToolStripStatusLabel
    Friend WithEvents lblAutoFix_Label As ToolStripStatusLabel
    Friend WithEvents lblAuto As ToolStripStatusLabel
    Friend WithEvents GroupBoxAutoModeWarning As GroupBox
    Friend WithEvents lblAutoModeWarning As Label
    Friend WithEvents TimerBlink As Timer
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents cboInterval As ToolStripComboBox
    Friend WithEvents ToolStripLabel3 As ToolStripLabel
End Class

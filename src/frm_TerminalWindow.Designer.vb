<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_TerminalWindow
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTextEditor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCommPort = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFunctionKeys = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDeviceAddress = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDevice = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTurnPanelOn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFaultLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuXmodemDownload = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.CommunicationTextbox = New System.Windows.Forms.TextBox()
        Me.dgFunctionKeys = New System.Windows.Forms.DataGridView()
        Me.myCommPort = New MonoCompat.CommPort()
        Me.myDir = New System.Windows.Forms.FolderBrowserDialog()
        Me.tmrReadPort = New System.Windows.Forms.Timer(Me.components)
        Me.MenuStrip1.SuspendLayout()
        CType(Me.dgFunctionKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuSettings, Me.mnuDevice, Me.mnuHelp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTextEditor, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Text = "&File"
        '
        'mnuTextEditor
        '
        Me.mnuTextEditor.Name = "mnuTextEditor"
        Me.mnuTextEditor.Text = "&Text Editor..."
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Text = "E&xit"
        '
        'mnuSettings
        '
        Me.mnuSettings.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCommPort, Me.mnuFunctionKeys, Me.mnuDeviceAddress})
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Text = "&Settings"
        '
        'mnuCommPort
        '
        Me.mnuCommPort.Name = "mnuCommPort"
        Me.mnuCommPort.Text = "&Communication Port..."
        '
        'mnuFunctionKeys
        '
        Me.mnuFunctionKeys.Name = "mnuFunctionKeys"
        Me.mnuFunctionKeys.Text = "&Function Keys..."
        '
        'mnuDeviceAddress
        '
        Me.mnuDeviceAddress.Name = "mnuDeviceAddress"
        Me.mnuDeviceAddress.Text = "&Device Address..."
        '
        'mnuDevice
        '
        Me.mnuDevice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTurnPanelOn, Me.mnuFaultLog, Me.mnuXmodemDownload})
        Me.mnuDevice.Name = "mnuDevice"
        Me.mnuDevice.Text = "&Device"
        '
        'mnuTurnPanelOn
        '
        Me.mnuTurnPanelOn.Name = "mnuTurnPanelOn"
        Me.mnuTurnPanelOn.Text = "&Turn Panel On"
        '
        'mnuFaultLog
        '
        Me.mnuFaultLog.Name = "mnuFaultLog"
        Me.mnuFaultLog.Text = "Fault &Log..."
        '
        'mnuXmodemDownload
        '
        Me.mnuXmodemDownload.Name = "mnuXmodemDownload"
        Me.mnuXmodemDownload.Text = "&XMODEM Download..."
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "&Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "&About..."
        '
        'CommunicationTextbox
        '
        Me.CommunicationTextbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CommunicationTextbox.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CommunicationTextbox.MaxLength = 0
        Me.CommunicationTextbox.Multiline = True
        Me.CommunicationTextbox.Name = "CommunicationTextbox"
        Me.CommunicationTextbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CommunicationTextbox.TabIndex = 1
        '
        'dgFunctionKeys
        '
        Me.dgFunctionKeys.AllowUserToAddRows = False
        Me.dgFunctionKeys.AllowUserToDeleteRows = False
        Me.dgFunctionKeys.AllowUserToResizeRows = False
        Me.dgFunctionKeys.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgFunctionKeys.ColumnCount = 6
        Me.dgFunctionKeys.ColumnHeadersVisible = False
        Me.dgFunctionKeys.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgFunctionKeys.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgFunctionKeys.MultiSelect = False
        Me.dgFunctionKeys.Name = "dgFunctionKeys"
        Me.dgFunctionKeys.RowHeadersVisible = False
        Me.dgFunctionKeys.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgFunctionKeys.Size = New System.Drawing.Size(784, 48)
        Me.dgFunctionKeys.TabIndex = 2
        Me.dgFunctionKeys.TabStop = False
        '
        'tmrReadPort
        '
        Me.tmrReadPort.Interval = 50
        '
        'frm_TerminalWindow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.CommunicationTextbox)
        Me.Controls.Add(Me.dgFunctionKeys)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frm_TerminalWindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Device Address: None"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.dgFunctionKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTextEditor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCommPort As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFunctionKeys As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDeviceAddress As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDevice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTurnPanelOn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFaultLog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuXmodemDownload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CommunicationTextbox As System.Windows.Forms.TextBox
    Friend WithEvents dgFunctionKeys As System.Windows.Forms.DataGridView
    Friend WithEvents myCommPort As MonoCompat.CommPort
    Friend WithEvents myDir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents tmrReadPort As System.Windows.Forms.Timer
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FaultLog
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FaultLog))
        Me.cmdDownload = New System.Windows.Forms.Button
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.cmdClear = New System.Windows.Forms.Button
        Me.cmdTrigger = New System.Windows.Forms.Button
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cboMode = New System.Windows.Forms.ComboBox
        Me.cmdAll = New System.Windows.Forms.Button
        Me.pnlDownload = New System.Windows.Forms.Panel
        Me.chkOverwrite = New System.Windows.Forms.CheckBox
        Me.chkBinary = New System.Windows.Forms.CheckBox
        Me.chkAscii = New System.Windows.Forms.CheckBox
        Me.cmdDirectory = New System.Windows.Forms.Button
        Me.lblDirectory = New System.Windows.Forms.Label
        Me.lstViewFaults = New System.Windows.Forms.ListBox
        Me.pnlDownloadStatus = New System.Windows.Forms.Panel
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblSeconds = New System.Windows.Forms.Label
        Me.lblBytes = New System.Windows.Forms.Label
        Me.lblFilename = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lstDownloadFaults = New System.Windows.Forms.ListBox
        Me.lblFaultDetails = New System.Windows.Forms.Label
        Me.tmrDownload = New System.Windows.Forms.Timer(Me.components)
        Me.pnlDownload.SuspendLayout()
        Me.pnlDownloadStatus.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdDownload
        '
        Me.cmdDownload.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDownload.Location = New System.Drawing.Point(2, 7)
        Me.cmdDownload.Margin = New System.Windows.Forms.Padding(0)
        Me.cmdDownload.Name = "cmdDownload"
        Me.cmdDownload.Size = New System.Drawing.Size(81, 72)
        Me.cmdDownload.TabIndex = 2
        Me.cmdDownload.Text = "Download"
        Me.cmdDownload.UseVisualStyleBackColor = True
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.Location = New System.Drawing.Point(566, 376)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(81, 72)
        Me.cmdUpdate.TabIndex = 3
        Me.cmdUpdate.Text = "Update"
        Me.cmdUpdate.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClear.Location = New System.Drawing.Point(290, 8)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(76, 24)
        Me.cmdClear.TabIndex = 4
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'cmdTrigger
        '
        Me.cmdTrigger.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTrigger.Location = New System.Drawing.Point(653, 376)
        Me.cmdTrigger.Name = "cmdTrigger"
        Me.cmdTrigger.Size = New System.Drawing.Size(81, 72)
        Me.cmdTrigger.TabIndex = 5
        Me.cmdTrigger.Text = "Trigger"
        Me.cmdTrigger.UseVisualStyleBackColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(658, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(76, 24)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'cboMode
        '
        Me.cboMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMode.FormattingEnabled = True
        Me.cboMode.Items.AddRange(New Object() {"View Details", "Download"})
        Me.cboMode.Location = New System.Drawing.Point(180, 8)
        Me.cboMode.Name = "cboMode"
        Me.cboMode.Size = New System.Drawing.Size(104, 24)
        Me.cboMode.TabIndex = 7
        '
        'cmdAll
        '
        Me.cmdAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAll.Location = New System.Drawing.Point(89, 7)
        Me.cmdAll.Name = "cmdAll"
        Me.cmdAll.Size = New System.Drawing.Size(81, 72)
        Me.cmdAll.TabIndex = 8
        Me.cmdAll.Text = "All"
        Me.cmdAll.UseVisualStyleBackColor = True
        '
        'pnlDownload
        '
        Me.pnlDownload.BackColor = System.Drawing.Color.Transparent
        Me.pnlDownload.Controls.Add(Me.chkOverwrite)
        Me.pnlDownload.Controls.Add(Me.chkBinary)
        Me.pnlDownload.Controls.Add(Me.cmdDownload)
        Me.pnlDownload.Controls.Add(Me.chkAscii)
        Me.pnlDownload.Controls.Add(Me.cmdAll)
        Me.pnlDownload.Location = New System.Drawing.Point(4, 369)
        Me.pnlDownload.Name = "pnlDownload"
        Me.pnlDownload.Size = New System.Drawing.Size(469, 84)
        Me.pnlDownload.TabIndex = 10
        '
        'chkOverwrite
        '
        Me.chkOverwrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverwrite.Location = New System.Drawing.Point(253, 58)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkOverwrite.Size = New System.Drawing.Size(201, 20)
        Me.chkOverwrite.TabIndex = 7
        Me.chkOverwrite.Text = "Overwrite Existing Files"
        Me.chkOverwrite.UseVisualStyleBackColor = True
        '
        'chkBinary
        '
        Me.chkBinary.Checked = True
        Me.chkBinary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBinary.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBinary.Location = New System.Drawing.Point(253, 35)
        Me.chkBinary.Name = "chkBinary"
        Me.chkBinary.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkBinary.Size = New System.Drawing.Size(201, 20)
        Me.chkBinary.TabIndex = 5
        Me.chkBinary.Text = "Binary Format"
        Me.chkBinary.UseVisualStyleBackColor = True
        '
        'chkAscii
        '
        Me.chkAscii.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAscii.Location = New System.Drawing.Point(253, 12)
        Me.chkAscii.Name = "chkAscii"
        Me.chkAscii.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkAscii.Size = New System.Drawing.Size(201, 20)
        Me.chkAscii.TabIndex = 3
        Me.chkAscii.Text = "ASCII Format"
        Me.chkAscii.UseVisualStyleBackColor = True
        '
        'cmdDirectory
        '
        Me.cmdDirectory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDirectory.Location = New System.Drawing.Point(7, 456)
        Me.cmdDirectory.Name = "cmdDirectory"
        Me.cmdDirectory.Size = New System.Drawing.Size(78, 30)
        Me.cmdDirectory.TabIndex = 11
        Me.cmdDirectory.Text = "Directory"
        Me.cmdDirectory.UseVisualStyleBackColor = True
        '
        'lblDirectory
        '
        Me.lblDirectory.AutoEllipsis = True
        Me.lblDirectory.BackColor = System.Drawing.Color.LightGray
        Me.lblDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDirectory.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDirectory.Location = New System.Drawing.Point(89, 456)
        Me.lblDirectory.Name = "lblDirectory"
        Me.lblDirectory.Size = New System.Drawing.Size(645, 28)
        Me.lblDirectory.TabIndex = 12
        Me.lblDirectory.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lstViewFaults
        '
        Me.lstViewFaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstViewFaults.FormattingEnabled = True
        Me.lstViewFaults.ItemHeight = 16
        Me.lstViewFaults.Location = New System.Drawing.Point(31, 100)
        Me.lstViewFaults.Name = "lstViewFaults"
        Me.lstViewFaults.Size = New System.Drawing.Size(283, 132)
        Me.lstViewFaults.Sorted = True
        Me.lstViewFaults.TabIndex = 13
        '
        'pnlDownloadStatus
        '
        Me.pnlDownloadStatus.Controls.Add(Me.lblStatus)
        Me.pnlDownloadStatus.Controls.Add(Me.lblSeconds)
        Me.pnlDownloadStatus.Controls.Add(Me.lblBytes)
        Me.pnlDownloadStatus.Controls.Add(Me.lblFilename)
        Me.pnlDownloadStatus.Controls.Add(Me.Label5)
        Me.pnlDownloadStatus.Controls.Add(Me.Label4)
        Me.pnlDownloadStatus.Controls.Add(Me.Label3)
        Me.pnlDownloadStatus.Controls.Add(Me.Label2)
        Me.pnlDownloadStatus.Location = New System.Drawing.Point(390, 154)
        Me.pnlDownloadStatus.Name = "pnlDownloadStatus"
        Me.pnlDownloadStatus.Size = New System.Drawing.Size(323, 120)
        Me.pnlDownloadStatus.TabIndex = 14
        Me.pnlDownloadStatus.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.AutoEllipsis = True
        Me.lblStatus.BackColor = System.Drawing.Color.White
        Me.lblStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatus.Location = New System.Drawing.Point(96, 86)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(214, 25)
        Me.lblStatus.TabIndex = 9
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSeconds
        '
        Me.lblSeconds.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSeconds.AutoEllipsis = True
        Me.lblSeconds.BackColor = System.Drawing.Color.White
        Me.lblSeconds.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSeconds.Location = New System.Drawing.Point(96, 60)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(214, 25)
        Me.lblSeconds.TabIndex = 8
        Me.lblSeconds.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBytes
        '
        Me.lblBytes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBytes.AutoEllipsis = True
        Me.lblBytes.BackColor = System.Drawing.Color.White
        Me.lblBytes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBytes.Location = New System.Drawing.Point(96, 34)
        Me.lblBytes.Name = "lblBytes"
        Me.lblBytes.Size = New System.Drawing.Size(214, 25)
        Me.lblBytes.TabIndex = 7
        Me.lblBytes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFilename
        '
        Me.lblFilename.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblFilename.AutoEllipsis = True
        Me.lblFilename.BackColor = System.Drawing.Color.White
        Me.lblFilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFilename.Location = New System.Drawing.Point(96, 8)
        Me.lblFilename.Name = "lblFilename"
        Me.lblFilename.Size = New System.Drawing.Size(214, 25)
        Me.lblFilename.TabIndex = 6
        Me.lblFilename.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 89)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(78, 25)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Status:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 25)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Seconds:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 35)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 25)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Bytes:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Filename:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblMessage
        '
        Me.lblMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.Location = New System.Drawing.Point(4, 5)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(170, 26)
        Me.lblMessage.TabIndex = 16
        Me.lblMessage.Text = "Select Fault Records to:"
        Me.lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstDownloadFaults
        '
        Me.lstDownloadFaults.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstDownloadFaults.FormattingEnabled = True
        Me.lstDownloadFaults.ItemHeight = 16
        Me.lstDownloadFaults.Location = New System.Drawing.Point(4, 39)
        Me.lstDownloadFaults.Name = "lstDownloadFaults"
        Me.lstDownloadFaults.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.lstDownloadFaults.Size = New System.Drawing.Size(362, 324)
        Me.lstDownloadFaults.Sorted = True
        Me.lstDownloadFaults.TabIndex = 18
        '
        'lblFaultDetails
        '
        Me.lblFaultDetails.BackColor = System.Drawing.Color.White
        Me.lblFaultDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFaultDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFaultDetails.Location = New System.Drawing.Point(372, 39)
        Me.lblFaultDetails.Name = "lblFaultDetails"
        Me.lblFaultDetails.Size = New System.Drawing.Size(362, 324)
        Me.lblFaultDetails.TabIndex = 19
        Me.lblFaultDetails.Text = "lblDetails"
        '
        'tmrDownload
        '
        Me.tmrDownload.Interval = 1000
        '
        'frm_FaultLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(739, 487)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblDirectory)
        Me.Controls.Add(Me.pnlDownloadStatus)
        Me.Controls.Add(Me.cmdDirectory)
        Me.Controls.Add(Me.lstViewFaults)
        Me.Controls.Add(Me.pnlDownload)
        Me.Controls.Add(Me.cboMode)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.cmdTrigger)
        Me.Controls.Add(Me.lstDownloadFaults)
        Me.Controls.Add(Me.lblFaultDetails)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(755, 525)
        Me.Name = "frm_FaultLog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "View/Download Relay Fault Files"
        Me.pnlDownload.ResumeLayout(False)
        Me.pnlDownloadStatus.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDownload As System.Windows.Forms.Button
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents cmdTrigger As System.Windows.Forms.Button
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cboMode As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAll As System.Windows.Forms.Button
    Friend WithEvents pnlDownload As System.Windows.Forms.Panel
    Friend WithEvents cmdDirectory As System.Windows.Forms.Button
    Friend WithEvents lblDirectory As System.Windows.Forms.Label
    Friend WithEvents lstViewFaults As System.Windows.Forms.ListBox
    Friend WithEvents pnlDownloadStatus As System.Windows.Forms.Panel
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblSeconds As System.Windows.Forms.Label
    Friend WithEvents lblBytes As System.Windows.Forms.Label
    Friend WithEvents lblFilename As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents chkBinary As System.Windows.Forms.CheckBox
    Friend WithEvents chkAscii As System.Windows.Forms.CheckBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lstDownloadFaults As System.Windows.Forms.ListBox
    Friend WithEvents lblFaultDetails As System.Windows.Forms.Label
    Friend WithEvents tmrDownload As System.Windows.Forms.Timer
End Class

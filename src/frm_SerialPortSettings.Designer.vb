<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_SerialPortSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_SerialPortSettings))
        Me.cboCommPort = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboBaud = New System.Windows.Forms.ComboBox()
        Me.cboByteFormat = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkRTS = New System.Windows.Forms.CheckBox()
        Me.chkXON_XOFF = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkXmit_AddLineFeedToCarriageReturn = New System.Windows.Forms.CheckBox()
        Me.chkRecv_AddLineFeedToCarriageReturn = New System.Windows.Forms.CheckBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboCommPort
        '
        Me.cboCommPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCommPort.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboCommPort.FormattingEnabled = True
        Me.cboCommPort.Location = New System.Drawing.Point(89, 24)
        Me.cboCommPort.Name = "cboCommPort"
        Me.cboCommPort.Size = New System.Drawing.Size(81, 24)
        Me.cboCommPort.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Serial Port"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(179, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Baud Rate"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(340, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Byte Format"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboBaud
        '
        Me.cboBaud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBaud.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboBaud.FormattingEnabled = True
        Me.cboBaud.Items.AddRange(New Object() {"300", "600", "1200", "2400", "4800", "9600", "19200"})
        Me.cboBaud.Location = New System.Drawing.Point(250, 24)
        Me.cboBaud.Name = "cboBaud"
        Me.cboBaud.Size = New System.Drawing.Size(69, 24)
        Me.cboBaud.TabIndex = 4
        '
        'cboByteFormat
        '
        Me.cboByteFormat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboByteFormat.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboByteFormat.FormattingEnabled = True
        Me.cboByteFormat.Items.AddRange(New Object() {"8N1", "8E1", "8O1", "8N2", "7E1", "7O1", "7N2"})
        Me.cboByteFormat.Location = New System.Drawing.Point(426, 24)
        Me.cboByteFormat.Name = "cboByteFormat"
        Me.cboByteFormat.Size = New System.Drawing.Size(58, 24)
        Me.cboByteFormat.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkRTS)
        Me.GroupBox1.Controls.Add(Me.chkXON_XOFF)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 69)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(469, 49)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Handshaking"
        '
        'chkRTS
        '
        Me.chkRTS.AutoSize = True
        Me.chkRTS.Location = New System.Drawing.Point(185, 24)
        Me.chkRTS.Name = "chkRTS"
        Me.chkRTS.Size = New System.Drawing.Size(154, 20)
        Me.chkRTS.TabIndex = 11
        Me.chkRTS.Text = "Hardware RTS / CTS"
        Me.chkRTS.UseVisualStyleBackColor = True
        '
        'chkXON_XOFF
        '
        Me.chkXON_XOFF.AutoSize = True
        Me.chkXON_XOFF.Location = New System.Drawing.Point(39, 24)
        Me.chkXON_XOFF.Name = "chkXON_XOFF"
        Me.chkXON_XOFF.Size = New System.Drawing.Size(99, 20)
        Me.chkXON_XOFF.TabIndex = 10
        Me.chkXON_XOFF.Text = "XON / XOFF"
        Me.chkXON_XOFF.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkXmit_AddLineFeedToCarriageReturn)
        Me.GroupBox2.Controls.Add(Me.chkRecv_AddLineFeedToCarriageReturn)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(469, 67)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Linefeeds"
        '
        'chkXmit_AddLineFeedToCarriageReturn
        '
        Me.chkXmit_AddLineFeedToCarriageReturn.AutoSize = True
        Me.chkXmit_AddLineFeedToCarriageReturn.Location = New System.Drawing.Point(33, 21)
        Me.chkXmit_AddLineFeedToCarriageReturn.Name = "chkXmit_AddLineFeedToCarriageReturn"
        Me.chkXmit_AddLineFeedToCarriageReturn.Size = New System.Drawing.Size(310, 20)
        Me.chkXmit_AddLineFeedToCarriageReturn.TabIndex = 12
        Me.chkXmit_AddLineFeedToCarriageReturn.Text = "Add linefeed to carriage return when transmitting"
        Me.chkXmit_AddLineFeedToCarriageReturn.UseVisualStyleBackColor = True
        '
        'chkRecv_AddLineFeedToCarriageReturn
        '
        Me.chkRecv_AddLineFeedToCarriageReturn.AutoSize = True
        Me.chkRecv_AddLineFeedToCarriageReturn.Location = New System.Drawing.Point(33, 41)
        Me.chkRecv_AddLineFeedToCarriageReturn.Name = "chkRecv_AddLineFeedToCarriageReturn"
        Me.chkRecv_AddLineFeedToCarriageReturn.Size = New System.Drawing.Size(298, 20)
        Me.chkRecv_AddLineFeedToCarriageReturn.TabIndex = 11
        Me.chkRecv_AddLineFeedToCarriageReturn.Text = "Add linefeed to carriage return when receiving"
        Me.chkRecv_AddLineFeedToCarriageReturn.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(181, 197)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 41)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(262, 195)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 43)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frm_SerialPortSettings
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(491, 241)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cboByteFormat)
        Me.Controls.Add(Me.cboBaud)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboCommPort)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_SerialPortSettings"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Communication Port Setup"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboCommPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents cboByteFormat As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkRTS As System.Windows.Forms.CheckBox
    Friend WithEvents chkXON_XOFF As System.Windows.Forms.CheckBox
    Friend WithEvents chkXmit_AddLineFeedToCarriageReturn As System.Windows.Forms.CheckBox
    Friend WithEvents chkRecv_AddLineFeedToCarriageReturn As System.Windows.Forms.CheckBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FrontPanel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_FrontPanel))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.pnlFrontPanel = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.btnReset = New System.Windows.Forms.Button
        Me.imgListButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.btnSelectDown = New System.Windows.Forms.Button
        Me.btnSelectRight = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnProgram = New System.Windows.Forms.Button
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.picBaslerLogo = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dgLED = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Column5 = New System.Windows.Forms.DataGridViewImageColumn
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.rtbDisplayLine2 = New System.Windows.Forms.RichTextBox
        Me.rtbDisplayLine1 = New System.Windows.Forms.RichTextBox
        Me.ProgTimer = New System.Windows.Forms.Timer(Me.components)
        Me.DispTimer = New System.Windows.Forms.Timer(Me.components)
        Me.pnlFrontPanel.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.picBaslerLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgLED, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlFrontPanel
        '
        Me.pnlFrontPanel.BackColor = System.Drawing.Color.White
        Me.pnlFrontPanel.Controls.Add(Me.Panel4)
        Me.pnlFrontPanel.Controls.Add(Me.Panel3)
        Me.pnlFrontPanel.Controls.Add(Me.Panel2)
        Me.pnlFrontPanel.Controls.Add(Me.Panel1)
        Me.pnlFrontPanel.Location = New System.Drawing.Point(0, 0)
        Me.pnlFrontPanel.Name = "pnlFrontPanel"
        Me.pnlFrontPanel.Size = New System.Drawing.Size(719, 230)
        Me.pnlFrontPanel.TabIndex = 5
        Me.pnlFrontPanel.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Gray
        Me.Panel4.Controls.Add(Me.btnReset)
        Me.Panel4.Controls.Add(Me.btnSelectDown)
        Me.Panel4.Controls.Add(Me.btnSelectRight)
        Me.Panel4.Controls.Add(Me.btnEdit)
        Me.Panel4.Controls.Add(Me.btnProgram)
        Me.Panel4.Location = New System.Drawing.Point(313, 118)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(393, 100)
        Me.Panel4.TabIndex = 5
        '
        'btnReset
        '
        Me.btnReset.ImageKey = "Button_Reset"
        Me.btnReset.ImageList = Me.imgListButtons
        Me.btnReset.Location = New System.Drawing.Point(319, 21)
        Me.btnReset.Name = "btnReset"
        Me.btnReset.Size = New System.Drawing.Size(60, 60)
        Me.btnReset.TabIndex = 5
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'imgListButtons
        '
        Me.imgListButtons.ImageStream = CType(resources.GetObject("imgListButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListButtons.TransparentColor = System.Drawing.Color.White
        Me.imgListButtons.Images.SetKeyName(0, "Button_Edit")
        Me.imgListButtons.Images.SetKeyName(1, "Button_Program_Blue")
        Me.imgListButtons.Images.SetKeyName(2, "Button_Program_Regular")
        Me.imgListButtons.Images.SetKeyName(3, "Button_Reset")
        Me.imgListButtons.Images.SetKeyName(4, "Select_Down")
        Me.imgListButtons.Images.SetKeyName(5, "Select_Right")
        '
        'btnSelectDown
        '
        Me.btnSelectDown.ImageKey = "Select_Down"
        Me.btnSelectDown.ImageList = Me.imgListButtons
        Me.btnSelectDown.Location = New System.Drawing.Point(253, 21)
        Me.btnSelectDown.Name = "btnSelectDown"
        Me.btnSelectDown.Size = New System.Drawing.Size(60, 60)
        Me.btnSelectDown.TabIndex = 4
        Me.btnSelectDown.UseVisualStyleBackColor = True
        '
        'btnSelectRight
        '
        Me.btnSelectRight.ImageKey = "Select_Right"
        Me.btnSelectRight.ImageList = Me.imgListButtons
        Me.btnSelectRight.Location = New System.Drawing.Point(187, 21)
        Me.btnSelectRight.Name = "btnSelectRight"
        Me.btnSelectRight.Size = New System.Drawing.Size(60, 60)
        Me.btnSelectRight.TabIndex = 3
        Me.btnSelectRight.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.ImageKey = "Button_Edit"
        Me.btnEdit.ImageList = Me.imgListButtons
        Me.btnEdit.Location = New System.Drawing.Point(78, 21)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(60, 60)
        Me.btnEdit.TabIndex = 2
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnProgram
        '
        Me.btnProgram.ImageKey = "Button_Program_Regular"
        Me.btnProgram.ImageList = Me.imgListButtons
        Me.btnProgram.Location = New System.Drawing.Point(12, 21)
        Me.btnProgram.Name = "btnProgram"
        Me.btnProgram.Size = New System.Drawing.Size(60, 60)
        Me.btnProgram.TabIndex = 1
        Me.btnProgram.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Gray
        Me.Panel3.Controls.Add(Me.picBaslerLogo)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Location = New System.Drawing.Point(313, 12)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(393, 100)
        Me.Panel3.TabIndex = 5
        '
        'picBaslerLogo
        '
        Me.picBaslerLogo.Image = CType(resources.GetObject("picBaslerLogo.Image"), System.Drawing.Image)
        Me.picBaslerLogo.Location = New System.Drawing.Point(18, 15)
        Me.picBaslerLogo.Name = "picBaslerLogo"
        Me.picBaslerLogo.Size = New System.Drawing.Size(61, 50)
        Me.picBaslerLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBaslerLogo.TabIndex = 7
        Me.picBaslerLogo.TabStop = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(79, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Northwind Relays"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(79, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Lakeside, Midstate"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 83)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "in the U. S. A."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(15, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(141, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Designed and manufactured"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(229, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "RELAY"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(229, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "BREAKER PROTECTION"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(229, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "BE1-BPR"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Gray
        Me.Panel2.Controls.Add(Me.dgLED)
        Me.Panel2.Location = New System.Drawing.Point(12, 118)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(295, 100)
        Me.Panel2.TabIndex = 5
        '
        'dgLED
        '
        Me.dgLED.AllowUserToAddRows = False
        Me.dgLED.AllowUserToDeleteRows = False
        Me.dgLED.AllowUserToResizeColumns = False
        Me.dgLED.AllowUserToResizeRows = False
        Me.dgLED.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgLED.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        Me.dgLED.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgLED.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgLED.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgLED.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgLED.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgLED.EnableHeadersVisualStyles = False
        Me.dgLED.Location = New System.Drawing.Point(3, 21)
        Me.dgLED.MultiSelect = False
        Me.dgLED.Name = "dgLED"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.AppWorkspace
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgLED.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgLED.RowHeadersVisible = False
        Me.dgLED.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgLED.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgLED.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgLED.ShowCellErrors = False
        Me.dgLED.ShowRowErrors = False
        Me.dgLED.Size = New System.Drawing.Size(289, 61)
        Me.dgLED.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "POWER"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column1.Width = 55
        '
        'Column2
        '
        Me.Column2.HeaderText = "CLOCK"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column2.Width = 55
        '
        'Column3
        '
        Me.Column3.HeaderText = "50 PU"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column3.Width = 55
        '
        'Column4
        '
        Me.Column4.HeaderText = "ALARM"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column4.Width = 55
        '
        'Column5
        '
        Me.Column5.HeaderText = "TARGET"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column5.Width = 55
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gray
        Me.Panel1.Controls.Add(Me.rtbDisplayLine2)
        Me.Panel1.Controls.Add(Me.rtbDisplayLine1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(295, 100)
        Me.Panel1.TabIndex = 4
        '
        'rtbDisplayLine2
        '
        Me.rtbDisplayLine2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rtbDisplayLine2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbDisplayLine2.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtbDisplayLine2.Font = New System.Drawing.Font("Courier New", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbDisplayLine2.ForeColor = System.Drawing.Color.Black
        Me.rtbDisplayLine2.Location = New System.Drawing.Point(12, 50)
        Me.rtbDisplayLine2.Multiline = False
        Me.rtbDisplayLine2.Name = "rtbDisplayLine2"
        Me.rtbDisplayLine2.ReadOnly = True
        Me.rtbDisplayLine2.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbDisplayLine2.Size = New System.Drawing.Size(270, 32)
        Me.rtbDisplayLine2.TabIndex = 6
        Me.rtbDisplayLine2.Text = ""
        Me.rtbDisplayLine2.WordWrap = False
        '
        'rtbDisplayLine1
        '
        Me.rtbDisplayLine1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.rtbDisplayLine1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtbDisplayLine1.Cursor = System.Windows.Forms.Cursors.Default
        Me.rtbDisplayLine1.Font = New System.Drawing.Font("Courier New", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtbDisplayLine1.ForeColor = System.Drawing.Color.Black
        Me.rtbDisplayLine1.Location = New System.Drawing.Point(12, 18)
        Me.rtbDisplayLine1.Multiline = False
        Me.rtbDisplayLine1.Name = "rtbDisplayLine1"
        Me.rtbDisplayLine1.ReadOnly = True
        Me.rtbDisplayLine1.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.None
        Me.rtbDisplayLine1.Size = New System.Drawing.Size(270, 32)
        Me.rtbDisplayLine1.TabIndex = 5
        Me.rtbDisplayLine1.Text = ""
        Me.rtbDisplayLine1.WordWrap = False
        '
        'ProgTimer
        '
        Me.ProgTimer.Interval = 2000
        '
        'DispTimer
        '
        Me.DispTimer.Interval = 1000
        '
        'frm_FrontPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(731, 262)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlFrontPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_FrontPanel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BESTVIEW-BPR-32"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlFrontPanel.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.picBaslerLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgLED, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlFrontPanel As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnSelectDown As System.Windows.Forms.Button
    Friend WithEvents btnSelectRight As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnProgram As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents dgLED As System.Windows.Forms.DataGridView
    Friend WithEvents ProgTimer As System.Windows.Forms.Timer
    Friend WithEvents DispTimer As System.Windows.Forms.Timer
    Friend WithEvents imgListButtons As System.Windows.Forms.ImageList
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picBaslerLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rtbDisplayLine2 As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbDisplayLine1 As System.Windows.Forms.RichTextBox
End Class

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguration
    Inherits DesktopContactsBaseForms.ShadeForm

    Private Sub InitializeComponent()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.btnNetwork = New System.Windows.Forms.Button()
        Me.btnDisplay = New System.Windows.Forms.Button()
        Me.btnGeneral = New System.Windows.Forms.Button()
        Me.panelGeneral = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnExportXML = New System.Windows.Forms.Button()
        Me.btnExportExchange = New System.Windows.Forms.Button()
        Me.btnExportThunderbird = New System.Windows.Forms.Button()
        Me.btnExportOutlook = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnImportXML = New System.Windows.Forms.Button()
        Me.btnImportExchange = New System.Windows.Forms.Button()
        Me.btnImportThunderbird = New System.Windows.Forms.Button()
        Me.btnImportOutlook = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnDefaults = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sfdContacts = New System.Windows.Forms.SaveFileDialog()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.panelGeneral.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnNetwork)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnDisplay)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnGeneral)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.panelGeneral)
        Me.SplitContainer1.Size = New System.Drawing.Size(531, 362)
        Me.SplitContainer1.SplitterDistance = 131
        Me.SplitContainer1.TabIndex = 0
        '
        'btnNetwork
        '
        Me.btnNetwork.BackgroundImage = My.Resources.Network
        Me.btnNetwork.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnNetwork.Enabled = False
        Me.btnNetwork.Location = New System.Drawing.Point(28, 237)
        Me.btnNetwork.Name = "btnNetwork"
        Me.btnNetwork.Size = New System.Drawing.Size(75, 71)
        Me.btnNetwork.TabIndex = 2
        Me.btnNetwork.Text = "Network"
        Me.btnNetwork.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnNetwork.UseVisualStyleBackColor = True
        '
        'btnDisplay
        '
        Me.btnDisplay.BackgroundImage = My.Resources.Display
        Me.btnDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDisplay.Location = New System.Drawing.Point(28, 133)
        Me.btnDisplay.Name = "btnDisplay"
        Me.btnDisplay.Size = New System.Drawing.Size(75, 71)
        Me.btnDisplay.TabIndex = 1
        Me.btnDisplay.Text = "Display"
        Me.btnDisplay.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnDisplay.UseVisualStyleBackColor = True
        '
        'btnGeneral
        '
        Me.btnGeneral.BackgroundImage = My.Resources.General
        Me.btnGeneral.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGeneral.Location = New System.Drawing.Point(28, 30)
        Me.btnGeneral.Name = "btnGeneral"
        Me.btnGeneral.Size = New System.Drawing.Size(75, 71)
        Me.btnGeneral.TabIndex = 0
        Me.btnGeneral.Text = "General"
        Me.btnGeneral.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnGeneral.UseVisualStyleBackColor = True
        '
        'panelGeneral
        '
        Me.panelGeneral.Controls.Add(Me.GroupBox3)
        Me.panelGeneral.Controls.Add(Me.GroupBox2)
        Me.panelGeneral.Controls.Add(Me.GroupBox1)
        Me.panelGeneral.Controls.Add(Me.Label1)
        Me.panelGeneral.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelGeneral.Location = New System.Drawing.Point(0, 0)
        Me.panelGeneral.Name = "panelGeneral"
        Me.panelGeneral.Size = New System.Drawing.Size(396, 362)
        Me.panelGeneral.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnExportXML)
        Me.GroupBox3.Controls.Add(Me.btnExportExchange)
        Me.GroupBox3.Controls.Add(Me.btnExportThunderbird)
        Me.GroupBox3.Controls.Add(Me.btnExportOutlook)
        Me.GroupBox3.Location = New System.Drawing.Point(213, 170)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(112, 166)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Export"
        '
        'btnExportXML
        '
        Me.btnExportXML.Location = New System.Drawing.Point(17, 19)
        Me.btnExportXML.Name = "btnExportXML"
        Me.btnExportXML.Size = New System.Drawing.Size(75, 23)
        Me.btnExportXML.TabIndex = 3
        Me.btnExportXML.Text = "XML"
        Me.btnExportXML.UseVisualStyleBackColor = True
        '
        'btnExportExchange
        '
        Me.btnExportExchange.Location = New System.Drawing.Point(17, 134)
        Me.btnExportExchange.Name = "btnExportExchange"
        Me.btnExportExchange.Size = New System.Drawing.Size(75, 23)
        Me.btnExportExchange.TabIndex = 2
        Me.btnExportExchange.Text = "Exchange"
        Me.btnExportExchange.UseVisualStyleBackColor = True
        '
        'btnExportThunderbird
        '
        Me.btnExportThunderbird.Location = New System.Drawing.Point(17, 57)
        Me.btnExportThunderbird.Name = "btnExportThunderbird"
        Me.btnExportThunderbird.Size = New System.Drawing.Size(75, 23)
        Me.btnExportThunderbird.TabIndex = 1
        Me.btnExportThunderbird.Text = "Thunderbird"
        Me.btnExportThunderbird.UseVisualStyleBackColor = True
        '
        'btnExportOutlook
        '
        Me.btnExportOutlook.Location = New System.Drawing.Point(17, 96)
        Me.btnExportOutlook.Name = "btnExportOutlook"
        Me.btnExportOutlook.Size = New System.Drawing.Size(75, 23)
        Me.btnExportOutlook.TabIndex = 0
        Me.btnExportOutlook.Text = "Outlook"
        Me.btnExportOutlook.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnImportXML)
        Me.GroupBox2.Controls.Add(Me.btnImportExchange)
        Me.GroupBox2.Controls.Add(Me.btnImportThunderbird)
        Me.GroupBox2.Controls.Add(Me.btnImportOutlook)
        Me.GroupBox2.Location = New System.Drawing.Point(71, 170)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(112, 166)
        Me.GroupBox2.TabIndex = 6
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Import"
        '
        'btnImportXML
        '
        Me.btnImportXML.Location = New System.Drawing.Point(17, 19)
        Me.btnImportXML.Name = "btnImportXML"
        Me.btnImportXML.Size = New System.Drawing.Size(75, 23)
        Me.btnImportXML.TabIndex = 3
        Me.btnImportXML.Text = "XML"
        Me.btnImportXML.UseVisualStyleBackColor = True
        '
        'btnImportExchange
        '
        Me.btnImportExchange.Location = New System.Drawing.Point(17, 134)
        Me.btnImportExchange.Name = "btnImportExchange"
        Me.btnImportExchange.Size = New System.Drawing.Size(75, 23)
        Me.btnImportExchange.TabIndex = 2
        Me.btnImportExchange.Text = "Exchange"
        Me.btnImportExchange.UseVisualStyleBackColor = True
        '
        'btnImportThunderbird
        '
        Me.btnImportThunderbird.Location = New System.Drawing.Point(17, 57)
        Me.btnImportThunderbird.Name = "btnImportThunderbird"
        Me.btnImportThunderbird.Size = New System.Drawing.Size(75, 23)
        Me.btnImportThunderbird.TabIndex = 1
        Me.btnImportThunderbird.Text = "Thunderbird"
        Me.btnImportThunderbird.UseVisualStyleBackColor = True
        '
        'btnImportOutlook
        '
        Me.btnImportOutlook.Location = New System.Drawing.Point(17, 96)
        Me.btnImportOutlook.Name = "btnImportOutlook"
        Me.btnImportOutlook.Size = New System.Drawing.Size(75, 23)
        Me.btnImportOutlook.TabIndex = 0
        Me.btnImportOutlook.Text = "Outlook"
        Me.btnImportOutlook.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.btnBrowse)
        Me.GroupBox1.Controls.Add(Me.btnDefaults)
        Me.GroupBox1.Location = New System.Drawing.Point(40, 54)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(316, 95)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Contacts File"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 35)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(304, 20)
        Me.TextBox1.TabIndex = 1
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(68, 61)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(75, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnDefaults
        '
        Me.btnDefaults.Location = New System.Drawing.Point(173, 61)
        Me.btnDefaults.Name = "btnDefaults"
        Me.btnDefaults.Size = New System.Drawing.Size(75, 23)
        Me.btnDefaults.TabIndex = 3
        Me.btnDefaults.Text = "Default"
        Me.btnDefaults.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label1.Location = New System.Drawing.Point(105, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 26)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "General Settings"
        '
        'frmConfiguration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(531, 362)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "frmConfiguration"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.panelGeneral.ResumeLayout(False)
        Me.panelGeneral.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnGeneral As System.Windows.Forms.Button
    Friend WithEvents panelGeneral As System.Windows.Forms.Panel
    Friend WithEvents btnDefaults As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents sfdContacts As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnImportXML As System.Windows.Forms.Button
    Friend WithEvents btnImportExchange As System.Windows.Forms.Button
    Friend WithEvents btnImportThunderbird As System.Windows.Forms.Button
    Friend WithEvents btnImportOutlook As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExportXML As System.Windows.Forms.Button
    Friend WithEvents btnExportExchange As System.Windows.Forms.Button
    Friend WithEvents btnExportThunderbird As System.Windows.Forms.Button
    Friend WithEvents btnExportOutlook As System.Windows.Forms.Button
    Friend WithEvents btnDisplay As System.Windows.Forms.Button
    Friend WithEvents btnNetwork As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class

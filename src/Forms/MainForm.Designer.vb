Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBoxSource = New System.Windows.Forms.TextBox()
        Me.TextBoxDestination = New System.Windows.Forms.TextBox()
        Me.ButtonSource = New System.Windows.Forms.Button()
        Me.ButtonDestination = New System.Windows.Forms.Button()
        Me.CheckBoxScanSubFolders = New System.Windows.Forms.CheckBox()
        Me.MaskedTextBoxScanFrequency = New System.Windows.Forms.MaskedTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonStart = New System.Windows.Forms.Button()
        Me.ButtonStop = New System.Windows.Forms.Button()
        Me.FolderBrowserDialogSource = New System.Windows.Forms.FolderBrowserDialog()
        Me.FolderBrowserDialogDestination = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxFormats = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.ListViewActivityLog = New System.Windows.Forms.ListView()
        Me.ColumnHeaderDate = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnActivity = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBoxActivityLog = New System.Windows.Forms.GroupBox()
        Me.ButtonClearList = New System.Windows.Forms.Button()
        Me.ButtonRules = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBoxExtractFromArchives = New System.Windows.Forms.CheckBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxArchiveFormats = New System.Windows.Forms.TextBox()
        Me.LabelArchiveFormats = New System.Windows.Forms.Label()
        Me.ButtonUnknown = New System.Windows.Forms.Button()
        Me.TextBoxUnknown = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBoxActivityLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Source:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Destination:"
        '
        'TextBoxSource
        '
        Me.TextBoxSource.Location = New System.Drawing.Point(93, 11)
        Me.TextBoxSource.Name = "TextBoxSource"
        Me.TextBoxSource.ReadOnly = True
        Me.TextBoxSource.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxSource.TabIndex = 2
        '
        'TextBoxDestination
        '
        Me.TextBoxDestination.Location = New System.Drawing.Point(93, 37)
        Me.TextBoxDestination.Name = "TextBoxDestination"
        Me.TextBoxDestination.ReadOnly = True
        Me.TextBoxDestination.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxDestination.TabIndex = 3
        '
        'ButtonSource
        '
        Me.ButtonSource.Location = New System.Drawing.Point(354, 10)
        Me.ButtonSource.Name = "ButtonSource"
        Me.ButtonSource.Size = New System.Drawing.Size(27, 23)
        Me.ButtonSource.TabIndex = 4
        Me.ButtonSource.Text = "..."
        Me.ButtonSource.UseVisualStyleBackColor = True
        '
        'ButtonDestination
        '
        Me.ButtonDestination.Location = New System.Drawing.Point(354, 36)
        Me.ButtonDestination.Name = "ButtonDestination"
        Me.ButtonDestination.Size = New System.Drawing.Size(27, 23)
        Me.ButtonDestination.TabIndex = 5
        Me.ButtonDestination.Text = "..."
        Me.ButtonDestination.UseVisualStyleBackColor = True
        '
        'CheckBoxScanSubFolders
        '
        Me.CheckBoxScanSubFolders.AutoSize = True
        Me.CheckBoxScanSubFolders.Location = New System.Drawing.Point(390, 13)
        Me.CheckBoxScanSubFolders.Name = "CheckBoxScanSubFolders"
        Me.CheckBoxScanSubFolders.Size = New System.Drawing.Size(111, 17)
        Me.CheckBoxScanSubFolders.TabIndex = 6
        Me.CheckBoxScanSubFolders.Text = "Scan sub folders?"
        Me.CheckBoxScanSubFolders.UseVisualStyleBackColor = True
        '
        'MaskedTextBoxScanFrequency
        '
        Me.MaskedTextBoxScanFrequency.Location = New System.Drawing.Point(93, 113)
        Me.MaskedTextBoxScanFrequency.Mask = "00000"
        Me.MaskedTextBoxScanFrequency.Name = "MaskedTextBoxScanFrequency"
        Me.MaskedTextBoxScanFrequency.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.MaskedTextBoxScanFrequency.Size = New System.Drawing.Size(33, 20)
        Me.MaskedTextBoxScanFrequency.TabIndex = 7
        Me.MaskedTextBoxScanFrequency.ValidatingType = GetType(Integer)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 116)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Scan frequency:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(129, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "seconds"
        '
        'ButtonStart
        '
        Me.ButtonStart.Location = New System.Drawing.Point(524, 10)
        Me.ButtonStart.Name = "ButtonStart"
        Me.ButtonStart.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStart.TabIndex = 10
        Me.ButtonStart.Text = "Start"
        Me.ButtonStart.UseVisualStyleBackColor = True
        '
        'ButtonStop
        '
        Me.ButtonStop.Enabled = False
        Me.ButtonStop.Location = New System.Drawing.Point(524, 36)
        Me.ButtonStop.Name = "ButtonStop"
        Me.ButtonStop.Size = New System.Drawing.Size(75, 23)
        Me.ButtonStop.TabIndex = 11
        Me.ButtonStop.Text = "Stop"
        Me.ButtonStop.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 143)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Media formats:"
        '
        'TextBoxFormats
        '
        Me.TextBoxFormats.Location = New System.Drawing.Point(93, 139)
        Me.TextBoxFormats.Name = "TextBoxFormats"
        Me.TextBoxFormats.Size = New System.Drawing.Size(225, 20)
        Me.TextBoxFormats.TabIndex = 13
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(324, 143)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "(delimited with comma)"
        '
        'ListViewActivityLog
        '
        Me.ListViewActivityLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListViewActivityLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderDate, Me.ColumnActivity})
        Me.ListViewActivityLog.GridLines = True
        Me.ListViewActivityLog.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListViewActivityLog.Location = New System.Drawing.Point(6, 18)
        Me.ListViewActivityLog.MultiSelect = False
        Me.ListViewActivityLog.Name = "ListViewActivityLog"
        Me.ListViewActivityLog.ShowGroups = False
        Me.ListViewActivityLog.ShowItemToolTips = True
        Me.ListViewActivityLog.Size = New System.Drawing.Size(581, 279)
        Me.ListViewActivityLog.TabIndex = 15
        Me.ListViewActivityLog.UseCompatibleStateImageBehavior = False
        Me.ListViewActivityLog.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderDate
        '
        Me.ColumnHeaderDate.Text = "Date"
        Me.ColumnHeaderDate.Width = 125
        '
        'ColumnActivity
        '
        Me.ColumnActivity.Text = "Activity"
        Me.ColumnActivity.Width = 452
        '
        'GroupBoxActivityLog
        '
        Me.GroupBoxActivityLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBoxActivityLog.Controls.Add(Me.ListViewActivityLog)
        Me.GroupBoxActivityLog.Location = New System.Drawing.Point(6, 193)
        Me.GroupBoxActivityLog.Name = "GroupBoxActivityLog"
        Me.GroupBoxActivityLog.Size = New System.Drawing.Size(593, 303)
        Me.GroupBoxActivityLog.TabIndex = 16
        Me.GroupBoxActivityLog.TabStop = False
        Me.GroupBoxActivityLog.Text = "Activity Log"
        '
        'ButtonClearList
        '
        Me.ButtonClearList.Location = New System.Drawing.Point(524, 164)
        Me.ButtonClearList.Name = "ButtonClearList"
        Me.ButtonClearList.Size = New System.Drawing.Size(75, 23)
        Me.ButtonClearList.TabIndex = 17
        Me.ButtonClearList.Text = "Clear Log"
        Me.ButtonClearList.UseVisualStyleBackColor = True
        '
        'ButtonRules
        '
        Me.ButtonRules.Location = New System.Drawing.Point(524, 138)
        Me.ButtonRules.Name = "ButtonRules"
        Me.ButtonRules.Size = New System.Drawing.Size(75, 23)
        Me.ButtonRules.TabIndex = 18
        Me.ButtonRules.Text = "Rules"
        Me.ButtonRules.UseVisualStyleBackColor = True
        '
        'CheckBoxExtractFromArchives
        '
        Me.CheckBoxExtractFromArchives.AutoSize = True
        Me.CheckBoxExtractFromArchives.Location = New System.Drawing.Point(93, 167)
        Me.CheckBoxExtractFromArchives.Name = "CheckBoxExtractFromArchives"
        Me.CheckBoxExtractFromArchives.Size = New System.Drawing.Size(125, 17)
        Me.CheckBoxExtractFromArchives.TabIndex = 19
        Me.CheckBoxExtractFromArchives.Text = "Extract from archives"
        Me.CheckBoxExtractFromArchives.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 167)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(85, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Archive settings:"
        '
        'TextBoxArchiveFormats
        '
        Me.TextBoxArchiveFormats.Location = New System.Drawing.Point(218, 165)
        Me.TextBoxArchiveFormats.Name = "TextBoxArchiveFormats"
        Me.TextBoxArchiveFormats.Size = New System.Drawing.Size(100, 20)
        Me.TextBoxArchiveFormats.TabIndex = 21
        Me.TextBoxArchiveFormats.Visible = False
        '
        'LabelArchiveFormats
        '
        Me.LabelArchiveFormats.AutoSize = True
        Me.LabelArchiveFormats.Location = New System.Drawing.Point(324, 169)
        Me.LabelArchiveFormats.Name = "LabelArchiveFormats"
        Me.LabelArchiveFormats.Size = New System.Drawing.Size(113, 13)
        Me.LabelArchiveFormats.TabIndex = 22
        Me.LabelArchiveFormats.Text = "(delimited with comma)"
        Me.LabelArchiveFormats.Visible = False
        '
        'ButtonUnknown
        '
        Me.ButtonUnknown.Location = New System.Drawing.Point(354, 62)
        Me.ButtonUnknown.Name = "ButtonUnknown"
        Me.ButtonUnknown.Size = New System.Drawing.Size(27, 23)
        Me.ButtonUnknown.TabIndex = 25
        Me.ButtonUnknown.Text = "..."
        Me.ButtonUnknown.UseVisualStyleBackColor = True
        '
        'TextBoxUnknown
        '
        Me.TextBoxUnknown.Location = New System.Drawing.Point(93, 63)
        Me.TextBoxUnknown.Name = "TextBoxUnknown"
        Me.TextBoxUnknown.ReadOnly = True
        Me.TextBoxUnknown.Size = New System.Drawing.Size(255, 20)
        Me.TextBoxUnknown.TabIndex = 24
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 67)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 13)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Unknown:"
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(605, 501)
        Me.Controls.Add(Me.ButtonUnknown)
        Me.Controls.Add(Me.TextBoxUnknown)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LabelArchiveFormats)
        Me.Controls.Add(Me.TextBoxArchiveFormats)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CheckBoxExtractFromArchives)
        Me.Controls.Add(Me.ButtonRules)
        Me.Controls.Add(Me.ButtonClearList)
        Me.Controls.Add(Me.GroupBoxActivityLog)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxFormats)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ButtonStop)
        Me.Controls.Add(Me.ButtonStart)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MaskedTextBoxScanFrequency)
        Me.Controls.Add(Me.CheckBoxScanSubFolders)
        Me.Controls.Add(Me.ButtonDestination)
        Me.Controls.Add(Me.ButtonSource)
        Me.Controls.Add(Me.TextBoxDestination)
        Me.Controls.Add(Me.TextBoxSource)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.GroupBoxActivityLog.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextBoxSource As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDestination As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSource As System.Windows.Forms.Button
    Friend WithEvents ButtonDestination As System.Windows.Forms.Button
    Friend WithEvents CheckBoxScanSubFolders As System.Windows.Forms.CheckBox
    Friend WithEvents MaskedTextBoxScanFrequency As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonStart As System.Windows.Forms.Button
    Friend WithEvents ButtonStop As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialogSource As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FolderBrowserDialogDestination As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBoxFormats As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents ListViewActivityLog As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderDate As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBoxActivityLog As System.Windows.Forms.GroupBox
    Friend WithEvents ColumnActivity As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonClearList As System.Windows.Forms.Button
    Friend WithEvents ButtonRules As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents CheckBoxExtractFromArchives As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextBoxArchiveFormats As System.Windows.Forms.TextBox
    Friend WithEvents LabelArchiveFormats As System.Windows.Forms.Label
    Friend WithEvents ButtonUnknown As System.Windows.Forms.Button
    Friend WithEvents TextBoxUnknown As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
End Namespace

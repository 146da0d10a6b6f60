Namespace Forms
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddEditRuleForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AddEditRuleForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxName = New System.Windows.Forms.TextBox()
        Me.TextBoxScanPhrases = New System.Windows.Forms.TextBox()
        Me.TextBoxException = New System.Windows.Forms.TextBox()
        Me.TextBoxDestinationSubFolder = New System.Windows.Forms.TextBox()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ComboBoxPreDefinedPattern = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxCustomFileNamePattern = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Rule Name:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Scan Phrases (separate with [Enter]):"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 108)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Exception Phrase:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 132)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Destination Sub Folder:"
        '
        'TextBoxName
        '
        Me.TextBoxName.Location = New System.Drawing.Point(186, 5)
        Me.TextBoxName.Name = "TextBoxName"
        Me.TextBoxName.Size = New System.Drawing.Size(222, 20)
        Me.TextBoxName.TabIndex = 1
        '
        'TextBoxScanPhrases
        '
        Me.TextBoxScanPhrases.Location = New System.Drawing.Point(186, 29)
        Me.TextBoxScanPhrases.Multiline = True
        Me.TextBoxScanPhrases.Name = "TextBoxScanPhrases"
        Me.TextBoxScanPhrases.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxScanPhrases.Size = New System.Drawing.Size(222, 71)
        Me.TextBoxScanPhrases.TabIndex = 2
        '
        'TextBoxException
        '
        Me.TextBoxException.Location = New System.Drawing.Point(186, 104)
        Me.TextBoxException.Name = "TextBoxException"
        Me.TextBoxException.Size = New System.Drawing.Size(222, 20)
        Me.TextBoxException.TabIndex = 3
        '
        'TextBoxDestinationSubFolder
        '
        Me.TextBoxDestinationSubFolder.Location = New System.Drawing.Point(186, 128)
        Me.TextBoxDestinationSubFolder.Name = "TextBoxDestinationSubFolder"
        Me.TextBoxDestinationSubFolder.Size = New System.Drawing.Size(222, 20)
        Me.TextBoxDestinationSubFolder.TabIndex = 4
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(252, 522)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 7
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Location = New System.Drawing.Point(333, 522)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 8
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.ComboBoxPreDefinedPattern)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TextBoxCustomFileNamePattern)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 178)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(402, 338)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Custom file name for TV series downloads (Optional)"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(135, 309)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(261, 26)
        Me.Label16.TabIndex = 39
        Me.Label16.Text = "Selected pattern will be applied to ""Rule Name"" and shown above."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboBoxPreDefinedPattern
        '
        Me.ComboBoxPreDefinedPattern.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxPreDefinedPattern.FormattingEnabled = True
        Me.ComboBoxPreDefinedPattern.Items.AddRange(New Object() {"[Rule Name] S[ss]E[ee]", "[Rule Name] S[ss] E[ee]", "[Rule Name]-S[ss]-E[ee]", "[Rule Name] Season [s] Episode [e]", "[Rule Name] Season [ss] Episode [ee]"})
        Me.ComboBoxPreDefinedPattern.Location = New System.Drawing.Point(114, 285)
        Me.ComboBoxPreDefinedPattern.Name = "ComboBoxPreDefinedPattern"
        Me.ComboBoxPreDefinedPattern.Size = New System.Drawing.Size(282, 21)
        Me.ComboBoxPreDefinedPattern.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 289)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(101, 13)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Pre-defined Pattern:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 13)
        Me.Label14.TabIndex = 36
        Me.Label14.Text = "Pattern:"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(18, 193)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(369, 17)
        Me.Label13.TabIndex = 35
        Me.Label13.Text = "Do not include the file extension. This will be read from the original file name."
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 175)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 18)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Note:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(203, 249)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(193, 13)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "Example: The Biggest Loser S[ss] E[ee]"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(18, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(369, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "[ee] - Episode number (two-digit, zero-padded)"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(18, 130)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(369, 17)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "[e] - Episode number"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(18, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(369, 17)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "[ss] - Season number (two-digit, zero-padded)"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(18, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(369, 17)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "[s] - Season number"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 78)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 18)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Usage:"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(6, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(388, 43)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = resources.GetString("Label7.Text")
        '
        'TextBoxCustomFileNamePattern
        '
        Me.TextBoxCustomFileNamePattern.Location = New System.Drawing.Point(114, 226)
        Me.TextBoxCustomFileNamePattern.Name = "TextBoxCustomFileNamePattern"
        Me.TextBoxCustomFileNamePattern.Size = New System.Drawing.Size(282, 20)
        Me.TextBoxCustomFileNamePattern.TabIndex = 6
        '
        'AddEditRuleForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 550)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.TextBoxDestinationSubFolder)
        Me.Controls.Add(Me.TextBoxException)
        Me.Controls.Add(Me.TextBoxScanPhrases)
        Me.Controls.Add(Me.TextBoxName)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddEditRuleForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Rule"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBoxName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxScanPhrases As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxException As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDestinationSubFolder As System.Windows.Forms.TextBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxCustomFileNamePattern As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxPreDefinedPattern As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
End Namespace
